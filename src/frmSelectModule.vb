' Shows a two-level picker in a list view: first the activity groups of the current user's role,
' then the user operations of one chosen group, headed by a back item. Each list item's Tag holds
' its group or activity object, and ActivateListItem branches on that Tag's type, so the button
' click and double-click both go through it. An activity hides the form, is run through
' mdlRunModules.RunModule and then the form closes. Selecting an item relabels the run button and
' the info label, and two menu items switch between list and large-icon views.
Option Explicit On
Option Strict On

Imports System
Imports System.Windows.Forms

Public Class frmSelectModule

    ''' <summary>
    ''' Form helper created with this form as its owner when the form is constructed.
    ''' </summary>
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' Image index of the back item within the main form's shared image list.
    ''' </summary>
    Private Const cIconOfBack As Int32 = 20

    ''' <summary>
    ''' Fills the top level with one item per group of the current role, in list order, keyed "ID="
    ''' plus the group id. If the role has no groups, the list stays empty but the prompt label is
    ''' still set.
    ''' </summary>
    Private Sub LoadModules()

        lviewModule.Items.Clear()

        Dim lkGroups As ArrayList = VISitorApp.CurrentAppUser.RoleOfUser.GroupsOfActivities
        If lkGroups.Count > 0 Then
            lviewModule.Items.Clear()
            lviewModule.Tag = "GROUPS"

            Dim itm As ListViewItem
            For i As Int32 = 1 To lkGroups.Count
                Dim lkOfGroup As clsGroupsOfActivity = DirectCast(lkGroups.Item(i - 1), clsGroupsOfActivity)
                itm = lviewModule.Items.Add("ID=" & CStr(lkOfGroup.ActivityGroupId), _
                                            lkOfGroup.ActivityGroupsName, _
                                            lkOfGroup.ActivityGroupIconIndex)
                itm.Tag = lkOfGroup
            Next i
        End If

        lblModulInfo.Text = "Vyberte požadovanou skupinu činností"

    End Sub

    ''' <summary>
    ''' Fills the second level for one group. A group with no activities still shows the back item.
    ''' </summary>
    Private Sub LoadSubModules(ByVal ofGroup As clsGroupsOfActivity)

        lviewModule.Items.Clear()

        Dim lkActivities As ArrayList = ofGroup.AllSubActivities


        lviewModule.Items.Clear()
        lviewModule.Tag = "ITEMS"


        ' The back item is recognised only by its Nothing Tag, which ActivateListItem treats as
        ' "return to groups".
        Dim itm As ListViewItem = lviewModule.Items.Add("ID=0", "Zpět", cIconOfBack)
        itm.Tag = Nothing

        If lkActivities.Count > 0 Then
            Dim lkAct As clsActivityOfUser
            For i As Int32 = 1 To lkActivities.Count
                lkAct = DirectCast(lkActivities.Item(i - 1), clsActivityOfUser)
                ' Activities not flagged as user operations are skipped. A group holding only such
                ' activities therefore shows just the back item.
                If lkAct.IsUserOperation Then
                    itm = lviewModule.Items.Add("ID=" & CStr(lkAct.ActivityId), _
                                                lkAct.ActivityName, _
                                                lkAct.ActivityIconIndex)
                    itm.Tag = lkAct
                End If
            Next i
        End If

        lblModulInfo.Text = "Vyberte požadovaný modul činností " & ofGroup.ActivityGroupsName

    End Sub

    ''' <summary>
    ''' Branches on the item's Tag type: Nothing reloads the groups, a group opens its activities,
    ''' and an activity is launched.
    ''' </summary>
    Private Sub ActivateListItem(ByVal itm As ListViewItem)
        If itm.Tag Is Nothing Then
            LoadModules()
        ElseIf TypeOf (itm.Tag) Is clsGroupsOfActivity Then
            Dim lkGroup As clsGroupsOfActivity = DirectCast(itm.Tag, clsGroupsOfActivity)
            ' Clicking a group with no sub-activities does nothing, so the user stays on the group
            ' level.
            If lkGroup.AllSubActivities.Count > 0 Then
                LoadSubModules(lkGroup)
            End If
        ElseIf TypeOf (itm.Tag) Is clsActivityOfUser Then
            SpustitModul(DirectCast(itm.Tag, VISitor.clsActivityOfUser))
        End If
    End Sub

    Private Sub SpustitModul(ByVal mdl As clsActivityOfUser)
        ' Hiding first keeps this picker out of view while the module runs. The form is closed
        ' once RunModule returns.
        Me.Hide()
        mdlRunModules.RunModule(mdl)
        CloseMe()
    End Sub

    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub frmSelectModule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lkCurrentUser As clsAppUser = VISitorApp.CurrentAppUser

        Me.CancelButton = Me.btnExit
        Me.AcceptButton = Me.btnRunModule

        ' Both image lists are the main form's icons, so the icon indexes stored on groups and
        ' activities refer to that list.
        Me.lviewModule.LargeImageList = VISitorApp.GetMainForm.imglistIkony
        Me.lviewModule.SmallImageList = VISitorApp.GetMainForm.imglistIkony

        Me.Text = "Výběr modulu činností - uživatel " & lkCurrentUser.AboutUser & ""

        ' The run button stays disabled until the first ItemSelectionChanged event enables it.
        Me.btnRunModule.Enabled = False
        ' Keeps the selected item highlighted when focus moves to the buttons.
        lviewModule.HideSelection = False

        lviewModule.View = View.LargeIcon
        mnuLWWshowSeznam.Checked = False
        mnuLWWshowIcon.Checked = True

        LoadModules()

    End Sub

    Private Sub lviewModule_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lviewModule.DoubleClick

        ActivateListItem(lviewModule.SelectedItems.Item(0))

    End Sub

    ''' <summary>
    ''' This event fires for deselection as well as selection. Both paths end with the button
    ''' enabled, and btnRunModule_Click checks that an item is selected before acting.
    ''' </summary>
    Private Sub lviewModule_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lviewModule.ItemSelectionChanged

        On Error Resume Next
        If e.Item.Tag Is Nothing Then
            btnRunModule.Text = "Přejít"
            lblModulInfo.Text = "Vratit se na seznam skupin"
        ElseIf TypeOf (e.Item.Tag) Is clsGroupsOfActivity Then
            btnRunModule.Text = "Otevřít"
            lblModulInfo.Text = DirectCast(e.Item.Tag, clsGroupsOfActivity).ActivityGroupsDescription
        ElseIf TypeOf (e.Item.Tag) Is clsActivityOfUser Then
            btnRunModule.Text = "Spustit"
            lblModulInfo.Text = DirectCast(e.Item.Tag, clsActivityOfUser).ActivityDescription
        Else
            btnRunModule.TabIndex = CInt("žádné informace")
        End If
        btnRunModule.Enabled = True

    End Sub

    Private Sub btnRunModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunModule.Click

        If lviewModule.SelectedItems.Count > 0 Then
            ActivateListItem(lviewModule.SelectedItems.Item(0))
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Marks the form as dismissed, which callers can read when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub mnuLWWshowSeznam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLWWshowSeznam.Click
        lviewModule.View = View.List
        mnuLWWshowSeznam.Checked = True
        mnuLWWshowIcon.Checked = False
    End Sub

    Private Sub mnuLWWshowIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLWWshowIcon.Click
        lviewModule.View = View.LargeIcon
        mnuLWWshowSeznam.Checked = False
        mnuLWWshowIcon.Checked = True
    End Sub

    Private Sub btnListViewView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnListViewView.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Opens the attached view menu at the button's top-left corner on a left click, not
            ' only on the usual right click.
            btnListViewView.ContextMenuStrip.Show(btnListViewView, New System.Drawing.Point(0, 0))
        End If
    End Sub

End Class

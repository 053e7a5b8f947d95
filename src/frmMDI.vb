''' <summary>
''' Hosts the main MDI window. On load it creates the global application object and shows a login
''' dialog; if a user comes back, it registers them, builds the Modules menu from their role and
''' opens the module selector. Menu items carry their group or activity object in Tag, and one
''' shared click handler acts on that type. Logging off repeats the login dialog and either replaces
''' the user or closes the application. A status-bar label shows help text and clears itself three
''' seconds after its text changes.
''' </summary>
Public Class frmMDI
    Private lkFormControler As New clsFormControler(Me)


    Private Sub frmMDI_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' VISitorApp must be assigned first because every later step reads the caption, the user
        ' and the main form from it.
        VISitorApp = New clsApp

        Me.Text = VISitorApp.AppCaption
        Me.lblRightBottomCorner.Text = My.Application.Info.AssemblyName & " ver. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        '
        Dim xFLogging As New frmLogging

        Me.mnuExitApp.Image = imglistIkony.Images.Item(16)

        ' The dialog is modal, so LoggedUser is read only after the login dialog has closed.
        xFLogging.ShowDialog(Me)
        Dim xusr As clsAppUser = xFLogging.LoggedUser
        '
        If xusr Is Nothing Then
            CloseAppByNoUser()
        Else
            SetUser(xusr)
        End If
    End Sub

    Private Sub CloseAppByNoUser()
        MsgBox("Aplikaci nelze spustit, neboť nedošlo k řádnému přihlášení uživatele.", MsgBoxStyle.Information, VISitorApp.AppCaption)
        VISitorApp.CloseApplication()
    End Sub

    ''' <summary>
    ''' Reaching the maximum hides the bar, so a call with 100 ends the sequence. Minimum and
    ''' Maximum are set before Value so the value lands inside the new range. For example, 25 with
    ''' the defaults shows the bar a quarter full.
    ''' </summary>
    Private Sub ProgressBarInStatusBar(xValue As Integer, Optional xMaxValue As Integer = 100, Optional xMinValue As Integer = 0)
        With Me.tssProgressBar
            If xValue = xMaxValue Then
                .Visible = False
            Else
                .Minimum = xMinValue
                .Maximum = xMaxValue
                .Value = xValue
                .Visible = True
            End If
        End With
    End Sub

    Private Sub SetUser(usr As clsAppUser)
        ' A Nothing user is ignored, so whoever is logged in stays active.
        If usr Is Nothing Then
            'do nothing
        Else
            ' The bar advances 25, 50 and 75 through the setup steps, and the final 100 hides it.
            ProgressBarInStatusBar(25)
            VISitorApp.SetAppUser(usr)
            '
            ProgressBarInStatusBar(50)
            tsslblAppInfo.Text = "Přihlášený uživatel: " & VISitorApp.CurrentAppUser.AboutUser
            ProgressBarInStatusBar(75)
            CreateSubMenuForCurrentUser()
            '
            ShowFrmModuleSelect()
            ProgressBarInStatusBar(100)
        End If
    End Sub

    Private Sub CreateSubMenuForCurrentUser()
        mnuLoggoffUser.Text = "Odhlásit uživatele " & VISitorApp.CurrentAppUser.PersonOfuser.tmpFullName
        Dim xU1 As System.Windows.Forms.ToolStripMenuItem
        Dim xAct As clsActivityOfUser
        Dim xGroup As clsGroupsOfActivity

        ' The loop runs backwards because RemoveAt shifts the later indices. Only items tagged
        ' with a group are removed, so menu entries from earlier logins go and the fixed entries
        ' stay.
        For xi As Integer = mnuModules.DropDownItems.Count - 1 To 0 Step -1
            If TypeOf (mnuModules.DropDownItems.Item(xi).Tag) Is clsGroupsOfActivity Then
                mnuModules.DropDownItems.RemoveAt(xi)
            End If
        Next

        If VISitorApp.CurrentAppUser.RoleOfUser.GroupsOfActivities.Count > 0 Then
            With VISitorApp.CurrentAppUser.RoleOfUser.GroupsOfActivities
                For i As Integer = 1 To .Count
                    ' The loop counts from 1 to Count and reads index i - 1, which covers indices
                    ' 0 to Count - 1.
                    xGroup = CType(.Item(i - 1), clsGroupsOfActivity)
                    xU1 = New System.Windows.Forms.ToolStripMenuItem(xGroup.ActivityGroupsName)
                    With xU1
                        ' The group's icon index points into imglistIkony, the same list exposed
                        ' by ImgListWithIcons.
                        .Image = imglistIkony.Images.Item(xGroup.ActivityGroupIconIndex)
                        .ToolTipText = xGroup.ActivityGroupsDescription
                        .Tag = xGroup
                    End With
                    AddHandler xU1.Click, AddressOf MyMenuItemClick
                    '
                    mnuModules.DropDownItems.Add(xU1)
                    '
                    If xGroup.AllSubActivities.Count > 0 Then
                        For j As Integer = 1 To xGroup.AllSubActivities.Count
                            xAct = CType(xGroup.AllSubActivities.Item(j - 1), clsActivityOfUser)

                            ' Only activities marked IsUserOperation get a menu entry, and the
                            ' others are skipped.
                            If xAct.IsUserOperation Then
                                Dim xU2 As New System.Windows.Forms.ToolStripMenuItem(xAct.ActivityName)
                                With xU2
                                    .Image = imglistIkony.Images.Item(xAct.ActivityIconIndex)
                                    .ToolTipText = xAct.ActivityDescription
                                    .Tag = xAct
                                End With
                                xU1.DropDownItems.Add(xU2)
                                AddHandler xU2.Click, AddressOf MyMenuItemClick
                            End If

                        Next
                    End If

                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' The Tag decides the action: an activity runs its module, and a group opens its own submenu.
    ''' </summary>
    Private Sub MyMenuItemClick(sender As Object, e As System.EventArgs)
        If Not sender Is Nothing Then
            With CType(sender, System.Windows.Forms.ToolStripMenuItem)
                If TypeOf (.Tag) Is clsActivityOfUser Then
                    RunModule(CType(.Tag, clsActivityOfUser))
                ElseIf TypeOf (.Tag) Is clsGroupsOfActivity Then
                    .ShowDropDown()
                End If
            End With
        End If
    End Sub

    Public ReadOnly Property ImgListWithIcons As ImageList
        Get
            Return imglistIkony
        End Get
    End Property

    Private Sub ShowFrmModuleSelect()
        Dim xSwf As New frmSelectModule
        With xSwf
            .StartPosition = FormStartPosition.Manual
            ' Integer division centres the dialog, e.g. width 1000 and dialog 400 give x = Left + 300.
            .Location = New Point(Me.Left + (Me.Width - .Width) \ 2, Me.Top + (Me.Height - .Height) \ 2)
            ' The selector is shown modeless, so it stays open beside the main window.
            .Owner = VISitorApp.GetMainForm
            .Show()
        End With
    End Sub

    Private Sub mnuExitApp_Click(sender As Object, e As System.EventArgs) Handles mnuExitApp.Click
        VISitorApp.CloseApplication()
    End Sub

    Private Sub mnuFrmSelectModuleShow_Click(sender As Object, e As System.EventArgs) Handles mnuFrmSelectModuleShow.Click
        ShowFrmModuleSelect()
    End Sub

    Private Sub Usr1ToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        SetUser(CType(CType(sender, System.Windows.Forms.ToolStripMenuItem).Tag, clsAppUser))
    End Sub

    Private Sub mnuLoggoffUser_Click(sender As Object, e As System.EventArgs) Handles mnuLoggoffUser.Click
        Dim xFLog As New frmLogging
        xFLog.ShowDialog()
        ' After Cancel, answering No closes the application and Yes keeps the current user.
        ' Otherwise the returned user replaces the current one, and SetUser ignores a Nothing
        ' result.
        If xFLog.DialogResult = Windows.Forms.DialogResult.Cancel Then
            ' The question gets an "a" appended when the current person's sex is marked as a
            ' woman.
            If MsgBox("Chcete nadále zůstat přihlášen" & IIf(VISitorApp.CurrentAppUser.PersonOfuser.PersonSex.IsWoman, "a", "") & " v aplikaci " & VISitorApp.AppName & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Uživatel " & VISitorApp.CurrentAppUser.ToString) = MsgBoxResult.No Then
                CloseAppByNoUser()
            End If
        Else
            SetUser(xFLog.LoggedUser)
        End If
    End Sub


    Private Sub mnuCurrentUserParameter_Click(sender As Object, e As System.EventArgs) Handles mnuCurrentUserParameter.Click
        VISitorApp.CurrentAppUser.ShowDialogForUserData(Me)
    End Sub

    Private Sub mnuChangeCuurentUserPassword_Click(sender As Object, e As System.EventArgs) Handles mnuChangeCuurentUserPassword.Click
        VISitorApp.CurrentAppUser.ShowDialogForChangeUserPassword(Me)
    End Sub

    Private Sub mnuAboutApp_Click(sender As Object, e As System.EventArgs) Handles mnuAboutApp.Click
        Dim xFAbout As New frmAboutApp
        xFAbout.ShowDialog(Me)
    End Sub

    Private Sub mnuScrDtb_Click(sender As Object, e As System.EventArgs) Handles mnuScrDtb.Click
        Dim xFDTB As New frmSourceDatabase
        xFDTB.ShowDialog(Me)
    End Sub


    Private Sub mnuShowGeneralHelp_Click(sender As Object, e As System.EventArgs) Handles mnuShowGeneralHelp.Click
        mdlHelp.ShowGeneralHelp()
    End Sub

    ''' <summary>
    ''' The timer is created on first use. Because it is declared WithEvents, assigning it attaches
    ''' xTimer_Tick.
    ''' </summary>
    Private WithEvents xTimer As Timer
    Private Sub tsslHelpMsg_TextChanged(sender As Object, e As System.EventArgs) Handles tsslHelpMsg.TextChanged
        ' Empty text does not start the timer. Without this check, the Tick handler clearing the
        ' text would trigger this handler again.
        If Me.tsslHelpMsg.Text.Length > 0 Then
            Me.tsslHelpMsg.ToolTipText = Me.tsslHelpMsg.Text
            Me.tsslHelpMsg.Visible = True
            If xTimer Is Nothing Then xTimer = New Timer
            With xTimer
                ' Stopping before Start restarts the countdown, so each new message is shown for
                ' the full 3000 ms.
                If .Enabled Then .Stop()
                .Interval = 3000
                .Start()
            End With
        End If
    End Sub

    Private Sub xTimer_Tick(sender As Object, e As System.EventArgs) Handles xTimer.Tick
        Me.tsslHelpMsg.Text = ""
        Me.tsslHelpMsg.Visible = False
        ' The timer is stopped so that it ticks once per message.
        xTimer.Stop()
    End Sub

    Private Sub tsslHelpMsg_Click(sender As Object, e As System.EventArgs) Handles tsslHelpMsg.Click

    End Sub

End Class

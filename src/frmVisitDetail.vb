''' <summary>
''' Shows one visit read-only and lets the user move it to another status. LoadDataForVisit, reached
''' through the Visit setter or the ShowDialog overload, fills the labels and invitation list from
''' the clsVisit object and then rebuilds the status context menu from the database. Picking a menu
''' item asks for confirmation, calls ChangeStatus on the visit and reloads the form. It then sets
''' DialogResult to OK and raises the DataWereChanged flag so the caller can see that a change was
''' saved.
''' </summary>
Public Class frmVisitDetail

    'zdroj dat
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' The visit currently shown. It is assigned only in LoadDataForVisit, and every handler reads
    ''' it, so a visit must be loaded before the form is used.
    ''' </summary>
    Private lkVisit As clsVisit
    'flags
    Private lkDataChanged As Boolean = False 'tato promenna se nastavi na True pokud se nejaka zmena ulozila

    '##### dekl. vlastnosti
    Public ReadOnly Property DataWereChanged() As Boolean
        Get
            Return lkDataChanged
        End Get
    End Property

    Public Property Visit() As clsVisit
        Get
            Return lkVisit
        End Get
        Set(ByVal value As clsVisit)
            ' The setter does more than store the value: it refills every label and rebuilds the
            ' status menu.
            LoadDataForVisit(value)
        End Set
    End Property

    '##### verejne metody
    Public Overloads Sub ShowDialog(ByVal visit As clsVisit, ByVal owner As System.Windows.Forms.IWin32Window)
        LoadDataForVisit(visit)
        MyBase.ShowDialog(owner)
    End Sub
    '##### inicializace formulare pro konctretni navstevu
    Private Sub LoadDataForVisit(ByVal newVisit As clsVisit)
        '
        lkVisit = newVisit
        '
        With lkVisit
            Me.Text = "Detail návtěvy (" & lkVisit.VisitId & ")"
            '
            'osoba vezen
            UcSelectedPrison1.SelectedPrison = .VisitToPrison
            'den volna
            lblDayOfVisitDay.Text = .VisitDayOfVisit.VisitDayDate.ToString("d")
            lblVisitDayName.Text = .VisitDayOfVisit.VisitDayName
            'zacatek navstevy
            lblVisitsStartTime.Text = .VisitStartTime.ToString("t")
            'konec navstevy
            lblVisitsEndTime.Text = .VisitEndTime.ToString("t")
            'delka navstevy
            lblVisitsLen.Text = .VisitLength
            'misnost
            lblVisitsRoom.Text = .VisitRoom.VisitRoomName
            'balik
            lblBox.Text = IIf(.VisitBox, "ANO", "NE")
            'stav
            lblVisitsStatus.Text = .VisitStatus.VisitStatusName
            'tisk navstevenky    
            If .VisitPrinted Then
                lblPrintReport.Text = "Vytisntuta " & .VisitPrintedWhen.ToString("d")
            Else
                lblPrintReport.Text = "zatím netisknuta"
            End If
            'navstevenky
            If .VisitInvitations.CountOfInvitations > 0 Then
                '
                Select Case .VisitInvitations.CountOfInvitations - 1
                    ' The case is chosen on the count minus one. A count of 1 gives the singular
                    ' text, counts 2 to 4 give one plural form, and 5 or more give the other. For
                    ' example, 3 invitations gives case 2, which produces "3 pozvané osoby".
                    Case 0 : gboxInvitation.Text = "Jedna pozvaná osoba"
                    Case 1, 2, 3 : gboxInvitation.Text = .VisitInvitations.CountOfInvitations & " pozvané osoby"
                    Case Else : gboxInvitation.Text = .VisitInvitations.CountOfInvitations & " pozvaných osob"
                End Select
                '
                lboxInvitations.Items.Clear()
                '
                For i As Integer = 1 To .VisitInvitations.CountOfInvitations
                    ' The loop runs from 1 to the count, while AllInvitations is indexed from
                    ' zero, hence i - 1. Each item is cast to clsInvitation and listed by its
                    ' InvitatedPersonInRelationShip value.
                    lboxInvitations.Items.Add(CType(.VisitInvitations.AllInvitations.Item(i - 1), clsInvitation).InvitatedPersonInRelationShip)
                Next
            Else
                ' The list is cleared in both branches so that a reload never keeps entries from
                ' the previous visit.
                lboxInvitations.Items.Clear()
                gboxInvitation.Text = "Žádné pozvané osoby"
            End If
            '
        End With
        '
        Call Me.CreateMenuItems()
    End Sub
    Private Sub CreateMenuItems()
        '
        Dim lkRS As ADODB.Recordset
        Dim lkIdVisitStatus As Integer
        '
        lkRS = mdlApp.VISitorApp.MyDtb.GetRecForRead("SELECT visit_iVisitsStatus.idVisitsStatus, visit_iVisitsStatus.VisitStatus, visit_iVisitsStatus.WFvalue FROM visit_iVisitsStatus WHERE (((visit_iVisitsStatus.WFvalue)>0)) ORDER BY visit_iVisitsStatus.WFvalue;")
        With lkRS
            ' LoadDataForVisit runs this after every reload, including after a status change.
            ' Without the Clear, the menu items would pile up as duplicates.
            cmenuVisitStatus.Items.Clear()
            If .RecordCount > 0 Then
                'projdi a napln zaznamy do menu
                For i As Integer = 1 To .RecordCount
                    ' Items.Add returns a ToolStripItem, so it is cast. Inside the inner With, a
                    ' leading dot means the menu item, which is why the recordset is then named
                    ' explicitly as lkRS.
                    With CType(cmenuVisitStatus.Items.Add(.Fields("VisitStatus").Value), ToolStripMenuItem)
                        lkIdVisitStatus = Convert.ToInt32(lkRS.Fields("idVisitsStatus").Value)
                        'prirad do tagu tohoto controlu id kvuli moznosti inicializace pri validaci pozdeji
                        .Tag = lkIdVisitStatus
                        'udalost kliku na control
                        If lkVisit.VisitStatus.VisitStatusId <> lkIdVisitStatus Then
                            ' Only statuses other than the visit's current one get the handler.
                            ' The current status stays visible but disabled.
                            AddHandler .Click, AddressOf MenuItem_Click
                        Else
                            .Enabled = False
                        End If
                    End With
                    'presuneme se na dalsi zaznam
                    .MoveNext()
                Next
            End If
            'uzavreni seznamu
            .Close()
        End With
    End Sub
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The Tag holds the status id stored when the menu was built. It is turned back into a
        ' clsVisitStatus here.
        Dim lkVisitStatus As clsVisitStatus = New clsVisitStatus(CInt(CType(sender, ToolStripMenuItem).Tag))
        ' The change goes ahead on every answer except No.
        If Not (MsgBox("Chcete změnit stav " & lkVisit.VisitStatus.VisitStatusName & " na " & lkVisitStatus.VisitStatusName & " u návštěvy pro " & lkVisit.VisitToPrison.PrisonName & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Potvrezení změny stavu návštěv") = MsgBoxResult.No) Then
            '
            lkVisit.ChangeStatus(lkVisitStatus)
            'nahrni data znovu
            LoadDataForVisit(lkVisit)
            'signalizuj zmenu barvou
            lblVisitsStatus.ForeColor = Color.Red
            ' Setting DialogResult on a form shown with ShowDialog ends the modal dialog and
            ' returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' Nothing in the form resets this flag once it is set.
            lkDataChanged = True
        End If
    End Sub
  
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnPrintVisitReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintVisitReport.Click
        lkVisit.PrintVisitReport()
    End Sub

    Private Sub btnChangeVisitsStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeVisitsStatus.Click
        ' The menu's top-left corner is placed one button height above the button's own top-left
        ' corner.
        Me.cmenuVisitStatus.Show(Me.btnChangeVisitsStatus, New Point(0, -Me.btnChangeVisitsStatus.Height))
    End Sub

    Private Sub frmVisitDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This makes the Esc key trigger the close button.
        Me.CancelButton = btnClose
    End Sub
End Class

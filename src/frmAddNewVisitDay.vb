''' <summary>
''' Dialog for creating a visit day on a chosen date. Load fills the employee, visit-type and group
''' combo boxes. While loading, the date check is held off; after that, each date change disables
''' Save if the date already has a visit day. Save validates the input, asks for confirmation,
''' builds and saves a clsVisitDay, and closes with OK. The caller reads the new object through
''' VisitDay.
''' </summary>
Public Class frmAddNewVisitDay

    Private lkFormControler As New clsFormControler(Me)
    Private Const cTimeToShowErrIcon As Integer = 5

    Private lkNewVisitDay As clsVisitDay

    ''' <summary>
    ''' True only while Load runs, so date changes raised during setup skip the existing-day check.
    ''' </summary>
    Private lkLoading As Boolean = False

    Private Sub frmAddNewVisitDay_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        lkLoading = True
        Me.CancelButton = btnStorno
        Call FillComboBoxes()
        Me.lblInfo.Text = "Vyberte datum dne návštěv"
        lkLoading = False

    End Sub
    Private Sub FillComboBoxes()
        With VISitorApp.ComboBoxFiller
            .FillComboWithEmployees(cboxHeadMaster, -1, True)
            .FillComboWithTypeOfVisit(cboxTypeOfVisits, -1)
            .FillComboWithVisitGroups(cboxVisitForDepartment, -1)
        End With
    End Sub

    Private Sub dtpDateOfVisitDay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDateOfVisitDay.ValueChanged
        If (lkLoading = False) AndAlso IsThisDayVisitDay(dtpDateOfVisitDay.Value) Then

            ' A temporary clsVisitDay for the date is built here just to show the group name of
            ' the existing day.
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "V tento den je již vypsaný jiný návštěvní den - " & New clsVisitDay(dtpDateOfVisitDay.Value).VisitDayForGroup.VisitGroupName, dtpDateOfVisitDay)
            Me.btnSave.Enabled = False
        Else
            Me.btnSave.Enabled = True
        End If
    End Sub

    Private Function IsThisDayVisitDay(vd As Date) As Boolean
        ' GetVisitDayIdByDate returns a nonzero id when the date already has a visit day; zero
        ' means it is free.
        Return (0 <> VISitorApp.GetVisitDayIdByDate(vd))
    End Function

    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        If Me.IsValidatingOK Then


            ' SelectedItem is not Nothing here because IsValidatingOK rejects an empty group;
            ' answering No leaves the form open.
            If MsgBoxResult.No = MsgBox("Chcete vytvořit na den " & Format(Me.dtpDateOfVisitDay.Value, "d.M.yyyy") & " nový den " & DirectCast(Me.cboxVisitForDepartment.SelectedItem, clsVisitGroup).VisitGroupName & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Potvrzení") Then
                Exit Sub
            End If

            'vytvořit nový den návštěv
            lkNewVisitDay = New clsVisitDay(Me.dtpDateOfVisitDay.Value.Date)

            With lkNewVisitDay

                ' All properties are set while auto-saving is paused, and then Save is called
                ' once.
                .PauseAutoSaving = True


                ' The head master is not validated, so with no selection VisitDayMaster becomes
                ' Nothing.
                .VisitDayMaster = CType(cboxHeadMaster.SelectedItem, clsEmployee)
                .VisitDayForGroup = CType(cboxVisitForDepartment.SelectedItem, clsVisitGroup)
                .VisitDayVisitsInterval = CType(Me.cboxTypeOfVisits.SelectedItem, clsVisitDayInterval)
                .VisitDayPopis = txtNote.Text
                .PauseAutoSaving = False

                .Save()

                MsgBox("Nový den " & .VisitDayName & " byl vytvořen.", MsgBoxStyle.Information, "Potvrzení")
                ' OK tells the caller that VisitDay now holds the saved day.
                Me.DialogResult = Windows.Forms.DialogResult.OK

                CloseMe()

            End With


        Else

        End If
    End Sub

    Private Function IsValidatingOK() As Boolean
        Dim lcOK As Boolean = False

        ' The checks run in order and only the first failure is shown, so a past date with no
        ' visit type reports only the date. Comparing date parts still allows today.
        If Me.dtpDateOfVisitDay.Value.Date < Now.Date Then

            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Nelze vytvořit návštěvní den v minulosti", Me.dtpDateOfVisitDay)

        ElseIf VISitorApp.GetVisitDayIdByDate(dtpDateOfVisitDay.Value) <> 0 Then

            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "V tento den je již dříve naplánovaný den návštěv", dtpDateOfVisitDay)

        ElseIf cboxTypeOfVisits.SelectedItem Is Nothing Then

            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Je nutné specifikovat typ návštěv", cboxTypeOfVisits)

        ElseIf cboxVisitForDepartment.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Není zvoleno odděelení, pro které je tento den určen", cboxVisitForDepartment)

        Else

            lcOK = True

        End If

        Return lcOK
    End Function

    Private Sub btnStorno_Click(sender As System.Object, e As System.EventArgs) Handles btnStorno.Click
        ' Cleared so that VisitDay returns Nothing after cancelling.
        Me.lkNewVisitDay = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        CloseMe()
    End Sub

    Public ReadOnly Property VisitDay() As clsVisitDay
        Get
            Return lkNewVisitDay
        End Get
    End Property
End Class

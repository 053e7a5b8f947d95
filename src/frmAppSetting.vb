''' <summary>
''' Settings form that copies values from the shared mdlApp.VISitorApp object into its controls on
''' load. It then writes each value back as its control raises Validated, or Validating for the
''' visit start time. Auto-saving is paused before the controls are filled, and on close the form
''' calls SaveData if MustSave is true before resuming auto-saving, so the pause and the resume must
''' stay paired. Two modal dialogs, for a new address and a new employee, feed their results back
''' into the address control and the head-master combo.
''' </summary>
Public Class frmAppSetting

    Private Sub LoadData(ByVal id As Integer)
        ' Auto-saving is paused before any control is filled and is only resumed in FormClosing.
        With mdlApp.VISitorApp
            .PauseAutoSaving = True


            'LOADING PARTICULAR DATA HERE 
            txtPrisonHouseName.Text = .MyPrisonHouse.VezniceNazev 'nazev
            ' The employee list is rebuilt before Text is set, so the combo already holds its
            ' items when the current head master's name or the placeholder is shown.
            .ComboBoxFiller.FillComboWithEmployees(cboxPrisonHouseHeadMaster, -1, False) 'reditel(ka)

            ' With no head master defined, a placeholder string is shown instead of reading
            ' HeadMaster.
            If .MyPrisonHouse.NoHeadMaster Then
                cboxPrisonHouseHeadMaster.Text = "< není definován >"
            Else
                cboxPrisonHouseHeadMaster.Text = .MyPrisonHouse.HeadMaster.EmployeeFullName
            End If

            'adresa
            If .MyPrisonHouse.NoPrisonHouseAdres Then
            Else
                ' The address control is assigned only when an address exists; otherwise it keeps
                ' what it already displays.
                UcAdresa1.Adress = .MyPrisonHouse.PrisonHouseAdres
            End If

            ' The password settings are read back from the same object that the Validated handlers
            ' below write to.
            checkAllUserMustUsePass.Checked = .AllUsersMustUsePassword
            nudMaxPassAttemp.Value = .MaxPassFailAttemp
            '*****************************

            txtAppName.Text = .AppName
            txtAppDescr.Text = .AppDescription

            checkTurboHelp.Checked = .TurboHelpActive
            checkLoadControlsToDtb.Checked = .TurboHelpLoadControls
            checkTurboHelpCreatingMode.Checked = .TurboHelpCreatingMode

            '******************************

            DateTimePickerVisitDayStart.Value = .VisitStartTime
            DateTimePickerVisitDayEnd.Value = .VisitEndTime
            NumericUpDownMaxVisitLen.Value = .VisitMaxLen
            NumericUpDownVisitInterval.Value = .VisitInterval
            NumericUpDownMaxVisitCount.Value = .VisitMaxCountInInterval
        End With
    End Sub

    Private Sub frmAppSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With mdlApp.VISitorApp
            ' The save happens before PauseAutoSaving is cleared, which closes the pause set in
            ' LoadData.
            If .MustSave Then .SaveData()
            .PauseAutoSaving = False
        End With
    End Sub
    Private Sub frmAppSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form always loads the current prison house's record.
        LoadData(mdlApp.VISitorApp.MyPrisonHouse.id)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    '************************************************************

    Private Sub txtPrisonHouseName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrisonHouseName.Validated
        ' Validated fires after focus leaves the text box and validation passes, so the model
        ' receives the text once per edit, not on each keystroke.
        mdlApp.VISitorApp.MyPrisonHouse.VezniceNazev = txtPrisonHouseName.Text
    End Sub

    Private Sub cboxPrisonHouseHeadMaster_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxPrisonHouseHeadMaster.SelectedIndexChanged
        ' SelectedItem is assigned directly, so the items placed in the combo by
        ' FillComboWithEmployees must be objects that HeadMaster accepts.
        mdlApp.VISitorApp.MyPrisonHouse.HeadMaster = cboxPrisonHouseHeadMaster.SelectedItem
    End Sub

    Private Sub btnAddNewAdres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewAdres.Click
        Dim tmpForm As New frmNewAdress
        tmpForm.ShowDialog()

        ' The model and the display are updated only on OK; any other result leaves both
        ' unchanged.
        If tmpForm.DialogResult = Windows.Forms.DialogResult.OK Then
            mdlApp.VISitorApp.MyPrisonHouse.PrisonHouseAdres = tmpForm.NovaAdresa
            UcAdresa1.Adress = tmpForm.NovaAdresa
        End If
        ' Forms shown with ShowDialog are not disposed when closed, so the dialog is disposed here
        ' after its result has been read.
        tmpForm.Dispose()
    End Sub


    '****************************************************************

    Private Sub checkAllUserMustUsePass_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkAllUserMustUsePass.Validated
        mdlApp.VISitorApp.AllUsersMustUsePassword = checkAllUserMustUsePass.Checked
    End Sub

    Private Sub nudMaxPassAttemp_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMaxPassAttemp.Validated
        ' NumericUpDown.Value is a Decimal, so it is converted to whatever type MaxPassFailAttemp
        ' holds.
        mdlApp.VISitorApp.MaxPassFailAttemp = nudMaxPassAttemp.Value
    End Sub


    Private Sub txtAppName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppName.Validated
        mdlApp.VISitorApp.AppName = txtAppName.Text
    End Sub

    Private Sub txtAppDescr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppDescr.Validated
        mdlApp.VISitorApp.AppDescription = txtAppDescr.Text
    End Sub


    Private Sub checkTurboHelp_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkTurboHelp.Validated
        mdlApp.VISitorApp.TurboHelpActive = checkTurboHelp.Checked
    End Sub

    Private Sub checkTurboHelpCreatingMode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkTurboHelpCreatingMode.Validated
        mdlApp.VISitorApp.TurboHelpCreatingMode = checkTurboHelpCreatingMode.Checked
    End Sub

    Private Sub checkLoadControlsToDtb_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkLoadControlsToDtb.Validated
        mdlApp.VISitorApp.TurboHelpLoadControls = checkLoadControlsToDtb.Checked
    End Sub

    '********************************************************

    Private Sub DateTimePickerVisitDayStart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerVisitDayStart.Validating
        ' This handler runs on Validating, which fires before Validated, so the start time is
        ' stored even if validation is later cancelled.
        mdlApp.VISitorApp.VisitStartTime = DateTimePickerVisitDayStart.Value
    End Sub

    Private Sub DateTimePickerVisitDayEnd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerVisitDayEnd.Validated
        mdlApp.VISitorApp.VisitEndTime = DateTimePickerVisitDayEnd.Value
    End Sub

    Private Sub NumericUpDownMaxVisitLen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownMaxVisitLen.Validated
        mdlApp.VISitorApp.VisitMaxLen = NumericUpDownMaxVisitLen.Value
    End Sub

    Private Sub NumericUpDownVisitInterval_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownVisitInterval.Validated
        mdlApp.VISitorApp.VisitInterval = NumericUpDownVisitInterval.Value
    End Sub


    Private Sub NumericUpDownMaxVisitCount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownMaxVisitCount.Validated
        mdlApp.VISitorApp.VisitMaxCountInInterval = NumericUpDownMaxVisitCount.Value
    End Sub

    Private Sub btnNewEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEmployee.Click
        Dim tmp As New frmCreateNewEmployee
        With tmp
            .ShowDialog(Me)

            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ' The combo is refilled so the new employee appears, and the list drops open so
                ' the user can pick it; that choice then sets HeadMaster through
                ' SelectedIndexChanged.
                mdlApp.VISitorApp.ComboBoxFiller.FillComboWithEmployees(cboxPrisonHouseHeadMaster, -1, False)
                cboxPrisonHouseHeadMaster.DroppedDown = True
            End If
        End With
        ' The dialog is disposed explicitly for the same reason as the address dialog.
        tmp.Dispose()
    End Sub
End Class

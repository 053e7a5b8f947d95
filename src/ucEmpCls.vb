''' <summary>
''' A user control that shows one employee's work class, badge code and three flags, and writes the
''' user's edits back to that employee. Setting Employee fills every field through
''' LoadDataForEmployee, with lkLoading raised so that the combo's change handler ignores selections
''' made by the code. When the user picks another class in the combo, the control asks for
''' confirmation and builds a new employee record for the same person with that class. It copies the
''' flags across, ends the old record's validity where the new one starts, and raises
''' ChangeEmployClass with the new record. When the user leaves any of the four edit fields, all
''' four values are written to the current employee and saved together.
''' </summary>
Public Class ucEmpCls
    Private lkEmployee As clsEmployee
    ''' <summary>
    ''' True only while the control fills its own fields, so the combo handler exits instead of
    ''' asking about a class change.
    ''' </summary>
    Private lkLoading As Boolean
    Public Event ChangeEmployClass(Employee As clsEmployee)
    Private Sub LoadDataForEmployee(emp As clsEmployee)
        lkLoading = True
        lkEmployee = emp
        ' A Nothing employee disables and clears every field instead of loading values.
        If Not lkEmployee Is Nothing Then
            SetEnable(True)
            With lkEmployee
                'Nastavení pracovní zařazení
                LoadDataForEmployClass(.EmpClass)
                txtEmployCode.Text = .CisloPrukazu
                checkVirtualEmployee.Checked = .IsVirtual
                checkActiveEmployee.Checked = .ActiveItem
                checkHeadMaster.Checked = .CanBeVisitMaster
            End With
        Else
            SetEnable(False)
            cboxEmployClass.Text = ""
            lblEmClsInfo.Text = ""
            txtEmployCode.Text = ""
            checkHeadMaster.Checked = False
            checkActiveEmployee.Checked = False
            checkVirtualEmployee.Checked = False
        End If
        ' Cleared only after all fields are set, because each assignment above can fire a change
        ' event.
        lkLoading = False
    End Sub
    Private Sub SetEnable(EnbleStatus As Boolean)
        txtEmployCode.Enabled = EnbleStatus
        checkActiveEmployee.Enabled = EnbleStatus
        checkVirtualEmployee.Enabled = EnbleStatus
        checkHeadMaster.Enabled = EnbleStatus
        cboxEmployClass.Enabled = EnbleStatus
    End Sub
    Private Sub LoadDataForEmployClass(empcls As clsEmployClass)
        ' The combo is refilled on every load, so the class can only be selected after the list is
        ' rebuilt.
        mdlApp.VISitorApp.ComboBoxFiller.FillComboWithEmployClasses(cboxEmployClass, -1)
        cboxEmployClass.SelectedItem = empcls
        ' Text is set as well, so the class name still shows if SelectedItem finds no matching
        ' entry in the refilled list.
        cboxEmployClass.Text = empcls.EmployClassName
        ' An armed class shows its rank name, and any other class shows the civilian label.
        If empcls.Armed.IsArmed Then
            lblEmClsInfo.Text = "Příslušník v hodnosti " & empcls.Armed.ArmedName
        Else
            lblEmClsInfo.Text = "Civilní zaměstnanec"
        End If
    End Sub
    Public Property GroupBoxCaption As String
        Set(value As String)
            gboxEmploy.Text = value
        End Set
        Get
            Return gboxEmploy.Text
        End Get
    End Property
    Public Property Employee As clsEmployee
        Set(value As clsEmployee)
            ' Setting the property reloads every field. The getter returns a different object
            ' after a confirmed class change.
            LoadDataForEmployee(value)
        End Set
        Get
            Return lkEmployee
        End Get
    End Property

    Private Sub cboxEmployClass_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxEmployClass.SelectedIndexChanged
        If lkLoading Then Exit Sub
        ' A class change replaces the employee record instead of editing it. On No, the combo goes
        ' back to the current class.
        If Not cboxEmployClass.SelectedItem Is Nothing Then
            Dim newEmCls As clsEmployClass
            newEmCls = cboxEmployClass.SelectedItem
            If MsgBox("Chcete změnit pracovní zařazení u zaměstnance " & lkEmployee.EmployeeFullName & " na " & newEmCls.EmployClassName & "?", _
                      vbQuestion + MsgBoxStyle.YesNo, "Potvrzení operace") = MsgBoxResult.Yes Then

                Dim newEmp As clsEmployee
                ' The new record receives only the person and the class, so the flags and badge
                ' code are copied from the old record one by one.
                newEmp = VISitorApp.MyGenerator.CreateNewEmployee(lkEmployee.Person, newEmCls)
                With lkEmployee
                    newEmp.ActiveItem = .ActiveItem
                    newEmp.CanBeVisitMaster = .CanBeVisitMaster
                    newEmp.CisloPrukazu = .CisloPrukazu
                    newEmp.IsVirtual = .IsVirtual
                    ' This copy of the old validity was read before CreateNewEmployee ended it, so it
                    ' is ended here too, or the date below would save it as valid again.
                    .Validity.StopValidNow()
                    ' The old record ends exactly where the new one begins. Example: if the new
                    ' record is valid from 10:00, the old one is valid until 10:00, with no gap
                    ' and no overlap.
                    .Validity.TillDateValidity = newEmp.Validity.FromDateValidity
                    ' The replaced record leaves the lists of active employees.
                    .ActiveItem = False
                End With
                ' From here on, the Employee property returns the new record, and the event hands
                ' it to listeners.
                lkEmployee = newEmp
                RaiseEvent ChangeEmployClass(lkEmployee)
            Else
                ' The reset is wrapped in lkLoading so that putting back the old class does not
                ' ask the question again.
                lkLoading = True
                With cboxEmployClass
                    .SelectedItem = lkEmployee.EmpClass
                    .Text = lkEmployee.EmpClass.EmployClassName
                End With
                lkLoading = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four edit controls, so validating any one of them writes all four
    ''' values, not just the one that changed.
    ''' </summary>
    Private Sub checkActiveEmployee_Validated(sender As System.Object, e As System.EventArgs) Handles checkActiveEmployee.Validated, checkVirtualEmployee.Validated, checkHeadMaster.Validated, txtEmployCode.Validated
        ' Without an employee (Employee = Nothing) the fields are cleared and there is nothing to save.
        If lkEmployee Is Nothing Then Exit Sub
        With lkEmployee
            ' The four values are written while StopAutoSaving is set. It is cleared again before
            ' the single SaveData call stores them together.
            .StopAutoSaving = True
            .ActiveItem = checkActiveEmployee.Checked
            .IsVirtual = checkVirtualEmployee.Checked
            .CanBeVisitMaster = checkHeadMaster.Checked
            .CisloPrukazu = txtEmployCode.Text
            .StopAutoSaving = False
            .SaveData()
        End With
    End Sub
    ''' <summary>
    ''' These setters change only the Enabled state. The next LoadDataForEmployee call overwrites it
    ''' through SetEnable.
    ''' </summary>
    Public Property EnableOfCheckVirtualPerson As Boolean
        Get
            Return checkVirtualEmployee.Enabled
        End Get
        Set(value As Boolean)
            checkVirtualEmployee.Enabled = value
        End Set
    End Property
    Public Property EnableOfCheckActivePerson As Boolean
        Get
            Return checkActiveEmployee.Enabled
        End Get
        Set(value As Boolean)
            checkActiveEmployee.Enabled = value
        End Set
    End Property
    Public Property EnableOfCheckHeadMasterOfVisitDAy As Boolean
        Get
            Return checkHeadMaster.Enabled
        End Get
        Set(value As Boolean)
            checkHeadMaster.Enabled = value
        End Set
    End Property

End Class

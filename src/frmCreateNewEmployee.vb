''' <summary>
''' Dialog that makes an employee from a person chosen in UcSelectPerson1 and an employment class.
''' Choosing a person raises ChangePerson, which calls SetFormForPerson to show the person's front
''' and end tituls in the two combos and to enable saving. Titul choices made by the user are
''' written to the person at once, while lkLoadingDataNow keeps the form's own combo writes from
''' counting as user choices. Saving validates the input, has MyGenerator create the employee, gives
''' the person the employee role and closes the dialog with OK.
''' </summary>
Public Class frmCreateNewEmployee
    Private lkFormControler As New clsFormControler(Me)
    Private lkPerson As clsPerson
    ''' <summary>
    ''' True only while SetFormForPerson sets the titul combos, so SelectedValueChanged ignores
    ''' those writes and does not change the person's tituls.
    ''' </summary>
    Private lkLoadingDataNow As Boolean

    Private Sub LoadDataForComboBox()
        With mdlApp.VISitorApp.ComboBoxFiller
            .FillComboWithEmployClasses(cboxEmployClass, 0)
            .FillComboWithPersonTituls(cboxTitulPred, True, False, 0)
            .FillComboWithPersonTituls(cboxTitulZa, False, True, 0)
        End With
    End Sub

    Private Sub frmCreateNewEmployee_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.AcceptButton = Me.btnSaveNewEmployee
        Me.CancelButton = Me.btnStorno
        Me.LoadDataForComboBox()

        Me.UcSelectPerson1.GroupBoxTitle = "Osoba zaměstnance"
        ' Stays disabled until SetFormForPerson receives a person.
        Me.btnSaveNewEmployee.Enabled = False
    End Sub

    Private Sub UcSelectPerson1_ChangePerson(prs As clsPerson) Handles UcSelectPerson1.ChangePerson
        If prs Is Nothing Then
            Call SetFormForPerson(Nothing)
        Else
            Call SetFormForPerson(prs)
        End If
    End Sub

    ''' <summary>
    ''' Both combos are first reset to a new clsTitul, so they show that default when the person is
    ''' Nothing or has no titul of that kind.
    ''' </summary>
    Private Sub SetFormForPerson(prs As clsPerson)
        Me.lkPerson = prs

        Me.lkLoadingDataNow = True
        Dim mTit As New clsTitul
        cboxTitulPred.SelectedItem = mTit
        cboxTitulPred.Text = mTit.TitulName
        cboxTitulZa.SelectedItem = mTit
        cboxTitulZa.Text = mTit.TitulName
        If lkPerson IsNot Nothing Then
            If Me.lkPerson.PersonHasAnyTitul Then
                ' Each titul goes to the front or end combo by its flags. If a person has two
                ' front tituls, the later one wins. Tag keeps the shown titul so the change
                ' handler can remove it on the next choice.
                For mI As Integer = 1 To prs.PersonTitulsCount Step 1
                    Dim mt As clsTitul = Me.lkPerson(mI - 1).Titul
                    With mt
                        If .TitulIsAtFront Then
                            With cboxTitulPred
                                .SelectedItem = mt
                                .Tag = mt
                                .Text = mt.TitulName
                            End With
                        ElseIf .TitulIsAtEnd Then
                            With cboxTitulZa
                                .SelectedItem = mt
                                .Tag = mt
                                .Text = mt.TitulName
                            End With
                        End If
                    End With
                Next
            End If
            cboxTitulPred.Enabled = True
            cboxTitulZa.Enabled = True
        Else
            cboxTitulPred.Enabled = False
            cboxTitulZa.Enabled = False
        End If

        ' Only a chosen person enables saving; validation still checks the rest.
        btnSaveNewEmployee.Enabled = (Me.lkPerson IsNot Nothing)
        Me.lkLoadingDataNow = False
    End Sub

    Private Sub cboxTitulPred_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboxTitulPred.SelectedValueChanged, cboxTitulZa.SelectedValueChanged
        ' Writes made by SetFormForPerson are skipped here, because they would otherwise remove
        ' and re-add the person's own tituls.
        If Me.lkLoadingDataNow = False Then
            Dim cbx As ComboBox = CType(sender, ComboBox)
            Dim selTit As clsTitul = CType(cbx.SelectedItem, clsTitul)
            If lkPerson IsNot Nothing AndAlso selTit IsNot Nothing Then
                ' Any choice first removes the person's titul whose TitulId matches the
                ' combo's Tag; with no Tag nothing is removed. Any choice other than the no-titul
                ' entry is then added to the person and kept in Tag.
                If cbx.Tag IsNot Nothing Then
                    Dim oldTit As clsTitul = CType(cbx.Tag, clsTitul)
                    ' Read again, so a titul added here since the person was loaded is found.
                    lkPerson = New clsPerson(lkPerson.PersonId)
                    For I As Integer = 1 To lkPerson.PersonTitulsCount Step 1
                        If lkPerson(I - 1).Titul.TitulId = oldTit.TitulId Then
                            Call lkPerson(I - 1).RemoveTitulOfPerson()
                            Exit For
                        End If
                    Next
                    cbx.Tag = Nothing
                Else

                End If
                ' Choosing the no-titul entry only removes the old titul and leaves Tag empty, so
                ' a later choice removes nothing.
                If Not selTit.IsNoTitul Then
                    Call lkPerson.AddTitul(selTit)
                    cbx.Tag = selTit
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and only the first failure is reported. For example, with no person and
    ''' no class chosen, only "Není vybrána žádná osoba" is shown. mCur names the control the error
    ''' icon points at and stays on the save button when all checks pass.
    ''' </summary>
    Private Function DoValidating() As Boolean
        Dim mCur As Control = btnSaveNewEmployee
        Dim mInfo As String = ""
        lblInfo.Text = "Validace dat ..."
        If Me.lkPerson Is Nothing Then
            mInfo = "Není vybrána žádná osoba"
            mCur = UcSelectPerson1.LabelForPersonFirstName
        ElseIf Me.lkPerson.BirthDateIsNotKnow Then
            mInfo = "Vybraná osoba nemá datum narození"
            mCur = UcSelectPerson1.LabelForBirthDate
        ElseIf cboxEmployClass.SelectedItem Is Nothing OrElse CType(cboxEmployClass.SelectedItem, clsEmployClass).UnspecificEClass Then
            mInfo = "Není zvoleno pracovní zařazení"
            mCur = cboxEmployClass
        End If
        If mInfo.Length > 0 Then
            Call UcErrIcon1.ShowErrIcon(ucErrIcon.eErrorEnum.eeeCriticalError, mInfo, mCur)
            lblInfo.Text = "Chyba validace - " & mInfo
            DoValidating = False
        Else
            DoValidating = True
        End If
    End Function

    Private Sub btnSaveNewEmployee_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveNewEmployee.Click
        If DoValidating() Then
            ' A result of Nothing is treated as a failed save. The dialog then stays open and the
            ' person gets no role.
            Dim mEmp As clsEmployee = mdlApp.VISitorApp.MyGenerator.CreateNewEmployee(Me.lkPerson, CType(cboxEmployClass.SelectedItem, clsEmployClass))
            If mEmp IsNot Nothing Then
                MsgBox("Hotovo!" & vbNewLine & IIf(mEmp.Person.PersonSex.IsMen, "Byl vytvořen", "Byla vytvořena") & " " & mEmp.EmployeeFullName,
                       vbInformation + vbOKOnly,
                       "Nový zaměstnanec")
                ' The role is given only after the employee exists; DialogResult OK then tells the
                ' caller that an employee was created.
                lkPerson.AssignPersonRole(clsPersonRole.ePersonRoles.eprEmploee)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Else
                MsgBox("Nelze uložit!",
                       vbCritical,
                       "Nový zaměstnanec")
            End If

        Else

        End If
    End Sub

    Private Sub btnStorno_Click(sender As System.Object, e As System.EventArgs) Handles btnStorno.Click
        ' Titul changes already made in the combos were written to the person and are not undone
        ' by cancelling.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class

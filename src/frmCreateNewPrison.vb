''' <summary>
''' Collects a person, a prisoner type, a room and a VIS code, and creates a prison record from them
''' through VISitorApp.MyGenerator. On load the combo boxes are filled and left with no selection.
''' Choosing a main type refills the type list, and choosing a department refills the room list.
''' Every person selection goes through SetFormsItemsForPerson, which stores the person and turns
''' the OK button on or off. OK validates the input, creates and fills the prison, then either
''' closes the form or resets it for the next entry, and CreatedPrison returns the last prison
''' saved.
''' </summary>
Public Class frmCreateNewPrison
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' Written only by SetFormsItemsForPerson. ValidateData refuses to save while it is Nothing.
    ''' </summary>
    Private lkPersonOfPrison As clsPerson
    ''' <summary>
    ''' Stays Nothing until OK saves successfully. After that it holds the most recent prison, even
    ''' across later resets or Storno.
    ''' </summary>
    Private lkNewPrison As clsPrison

    '----------------------------------------------------------------------------------------------------------------
    Private Sub LoadDataToControls()
        '------------------------------------------------------------------------------------------------------------

        With VISitorApp.ComboBoxFiller
            'Načtení obsahu combo boxu typy skupin vězeňské populace
            .FillComboWithPrisonMainType(cboxMainPrisonType, -1)
            'Načtení obsahu combo boxu typy vězeňské populace
            .FillComboWithPrisonType(cboxPrisonType, -1, Nothing)
            'Načtení obsahu combo boxu s místnostmi
            .FillComboWithPrisonRooms(cboxPrisonRoom, -1, Nothing)

            'Načtení obsahu combo boxu s odděleními
            .FillComboWithPrisonDepartments(cboxPrisonSection, -1)
        End With

        ' Filling the lists leaves whatever selection they end up with, so the boxes are cleared
        ' afterwards to make the user pick every value explicitly.
        Call ClearAllBoxes()
        lblInfo.Text = "Připraven."

    End Sub


    ''' <summary>
    ''' Resets only the four combo boxes and the VIS code text. The chosen person and the OK button
    ''' state are left to SetFormsItemsForPerson.
    ''' </summary>
    Private Sub ClearAllBoxes()
        cboxMainPrisonType.SelectedItem = Nothing

        cboxPrisonType.SelectedItem = Nothing
        cboxPrisonSection.SelectedItem = Nothing
        cboxPrisonRoom.SelectedItem = Nothing

        txtVISkod.Text = ""

    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub frmCreateNewPrison_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------------
        Call LoadDataToControls()

    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub cboxMainPrisonType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboxMainPrisonType.SelectedIndexChanged
        '--------------------------------------------------------------------------------------

        Dim PrisonMainType As clsMainPrisonType = CType(cboxMainPrisonType.SelectedItem, clsMainPrisonType)

        ' The event can fire with no item selected, for example when ClearAllBoxes resets the box.
        ' In that case the type list is not refilled.
        If (Not (PrisonMainType Is Nothing)) Then

            lblInfo.Text = "Načítám seznam podskupin typu " & PrisonMainType.MainPrisonTypeName & "..."
            'Nastavení obsahu cboxPrisonType cboxu hodnotami vztahujícími se k danému typu populace
            VISitorApp.ComboBoxFiller.FillComboWithPrisonType(cboxPrisonType, 0, PrisonMainType)

            ' Focusing the type list and dropping it open lets the user pick the sub-type straight
            ' away.
            With cboxPrisonType
                .Select()
                .DroppedDown = True
                lblInfo.Text = "K dispozici je " & .Items.Count & " položek."
            End With

            lblInfo.Text = "K dispozici je " & cboxPrisonType.Items.Count & " položek."
        End If

    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub btnSelectPerson_Click(sender As System.Object, e As System.EventArgs)
        '--------------------------------------------------------------------------------------
        Dim frmPers As New frmSelectPerson

        lblInfo.Text = "Výběr osoby..."

        With frmPers
            .WindowTitle = "Vyberte osobu vězně"
            .StartPosition = FormStartPosition.CenterParent
            .ShowDialog(Me)
            ' SelectedPerson is read after ShowDialog returns. If it is Nothing, OK is disabled
            ' but the boxes keep their values, because CleanAllIfNothing is False.
            Call SetFormsItemsForPerson(.SelectedPerson, False)
            .Close()
        End With

    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub SetFormsItemsForPerson(ByVal prs As clsPerson, Optional ByVal CleanAllIfNothing As Boolean = False)
        '--------------------------------------------------------------------------------------

        lkPersonOfPrison = prs


        ' OK is enabled only while a person is set, so btnOK_Click cannot start without one. When
        ' prs is Nothing and CleanAllIfNothing is True, which is how OK-then-continue and Storno
        ' call it, the boxes are also cleared.
        If (Not (prs Is Nothing)) Then
            With prs
                lblInfo.Text = "Je vybrána osoba " & .Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)
            End With
            btnOK.Enabled = True

        Else
            lblInfo.Text = "Není vybrána žádná osoba."
            btnOK.Enabled = False
            If (CleanAllIfNothing) Then
                Call ClearAllBoxes()
            End If
        End If

    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub cboxPrisonSection_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboxPrisonSection.SelectedIndexChanged
        '--------------------------------------------------------------------------------------

        Dim PrisonSection As clsPrisonDepartment = CType(cboxPrisonSection.SelectedItem, clsPrisonDepartment)

        ' Same guard as for the main type. A cleared department selection leaves the room list as
        ' it was.
        If (PrisonSection Is Nothing = False) Then
            lblInfo.Text = "Připravuji seznam ložnic/cel oddělení " & PrisonSection.PrisonDepartmentName & "..."
            VISitorApp.ComboBoxFiller.FillComboWithPrisonRooms(cboxPrisonRoom, 0, PrisonSection)
            cboxPrisonRoom.Select()
            cboxPrisonRoom.DroppedDown = True
            lblInfo.Text = "Oddělení " & PrisonSection.PrisonDepartmentName & " obsahuje " & cboxPrisonRoom.Items.Count & " ložnic/cel"
        End If

    End Sub

    '--------------------------------------------------------------------------------------
    Private Function ValidateData() As Boolean
        '--------------------------------------------------------------------------------------
        Dim res As Boolean = True

        ' The checks run in a fixed order, and each later one sits in the Else branch of the one
        ' before. Only the first failure is shown. For example, with no person and no room, only
        ' the missing-person error appears. The main type and the department themselves are never
        ' checked, only the sub-type and the room.
        If (lkPersonOfPrison Is Nothing) Then
            Call UcErrIcon1.ShowErrIcon(5, "Není vybrána osoba!", UcSelectPerson1.LabelForPersonFirstName)
            res = False
        Else
            If (lkPersonOfPrison.BirthDateIsNotKnow) Then
                Call UcErrIcon1.ShowErrIcon(5, "Osoba nemá definované datum narození!", UcSelectPerson1.LabelForBirthDate)
                res = False
            Else
                If (cboxPrisonType.SelectedItem Is Nothing) Then
                    Call UcErrIcon1.ShowErrIcon(5, "Není zvolen typ vězně!", cboxPrisonType)
                    res = False
                Else
                    If (cboxPrisonRoom.SelectedItem Is Nothing) Then
                        Call UcErrIcon1.ShowErrIcon(5, "Není definováno umístění vězně!", cboxPrisonRoom)
                        res = False
                    Else
                        ' Only an empty text is rejected. A code made only of spaces passes.
                        If (txtVISkod.Text.Length = 0) Then
                            Call UcErrIcon1.ShowErrIcon(5, "Není zadané evidenční VIS kód vězně!", txtVISkod)
                            res = False
                        End If
                    End If
                End If
            End If
        End If
        Return res
    End Function


    '--------------------------------------------------------------------------------------
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        '--------------------------------------------------------------------------------------
        If (ValidateData() = True) Then
            ' The prison is created from the person first. The type, the room move and the VIS
            ' code are then set on the returned object in that order.
            lkNewPrison = VISitorApp.MyGenerator.CreatePrison(lkPersonOfPrison)
            With lkNewPrison
                .PrisonType = CType(cboxPrisonType.SelectedItem, clsPrisonType)
                'a určenému vězni nastav danou místnost
                .MovePrison(CType(cboxPrisonRoom.SelectedItem, clsPrisonRoom))

                .VISkod = txtVISkod.Text
            End With
            lblInfo.Text = "Uloženo!"
            btnOK.Enabled = False

            ' Answering No closes the form with DialogResult OK. Answering Yes clears the person
            ' and the boxes, which keeps OK disabled until a new person is chosen, while
            ' lkNewPrison still holds the prison just saved.
            If (MsgBox("Chcete zadat do systému dalšího vězně?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Pokračovat?") = MsgBoxResult.No) Then
                'uvolni formulář
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Else
                'Připrav formulář pro zadání dalšího prvku
                Call SetFormsItemsForPerson(Nothing, True)
            End If
        Else
            ' The specific reason is already shown by UcErrIcon1 inside ValidateData. This line
            ' only updates the status text.
            lblInfo.Text = "Chyba validace dat."
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub btnAddNewPerson_Click(sender As System.Object, e As System.EventArgs)
        '--------------------------------------------------------------------------------------
        Dim frmNewPerson As New frmAddNewPerson

        With frmNewPerson
            .ShowDialog()
            ' CreatedPerson is handled like a dialog selection, so a Nothing result disables OK
            ' without clearing the boxes.
            Call SetFormsItemsForPerson(.CreatedPerson, False)
        End With

    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub btnStorno_Click(sender As System.Object, e As System.EventArgs) Handles btnStorno.Click
        '--------------------------------------------------------------------------------------
        Call SetFormsItemsForPerson(Nothing, True)
        ' lkNewPrison is not reset here. A caller reading CreatedPrison after Cancel can still get
        ' a prison saved earlier in the same session.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub UcSelectPerson1_ChangePerson(prs As clsPerson) Handles UcSelectPerson1.ChangePerson
        '--------------------------------------------------------------------------------------
        Call SetFormsItemsForPerson(prs, False)

    End Sub

    '--------------------------------------------------------------------------------------
    Public ReadOnly Property CreatedPrison As clsPrison
        '--------------------------------------------------------------------------------------
        Get
            ' Returns the last prison saved by OK, or Nothing if none was saved while this form
            ' instance was open.
            Return lkNewPrison
        End Get
    End Property

End Class

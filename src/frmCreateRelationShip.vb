''' <summary>
''' Dialog for creating a relationship between a prisoner and another person. The caller can preset
''' the prisoner and the person through the Prison and Person properties, and Load pushes them into
''' the selector controls. The selectors' change events keep lkPrison and lkPerson in step with the
''' UI and retitle the group boxes. On save, ValidateData must pass before a clsRelationShip is
''' built from the prisoner's person record, the chosen person and the selected relation kind. The
''' form then closes with OK; Cancel closes with Cancel.
''' </summary>
Public Class frmCreateRelationShip

    Private lkFormControler As New clsFormControler(Me)

    'počet sekund, po jak okamžik bude hlášení o chybějící zadané hodnotě vidět
    Private Const cTimeToShowErr As Integer = 5

    Private lkPrison As clsPrison 'prison, for which is the person to be created
    Private lkPerson As clsPerson
    Private lkAdresa As clsAdressOfPerson
    Private lkRelationShip As clsRelationShip

    Private Sub LoadData()
        ' The relationship combo is filled before the presets are applied, so the kinds list
        ' exists however the selectors react to the assignments.
        mdlApp.VISitorApp.ComboBoxFiller.FillComboWithKindOfRelationShip(cboxRelationShips, -1)
        If lkPrison IsNot Nothing Then
            ' Re-applies a prisoner preset through the Prison property; if none was set, the
            ' selector is left untouched.
            UcSelectedPrison1.SelectedPrison = lkPrison
        End If
        If lkPerson IsNot Nothing Then
            UcSelectPerson1.SelectedPerson = lkPerson
        End If
    End Sub


    Private Sub frmCreateRelationShip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CancelButton = btnCancel
        Me.AcceptButton = btnSave
        LoadData()

    End Sub

    Public Property Prison() As clsPrison
        Get
            Return lkPrison
        End Get
        Set(ByVal value As clsPrison)
            lkPrison = value
            ' The setter writes both the field and the selector control, so setting it before or
            ' after Load shows the same prisoner.
            UcSelectedPrison1.SelectedPrison = value
        End Set
    End Property

    Public Property Person() As clsPerson
        Get
            Return lkPerson
        End Get
        Set(ByVal value As clsPerson)
            lkPerson = value
            UcSelectPerson1.SelectedPerson = value
        End Set
    End Property

    Private Sub UcSelectPerson1_ChangePerson(ByVal prs As clsPerson) Handles UcSelectPerson1.ChangePerson
        If prs IsNot Nothing Then
            If prs.HasAnyAdress Then
                ' Only the person's first stored address is shown. A person with no address gets
                ' Nothing here, and ValidateData then refuses to save.
                UcPersonAdress1.AdressofPerson = prs.AllPersonAdress.AdressOfPerson(0)
            Else
                UcPersonAdress1.AdressofPerson = Nothing
            End If
            UcPersonAdress1.GroupBoxTitle = "Adresa " & prs.tmpFullName & ""
            If lkPrison IsNot Nothing Then
                ' The title names both sides only when a prisoner is already chosen. Otherwise it
                ' falls back to a generic wording.
                gboxRelationShip.Text = "Specifikace vztahu mezi " & lkPrison.PrisonName & " a " & prs.tmpFullName
            Else
                gboxRelationShip.Text = "Specifikace vztahu mezi osobami"
            End If

        Else
            UcPersonAdress1.GroupBoxTitle = "Adresa osoby ve vztahu s osobou vězně"
        End If

        ' Stored after the UI updates, including when prs is Nothing. A cleared selection
        ' therefore makes ValidateData reject saving.
        lkPerson = prs
        UcPersonAdress1.Person = prs
    End Sub

    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        lkRelationShip = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        CloseMe()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If ValidateData() Then
            ' ValidateData has ruled out a missing prisoner, person and combo selection, so none
            ' of these arguments can be Nothing here. The prisoner's person record becomes
            ' FirstPerson and the chosen person becomes SecondPerson.
            lkRelationShip = New clsRelationShip(lkPrison.PersonOfPrison, _
                                                 lkPerson, _
                                                 CType(cboxRelationShips.SelectedItem, clsRelation), _
                                                 True)

            MsgBox("Byl vytořen vztah " _
                & lkRelationShip.Relation.RelationShipName _
                & " mezi " & lkRelationShip.FirstPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno) _
                & " a " & lkRelationShip.SecondPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno) & ".", MsgBoxStyle.Information, "Informace")
            Me.DialogResult = Windows.Forms.DialogResult.OK
            CloseMe()
        End If
    End Sub

    Private Function ValidateData() As Boolean
        ' The checks run in order, and only the first failure shows an error icon next to its
        ' control for cTimeToShowErr seconds. For example, with no prisoner and no person chosen,
        ' only the prisoner message appears.
        Dim lIsOK As Boolean = False
        If lkPrison Is Nothing Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Je nutné zvolit osobu vězně.", UcSelectedPrison1.lblPrisonName)
        ElseIf lkPerson Is Nothing Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Je nutné zvolit osobu ve vztahu s vězněm.", UcSelectPerson1.LabelForPersonFirstName)
        ElseIf UcPersonAdress1.AdressofPerson Is Nothing Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErr, _
                                   "Pro uložení vztahu je nutné zadat adresu příbuzné osoby", _
                                   UcPersonAdress1.lblStreet)
        ElseIf cboxRelationShips.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Je nutné specifikovat typ vztahu výběrem příslušné hodnoty ze seznamu.", cboxRelationShips)
        Else
            lIsOK = True
        End If

        Return lIsOK
    End Function

    Private Sub UcSelectedPrison1_ChangePrison(ByVal NewSelectedPrison As clsPrison) Handles UcSelectedPrison1.ChangePrison
        If NewSelectedPrison IsNot Nothing Then
            UcSelectPerson1.GroupBoxTitle = "Osoba v definovaném vztahu s osobou " & NewSelectedPrison.PrisonName
            ' Mirrors the person handler, so the relationship title is correct whichever of the
            ' two is chosen first.
            If lkPerson IsNot Nothing Then
                gboxRelationShip.Text = "Specifikace vztahu mezi " & NewSelectedPrison.PrisonName & " a " & lkPerson.tmpFullName
            Else
                gboxRelationShip.Text = "Specifikace vztahu mezi osobami"
            End If
        Else
            UcSelectPerson1.GroupBoxTitle = "Osoba v definovaném vztahu s vězněnou osobou"
        End If
        ' Updated last, and also set to Nothing when the selection is cleared, which blocks
        ' saving.
        lkPrison = NewSelectedPrison
    End Sub
End Class

' A user control that shows a person's titles in two combo boxes: titles placed before the name
' (cboxTitulPred) and titles placed after it (cboxTitulZa). Assigning Person fills both lists and
' selects the person's current titles. Each box's Tag holds the clsTitulOfPerson currently shown
' in it. One selection handler serves both boxes and adds, replaces or removes that title on the
' person. The lkLoading flag stops the handler from reacting while the code itself changes the
' selections.
Option Explicit On
Option Strict On
Option Infer On

Public Class ucPersonTitul
#Region "Content properties"
    Public Property Person() As clsPerson
        Get
            Return (lkPerson)
        End Get
        Set(ByVal value As clsPerson)
            LoadData(value)
        End Set
    End Property

    ''' <summary>
    ''' Tags are cleared before anything else, so a later change cannot remove a title belonging to
    ''' the previously loaded person; a Nothing person disables both boxes.
    ''' </summary>
    Private Sub LoadData(ByVal forPerson As clsPerson)
        lkLoading = True

        lkPerson = forPerson
        cboxTitulPred.Tag = Nothing
        cboxTitulZa.Tag = Nothing
        If lkPerson IsNot Nothing Then
            cboxTitulPred.Enabled = True
            cboxTitulZa.Enabled = True

            With VISitorApp.ComboBoxFiller()
                .FillComboWithPersonTituls(cboxTitulPred, True, False, clsComboFiller.eSortBy.sbPersistentID)
                .FillComboWithPersonTituls(cboxTitulZa, False, True, clsComboFiller.eSortBy.sbPersistentID)
            End With

            If lkPerson.PersonHasAnyTitul Then
                ' The loop runs from 1 to PersonTitulsCount but indexes with index - 1, so it
                ' visits items 0 to Count-1; if two titles go to the same box, the later one ends
                ' up selected and in Tag.
                For index As Integer = 1 To lkPerson.PersonTitulsCount
                    With lkPerson(index - 1)
                        If .Titul.IsNoTitul = False Then
                            If .Titul.TitulIsAtFront Then
                                SetValueToComboBox(cboxTitulPred, lkPerson(index - 1))
                            Else
                                SetValueToComboBox(cboxTitulZa, lkPerson(index - 1))
                            End If
                        End If
                    End With
                Next
            End If
        Else
            cboxTitulPred.Enabled = False
            cboxTitulZa.Enabled = False
        End If

        lkLoading = False
    End Sub

    Public Property GroupBoxCaption() As String
        Get
            Return (gboxPersonTitul.Text)
        End Get
        Set(ByVal value As String)
            gboxPersonTitul.Text = value
        End Set
    End Property
#End Region

#Region "Internal processing"
    Private Sub SetValueToComboBox(ByRef cb As ComboBox, ByVal titulOfPerson As clsTitulOfPerson)
        ' The flag is saved and restored rather than reset to False, so calls made from LoadData
        ' or the handler leave the outer suppression in place.
        Dim wasLoading As Boolean = lkLoading
        lkLoading = True

        With cb
            .SelectedItem = titulOfPerson.Titul
            .Tag = titulOfPerson

            .Text = titulOfPerson.Titul.TitulName
        End With

        lkLoading = wasLoading
    End Sub
#End Region

#Region "Control's class variables"
    Private lkPerson As clsPerson
    Private lkLoading As Boolean
#End Region

    Private Sub cboxTitulPred_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxTitulPred.SelectedIndexChanged, cboxTitulZa.SelectedIndexChanged
        ' This skips the events raised by filling and selecting items in code.
        If lkLoading Then Exit Sub

        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        Dim select_titul As clsTitul = DirectCast(cb.SelectedItem, clsTitul)

        Dim titul_of_titul As clsTitulOfPerson = DirectCast(cb.Tag, clsTitulOfPerson)

        If select_titul Is Nothing Then Exit Sub

        If select_titul.IsNoTitul Then
            If titul_of_titul IsNot Nothing Then
                If MsgBox("Chcete odstranit titul " & titul_of_titul.Titul.TitulName _
                          & " osobě " _
                          & lkPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno) & "?", _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                        "Potvrzení") = MsgBoxResult.Yes Then

                    'user chooses to delete titul of person
                    titul_of_titul.RemoveTitulOfPerson()
                    ' Clearing Tag means a second "no title" choice in this box finds nothing to
                    ' remove.
                    cb.Tag = Nothing
                Else
                    'user chooses not to delete titul of person
                    '- we need to revert selected index in ComboBox to previous value
                    SetValueToComboBox(cb, titul_of_titul)
                End If
            End If
        Else
            ' The box's previous real title is removed before the new one is added, so each box
            ' holds at most one title; SetValueToComboBox then stores the added title in Tag
            ' without re-entering this handler.
            If titul_of_titul IsNot Nothing AndAlso titul_of_titul.Titul.IsNoTitul = False Then titul_of_titul.RemoveTitulOfPerson()
            SetValueToComboBox(cb, lkPerson.AddTitul(select_titul))
        End If
    End Sub

End Class

''' <summary>
''' Lets the user find a person, pick one from a result grid, or create a new one, and returns the
''' choice through SelectedPerson. The search panel raises AfterSearch with a list of ids. Each id
''' is loaded as a clsPerson, shown as a grid row, and kept in that row's Tag. OK, double-click and
''' the new-person dialog each set lkSelectedPerson and then call CloseMe, while Storno clears it.
''' The caller reads SelectedPerson after the dialog closes.
''' </summary>
Public Class frmSelectPerson

    Private lkFormControler As New clsFormControler(Me)


    Private Sub frmSelectPerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Searches cover any person role, and OK stays disabled until the grid reports a selection
        ' change.
        PanelHledani.SearchingFor = clsPersonRole.ePersonRoles.eprAnyPerson
        btnOK.Enabled = False

    End Sub

    Private Sub PanelHledani_AfterEmptySearch() Handles PanelHledani.AfterEmptySearch
        btnOK.Enabled = False
    End Sub

    Private Sub PanelHledani_AfterResize(ByVal e As System.Drawing.Size) Handles PanelHledani.AfterResize

        ' Places the grid below the panel with a gap equal to the panel's top margin, then
        ' stretches it down to the OK button. For example, a panel Top of 5 and Height of 100 give
        ' a grid Top of 110, and with btnOK.Top at 400 the grid Height is 400 - (110 + 5) = 285.
        DataGridView_Result.Top = 2 * PanelHledani.Top + PanelHledani.Height
        DataGridView_Result.Height = btnOK.Top - (DataGridView_Result.Top + PanelHledani.Top)

    End Sub

    Private Sub PanelHledani_AfterSearch(ByVal e As System.Collections.ArrayList) Handles PanelHledani.AfterSearch

        ' Old rows are cleared first, so an empty result leaves the grid empty. Each id is
        ' converted to Int32, and at most MaxResultCount rows are added: 50 ids with a limit of 20
        ' show indices 0 to 19.
        With Me.DataGridView_Result.Rows
            .Clear()

            If e.Count > 0 Then
                For tmpItem As Integer = 0 To Math.Min(e.Count - 1, mdlApp.VISitorApp.MaxResultCount - 1)
                    Dim tmpPerson As New clsPerson(Convert.ToInt32(e(tmpItem)))
                    Dim tmpRowItem As Integer
                    ' An unknown birth date shows a fixed text. A known one is formatted like
                    ' 3.7.1985.
                    Dim tmpRowData() As String = {tmpPerson.Jmeno.FirstName, tmpPerson.Jmeno.SecondName, _
                                                  IIf(tmpPerson.BirthDateIsNotKnow, "neznámé", Format(tmpPerson.BirthDate, "d.M.yyyy")), _
                                                  tmpPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)}

                    tmpRowItem = .Add(tmpRowData)
                    With .Item(tmpRowItem)
                        ' The Tag holds the loaded person, so OK and double-click return it
                        ' without loading it again.
                        .Tag = tmpPerson
                    End With
                Next
            End If
        End With

    End Sub

    Private Sub btnNewPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPerson.Click
        Dim tmpForm As New frmAddNewPerson()
        With tmpForm
            .StartPosition = FormStartPosition.CenterParent
            .ShowDialog(Me)

            ' If the add dialog created no person, lkSelectedPerson keeps its value and the form
            ' stays open.
            If Not .CreatedPerson Is Nothing Then
                lkSelectedPerson = tmpForm.CreatedPerson
            End If
        End With
        tmpForm.Dispose()

        If Not lkSelectedPerson Is Nothing Then
            CloseMe()
        End If
    End Sub

    Private lkSelectedPerson As clsPerson

    Public ReadOnly Property SelectedPerson() As clsPerson
        Get
            Return lkSelectedPerson
        End Get
    End Property

    Private Sub CloseMe()
        ' Closing a form shown as a dialog keeps the form object alive, so the caller can still
        ' read SelectedPerson.
        Me.Close()
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        ' Clearing the result lets the caller tell a cancel apart from a selection.
        lkSelectedPerson = Nothing
        CloseMe()
    End Sub

    Public Property WindowTitle() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property


    Private Sub DataGridView_Result_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView_Result.DoubleClick
        If DataGridView_Result.SelectedRows.Count > 0 Then
            ' Only the first selected row is used. Nothing happens when no row is selected.
            lkSelectedPerson = DataGridView_Result.SelectedRows(0).Tag
            CloseMe()
        End If
    End Sub

    Private Sub DataGridView_Result_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView_Result.SelectionChanged
        ' OK is enabled on any selection change, and btnOK_Click still checks that a row is
        ' selected.
        btnOK.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If DataGridView_Result.SelectedRows.Count > 0 Then
            lkSelectedPerson = DataGridView_Result.SelectedRows(0).Tag
            CloseMe()
        End If
    End Sub
End Class

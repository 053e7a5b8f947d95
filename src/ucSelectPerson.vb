''' <summary>
''' Shows one person in a group box and lets the user pick, create or edit that person through
''' dialogs. The SelectedPerson setter and all three button handlers change the shown person through
''' ShowDataFor. ShowDataFor stores the person, fills the labels, lays out the New and Edit buttons
''' and raises ChangePerson. A Nothing person sets every label to the placeholder and hides the Edit
''' button. The label properties and the Can flags give callers direct access to child controls.
''' </summary>
Public Class ucSelectPerson
    Private Const cEmptyString As String = "--"

    Private lkCurrentPerson As clsPerson
    Public Event ChangePerson(ByVal prs As clsPerson)

    Public Property GroupBoxTitle As String
        Set(ByVal value As String)
            Me.gboxPerson.Text = value
        End Set
        Get
            Return Me.gboxPerson.Text
        End Get
    End Property

    Public Property SelectedPerson As clsPerson
        Get
            Return Me.lkCurrentPerson
        End Get
        Set(ByVal value As clsPerson)
            ' Setting the property goes through ShowDataFor, so ChangePerson is raised even when
            ' the caller itself set the value.
            Call ShowDataFor(value)
        End Set
    End Property
    Private Sub ShowDataFor(ByVal prs As clsPerson)
        Me.lkCurrentPerson = prs
        If Me.lkCurrentPerson IsNot Nothing Then
            With Me.lkCurrentPerson
                Me.lblFname.Text = .Jmeno.FirstName
                Me.lblSname.Text = .Jmeno.SecondName
                If .BirthDateIsNotKnow Then
                    Me.lblBirthDate.Text = "?.?.????"
                Else
                    Me.lblBirthDate.Text = Format(.BirthDate, "d.M.yyyy")
                End If
                Me.lblSex.Text = .PersonSex.SexName
            End With
        Else
            Me.lblFname.Text = cEmptyString
            Me.lblSname.Text = cEmptyString
            Me.lblBirthDate.Text = cEmptyString
            Me.lblSex.Text = cEmptyString
        End If
        ' Both widths come from the Select button. For example, a Select width of 121 gives New 60
        ' by integer division, and Edit 60 placed right after it, so the pair spans 120.
        If Me.lkCurrentPerson IsNot Nothing Then
            '- bud bude uveden existujici osoba a tak nastavim sirku panelu pro kombinaci tl. Nova a Edit
            Me.btnNewPerson.Width = Me.btnSelectPerson.Width \ 2
            With Me.btnEditPerson
                .Width = Me.btnNewPerson.Width
                .Left = Me.btnNewPerson.Left + Me.btnNewPerson.Width
                .Text = "Upravit"
                .Visible = True
            End With
        Else
            '- nejake jmeno nemam a tak skryju tl. Edit a tl. Nova dostane plnou sirku
            Me.btnEditPerson.Visible = False
            Me.btnNewPerson.Width = Me.btnSelectPerson.Width
        End If
        ' Raised on every call, including for Nothing, so handlers must accept a missing person.
        RaiseEvent ChangePerson(Me.lkCurrentPerson)
    End Sub
    Public ReadOnly Property AnyPersonIsSelected As Boolean
        Get
            Return Me.lkCurrentPerson IsNot Nothing
        End Get
    End Property

    Private Sub btnSelectPerson_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectPerson.Click
        Dim lkSelectPerson As New frmSelectPerson
        lkSelectPerson.ShowDialog(Me)
        ' Whatever the dialog's SelectedPerson holds replaces the current person, and a Nothing
        ' result clears the display.
        Call Me.ShowDataFor(lkSelectPerson.SelectedPerson)
        lkSelectPerson.Dispose()
    End Sub

    Private Sub btnNewPerson_Click(sender As System.Object, e As System.EventArgs) Handles btnNewPerson.Click
        Dim lkCreatePerson As New frmAddNewPerson
        lkCreatePerson.ShowDialog(Me)
        Call Me.ShowDataFor(lkCreatePerson.CreatedPerson)
        lkCreatePerson.Dispose()
    End Sub

    Public ReadOnly Property LabelForBirthDate As Label
        Get
            Return Me.lblBirthDate
        End Get
    End Property

    Public ReadOnly Property LabelForPersonFirstName As Label
        Get
            Return Me.lblFname
        End Get
    End Property

    Private Sub btnEditPerson_Click(sender As System.Object, e As System.EventArgs) Handles btnEditPerson.Click
        ' Edit is visible only while a person is shown. After the edit form closes, a new
        ' clsPerson built from the same PersonId replaces the current one before it is shown
        ' again.
        Call Me.lkCurrentPerson.ShowFormToEditPerson(Me.FindForm)
        Me.lkCurrentPerson = New clsPerson(Me.lkCurrentPerson.PersonId)
        Call Me.ShowDataFor(Me.lkCurrentPerson)
    End Sub

    Public Property CanAddNewPerson As Boolean
        Get
            Return Me.btnNewPerson.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btnNewPerson.Enabled = value
        End Set
    End Property
    Public Property CanEditPerson As Boolean
        Get
            Return Me.btnEditPerson.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btnEditPerson.Enabled = value
        End Set
    End Property
End Class

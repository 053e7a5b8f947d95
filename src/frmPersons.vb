''' <summary>
''' Lists people found by the search panel and lets the user create a new person. On load the panel
''' searches any person role. After a search the list box is refilled with each result's
''' surname-first name, the count is reported and the panel's last SQL is shown. On panel resize the
''' list box moves below it.
''' </summary>
Public Class frmPersons
    Private lkFormControler As clsFormControler = New clsFormControler(Me)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PanelHledani_AfterResize(ByVal e As System.Drawing.Size) Handles PanelHledani.AfterResize
        ' e is the panel's new size, so Top 20 and height 100 place the list at 130.
        ListBox1.Top = PanelHledani.Top + e.Height + 10
    End Sub

    Private Sub PanelHledani_AfterSearch(ByVal e As System.Collections.ArrayList) Handles PanelHledani.AfterSearch
        ListBox1.Items.Clear()
        If e.Count > 0 Then
            For i As Integer = 0 To e.Count - 1
                ListBox1.Items.Add(New clsPerson(e.Item(i)).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
            Next
        End If
        ' The count message appears even for zero results.
        MsgBox("Výsledek hledání obsahuje " & e.Count & " položek.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Výsledek")
        Label1.Text = PanelHledani.LastSQL
    End Sub

    Private Sub frmPersons_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PanelHledani.SetForSearching(clsPersonRole.ePersonRoles.eprAnyPerson)
    End Sub

    Private Sub PanelHledani_ValidatingError(ByVal e As System.Windows.Forms.Control, ByVal msg As String) Handles PanelHledani.ValidatingError
        MsgBox(msg)
    End Sub
    Private Sub btnNewPerson_Click(sender As System.Object, e As System.EventArgs) Handles btnNewPerson.Click
        Dim p As clsPerson
        p = VISitorApp.MyGenerator.CreateNewPersonWithDialog("Zadej údaje pro vytvoření nové osoby")
        ' A Nothing result means no person was created.
        If Not (p Is Nothing) Then
            MsgBox("Vytvořeno: " & p.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno), MsgBoxStyle.Information, "Informace")
        Else
            MsgBox("Žádná osoba nebylavytvořena.", MsgBoxStyle.Information, "Informace")
        End If
    End Sub
End Class

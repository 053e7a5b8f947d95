''' <summary>
''' Form whose button loads a clsPerson with id 10 and replaces it with ShowFormToEditPerson's
''' result.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim myp As New clsPerson(10)

        myp = myp.ShowFormToEditPerson(Me)
    End Sub

End Class

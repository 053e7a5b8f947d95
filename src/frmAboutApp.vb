''' <summary>
''' About dialog that, when loaded, fills its caption, labels and description box from the
''' assembly's metadata through My.Application.Info, and closes when OK is clicked.
''' </summary>
Public NotInheritable Class frmAboutApp
    Private Sub frmAboutApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Application title
        Dim ApplicationTitle As String
        ' An empty Title attribute falls back to the assembly name without its extension, so the
        ' caption always names something.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        'Formátuje název v záhlaví formulářů.
        Me.Text = String.Format("O produktu {0}", ApplicationTitle)
        'Popisek zobrazující informace o verzi produktu
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Verze {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class

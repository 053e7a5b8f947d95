''' <summary>
''' Shows a clsPrison's photos as a horizontal row of ucPrisonFotoView thumbnails in panelFotos and
''' re-raises clicks on them as UserClickOnImage. Setting PrisonsFotos to a non-Nothing value stores
''' it and rebuilds the row. Setting it to Nothing is ignored, so the previous prison and thumbnails
''' stay.
''' </summary>
Public Class ucMarqueOfPrisonFotos

    Private Sub LoadPrisonFotos(ByVal ofPrison As clsPrison)
        With ofPrison
            ' Walks backwards because disposing a child control removes it from the collection,
            ' which shifts the indices of the later children.
            For i = panelFotos.Controls.Count - 1 To 0 Step -1
                panelFotos.Controls(i).Dispose()
            Next
            panelFotos.Controls.Clear()
            If .PrisonFotos.PrisonFotosCount > 0 Then
                For index = 0 To .PrisonFotos.PrisonFotosCount - 1
                    Dim pic As New ucPrisonFotoView
                    panelFotos.Controls.Add(pic)
                    pic.FotografieVezne = .PrisonFotos(index)
                    ' Keeps the thumbnail's aspect ratio at the panel height less 4; e.g. a 100x50
                    ' view in a 194-high panel becomes 380x190.
                    pic.Size = New Size(CInt((pic.Width * (panelFotos.Height - 4)) / pic.Height), panelFotos.Height - 4)
                    ' Uses the already resized width, so a 380-wide thumbnail at index 0 sits at
                    ' 20 and index 1 at 400, leaving no gap between them.
                    pic.Left = index * pic.Width + 20
                    pic.Top = 2
                    pic.BorderStyle = BorderStyle.FixedSingle
                    AddHandler pic.PrisonFotoClick, AddressOf FotoClick
                Next
            End If
        End With
    End Sub

    Private lkPrison As clsPrison
    Public Property PrisonsFotos() As clsPrison
        Get
            Return lkPrison
        End Get
        Set(ByVal value As clsPrison)
            If Not value Is Nothing Then
                lkPrison = value
                LoadPrisonFotos(value)
            End If
        End Set
    End Property

    Public Event UserClickOnImage(ByVal img As clsPrisonFoto)

    Public Sub FotoClick(ByVal img As clsPrisonFoto)
        RaiseEvent UserClickOnImage(img)
    End Sub

    Private Sub btnToTheRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToTheRight.Click

    End Sub

    Private Sub btnToTheLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToTheLeft.Click

    End Sub
End Class

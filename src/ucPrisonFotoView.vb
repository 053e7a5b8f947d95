''' <summary>
''' Shows one clsPrisonFoto in the picture box with its type name and a main-photo label, and raises
''' PrisonFotoClick with that photo when the picture is clicked. Setting FotografieVezne to Nothing
''' is ignored, so the previous photo and labels stay.
''' </summary>
Public Class ucPrisonFotoView

    Event PrisonFotoClick(ByVal pf As clsPrisonFoto)
    Private lkPrisonFoto As clsPrisonFoto


    Private Sub LoadPrisonFoto(ByVal pf As clsPrisonFoto)

        With pf

            .Foto.LoadToPictureBox(pboxPrisonFoto)


            Me.lblFotoType.Text = pf.PrisonFotoType.FotoTypeName

            ' Shows "hlavní" only when IsMainPrisonFoto is True; any other photo gets an empty
            ' label.
            Me.lblMIsMainFoto.Text = IIf(pf.IsMainPrisonFoto = True, "hlavní", "")

            lkPrisonFoto = pf

        End With


    End Sub


    Public Property FotografieVezne() As clsPrisonFoto
        Get
            Return lkPrisonFoto
        End Get
        Set(value As clsPrisonFoto)

            If Not value Is Nothing Then

                LoadPrisonFoto(value)

            End If
        End Set
    End Property

    Private Sub pboxPrisonFoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pboxPrisonFoto.Click

        ' Raises with Nothing if no photo has been assigned yet.
        RaiseEvent PrisonFotoClick(lkPrisonFoto)

    End Sub

End Class

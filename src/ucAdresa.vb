''' <summary>
''' Zobrazuje jednu adresu (ulice, cislo domu, obec, PSC a stat)
''' </summary>
Public Class ucAdresa

#Region "private konstanty a proměnné"
    ''' <summary>
    ''' Placeholder shown in all four labels while no address is set.
    ''' </summary>
    Private Const cEmptyString As String = "--"

    Private lkAdresa As clsAdresa
#End Region

#Region "Property"
    Public Property Adress As clsAdresa
        Get
            Return lkAdresa
        End Get
        Set(ByVal value As clsAdresa)
            ' The labels are filled only here, so later changes inside the same clsAdresa show
            ' only after Adress is set again.
            lkAdresa = value
            ShowAdress()
        End Set
    End Property

    Public Property GroupBoxTitle As String
        Get
            Return gboxAdresa.Text
        End Get
        Set(ByVal value As String)
            gboxAdresa.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Barva textu vsech popisku v komponente
    ''' </summary>
    Public Property LabelsForeColor As Color
        Get
            ' Reads lblStreet alone and relies on the setter giving every label of gboxAdresa the
            ' same colour; the setter reaches only direct children of the group box.
            Return lblStreet.ForeColor
        End Get
        Set(ByVal value As Color)
            For Each ctrl As Control In gboxAdresa.Controls
                If TypeOf ctrl Is Label Then ctrl.ForeColor = value
            Next
        End Set
    End Property
#End Region

#Region "Pomocné procedury a funkce"
    Private Sub ShowAdress()
        If lkAdresa Is Nothing Then
            lblStreet.Text = cEmptyString
            lblTown.Text = cEmptyString
            lblPSC.Text = cEmptyString
            lblCountry.Text = cEmptyString
        Else
            With lkAdresa
                ' Street name and house number share one label, joined by a space.
                lblStreet.Text = .AdressStreet.StreetName & " " & .HouseNumber
                lblTown.Text = .AdressTown.TownName
                lblPSC.Text = .AdressPSC
                lblCountry.Text = .AdressCountry.CountryName
            End With
        End If
    End Sub
#End Region

End Class

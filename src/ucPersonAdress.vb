''' <summary>
''' Zobrazuje adresu osoby a umoznuje vybrat jinou z adres teto osoby, pripadne zadat adresu novou
''' </summary>
Public Class ucPersonAdress

#Region "private konstanty a proměnné"
    Private Const cEmptyString As String = "--"

    Private lkPerson As clsPerson
    Private lkAdresses As clsAdressesOfPerson 'adresy osoby v poradi polozek v cboxAdresses
    Private lkAdressOfPerson As clsAdressOfPerson 'zobrazena adresa
    Private lkCanAddNewAdress As Boolean
    Private lkLoading As Boolean
#End Region

#Region "Property"
    Public Property Person As clsPerson
        Get
            Return lkPerson
        End Get
        Set(ByVal value As clsPerson)
            lkPerson = value
            ' adresa jine osoby se dal nezobrazuje
            If lkAdressOfPerson IsNot Nothing Then
                If lkPerson Is Nothing OrElse lkAdressOfPerson.Person.PersonId <> lkPerson.PersonId Then
                    lkAdressOfPerson = Nothing
                End If
            End If
            LoadAdresses()
            ShowAdress()
        End Set
    End Property

    ''' <summary>
    ''' Zobrazena adresa osoby, Nothing pokud zadna zobrazena neni
    ''' </summary>
    Public Property AdressofPerson As clsAdressOfPerson
        Get
            Return lkAdressOfPerson
        End Get
        Set(ByVal value As clsAdressOfPerson)
            lkAdressOfPerson = value
            ' adresa jine osoby - prevezme se jeji osoba i s jejimi adresami
            If value IsNot Nothing Then
                If lkPerson Is Nothing OrElse value.Person.PersonId <> lkPerson.PersonId Then
                    lkPerson = value.Person
                    LoadAdresses()
                End If
            End If
            ShowAdress()
        End Set
    End Property

    Public Property GroupBoxTitle As String
        Get
            Return gboxAdress.Text
        End Get
        Set(ByVal value As String)
            gboxAdress.Text = value
        End Set
    End Property

    Public Property CanAddNewAdress As Boolean
        Get
            Return lkCanAddNewAdress
        End Get
        Set(ByVal value As Boolean)
            lkCanAddNewAdress = value
            btnAddNewAdress.Visible = value
        End Set
    End Property
#End Region

#Region "Public"
    ''' <summary>
    ''' Zrusi zobrazeni adresy, osoba a seznam jejich adres zustavaji
    ''' </summary>
    Public Sub Clear()
        lkAdressOfPerson = Nothing
        ShowAdress()
    End Sub
#End Region

#Region "Pomocné procedury a funkce"
    ''' <summary>
    ''' Naplni seznam adresami osoby, polozka na indexu i odpovida lkAdresses.AdressOfPerson(i)
    ''' </summary>
    Private Sub LoadAdresses()
        lkLoading = True

        cboxAdresses.Items.Clear()
        If lkPerson Is Nothing Then
            lkAdresses = Nothing
        Else
            lkAdresses = lkPerson.AllPersonAdress
            For i As Integer = 0 To lkAdresses.AdressOfPersonCount - 1
                With lkAdresses.AdressOfPerson(i)
                    cboxAdresses.Items.Add(.AdressType.AdressTypeName & ": " & .PersonAdress.AdressStreet.StreetName & " " & .PersonAdress.HouseNumber & ", " & .PersonAdress.AdressTown.TownName)
                End With
            Next
        End If

        lkLoading = False
    End Sub

    ''' <summary>
    ''' Zobrazi lkAdressOfPerson a oznaci ji v seznamu adres
    ''' </summary>
    Private Sub ShowAdress()
        lkLoading = True

        cboxAdresses.SelectedIndex = -1
        If lkAdressOfPerson Is Nothing Then
            lblStreet.Text = cEmptyString
            lblTown.Text = cEmptyString
            lblCountry.Text = cEmptyString
        Else
            With lkAdressOfPerson.PersonAdress
                lblStreet.Text = .AdressStreet.StreetName & " " & .HouseNumber
                lblTown.Text = .AdressPSC & " " & .AdressTown.TownName
                lblCountry.Text = .AdressCountry.CountryName
            End With
            For i As Integer = 0 To lkAdresses.AdressOfPersonCount - 1
                If lkAdresses.AdressOfPerson(i).PersonAdressId = lkAdressOfPerson.PersonAdressId Then
                    cboxAdresses.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
        btnAddNewAdress.Visible = lkCanAddNewAdress

        lkLoading = False
    End Sub
#End Region

#Region "Controllery"
    Private Sub cboxAdresses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxAdresses.SelectedIndexChanged
        If lkLoading Then Exit Sub
        lkAdressOfPerson = lkAdresses.AdressOfPerson(cboxAdresses.SelectedIndex)
        ShowAdress()
    End Sub

    ''' <summary>
    ''' Zadani nove adresy osoby, po ulozeni se nova adresa zobrazi
    ''' </summary>
    Private Sub btnAddNewAdress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewAdress.Click
        Dim frm As New frmCreateAdress
        frm.CurrentPerson = lkPerson
        If frm.ShowDialog(Me) = DialogResult.OK Then
            ' nova adresa v nactenem seznamu jeste neni
            LoadAdresses()
            Me.AdressofPerson = frm.NewPersonAdress
        End If
    End Sub
#End Region

End Class

' Represents one row of adres_tblAdress, which links a house number to a clsStreet. It is either
' loaded by id through LoadData or created from street, town, postal code and number text.
' Creation resolves the country first, then the town, then the street, and finally inserts the
' address row. The town, postal code and country are all reached through the street.
Imports ADODB
Public Class clsAdresa
    Private lkAdresaId As Integer
    Private lkStreet As clsStreet
    Private lkCisloPopisne As String

    Public ReadOnly Property AdressId As Integer
        Get
            Return lkAdresaId
        End Get
    End Property
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Public Sub New(ByVal Ulice As String, ByVal Mesto As String, ByVal PSC As String, ByVal Cislo As String, Optional ByVal StatId As Integer = 1)
        Dim xCountry As clsCountry
        ' StatId 1 reuses the application's default country object; any other value loads the
        ' country by its id.
        If StatId = 1 Then
            xCountry = VISitorApp.DefaultCountry
        Else
            xCountry = New clsCountry(StatId)
        End If
        Dim xTown As clsTown = xCountry.CreateTown(Mesto, PSC)
        Dim xStreet As clsStreet = xTown.AddStreet(Ulice)
        Dim rec As Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT adres_tblAdress.idAdresa, adres_tblAdress.StreetId, adres_tblAdress.HouseNbr FROM adres_tblAdress;")
        With rec
            .AddNew()
            .Fields("StreetId").Value = xStreet.StreetId
            .Fields("HouseNbr").Value = Cislo
            ' Errors from Update are trapped here; a failed insert leaves the id at 0, so
            ' AdressExists reports False and the street and number stay unset.
            On Error Resume Next
            .Update()
            If Err.Number = 0 Then
                ' The key of the inserted row is read back from the same keyset recordset after
                ' Update.
                lkAdresaId = rec.Fields("idAdresa").Value
                lkCisloPopisne = Cislo
                lkStreet = xStreet
            Else
                lkAdresaId = 0
            End If
            .Close()
        End With
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim rec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblAdress.idAdresa, adres_tblAdress.StreetId, adres_tblAdress.HouseNbr FROM adres_tblAdress WHERE (((adres_tblAdress.idAdresa)=" & id & "));")
        With rec
            ' When no row matches, every field keeps its default: id 0 and street Nothing.
            If .RecordCount > 0 Then
                lkAdresaId = id
                lkStreet = New clsStreet(.Fields("StreetId").Value)
                ' Appending an empty string turns a null house number into an empty string.
                lkCisloPopisne = .Fields("HouseNbr").Value & ""
            End If
            .Close()
        End With
    End Sub

    ReadOnly Property AdressStreet() As clsStreet
        Get
            Return lkStreet
        End Get
    End Property

    ReadOnly Property HouseNumber() As String
        Get
            Return lkCisloPopisne
        End Get
    End Property

    ''' <summary>
    ''' This property and the two below dereference lkStreet, so they need an address that was
    ''' loaded or inserted successfully.
    ''' </summary>
    ReadOnly Property AdressTown() As clsTown
        Get
            Return lkStreet.TownOfStreet
        End Get
    End Property

    ReadOnly Property AdressPSC() As String
        Get
            Return lkStreet.TownOfStreet.TownPSC
        End Get
    End Property

    ReadOnly Property AdressCountry() As clsCountry
        Get
            Return lkStreet.TownOfStreet.TownsCountry
        End Get
    End Property

    ReadOnly Property AdressExists As Boolean
        Get
            Return (Not lkAdresaId = 0)
        End Get
    End Property
End Class

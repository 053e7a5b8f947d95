' Holds the address links of one person as a list of clsAdressOfPerson objects, filled from
' adres_PersonsAdress when the object is constructed. AddNewPersonAdress appends new links to that
' in-memory list. getMainAdress queries the database directly, so it does not read the cached
' list.
Imports ADODB
Public Class clsAdressesOfPerson
    Private lkPerson As clsPerson
    Private lkAdresy As ArrayList
#Region "Constructors"
    Public Sub New(ByVal id As Integer)
        lkPerson = New clsPerson(id)
        LoadData(id)
    End Sub
    Public Sub New(ByVal person As clsPerson)
        lkPerson = person
        LoadData(lkPerson.PersonId)
    End Sub
#End Region
    Private Sub LoadData(ByVal id As Integer)
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_PersonsAdress.idPersonAdress FROM adres_PersonsAdress WHERE (((adres_PersonsAdress.PersonId)=" & id & "));")
        Dim xAdr As clsAdressOfPerson
        ' The list is recreated on every load, so it starts empty even when the person has no
        ' address rows.
        lkAdresy = New ArrayList
        With rec
            If .RecordCount > 0 Then
                ' The static read-only recordset supplies RecordCount, which bounds the loop;
                ' MoveNext advances one row per item.
                For i As Integer = 1 To .RecordCount
                    xAdr = New clsAdressOfPerson(.Fields("idPersonAdress").Value)
                    lkAdresy.Add(xAdr)
                    .MoveNext()
                Next
            End If
            .Close()
        End With
    End Sub
    ReadOnly Property AdressOfPersonCount As Integer
        Get
            If Not lkAdresy Is Nothing Then Return lkAdresy.Count Else Return 0
        End Get
    End Property
    ReadOnly Property AdressOfPerson(ByVal index As Integer) As clsAdressOfPerson
        Get
            ' Indexes that are negative or past the end return Nothing rather than throwing.
            If ((Not lkAdresy Is Nothing) AndAlso (index >= 0)) And (index < lkAdresy.Count) Then
                Return lkAdresy.Item(index)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public Function AddNewPersonAdress(ByVal Adresa As clsAdresa, ByVal Typ As clsAdresaType) As clsAdressOfPerson
        ' The new link joins the cached list, so AdressOfPersonCount grows by one.
        Dim result As New clsAdressOfPerson(lkPerson, Adresa, Typ)
        If lkAdresy Is Nothing Then lkAdresy = New ArrayList
        lkAdresy.Add(result)

        Return result
    End Function
    Public Function getMainAdress() As clsAdresa
        ' Types are joined in and sorted by Importantlevel ascending, so with linked types of
        ' levels 1 and 3 the level-1 address is returned. Links whose type id has no row in
        ' adres_iAdressTypes drop out of the join, and no rows at all gives Nothing.
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT TOP 1 adres_PersonsAdress.AdressId FROM adres_iAdressTypes INNER JOIN adres_PersonsAdress ON adres_iAdressTypes.idAdressType = adres_PersonsAdress.AdresstypeId WHERE (((adres_PersonsAdress.PersonId)=" & lkPerson.PersonId & ")) ORDER BY adres_iAdressTypes.Importantlevel;")
        With rec
            If .RecordCount > 0 Then
                getMainAdress = New clsAdresa(.Fields("AdressId").Value)
            Else
                getMainAdress = Nothing
            End If
            .Close()
        End With
    End Function
End Class

' Loads one address type row by id and exposes its name, short name and importance level as
' read-only values. The importance level is what clsAdressesOfPerson.getMainAdress sorts by,
' lowest first.
Imports ADODB
Public Class clsAdresaType
    Private lkTypAdresyId As Integer
    Private lkTypAdresyNazev As String
    Private lkTypAdresyZkratka As String
    Private lkTypAdresyDulezitost As Integer
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_iAdressTypes.* FROM adres_iAdressTypes WHERE (((adres_iAdressTypes.idAdressType)=" & id & "));")
        With rec
            ' An unknown id leaves the id and level at 0 and both names Nothing; the & "" on the
            ' names turns null columns into empty strings.
            If .RecordCount > 0 Then
                lkTypAdresyId = id
                lkTypAdresyNazev = .Fields("AdressType").Value & ""
                lkTypAdresyZkratka = .Fields("AdressTypeShortly").Value & ""
                lkTypAdresyDulezitost = .Fields("Importantlevel").Value
            End If
            .Close()
        End With
    End Sub
    ReadOnly Property AdressTypeId As Integer
        Get
            Return lkTypAdresyId
        End Get
    End Property
    ReadOnly Property AdressTypeName As String
        Get
            Return lkTypAdresyNazev
        End Get
    End Property
    ReadOnly Property AdressTypeShortName As String
        Get
            Return lkTypAdresyZkratka
        End Get
    End Property
    ''' <summary>
    ''' Lower values win when a person's main address is chosen.
    ''' </summary>
    ReadOnly Property AdressTypeImportantLevel As Integer
        Get
            Return lkTypAdresyDulezitost
        End Get
    End Property
End Class

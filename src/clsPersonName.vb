''' <summary>
''' Keeps the name parts of one person in memory, each part being a row of tblNameOfPersons that
''' links the person id to a clsWordOfName id and a name type. Every change is written to the
''' database first, then the list is reloaded through LoadDataForPerson so it matches the stored
''' rows in rank order, and then ChangeNameValue is raised with FullName in the szjPrijmeniJmeno
''' style. FullName, FirstName and SecondName read only the cached list. The person id is set once
''' by the constructor, and every later query and insert uses it as its key.
''' </summary>
Public Class clsPersonName
    ''' <summary>
    ''' Set by LoadDataForPerson. Inserts use it as PersonIdx, and the delete queries use it as
    ''' their filter.
    ''' </summary>
    Dim lkPersonId As Integer
    ''' <summary>
    ''' Holds boxed lksJmeno values in the order the load query returns them: ascending main-type
    ''' rank, then type rank.
    ''' </summary>
    Dim CastJmena As ArrayList
    Event ChangeNameValue(ByVal NewFullNameVAlue As String)

    ''' <summary>
    ''' One loaded name part. RankH is the rank of its main type and RankV the rank of its own type,
    ''' both from the lookup tables.
    ''' </summary>
    Structure lksJmeno
        Dim IdOfAssignWordToPerson As Integer
        Dim Slovo As clsWordOfName
        Dim Htyp As eMainNamesTypes
        Dim Vtyp As eNamesTypes
        Dim RankH As Integer
        Dim RankV As Integer
    End Structure

    Enum eNamesTypes
        ntNespecifikovano = 1
        ntHlavniJmeno = 2
        ntHlavniPrijmeni = 3
        ''' <summary>
        ''' Without explicit values this is 4 and the next member is 5. The stored NameType integer
        ''' must exist as iTypeNames.idTypeName, or LoadDataForPerson's inner join drops the row.
        ''' </summary>
        ntDalsiJmeno
        ntDalsiPrijmeni
    End Enum

    Enum eStylZobrazeniJmena
        szjJmenoPrijmeni
        szjPrijmeniJmeno
    End Enum

    Enum eMainNamesTypes
        mntNespecifikovano = 1
        mntJmeno = 2
        mntPrijmeni = 3
    End Enum

    Sub New(ByVal PersonId As Integer)
        ' The list must exist before the load, because LoadDataForPerson calls Clear and Add on
        ' it.
        CastJmena = New ArrayList
        LoadDataForPerson(PersonId)
    End Sub

    Public Sub AddPartOfName(ByVal xName As String, ByVal xNamesType As eNamesTypes, Optional ByVal ReplacePrevious As Boolean = True)
        ' With ReplacePrevious, every stored row of this type for the person is deleted first, so
        ' the type ends up holding only the new part. False adds another part beside the existing
        ' ones.
        If ReplacePrevious Then DeleteNamePart(xNamesType)
        AddNewNamesPart(xName, xNamesType)
        ' AddNewNamesPart has already raised this event, so handlers run twice for one call.
        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))

    End Sub

    ''' <summary>
    ''' Maps a detailed type to its main type. ntNespecifikovano, and any value not listed, gives
    ''' mntNespecifikovano.
    ''' </summary>
    Private Function GetMainNameType(ByVal tp As eNamesTypes) As eMainNamesTypes

        Select Case tp
            Case eNamesTypes.ntHlavniJmeno, eNamesTypes.ntDalsiJmeno
                Return eMainNamesTypes.mntJmeno
            Case eNamesTypes.ntHlavniPrijmeni, eNamesTypes.ntDalsiPrijmeni
                Return eMainNamesTypes.mntPrijmeni
            Case Else
                Return eMainNamesTypes.mntNespecifikovano
        End Select
    End Function

    Private Sub AddNewNamesPart(ByVal xName As String, ByVal xNamesType As eNamesTypes)
        Dim Rs As ADODB.Recordset
        Dim Wo As clsWordOfName

        ' The whole table is opened for writing only to append one row.
        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblNameOfPersons.PersonIdx, tblNameOfPersons.xName, tblNameOfPersons.NameType FROM tblNameOfPersons;")
        With Rs
            .AddNew()
            .Fields("PersonIdx").Value = lkPersonId
            ' The row stores the word's Id, not the text itself.
            Wo = New clsWordOfName(xName, GetMainNameType(xNamesType))
            .Fields("xName").Value = Wo.Id
            .Fields("NameType").Value = Convert.ToInt32(xNamesType)
            ' From here on, errors from Update and Close are passed over, and the method still
            ' reloads and raises the event.
            On Error Resume Next
            .Update()
            .Close()
        End With
        Rs = Nothing

        ' The reload brings the new row into CastJmena together with its ranks from the lookup
        ' tables.
        Me.RefreshDataForPerson()

        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    ''' <summary>
    ''' IdOfWordName is the IDname key of the person-to-word row. Only its word id is replaced; the
    ''' name type stays as it was.
    ''' </summary>
    Public Sub ChangeWordOfName(ByVal IdOfWordName As Integer, ByVal NewWordId As Integer)
        Dim Rs As ADODB.Recordset

        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblNameOfPersons.xName FROM tblNameOfPersons WHERE ((tblNameOfPersons.IDname)=" & IdOfWordName & ");")
        With Rs
            ' A row is written only when exactly one row matches. In every case the list is
            ' reloaded and the event is raised.
            If .RecordCount = 1 Then
                .Fields("xName").Value = NewWordId
                On Error Resume Next
                .Update()
            End If
            .Close()
        End With
        Rs = Nothing

        Me.RefreshDataForPerson()

        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))

    End Sub

    Public Sub DeleteWordOfName(ByVal IdOfWordName As Integer)
        Dim Rs As ADODB.Recordset

        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblNameOfPersons.IDname FROM tblNameOfPersons WHERE ((tblNameOfPersons.IDname)=" & IdOfWordName & ");")
        With Rs
            If .RecordCount = 1 Then
                .Delete(ADODB.AffectEnum.adAffectCurrent)
            End If
            .Close()
        End With
        Rs = Nothing

        ' The list is cleared first because LoadDataForPerson clears it only when rows exist.
        ' Deleting the last part would otherwise leave its stale entry in the list.
        Me.CastJmena.Clear()
        Me.RefreshDataForPerson()

        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    ''' <summary>
    ''' Deletes every row of the given type for this person. It neither reloads the list nor raises
    ''' the event; its callers add a part afterwards, and that reloads.
    ''' </summary>
    Private Sub DeleteNamePart(ByVal xNameType As eNamesTypes)
        Dim Rs As ADODB.Recordset, Ri As Integer

        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblNameOfPersons.idname FROM tblNameOfPersons WHERE (((tblNameOfPersons.PersonIdx)=" & lkPersonId & ") AND ((tblNameOfPersons.NameType)=" & Convert.ToInt32(xNameType).ToString & "));")
        With Rs
            If .RecordCount > 0 Then
                ' Walks the rows by count, deleting the current row and then moving to the next
                ' one.
                For Ri = 1 To .RecordCount
                    .Delete(ADODB.AffectEnum.adAffectCurrent)
                    .MoveNext()
                Next
            End If
            .Close()
        End With
        Rs = Nothing

    End Sub

    ''' <summary>
    ''' Removes all of the person's rows but does not reload CastJmena, so the event value is built
    ''' from the cached parts.
    ''' </summary>
    Private Sub DeleteAllNameParts()
        Dim Rs As ADODB.Recordset, Ri As Integer

        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblNameOfPersons.idname FROM tblNameOfPersons WHERE ((tblNameOfPersons.PersonIdx)=" & lkPersonId & ");")
        With Rs
            If .RecordCount > 0 Then
                For Ri = 1 To .RecordCount
                    .Delete(ADODB.AffectEnum.adAffectCurrent)
                    .MoveNext()
                Next
            End If
            .Close()
        End With
        Rs = Nothing

        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    Public Sub ReplacePartOfname(ByVal NewPN As String, ByVal TypePN As eNamesTypes)

        ' This raises the event twice, and the line below raises it a third time.
        AddPartOfName(NewPN, TypePN, True)

        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    Private Sub RefreshDataForPerson()
        LoadDataForPerson(lkPersonId)
    End Sub

    Public Sub AddBasicName(ByVal Fname As String, ByVal Sname As String)
        ' Both main parts are removed before either is added. Each AddNewNamesPart reloads and
        ' raises the event, so the first event shows the new first part with no ntHlavniPrijmeni
        ' part.
        DeleteNamePart(eNamesTypes.ntHlavniJmeno)
        DeleteNamePart(eNamesTypes.ntHlavniPrijmeni)

        AddNewNamesPart(Fname, eNamesTypes.ntHlavniJmeno)
        AddNewNamesPart(Sname, eNamesTypes.ntHlavniPrijmeni)

        RaiseEvent ChangeNameValue(Me.FullName(eStylZobrazeniJmena.szjPrijmeniJmeno))

    End Sub

    ''' <summary>
    ''' szjJmenoPrijmeni joins all cached parts in list order, separated by single spaces. Either
    ''' style returns "" when the list is empty.
    ''' </summary>
    Public ReadOnly Property FullName(Optional ByVal Typ As eStylZobrazeniJmena = eStylZobrazeniJmena.szjPrijmeniJmeno) As String
        Get
            Dim SL As String = "", iSl As Integer, JJ As ArrayList, RI As Integer, Ucast As lksJmeno, Mh As Integer

            Select Case Typ
                Case eStylZobrazeniJmena.szjJmenoPrijmeni
                    For iSl = 0 To Me.CastJmena.Count - 1
                        If iSl > 0 Then SL = SL & " "
                        Ucast = CastJmena(iSl)
                        SL = SL & Ucast.Slovo.Jmeno
                    Next
                Case eStylZobrazeniJmena.szjPrijmeniJmeno
                    JJ = New ArrayList
                    ' Mh starts at the highest RankH among the parts, so a part whose RankH is
                    ' below 1 is left out of this style.
                    Dim MaxH As Integer = 0
                    For RI = 0 To Me.CastJmena.Count - 1
                        Ucast = CastJmena(RI)
                        If Ucast.RankH > MaxH Then MaxH = Ucast.RankH
                    Next
                    ' Example: parts A with RankH 1, B with RankH 2 and C with RankH 2, where C
                    ' comes after B in the list. The result is "B C A", because equal RankH values
                    ' keep their list order.
                    For Mh = MaxH To 1 Step -1
                        For RI = 0 To Me.CastJmena.Count - 1
                            Ucast = CastJmena(RI)
                            If Ucast.RankH = Mh Then
                                If SL.Length > 0 Then SL = SL & " "
                                Ucast = CastJmena(RI)
                                SL = SL & Ucast.Slovo.Jmeno
                            End If
                        Next
                    Next
                    JJ = Nothing
            End Select
            Return SL
        End Get
    End Property

    ''' <summary>
    ''' Uses szjJmenoPrijmeni, unlike the event and FullName's default style.
    ''' </summary>
    Public ReadOnly Property ToString As String
        Get
            Return Me.FullName(eStylZobrazeniJmena.szjJmenoPrijmeni)
        End Get
    End Property

    Private Sub LoadDataForPerson(ByVal personId As Integer)
        Dim up As lksJmeno, Rs As ADODB.Recordset, RI As Integer = 0
        lkPersonId = personId
        ' The inner joins skip any row whose NameType has no iTypeNames entry, or whose type has
        ' no matching main type.
        Rs = VISitorApp.MyDtb.GetRecForRead("SELECT tblNameOfPersons.IDname, tblNameOfPersons.PersonIdx, tblNameOfPersons.xName, iTypeNames.PartOfName, tblNameOfPersons.NameType, iMainTypeNames.Rank AS MainRank, iTypeNames.Rank FROM (iMainTypeNames INNER JOIN iTypeNames ON iMainTypeNames.idMainNamePart = iTypeNames.PartOfName) INNER JOIN tblNameOfPersons ON iTypeNames.idTypeName = tblNameOfPersons.NameType WHERE(((tblNameOfPersons.PersonIdx) = " & personId & ")) ORDER BY iMainTypeNames.Rank, iTypeNames.Rank;")


        With Rs
            ' When no rows are returned, the existing list is left as it is rather than cleared.
            If .RecordCount > 0 Then
                Me.CastJmena.Clear()
                For RI = 1 To .RecordCount
                    up.IdOfAssignWordToPerson = Convert.ToInt32(.Fields("IDname").Value)
                    up.Slovo = New clsWordOfName(Convert.ToInt32(.Fields("xName").Value))
                    up.Vtyp = CType(Convert.ToInt32(.Fields("NameType").Value), eNamesTypes)
                    up.RankH = Convert.ToInt32(.Fields("MainRank").Value)
                    up.RankV = Convert.ToInt32(.Fields("Rank").Value)
                    ' up is a structure, so Add boxes a copy. Reusing up on the next pass does not
                    ' change entries already added.
                    CastJmena.Add(up)
                    .MoveNext()
                Next
            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Returns the word of the first part in list order that has the given type, or "" when none
    ''' has it.
    ''' </summary>
    Private Function FindPartOfName(ByVal part As eNamesTypes) As String
        Dim nalez As String = "", s As lksJmeno
        For Ri As Integer = 0 To CastJmena.Count - 1
            s = CastJmena(Ri)
            If s.Vtyp = part Then
                s = CastJmena(Ri)
                nalez = s.Slovo.Jmeno
                Exit For
            End If
        Next
        Return nalez
    End Function

    ''' <summary>
    ''' The setter replaces all parts of type ntHlavniJmeno, which reloads the list and raises the
    ''' event.
    ''' </summary>
    Public Property FirstName As String
        Get
            Return Me.FindPartOfName(eNamesTypes.ntHlavniJmeno)
        End Get
        Set(ByVal value As String)
            Me.ReplacePartOfname(value, eNamesTypes.ntHlavniJmeno)
        End Set
    End Property

    Public Property SecondName As String
        Get
            Return Me.FindPartOfName(eNamesTypes.ntHlavniPrijmeni)
        End Get
        Set(value As String)
            Me.ReplacePartOfname(value, eNamesTypes.ntHlavniPrijmeni)
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list, not a copy. A caller's changes alter FullName, and the next reload
    ''' replaces the contents.
    ''' </summary>
    Public ReadOnly Property AllNames As ArrayList
        Get
            Return CastJmena
        End Get
    End Property

End Class

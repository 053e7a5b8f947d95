Imports System.Collections

''  ###################################################################################
''   Trida pro nacteni udaju pohlavi 
''                                             
''  ###################################################################################
Public Class clsSex


    ''' <summary>
    ''' Set to the requested id even when no row matches, so SexId and IsNotDefined still report the
    ''' value the caller passed.
    ''' </summary>
    Private lkSexId As Integer
    Private lkSexName As String
    ''' <summary>
    ''' Derived from the IsMan and IsWoman flags; stays False when no row was found, because
    ''' LoadDataFor then assigns nothing.
    ''' </summary>
    Private lkSexIsUnKnow As Boolean
    Private lkIsMale, lkIsFemale As Boolean

    ''' <summary>
    ''' The constructor passes these values straight to the IDsex filter: estNeurceno is 1, estMale
    ''' 2, and estFemale and ensUnKnow get 3 and 4 by implicit numbering.
    ''' </summary>
    Public Enum eSexTypes
        estNeurceno = 1
        estMale = 2
        estFemale
        ensUnKnow
    End Enum
    ''' <summary>
    ''' Converts the enum member to its integer value, so New(eSexTypes.estMale) reads the row with
    ''' IDsex 2.
    ''' </summary>
    Sub New(ByVal SexType As eSexTypes)
        LoadDataFor(Convert.ToInt32(SexType))
    End Sub
    Sub New(ByVal id As Integer)
        LoadDataFor(id)
    End Sub
    ''' <summary>
    ''' Reads one iTypeOfSex row; SexName, IsMen and IsWoman keep their defaults (Nothing, False,
    ''' False) when the id has no row.
    ''' </summary>
    Private Sub LoadDataFor(ByVal id As Integer)
        Dim xRec As ADODB.Recordset

        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT iTypeOfSex.IDsex, iTypeOfSex.SexType, iTypeOfSex.IsWoman, iTypeOfSex.IsMan, iTypeOfSex.RodSlova FROM iTypeOfSex WHERE (((iTypeOfSex.IDsex)=" & id & "));")

        lkSexId = id

        If xRec.RecordCount > 0 Then
            With xRec
                lkSexId = id
                lkSexName = .Fields("SexType").Value
                lkIsMale = .Fields("IsMan").Value
                lkIsFemale = .Fields("IsWoman").Value
                ' Xor is True only when exactly one flag is set, so the negation marks the sex
                ' unknown when the row has both IsMan and IsWoman set or neither; IsMan True with
                ' IsWoman False gives False.
                lkSexIsUnKnow = Not (lkIsFemale Xor lkIsMale)
            End With
        End If
        xRec.Close()
    End Sub

    Public ReadOnly Property SexName() As String
        Get
            Return Me.lkSexName
        End Get
    End Property

    Public ReadOnly Property IsWoman() As Boolean
        Get
            Return Me.lkIsFemale
        End Get
    End Property

    ReadOnly Property IsMen() As Boolean
        Get
            Return Me.lkIsMale
        End Get
    End Property

    ReadOnly Property IsUnKnow() As Boolean
        Get
            Return Me.lkSexIsUnKnow
        End Get
    End Property

    '#### 1 = neuvedeno
    Public ReadOnly Property IsNotDefined() As Boolean
        Get
            ' Compares the stored id with estNeurceno (1), so the answer does not depend on a
            ' database row being found.
            Return lkSexId = eSexTypes.estNeurceno
        End Get
    End Property

    ReadOnly Property SexId() As Integer
        Get
            Return Me.lkSexId
        End Get
    End Property

    ''' <summary>
    ''' Returns the integer value of the enum member without using the instance; with no declared
    ''' return type the result comes back as Object.
    ''' </summary>
    Public Function GetSexId(ByVal sex As eSexTypes)
        Return Convert.ToInt32(sex)
    End Function

End Class

#Region "Tituly"
''  ###################################################################################
''   Trida pro tituly ziskame prehled moznych titulu v mozne pozici:
''                                          1= titul je v predu (pred jmenem), 
''                                          2 = titul je do jmena, 
''                                          3 = je za jmenem 
''  ###################################################################################
Public Class clsTitul

    ''' <summary>
    ''' Row id loaded by the parameterless constructor.
    ''' </summary>
    Private Const lkcNoneTitulId As Integer = 1
    Private lkTitulId As Integer  ' id tabulky tituls 
    Private lkTitulName As String  ' Ing, pr, ... 
    Private lkPositionDesc As String
    Private lkPosIsBeforeOfName As Boolean
    Private lkThisIsNoTitul As Boolean
    ''' <summary>
    ''' Key of the joined position row; IsSameTitulPosition compares two titles only by this value.
    ''' </summary>
    Private lkPositionId As Integer


    Sub New()
        LoadData(lkcNoneTitulId)
    End Sub

    Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    ''' <summary>
    ''' Reads one title joined with its position row; because of the INNER JOIN, a title whose
    ''' position has no matching row yields no record and every field keeps its default (id 0, texts
    ''' Nothing, flags False).
    ''' </summary>
    Private Sub LoadData(ByVal id As Integer)
        Dim xRec As ADODB.Recordset, xRecTP As ADODB.Recordset


        '### lkPosIsBeforeOfName : > 0 Znamena je pred jmenem 
        '###                       - je===0 za jmenem 
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT person_iTituls.TitulId, person_iTituls.Titul, person_iTituls.IsNone, person_iTitulPositions.TitulPositonId, person_iTitulPositions.PositionDescription, person_iTitulPositions.AtStart, person_iTitulPositions.AtEnd FROM person_iTituls INNER JOIN person_iTitulPositions ON person_iTituls.TitulPosition = person_iTitulPositions.TitulPositonId WHERE (((person_iTituls.TitulId)=" & id & "));")
        xRecTP = xRec

        If xRecTP.RecordCount > 0 Then
            With xRecTP
                lkTitulId = id
                ' Appending an empty string turns a database null into an empty string, so the
                ' text properties return "" for a null column.
                lkTitulName = .Fields("Titul").Value & ""
                lkPositionDesc = .Fields("PositionDescription").Value & ""
                lkPosIsBeforeOfName = .Fields("AtStart").Value
                lkThisIsNoTitul = .Fields("IsNone").Value
                lkPositionId = Convert.ToInt32(.Fields("TitulPositonId").Value)
            End With
        End If


        ' The recordset is closed whether or not a row was found.
        xRecTP.Close()
        xRecTP = Nothing


    End Sub
    ReadOnly Property TitulId() As Integer
        Get
            Return Me.lkTitulId
        End Get
    End Property

    ReadOnly Property TitulName() As String
        Get
            Return Me.lkTitulName
        End Get
    End Property

    ReadOnly Property IsNoTitul() As Boolean
        Get
            Return Me.lkThisIsNoTitul
        End Get
    End Property

    ''' <summary>
    ''' For the no-title row both TitulIsAtFront and TitulIsAtEnd are False. For any other title
    ''' exactly one is True, decided only by AtStart.
    ''' </summary>
    ReadOnly Property TitulIsAtFront() As Boolean
        Get
            Return Not lkThisIsNoTitul And lkPosIsBeforeOfName
        End Get
    End Property
    ReadOnly Property TitulIsAtEnd() As Boolean
        Get
            Return Not lkThisIsNoTitul And Not lkPosIsBeforeOfName
        End Get
    End Property


    ReadOnly Property PositionDescription() As String
        Get
            Return Me.lkPositionDesc
        End Get
    End Property

    ''' <summary>
    ''' Titles match when their position keys are equal, whatever their text; passing Nothing raises
    ''' a NullReferenceException.
    ''' </summary>
    Function IsSameTitulPosition(ByVal Titul As clsTitul) As Boolean
        Return Me.lkPositionId = Titul.PositionId
    End Function

    ReadOnly Property PositionId() As Integer
        Get
            Return Me.lkPositionId
        End Get
    End Property

End Class


''  Trida pro priradeni titulu osobe
''   
''   
Public Class clsTitulOfPerson
    Private lkPersonId As Integer
    Private lkTitul As clsTitul
    Private lkRelationId As Integer 'id z person_tblTitulOfPerson
    ''' <summary>
    ''' Validity of the assignment; only its ValidityId is written to the ValidateId column.
    ''' </summary>
    Private lkValidity As clsValidity

    Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    ''' <summary>
    ''' Building an assignment this way inserts it at once: lkRelationId 0 makes SaveData append a
    ''' row, after which the generated PersonTitulId is kept.
    ''' </summary>
    Sub New(ByVal PersonId As Integer, ByVal Titul As clsTitul)
        lkRelationId = 0
        lkPersonId = PersonId
        lkTitul = Titul
        lkValidity = New clsValidity(True, True)
        SaveData()
        
    End Sub

    ''' <summary>
    ''' Loads the assignment and builds its clsTitul and clsValidity from the stored ids, each
    ''' issuing its own query; with no matching row lkTitul and lkValidity stay Nothing, so Titul,
    ''' IsValidated and SaveData need a found row.
    ''' </summary>
    Private Sub LoadData(ByVal id As Integer)

        Dim xRec As ADODB.Recordset, xRecTP As ADODB.Recordset

        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT person_tblTitulOfPerson.PersonTitulId, person_tblTitulOfPerson.PersonId, person_tblTitulOfPerson.TitulId, person_tblTitulOfPerson.ValidateId FROM person_tblTitulOfPerson WHERE (((person_tblTitulOfPerson.PersonTitulId)=" & id & "));")
        xRecTP = xRec

        If xRecTP.RecordCount > 0 Then
            With xRecTP
                lkRelationId = id
                lkPersonId = Convert.ToInt32(.Fields("PersonId").Value)
                lkTitul = New clsTitul(Convert.ToInt32(.Fields("TitulId").Value))
                lkValidity = New clsValidity(Convert.ToInt32(.Fields("ValidateId").Value))
            End With
        End If

        xRecTP.Close()
        xRecTP = Nothing
    End Sub

    ''' <summary>
    ''' Writes the person, title and validity ids: a known relation id opens only that row for
    ''' editing, while id 0 opens the whole table so a new row can be appended.
    ''' </summary>
    Public Sub SaveData()
        Dim xRec As ADODB.Recordset

        ' ### Pokus o nalezeni zaznamu ###
        If lkRelationId <> 0 Then
            xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT person_tblTitulOfPerson.PersonTitulId, person_tblTitulOfPerson.PersonId, person_tblTitulOfPerson.TitulId, person_tblTitulOfPerson.ValidateId FROM person_tblTitulOfPerson WHERE (((person_tblTitulOfPerson.PersonTitulId)=" & lkRelationId & "));")
            ' If the stored row no longer exists the id is cleared, so the AddNew below inserts a
            ' fresh row instead of editing nothing.
            If xRec.RecordCount = 0 Then lkRelationId = 0
        Else
            xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT person_tblTitulOfPerson.PersonTitulId, person_tblTitulOfPerson.PersonId, person_tblTitulOfPerson.TitulId, person_tblTitulOfPerson.ValidateId FROM person_tblTitulOfPerson;")
        End If

        With xRec
            If lkRelationId = 0 Then
                .AddNew()
            End If
            .Fields("PersonId").Value = lkPersonId
            ' Requires lkTitul and lkValidity to be set; both constructors provide them when data
            ' exists.
            .Fields("TitulId").Value = lkTitul.TitulId
            .Fields("ValidateId").Value = lkValidity.ValidityId
        End With

        ' From here on errors are suppressed; only a successful Update of a new row copies back
        ' the generated PersonTitulId, so after a failed insert TitulOfPersonId stays 0.
        On Error Resume Next
        xRec.Update()
        If Err.Number = 0 And lkRelationId = 0 Then
            lkRelationId = xRec.Fields("PersonTitulId").Value
        End If

        xRec.Close()
        xRec = Nothing

    End Sub

    ''' <summary>
    ''' The row is not deleted: the validity object gets SetMainValidity(False) and the assignment
    ''' is saved again with the same validity id.
    ''' </summary>
    Public Sub RemoveTitulOfPerson()
        lkValidity.SetMainValidity(False)
        SaveData()
    End Sub


#Region "Properties"

    ReadOnly Property TitulOfPersonId() As Integer
        Get
            Return Me.lkRelationId
        End Get
    End Property


    ReadOnly Property Titul() As clsTitul
        Get
            Return Me.lkTitul
        End Get
    End Property

    ReadOnly Property PersonId() As Integer
        Get
            Return Me.lkPersonId
        End Get
    End Property

    ReadOnly Property IsValidated() As Boolean
        Get
            Return Me.lkValidity.IsValidNow
        End Get
    End Property

    ReadOnly Property Validity() As clsValidity
        Get
            Return Me.lkValidity
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Inserts a new assignment for this object's person immediately and returns it; this instance
    ''' is left unchanged.
    ''' </summary>
    Public Function AddNewTitulToPerson(ByVal Titul As clsTitul) As clsTitulOfPerson
        Return New clsTitulOfPerson(Me.lkPersonId, Titul)
    End Function

End Class


#End Region

#Region "Mesta"
''  ###################################################################################
''   Trida pro nacteni mesta 
''                                             
''  ###################################################################################
Public Class clsTown

    Private lkTownId As Integer
    Private lkTownName As String
    Private lkTownPSC As String
    Private lkTownsCountry As clsCountry
    
    Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    ''' <summary>
    ''' Loads one town and its country; text columns are null-safe through the empty-string append,
    ''' while StatId must be non-null for Convert.ToInt32.
    ''' </summary>
    Private Sub LoadData(ByVal id As Integer)
        Dim xRec As ADODB.Recordset

        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblTowns.idTown, adres_tblTowns.TownName, adres_tblTowns.PSC, adres_tblTowns.StatId FROM adres_tblTowns WHERE (((adres_tblTowns.idTown)=" & id & "));")
        With xRec
            If .RecordCount > 0 Then
                lkTownId = id
                lkTownName = .Fields("TownName").Value & ""
                lkTownPSC = .Fields("PSC").Value & ""
                lkTownsCountry = New clsCountry(Convert.ToInt32(.Fields("StatId").Value))
            End If
        End With
        xRec.Close()
        xRec = Nothing
    End Sub


    ReadOnly Property TownId() As Integer
        Get
            Return Me.lkTownId
        End Get
    End Property

    ReadOnly Property TownName() As String
        Get
            Return Me.lkTownName
        End Get
    End Property

    ReadOnly Property TownPSC() As String
        Get
            Return Me.lkTownPSC
        End Get
    End Property

    ReadOnly Property TownsCountry() As clsCountry
        Get
            Return Me.lkTownsCountry
        End Get
    End Property

    ''' <summary>
    ''' Queries the streets on every access and returns a new list of clsStreet objects, each
    ''' loading its own row, so a town with 20 streets costs 21 queries per read; the loop relies on
    ''' RecordCount giving the real row count.
    ''' </summary>
    ReadOnly Property AllStreets() As ArrayList
        Get
            Dim xRec As ADODB.Recordset, al As ArrayList, i As Integer, Street As clsStreet

            xRec = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblStreets.idStreet FROM adres_tblStreets WHERE (((adres_tblStreets.TownId)=" & lkTownId & "));")
            al = New ArrayList
            With xRec
                If .RecordCount > 0 Then
                    For i = 1 To .RecordCount
                        Street = New clsStreet(Convert.ToInt32(.Fields("idStreet").Value))
                        al.Add(Street)
                        .MoveNext()
                    Next
                End If
            End With
            xRec.Close()
            AllStreets = al
        End Get
    End Property


    ''  Pridame ulici k meste 
    Function AddStreet(ByVal StreetName As String) As clsStreet
        ' Returns the existing street of the same name rather than inserting a duplicate; only
        ' when GetStreetByName finds none is a row appended with this town's id, and Nothing is
        ' returned if that insert fails.
        Dim Street As clsStreet, xRec As ADODB.Recordset

        Street = Nothing

        Street = GetStreetByName(StreetName)

        If (Street Is Nothing) Then
            xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT adres_tblStreets.idStreet, adres_tblStreets.TownId, adres_tblStreets.StreetName FROM adres_tblStreets;")
            With xRec
                .AddNew()
                .Fields("StreetName").Value = StreetName
                .Fields("TownId").Value = lkTownId

                ' Errors raised by Update are suppressed, so a failed insert leaves Street as
                ' Nothing.
                On Error Resume Next
                .Update()
                ' After a successful Update the recordset sits on the new row, so idStreet is its
                ' generated key.
                If Err.Number = 0 Then Street = New clsStreet(.Fields("idStreet").Value)
            End With
            xRec.Close()
            xRec = Nothing
        End If
        AddStreet = Street
    End Function

    ''  Najdeme ulici v tomto meste podle jeji primarni hodnoty 
    Function GetStreetByName(ByVal StreetName As String) As clsStreet
        ' Matches names with LIKE after doubling apostrophes, so a name such as A'B is sent as
        ' A''B; LIKE wildcard characters in the name act as patterns, and only the first matching
        ' row is used.
        Dim xRec As ADODB.Recordset


        xRec = VISitorApp.MyDtb.GetRecForRead(
         "SELECT adres_tblStreets.idStreet " +
         "FROM adres_tblStreets WHERE (((adres_tblStreets.TownId)=" + lkTownId.ToString + ")" +
         " AND ((adres_tblStreets.StreetName) Like '" + Replace(StreetName, "'", "''") + "'));"
        )
        With xRec
            If .RecordCount > 0 Then
                GetStreetByName = New clsStreet(Convert.ToInt32(.Fields("idStreet").Value))
            Else
                GetStreetByName = Nothing
            End If
        End With
        xRec.Close()
        xRec = Nothing
    End Function

End Class

#End Region

''  Trida pro nacteni druhu jmen 
''                                          on Czech :
''                                                  Jmeno, prijmeni, celejmeno, prozviskoKdo, ...                                             
Public Class clsTypeOfName

    Private lkTONid As Integer
    Private lkTONname As String
    Private lkTONRank As Integer
    Private lkTONdescription As String
    Private lkTONnamepart As Integer

    Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        Dim xRec As ADODB.Recordset

        ' Selects every column, and each field is then read by name.
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT iTypeNames.* FROM iTypeNames WHERE ((iTypeNames.idTypeName)=" & id & ");")
        With xRec
            If .RecordCount > 0 Then


                ' From here errors are ignored: a failing read leaves that field at its default (0
                ' or Nothing) and execution continues with the next line.
                On Error Resume Next
                lkTONid = id
                If IsDBNull(.Fields("TypeName").Value) Then
                    ' A null TypeName gets a generated label, e.g. id 7 gives "Název pro 7".
                    lkTONname = "Název pro " & id
                Else
                    lkTONname = .Fields("TypeName").Value & ""
                End If

                lkTONRank = .Fields("Rank").Value
                If IsDBNull(.Fields("Popis").Value) Then
                    lkTONdescription = ""
                Else
                    lkTONdescription = .Fields("Popis").Value & ""
                End If


                lkTONnamepart = .Fields("PartOfName").Value


            End If
        End With
        xRec.Close()
        xRec = Nothing
    End Sub

    ''  Zjistime, zda se jedna o vykricane jmeno 
    ''                                                                   zakazane jmeno  
    ReadOnly Property ForbiddenType() As Boolean
        Get
            ' Decided by the id alone: the type with id 1 counts as forbidden, whatever its stored
            ' name.
            Return Me.lkTONid = 1
        End Get
    End Property
    ReadOnly Property tonId() As Integer
        Get
            Return Me.lkTONid
        End Get
    End Property

    ReadOnly Property tonName() As String
        Get
            Return Me.lkTONname
        End Get
    End Property

    ReadOnly Property tonPopis() As String
        Get
            Return Me.lkTONdescription
        End Get
    End Property

    ''  Hodnost druhu jmena - v jakem poradi se spojuje 
    ' dusledek vznik, ze hodnota aktualniho clanu se musi prekryt za 
    '   dopredu ziskaneho prekrytim  => moc nevyhovuje 
    '                                za predpokladu ze se budu vycet celych jmen, ze otaznika/prezviska/neznamy a stejne hodnosti
    ReadOnly Property tonRank() As Integer
        Get
            Return Me.lkTONRank
        End Get
    End Property

    ''' <summary>
    ''' Returns the PartOfName column as read, or 0 when the row or the column could not be read.
    ''' </summary>
    ReadOnly Property tonIncludesToPartOfname() As Integer
        Get
            Return Me.lkTONnamepart
        End Get
    End Property


End Class

''  Trida pro cast jmena , patri sem mena i otazniky 
Public Class clsWordOfName

    Private lkId As Integer
    Private lkName As String
    Private lkType As Integer
    Private lkWordNotFound As Boolean
    Private lkWordWasCreated As Boolean

    ''' <summary>
    ''' Loads a word by id; lkWordNotFound is set to True when the row is found and is what
    ''' WordWasNotLoaded returns.
    ''' </summary>
    Sub New(ByVal id As Integer)
        Dim xRec As ADODB.Recordset
        lkWordNotFound = False
        lkWordWasCreated = False
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT iNames.idNamesWord, iNames.xNamesWord, iNames.SavedAs FROM iNames WHERE (((iNames.idNamesWord)=" & id & "));")
        If xRec.RecordCount > 0 Then
            With Me
                .lkWordNotFound = True
                .lkId = id
                .lkName = xRec.Fields("xNamesWord").Value
                .lkType = xRec.Fields("SavedAs").Value
            End With
        End If
        xRec.Close()

    End Sub

    ''' <summary>
    ''' Looks the word up by its exact text (apostrophes doubled). If no row matches, it inserts
    ''' one with type TypJmena (default 1). WordWasCreated is True only in that case.
    ''' </summary>
    Sub New(ByVal slovo As String, Optional ByVal TypJmena As Integer = 1)
        Dim xRec As ADODB.Recordset
        lkWordNotFound = False
        lkWordWasCreated = False

        ' Exact-text lookup; the insert branch below runs only when no row matches.
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT iNames.idNamesWord, iNames.xNamesWord, iNames.SavedAs FROM iNames WHERE (((iNames.xNamesWord)='" & Replace(slovo, "'", "''") & "'));")
        If xRec.RecordCount > 0 Then
            With Me
                .lkWordNotFound = True
                .lkId = xRec.Fields("idNamesWord").Value
                .lkName = xRec.Fields("xNamesWord").Value
                .lkType = xRec.Fields("SavedAs").Value
            End With
        Else

            ' The read recordset is closed before a writable one over the whole table is opened
            ' for AddNew.
            xRec.Close()
            xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT iNames.idNamesWord, iNames.xNamesWord, iNames.SavedAs FROM iNames;")
            With xRec
                .AddNew()
                .Fields("xNamesWord").Value = slovo
                .Fields("SavedAs").Value = TypJmena
                ' This Update has no error suppression, so a failed insert raises to the caller
                ' before any field of the object is set.
                .Update()
                ' Reads the generated key from the row just inserted.
                lkId = .Fields("idNamesWord").Value
                lkName = slovo
                lkType = TypJmena
                lkWordNotFound = True
                lkWordWasCreated = True
            End With
        End If
        ' Closes whichever recordset is open at this point: the read one when a match was found,
        ' otherwise the write one.
        xRec.Close()
    End Sub

    ReadOnly Property Jmeno() As String
        Get
            Return Me.lkName
        End Get

    End Property

    ReadOnly Property Id() As Integer
        Get
            Return Me.lkId
        End Get
    End Property

    ReadOnly Property TypSlovaId() As Integer
        Get
            Return Me.lkType
        End Get
    End Property


    ''' <summary>
    ''' True after the row was found by either constructor or inserted by the string constructor;
    ''' False only when the id constructor finds no row.
    ''' </summary>
    ReadOnly Property WordWasNotLoaded() As Boolean
        Get
            Return Me.lkWordNotFound
        End Get
    End Property

    ReadOnly Property WordWasCreated() As Boolean
        Get
            Return Me.lkWordWasCreated
        End Get
    End Property

    ''' <summary>
    ''' Returns the word text, or Nothing when the id constructor found no row.
    ''' </summary>
    ReadOnly Property ToString() As String
        Get
            Return Me.lkName
        End Get
    End Property

End Class


#Region "Veci z data properties "
''  ###################################################################################
''   Trida pro nacteni informace ocislu DELKA TRESTU 
''                                             
''  ###################################################################################
Public Class clsDelkaTrestu


    ''' <summary>
    ''' The length is kept as a single day count; years and months are derived from it with fixed
    ''' 30-day months and 360-day years.
    ''' </summary>
    Private lkTotalDays As Integer
    ''' <summary>
    ''' Row id in pev_tblTimeOfPenalty; 0 means no row is known, so the next SaveData inserts one.
    ''' </summary>
    Private lkTOPid As Integer

    Private Const cOneMonth As Integer = 30
    Private Const cOneYear As Integer = 360

    ''' <summary>
    ''' Starts at 0 days with no row; nothing is written until a value is added or set.
    ''' </summary>
    Sub New()
        lkTotalDays = 0

    End Sub

    Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub

    ReadOnly Property TotalDays() As Integer
        Get
            Return Me.lkTotalDays
        End Get
    End Property

    ''' <summary>
    ''' Whole years by integer division, e.g. 400 days gives 1.
    ''' </summary>
    ReadOnly Property GetPartOfYears() As Integer
        Get
            Return (Me.lkTotalDays \ cOneYear)
        End Get
    End Property

    ReadOnly Property GetPartOfMonths() As Integer
        Get
            ' Remainder after whole years in 30-day months: 400 − 360 = 40, and 40 \ 30 = 1.
            Return ((Me.lkTotalDays - (GetPartOfYears * cOneYear)) \ cOneMonth)
        End Get
    End Property
    ReadOnly Property GetPartOfDay() As Integer
        Get
            ' What is left after years and months: 400 − (360 + 30) = 10, so ToString gives "1r,
            ' 1m, 10d".
            Return Me.lkTotalDays - ((GetPartOfYears * cOneYear) + (GetPartOfMonths * cOneMonth))
        End Get
    End Property

    ''' <summary>
    ''' Every change is written to the database at once; a negative count shortens the length.
    ''' </summary>
    Public Sub AddDays(ByVal cnt As Integer)
        lkTotalDays += cnt
        SaveData()
    End Sub

    Public Sub AddMonth(ByVal cnt As Integer)
        Me.AddDays(cnt * cOneMonth)
    End Sub

    Public Sub AddYears(ByVal cnt As Integer)
        Me.AddDays(cnt * cOneYear)
    End Sub

    ''' <summary>
    ''' Combines all parts into days before a single save, e.g. y=1, m=2, d=5 adds 5 + 60 + 360 =
    ''' 425 days.
    ''' </summary>
    Public Sub AddValue(Optional ByVal y As Integer = 0, Optional ByVal m As Integer = 0, Optional ByVal d As Integer = 0)
        AddDays(d + (m * cOneMonth) + (y * cOneYear))
    End Sub

    ''' <summary>
    ''' Resets to zero and reuses AddDays, so the new value is written in one save.
    ''' </summary>
    Public Sub SetValue(Optional ByVal y As Integer = 0, Optional ByVal m As Integer = 0, Optional ByVal d As Integer = 0)
        lkTotalDays = 0
        AddDays(d + (m * cOneMonth) + (y * cOneYear))
    End Sub


    ''' <summary>
    ''' A missing row leaves the total at 0 and the id 0, so the first change inserts a new row
    ''' rather than updating.
    ''' </summary>
    Private Sub LoadData(ByVal id As Integer)
        Dim xRec As ADODB.Recordset
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblTimeOfPenalty.TimePenalty FROM pev_tblTimeOfPenalty WHERE (((pev_tblTimeOfPenalty.idTimeOfPenalty)=" & id & "));")
        If xRec.RecordCount > 0 Then
            lkTotalDays = xRec.Fields("TimePenalty").Value
            lkTOPid = id
        Else
            lkTOPid = 0
        End If
        xRec.Close()
    End Sub

    Private Sub SaveData()
        Dim xRec As ADODB.Recordset
        ' With a known id only TimePenalty is rewritten; if that row has disappeared nothing is
        ' written and the id stays unchanged.
        If lkTOPid <> 0 Then
            xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblTimeOfPenalty.TimePenalty FROM pev_tblTimeOfPenalty WHERE (((pev_tblTimeOfPenalty.idTimeOfPenalty)=" & lkTOPid & "));")
            If xRec.RecordCount > 0 Then
                xRec.Fields("TimePenalty").Value = lkTotalDays
                xRec.Update()
            End If
        Else
            xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblTimeOfPenalty.idTimeOfPenalty, pev_tblTimeOfPenalty.TimePenalty, pev_tblTimeOfPenalty.Added FROM pev_tblTimeOfPenalty;")
            With xRec
                .AddNew()
                .Fields("TimePenalty").Value = lkTotalDays

                ' Insert errors are suppressed; only a successful Update stores the generated id,
                ' so after a failed insert the next save tries to insert again.
                On Error Resume Next
                .Update()
                If Err.Number = 0 Then
                    lkTOPid = .Fields("idTimeOfPenalty").Value
                End If
            End With
        End If
        If (xRec IsNot Nothing) Then xRec.Close()
    End Sub


    ''' <summary>
    ''' Formats the derived parts; e.g. 425 days gives "1r, 2m, 5d" (425 \ 360 = 1, 65 \ 30 = 2, 5
    ''' left).
    ''' </summary>
    ReadOnly Property ToString()
        Get
            Return GetPartOfYears & "r, " & GetPartOfMonths & "m, " & GetPartOfDay & "d"
        End Get
    End Property


End Class

''' <summary>
''' Loads one main prison type; its display name comes from iWords through the word id stored in
''' MainPrisonType.
''' </summary>
Public Class clsMainPrisonType

    Private lkMptID As Integer
    Private lkMptName As String

    Private lkMptIsVazba As Boolean
    Private lkMptIsTrest As Boolean
    Private lkMptImageId As Integer
    Private lkMptColorId As Integer
    Private lkMptVisitTime As Integer
    Private lkMptVisitInterval As Integer


    Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim xRec As ADODB.Recordset

        ' Because of the INNER JOIN a type whose word row is missing returns no record, leaving
        ' every field at its default and MainPrisonTypeId at 0.
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iMainPrisonTypes.idMPT, iWords.xWord, prison_iMainPrisonTypes.MainPrisonType, prison_iMainPrisonTypes.IsVazba, prison_iMainPrisonTypes.IsTrest, prison_iMainPrisonTypes.mptImage, prison_iMainPrisonTypes.mptColor, prison_iMainPrisonTypes.VisitInterval FROM iWords INNER JOIN prison_iMainPrisonTypes ON iWords.idWord = prison_iMainPrisonTypes.MainPrisonType WHERE (((prison_iMainPrisonTypes.idMPT)=" & id & "));")

        With xRec
            If .RecordCount > 0 Then

                ' Errors are suppressed for the field reads, so a column that cannot be read
                ' leaves its field at 0 or Nothing while the remaining reads still run.
                On Error Resume Next
                lkMptName = .Fields("xWord").Value
                lkMptIsTrest = .Fields("IsTrest").Value
                lkMptIsVazba = .Fields("IsVazba").Value

                lkMptVisitTime = .Fields("VisitTime").Value
                lkMptVisitInterval = .Fields("VisitInterval").Value
                lkMptImageId = .Fields("mptImage").Value
                lkMptColorId = .Fields("mptColor").Value
                ' Assigned last, but with errors suppressed it is still set whenever a row was
                ' found.
                lkMptID = id
            End If
        End With
        xRec.Close()
    End Sub


    ''' <summary>
    ''' Builds one clsPrisonType per row whose MainPrisonType equals ForMPTid, each loading its own
    ''' data; an empty list comes back when none match.
    ''' </summary>
    Private Function GetPrisonSubTypes(ByVal ForMPTid As Integer) As ArrayList
        Dim vAl As New ArrayList, i As Integer, PrisonSubType As clsPrisonType
        Dim xRec As ADODB.Recordset

        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonTypes.idPrisonType FROM prison_iPrisonTypes WHERE (((prison_iPrisonTypes.MainPrisonType)=" & ForMPTid & "));")
        vAl.Clear()
        If xRec.RecordCount > 0 Then
            ' Capacity is set to the row count up front so the list does not grow while filling.
            vAl.Capacity = xRec.RecordCount

            For i = 1 To xRec.RecordCount
                PrisonSubType = New clsPrisonType(Convert.ToInt32(xRec.Fields("idPrisonType").Value))
                vAl.Add(PrisonSubType)
                xRec.MoveNext()
            Next
        End If
        Return vAl
    End Function

    Private Sub SaveData()

    End Sub
#Region "Properties"
    ReadOnly Property MainPrisonTypeName() As String
        Get

            Return Me.lkMptName
        End Get
    End Property

    ReadOnly Property MainPrisonTypeId() As Integer
        Get

            Return Me.lkMptID
        End Get
    End Property

#End Region

End Class

#End Region

' Holds one prison house row from pev_tblVeznice, with its address and director loaded as
' clsAdresa and clsEmployee objects when their ids are non-zero. Setters change the in-memory
' values and call SaveData, which rewrites the name, address id and director id in one update.
' LoadAllPrisonDepartments builds clsPrisonDepartment objects for this house's rows, and
' AllActiveDepartments and AllDepartments each cache one such list per instance.
' CreateNewPrisonDepartment inserts a new department under this house and returns it loaded from
' the database.
Imports VISitor.clsObjectElement

Public Class clsPrisonHouse
    ''' <summary>
    ''' Set only when LoadData finds the row, otherwise 0. With 0, neither department cache ever
    ''' loads.
    ''' </summary>
    Private lkPrisonHouseid As Integer
    Private lkPrisonHouseName As String
    Private lkAdresaId As Integer
    ''' <summary>
    ''' Nothing when AdresaId is 0; NoPrisonHouseAdres reports the same case from the id.
    ''' </summary>
    Private lkAdresa As clsAdresa
    Private lkHeadMasterId As Integer
    Private lkHeadMaster As clsEmployee
    Private lkAllPD As ArrayList
    Private lkAllActivePD As ArrayList

    '##
    '## konstruktor
    '##
    Public Sub New(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Nacteni zakladnich dat podle id
        '-----------------------------------------------------
        '-----------------------------------------------------
        LoadData(id)
    End Sub
    ''' <summary>
    ''' No error trap is active here, so a Null in AdresaId or HeadMaster makes Convert.ToInt32
    ''' throw to the caller.
    ''' </summary>
    Private Sub LoadData(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Nacteni zakladnich dat podle id
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblVeznice.* FROM pev_tblVeznice WHERE (((pev_tblVeznice.idVeznice)=" & id & "));")
        With rc
            If .RecordCount > 0 Then
                lkPrisonHouseName = .Fields("VezniceNazev").Value
                lkAdresaId = Convert.ToInt32(.Fields("AdresaId").Value)
                ' 0 marks "no address". Example: AdresaId 0 leaves lkAdresa Nothing and makes
                ' NoPrisonHouseAdres True, while AdresaId 7 loads clsAdresa(7). The director below
                ' follows the same rule.
                If (lkAdresaId = 0) Then        'nemam zaznam adresy
                    lkAdresa = Nothing
                Else
                    lkAdresa = New clsAdresa(Convert.ToInt32(.Fields("AdresaId").Value))
                End If
                lkHeadMasterId = Convert.ToInt32(.Fields("HeadMaster").Value)
                If (lkHeadMasterId = 0) Then
                    lkHeadMaster = Nothing
                Else
                    lkHeadMaster = New clsEmployee(Convert.ToInt32(.Fields("HeadMaster").Value))
                End If
                lkPrisonHouseid = id
            End If
        End With
        rc.Close()
        rc = Nothing
    End Sub
    Private Sub SaveData()
        '-----------------------------------------------------
        '-----------------------------------------------------
        '--ulozeni zakladnich dat popisovace vezni
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim rc As ADODB.Recordset

        ' Name, address id and director id are rewritten from memory. A failed Update reloads
        ' the stored values and passes the error on.
        rc = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblVeznice.* FROM pev_tblVeznice WHERE (((pev_tblVeznice.idVeznice)=" & lkPrisonHouseid & "));")
        With rc
            ' When the row is missing, as with id 0, nothing is saved and no error is raised.
            If .RecordCount > 0 Then
                .Fields("VezniceNazev").Value = lkPrisonHouseName
                .Fields("AdresaId").Value = lkAdresaId
                .Fields("HeadMaster").Value = lkHeadMasterId
                On Error Resume Next
                .Update()
                If Err.Number <> 0 Then
                    Dim ex As Exception = Err.GetException()
                    .CancelUpdate()
                    rc.Close()
                    On Error GoTo 0
                    LoadData(lkPrisonHouseid)
                    Throw ex
                End If
            End If
            '## musi existovat nic vlastne one delat nedame
        End With
        rc.Close()
        rc = Nothing
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from two parts. With OnlyActiveItems True and house 5, the clause is
    ''' WHERE (((pev_tblOddeleni.VezniceId)=5) AND ((pev_tblOddeleni.ActiveItem)=True)); with False,
    ''' the active clause is dropped, giving WHERE (((pev_tblOddeleni.VezniceId)=5)). Results are
    ''' sorted by name, and an empty list is returned when nothing matches.
    ''' </summary>
    Private Function LoadAllPrisonDepartments(Optional OnlyActiveItems As Boolean = True) As ArrayList
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Nacteni dat z db vsech oddeleni
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim actd As ArrayList
        Dim rc As ADODB.Recordset
        Dim ActiveText As String = " AND ((pev_tblOddeleni.ActiveItem)=True)"

        actd = New ArrayList

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblOddeleni.idOddeleni FROM pev_tblOddeleni WHERE (((pev_tblOddeleni.VezniceId)=" & lkPrisonHouseid & ")" & _
                                            IIf(OnlyActiveItems, ActiveText, "") & ") ORDER BY pev_tblOddeleni.OddelniName;")
        With rc
            If .RecordCount > 0 Then
                If lkAllPD Is Nothing Then
                    lkAllPD = New ArrayList
                End If
                For a As Integer = 1 To .RecordCount
                    actd.Add(New clsPrisonDepartment(.Fields("idOddeleni").Value))
                    .MoveNext()
                Next
            End If
        End With
        rc.Close()
        rc = Nothing
        Return actd
    End Function
    '##
    '## vlastnosti
    '##
    ReadOnly Property id As Integer
        Get
            Return lkPrisonHouseid
        End Get
    End Property
    Property VezniceNazev As String
        Get
            Return lkPrisonHouseName
        End Get
        Set(value As String)
            ' Saves only when the name differs; the value must not be Nothing, because Equals is
            ' called on it.
            If value.Equals(lkPrisonHouseName) = False Then
                lkPrisonHouseName = value
                SaveData()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The Static marker belongs to this instance and starts at 0. The first read loads the active
    ''' list, and later reads return the same cached ArrayList, so departments created or
    ''' deactivated afterwards do not appear in it. With house id 0 the load never runs and the
    ''' property returns Nothing.
    ''' </summary>
    ReadOnly Property AllActiveDepartments As ArrayList
        Get
            Static AllPrisonDepartmentsId As Integer
            If AllPrisonDepartmentsId <> lkPrisonHouseid Then
                lkAllActivePD = LoadAllPrisonDepartments()
                AllPrisonDepartmentsId = lkPrisonHouseid
            End If
            Return lkAllActivePD     'nacteni vsech oddeleni podle ID
        End Get
    End Property
    ReadOnly Property AllDepartments As ArrayList
        Get
            ' Uses its own Static marker, separate from AllActiveDepartments, so each list loads
            ' once per instance independently of the other.
            Static AllPrisonDepartmentsId As Integer
            If AllPrisonDepartmentsId <> lkPrisonHouseid Then
                ' Called without the active filter, so this list also holds inactive
                ' departments.
                lkAllPD = LoadAllPrisonDepartments(False)
                AllPrisonDepartmentsId = lkPrisonHouseid
            End If
            Return lkAllPD     'nacteni vsech oddeleni podle ID
        End Get
    End Property
    ''' <summary>
    ''' Inserts a department under this house with these defaults: active, no description, main
    ''' prison type 1, visit room and group 0, and a validity created through clsValidity. The new
    ''' idOddeleni is read back only when Update succeeds.
    ''' </summary>
    Function CreateNewPrisonDepartment(PDname As String) As clsPrisonDepartment
        '----------------------------------------------------------------------
        '----------------------------------------------------------------------
        '-- vytvoreni noveho popisovace oddeleni (retezce) pro tuto vezni
        '-- vracene istance me vrati hotov instanci on vytvori novy zaznam
        '----------------------------------------------------------------------
        '----------------------------------------------------------------------
        Dim OHKey As Integer = 0
        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblOddeleni.idOddeleni, pev_tblOddeleni.OddelniName, pev_tblOddeleni.Popis, pev_tblOddeleni.VezniceId, pev_tblOddeleni.ActiveItem, pev_tblOddeleni.ValidityId, pev_tblOddeleni.ForMainPrisonType, pev_tblOddeleni.VisitRoom, pev_tblOddeleni.VisitGroup FROM pev_tblOddeleni;")
        With rc
            .AddNew()
            .Fields("OddelniName").Value = PDname
            .Fields("Popis").Value = Nothing
            .Fields("VezniceId").Value = lkPrisonHouseid
            .Fields("ActiveItem").Value = True
            .Fields("ValidityId").Value = New clsValidity(True, True, #12/31/9999#).ValidityId()
            .Fields("ForMainPrisonType").Value = 1
            .Fields("VisitRoom").Value = 0
            .Fields("VisitGroup").Value = 0
            ' Errors are trapped only around Update. A failed insert leaves OHKey at 0.
            On Error Resume Next
            .Update()
            If (Err.Number = 0) Then
                OHKey = .Fields("idOddeleni").Value
            End If
        End With
        rc.Close()
        rc = Nothing
        ' OHKey is converted to Boolean, so any non-zero key returns the freshly loaded department
        ' and 0 returns Nothing.
        If OHKey Then
            Return New clsPrisonDepartment(OHKey)
        Else
            Return Nothing
        End If
    End Function
    ReadOnly Property NoPrisonHouseAdres As Boolean
        Get
            Return lkAdresaId = 0
        End Get
    End Property
    Property PrisonHouseAdres As clsAdresa
        Get
            Return lkAdresa
        End Get
        Set(value As clsAdresa)
            ' Needs a non-Nothing value, because AdressId is read from it. Unlike HeadMaster, this
            ' setter cannot clear the address, and it saves on every assignment.
            lkAdresaId = value.AdressId
            lkAdresa = value
            SaveData()
        End Set
    End Property
    ReadOnly Property NoHeadMaster As Boolean
        Get
            Return lkHeadMasterId = 0
        End Get
    End Property
    Property HeadMaster As clsEmployee
        Get
            Return lkHeadMaster
        End Get
        Set(value As clsEmployee)
            ' Passing Nothing clears the director, storing id 0.
            lkHeadMasterId = If(value Is Nothing, 0, value.EmployId)
            lkHeadMaster = value
            ' Saves on every assignment, with no check against the current director.
            SaveData()
        End Set
    End Property
End Class

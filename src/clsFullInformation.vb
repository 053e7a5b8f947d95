' Loads, edits and saves the visit schedule kept in the visit_tblVisitDays, visit_tblVisits and
' visit_tblInvitations tables, through the recordsets that VISitorApp.MyDtb hands out. A
' clsVisitDay is one calendar day and yields its visits. Each clsVisit lazily builds a
' clsInvitationPeople list, which holds one clsInvitation per invited relationship. Every object
' loads its own row in its constructor, and most setters write the row back at once. Creating a
' visit or a day by its values inserts a row and reads back the new key. Visits and invitations
' are keyed by the ids of their parent rows, so a parent must be saved before children are added.
Imports ADODB

''' <summary>
''' One row of visit_tblInvitations, linking a relationship to a visit together with the flag that
''' says whether the person came.
''' </summary>
Public Class clsInvitation

    Private lkInvitationId As Integer
    Private lkInvitatedPersonInRelShip As clsRelationShip
    Private lkInvitatedToVisit As clsVisit
    Private lkPersonCame As Boolean

    ''' <summary>
    ''' If no row has this id, LoadData leaves every field at its default: id 0, the relationship
    ''' and visit Nothing, and PersonCame False.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim rec As ADODB.Recordset

        rec = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblInvitations.* FROM visit_tblInvitations WHERE (((visit_tblInvitations.idInvitations)=" & id & "));")
        With rec
            If .RecordCount > 0 Then
                lkInvitationId = id
                ' The relationship and the visit are each built from their stored ids, so loading
                ' one invitation runs further queries for those objects.
                lkInvitatedPersonInRelShip = New clsRelationShip(CInt(.Fields("InvitatedPerson").Value))
                lkInvitatedToVisit = New clsVisit(CInt(.Fields("VisitId").Value))
                lkPersonCame = !PersonCame
            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Writes back only PersonCame, because the other columns have no setter here. With id 0 the
    ''' query finds no row and nothing is written.
    ''' </summary>
    Private Sub SaveData()
        Dim rec As ADODB.Recordset

        rec = VISitorApp.MyDtb.GetRecForWrite("SELECT visit_tblInvitations.PersonCame FROM visit_tblInvitations WHERE (((visit_tblInvitations.idInvitations)=" & lkInvitationId & "));")
        With rec
            If .RecordCount > 0 Then
                !PersonCame = lkPersonCame
                .Update()
            End If
            .Close()
        End With
    End Sub

    Public ReadOnly Property InvitationId() As Integer
        Get
            Return lkInvitationId
        End Get
    End Property

    ''' <summary>
    ''' Default indexer; it hands the given person to the relationship's OtherPerson and returns
    ''' what that call gives.
    ''' </summary>
    Default Public ReadOnly Property InvitatedPerson(ByVal main As clsPerson) As clsPerson
        Get
            Return lkInvitatedPersonInRelShip.OtherPerson(main)
        End Get
    End Property

    Public ReadOnly Property InvitatedPersonInRelationShip() As clsRelationShip
        Get
            Return lkInvitatedPersonInRelShip
        End Get
    End Property

    Public ReadOnly Property InvitationToVisit() As clsVisit
        Get
            Return lkInvitatedToVisit
        End Get
    End Property

    Public ReadOnly Property PersonCame() As Boolean
        Get
            Return lkPersonCame
        End Get
    End Property
    ''' <summary>
    ''' Persists at once, so each call costs one write.
    ''' </summary>
    Public Sub SetPersonCameStatus(ByVal PersonCame As Boolean)
        lkPersonCame = PersonCame
        SaveData()
    End Sub

End Class

''' <summary>
''' Every invitation stored for one visit id, loaded once in the constructor and not refreshed
''' afterwards.
''' </summary>
Public Class clsInvitationPeople

    Private lkVisitId As Integer
    Private lkInvitations As ArrayList

    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim rec As ADODB.Recordset
        Dim i As Integer

        ' The visit id is kept even when no invitation rows exist, leaving an empty list.
        lkVisitId = id
        rec = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblInvitations.idInvitations FROM visit_tblInvitations WHERE (((visit_tblInvitations.VisitId)=" & id & "));")
        With rec
            lkInvitations = New ArrayList
            If .RecordCount > 0 Then
                ' Walks the rows by count, moving forward once per pass; each id becomes a
                ' clsInvitation that runs its own queries.
                For i = 1 To .RecordCount
                    lkInvitations.Add(New clsInvitation(CInt(.Fields("idInvitations").Value)))
                    .MoveNext()
                Next
                .Close()
            End If

        End With

    End Sub

    Public ReadOnly Property VisitId() As Integer
        Get
            Return lkVisitId
        End Get
    End Property

    Public ReadOnly Property CountOfInvitations() As Integer
        Get
            If lkInvitations Is Nothing Then
                Return 0
            Else
                Return lkInvitations.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Zero-based. An index out of range returns Nothing instead of raising, so callers must test
    ''' the result.
    ''' </summary>
    Default Public ReadOnly Property Invitation(ByVal index As Integer) As clsInvitation
        Get
            If Not lkInvitations Is Nothing AndAlso index >= 0 AndAlso index < lkInvitations.Count Then
                Return CType(lkInvitations.Item(index), clsInvitation)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the held list itself, not a copy, so changes a caller makes to it show up in this
    ''' object.
    ''' </summary>
    Public ReadOnly Property AllInvitations() As ArrayList
        Get
            If lkInvitations Is Nothing Then
                Return New ArrayList
            Else
                Return lkInvitations
            End If
        End Get
    End Property

End Class

''' <summary>
''' One row of visit_tblVisits: its prison, day, times, room, status and print and save bookkeeping.
''' Each changing method writes the whole row back through SaveData.
''' </summary>
Public Class clsVisit

    Private lkVisitId As Integer
    Private lkPrison As clsPrison
    Private lkVisitDay As clsVisitDay
    Private lkVisitStatus As clsVisitStatus
    Private lkStartTime As Date
    Private lkEndTime As Date
    Private lkInvitations As clsInvitationPeople
    Private lkBox As Boolean
    Private lkPlanedBy As clsAppUser
    Private lkPlanedWhen As Date

    Private lkPrinted As Boolean
    Private lkPrintedWhen As Date
    Private lkPrintedby As clsAppUser

    Private lkVisitWasReal As Boolean
    Private lkVisitRoom As clsVisitRoom
    Private lkCancelReason As String
    Private lkCanceledBy As clsAppUser

    ''' <summary>
    ''' Loads an existing visit. An unknown id leaves the fields at their defaults.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    ''' <summary>
    ''' Creates a new visit and inserts its row at once, with id 0 telling SaveData to add a row. A
    ''' missing room falls back to room id 1, and a missing status is stored as evsPredNaplanovanim.
    ''' </summary>
    Public Sub New(ByVal xVisitDay As clsVisitDay,
                   ByVal xPrison As clsPrison,
                   ByVal xStartTime As Date,
                   ByVal xEndTime As Date,
                   Optional ByVal xVisitRoom As clsVisitRoom = Nothing)
        lkVisitId = 0
        lkPrison = xPrison
        lkVisitDay = xVisitDay
        lkStartTime = xStartTime
        lkEndTime = xEndTime
        If Not xVisitRoom Is Nothing Then
            lkVisitRoom = xVisitRoom
        Else
            lkVisitRoom = New clsVisitRoom(1)
        End If
        SaveData()
    End Sub

    Public Sub New(ByVal xVisitDay As clsVisitDay,
                   ByVal xPrison As clsPrison,
                   ByVal xStartTime As Date,
                   ByVal xVisitLen As Integer,
                   Optional ByVal xVisitRoom As clsVisitRoom = Nothing)

        ' The end time is the start plus the length in minutes: a 9:30 start with length 45 ends
        ' at 10:15.
        Me.New(xVisitDay, xPrison, xStartTime, xStartTime.AddMinutes(xVisitLen), xVisitRoom)

    End Sub
    Public Sub New(ByVal xVisitDayId As Integer,
                   ByVal xPrisonId As Integer,
                   ByVal xStartTime As Date,
                   ByVal xVisitLen As Integer,
                   Optional ByVal xVisitRoom As clsVisitRoom = Nothing)

        ' Each id becomes a freshly loaded object before the chain reaches the inserting
        ' constructor.
        Me.New(New clsVisitDay(xVisitDayId), New clsPrison(xPrisonId), xStartTime, xVisitLen, xVisitRoom)

    End Sub

    ''' <summary>
    ''' Inserts when lkVisitId is 0 and otherwise edits the row it fetched, writing every column
    ''' from the fields. The planned-by user and time are replaced on every save, so VisitSavedBy
    ''' and VisitSavedWhen report the latest save, not the first.
    ''' </summary>
    Private Sub SaveData()
        Dim rec As ADODB.Recordset

        rec = VISitorApp.MyDtb.GetRecForWrite("SELECT visit_tblVisits.* FROM visit_tblVisits WHERE (((visit_tblVisits.idVisit)=" & lkVisitId & "));")
        With rec
            If lkVisitId = 0 Then .AddNew()
            !PrisonId = lkPrison.PrisonId
            !VisitDay = lkVisitDay.VisitDayId
            !VisitStart = lkStartTime
            !VisitEnd = lkEndTime
            ' Loaded anew, as LoadData does, so an employee made for the user since login is read.
            lkPlanedBy = New clsAppUser(VISitorApp.CurrentAppUser.UserId)
            ' Now() is taken at save time, so ChangeStatus, VisitBox and the other saving members
            ' all move the saved timestamp.
            lkPlanedWhen = Now()
            !InvPlanedBy = lkPlanedBy.UserId
            !InvSaved = lkPlanedWhen
            !WithBox = lkBox
            !InvPrinted = lkPrinted
            ' A visit never printed stores printer id 0.
            If lkPrintedby Is Nothing Then
                !InvPrintedBy = 0
            Else
                !InvPrintedBy = lkPrintedby.UserId
            End If

            !InvPrintedWhen = lkPrintedWhen
            !VisitReal = lkVisitWasReal
            !VisitRoom = lkVisitRoom.VisitRoomId

            ' Only the stored column gets this default; lkVisitStatus itself stays Nothing in
            ' memory until the visit is reloaded.
            If lkVisitStatus Is Nothing Then
                !VisitCurrentStatus = clsVisitStatus.eVisitStatus.evsPredNaplanovanim
            Else
                !VisitCurrentStatus = lkVisitStatus.VisitStatusId
            End If

            !VisitCancelInfo = lkCancelReason & ""
            ' Errors are resumed here so that a failing Update can be caught through Err and
            ' handled just below.
            On Error Resume Next
            .Update()
            ' A failed Update reloads the stored values and passes the error on; a failed insert
            ' leaves lkVisitId at 0. The new key is read back only for an insert that succeeded.
            If Err.Number <> 0 Then
                Dim ex As Exception = Err.GetException()
                .CancelUpdate()
                .Close()
                On Error GoTo 0
                LoadData(lkVisitId)
                Throw ex
            End If
            If lkVisitId = 0 AndAlso Err.Number = 0 Then
                ' After a successful insert the recordset exposes the key the database assigned,
                ' and later saves update that row.
                lkVisitId = CInt(.Fields("idVisit").Value)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills the fields from the row with this id. When no row matches, the fields keep their
    ''' current values, which is what the reload after a failed insert with id 0 relies on.
    ''' </summary>
    Private Sub LoadData(ByVal id As Integer)
        Dim rec As ADODB.Recordset

        rec = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisits.* FROM visit_tblVisits WHERE (((visit_tblVisits.idVisit)=" & id & "));")
        With rec
            If .RecordCount > 0 Then
                lkVisitId = id
                lkPrison = New clsPrison(CInt(.Fields("PrisonId").Value))
                lkVisitDay = New clsVisitDay(CInt(.Fields("VisitDay").Value))
                lkVisitStatus = New clsVisitStatus(CInt(.Fields("VisitCurrentStatus").Value))
                lkStartTime = !VisitStart
                lkEndTime = !VisitEnd
                lkBox = CBool(!WithBox)
                lkPlanedBy = New clsAppUser(CInt(.Fields("InvPlanedBy").Value))
                lkPlanedWhen = CDate(!InvSaved)
                lkPrinted = CBool(!InvPrinted)
                ' A visit never printed loads as clsAppUser(0), so VisitPrintedBy is not Nothing
                ' after a load even when VisitPrinted is False.
                lkPrintedby = New clsAppUser(CInt(!InvPrintedBy))
                lkPrintedWhen = CDate(!InvPrintedWhen)
                lkVisitWasReal = CBool(.Fields("VisitReal").Value)
                lkVisitRoom = New clsVisitRoom(CInt(.Fields("VisitRoom").Value))
                lkCancelReason = !VisitCancelInfo & ""
            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Replaces any invitation rows for this visit and relationship with one new row whose
    ''' PersonCame is False. Inviting the same relationship again therefore resets the came flag and
    ''' gives a new id. Returns the new id, or 0 when Update fails. The visit must already have its
    ''' id.
    ''' </summary>
    Public Function AddNewInvitation(ByVal PrsInRelShip As clsRelationShip) As Integer

        With VISitorApp.MyDtb.GetRecForWrite("SELECT visit_tblInvitations.* FROM visit_tblInvitations WHERE (((visit_tblInvitations.VisitId)=" &
                                  lkVisitId & ") AND ((visit_tblInvitations.InvitatedPerson)=" & PrsInRelShip.RelationId & "));")

            If .RecordCount > 0 Then
                Dim Pn As Integer

                ' Deletes every matching row in turn, moving forward after each delete.
                For Pn = 1 To .RecordCount
                    .Delete(AffectEnum.adAffectCurrent)
                    .MoveNext()
                Next
            End If

            .AddNew()
            !VisitId = lkVisitId
            !InvitatedPerson = PrsInRelShip.RelationId
            !PersonCame = False
            ' Resumed errors let the Err check below turn a failed insert into a return value of
            ' 0.
            On Error Resume Next
            .Update()
            If Err.Number = 0 Then
                Return CInt(!idInvitations)
            Else
                Return 0
            End If
            .Close()
        End With
        Return AddNewInvitation
    End Function

    ''' <summary>
    ''' Stores the given status object and persists the row straight away.
    ''' </summary>
    Public Sub ChangeStatus(ByVal NewVisitStatus As clsVisitStatus)
        lkVisitStatus = NewVisitStatus
        SaveData()
    End Sub
    ''' <summary>
    ''' Sets the evsZrusena status and saves the reason into VisitCancelInfo. The cancelling user is
    ''' held only in lkCanceledBy; SaveData writes no column for it and LoadData reads none, so a
    ''' reloaded visit reports Nothing.
    ''' </summary>
    Public Sub CancelVisit(ByVal Reason As String)
        lkVisitStatus = New clsVisitStatus(clsVisitStatus.eVisitStatus.evsZrusena)
        lkCanceledBy = VISitorApp.CurrentAppUser
        lkCancelReason = Reason
        SaveData()
    End Sub


    Public ReadOnly Property VisitInvitations() As clsInvitationPeople
        Get
            ' A Static local in an instance property is kept per object. The first read loads the
            ' list from the database, and later reads return that same object, so rows added
            ' afterwards by AddNewInvitation do not appear in it.
            Static InvitationsLoaded As Boolean = False
            If Not InvitationsLoaded Then
                lkInvitations = New clsInvitationPeople(lkVisitId)
                InvitationsLoaded = True
            End If
            Return lkInvitations
        End Get
    End Property
    Public ReadOnly Property VisitCancelReason() As String
        Get
            Return lkCancelReason
        End Get
    End Property

    Public ReadOnly Property CanceledBy() As clsAppUser
        Get
            Return lkCanceledBy
        End Get
    End Property

    Public Property VisitRoom() As clsVisitRoom
        Get
            Return lkVisitRoom
        End Get
        Set(ByVal value As clsVisitRoom)
            ' Assigning a room persists the whole row straight away.
            lkVisitRoom = value
            SaveData()
        End Set
    End Property

    Public ReadOnly Property VisitWasReal() As Boolean
        Get
            Return lkVisitWasReal
        End Get
    End Property

    Public ReadOnly Property VisitPrintedWhen() As Date
        Get
            Return lkPrintedWhen
        End Get
    End Property

    Public ReadOnly Property VisitPrintedBy() As clsAppUser
        Get
            Return lkPrintedby
        End Get
    End Property

    Public ReadOnly Property VisitPrinted() As Boolean
        Get
            Return lkPrinted
        End Get
    End Property

    Public ReadOnly Property VisitSavedWhen() As Date
        Get
            Return lkPlanedWhen
        End Get
    End Property

    Public ReadOnly Property VisitSavedBy() As clsAppUser
        Get
            Return lkPlanedBy
        End Get
    End Property

    Public Property VisitBox() As Boolean
        Get
            Return lkBox
        End Get
        Set(ByVal value As Boolean)
            ' Assigning the box flag persists the whole row straight away.
            lkBox = value
            SaveData()
        End Set
    End Property

    Public ReadOnly Property VisitId() As Integer
        Get
            Return lkVisitId
        End Get
    End Property

    Public ReadOnly Property VisitDayOfVisit() As clsVisitDay
        Get
            Return lkVisitDay
        End Get
    End Property

    Public ReadOnly Property VisitStatus() As clsVisitStatus
        Get

            Return lkVisitStatus

        End Get
    End Property

    Public Sub SetVisitStatus(ByVal newVisitStatus As clsVisitStatus.eVisitStatus)
        lkVisitStatus = New clsVisitStatus(newVisitStatus)
        SaveData()
    End Sub

    Public ReadOnly Property VisitToPrison() As clsPrison
        Get
            Return lkPrison
        End Get
    End Property

    Public ReadOnly Property VisitStartTime() As DateTime
        Get
            Return lkStartTime
        End Get
    End Property

    Public ReadOnly Property VisitEndTime() As DateTime
        Get
            Return lkEndTime
        End Get
    End Property

    ''' <summary>
    ''' Whole minutes between start and end: 10:00 to 10:45 gives 45.
    ''' </summary>
    Public ReadOnly Property VisitLength() As Integer
        Get
            VisitLength = CInt(DateDiff(DateInterval.Minute, lkStartTime, lkEndTime))
        End Get
    End Property

    ''' <summary>
    ''' Prints first, then records who printed and when and saves. A visit still in
    ''' evsPredNaplanovanim then moves to evsCekaNaRealizaci, which saves a second time.
    ''' </summary>
    Public Sub PrintVisitReport()
        TiskNavstivenky(Me)
        lkPrinted = True
        lkPrintedWhen = Now()
        lkPrintedby = VISitorApp.CurrentAppUser
        SaveData()
        If lkVisitStatus.VisitStatusId = clsVisitStatus.eVisitStatus.evsPredNaplanovanim Then SetVisitStatus(clsVisitStatus.eVisitStatus.evsCekaNaRealizaci)
    End Sub

    ''' <summary>
    ''' Passes this visit and the owner window to the detail form's ShowDialog and returns the
    ''' form's DataWereChanged flag, so callers know whether to refresh.
    ''' </summary>
    Public Function ShowFormWithVisitInformation(ByVal owner As System.Windows.Forms.IWin32Window) As Boolean
        Dim frm As New frmVisitDetail
        frm.ShowDialog(Me, owner)
        Return frm.DataWereChanged
    End Function


End Class

''' <summary>
''' One row of visit_tblVisitDays: the date, head master, group, interval, description and creator.
''' Setters save at once unless PauseAutoSaving is on.
''' </summary>
Public Class clsVisitDay

    Private lkVisitDayId As Integer
    Private lkVisitDayDate As Date
    Private lkVisitDayHeadMaster As clsEmployee
    Private lkVisitGroup As clsVisitGroup
    Private lkVisitDayInterval As clsVisitDayInterval
    Private lkPopis As String
    Private lkCreatedBy As clsAppUser
    Private lkCreatedWhen As Date
    ''' <summary>
    ''' Set to True once this object inserted a new day row instead of loading an existing one.
    ''' </summary>
    Private lkVNewVisitDayWasCreated As Boolean = False
    ''' <summary>
    ''' While True, the property setters only change fields, and Save must be called to write them.
    ''' </summary>
    Private lkPauseAutoSave As Boolean = False

    Private lkBlockedInfo As clsVisitDayBlockedInfo

    ''' <summary>
    ''' The time of day is dropped first, so any moment of one date maps to the same row. An
    ''' existing day is loaded; otherwise a new row is inserted with the current user and time as
    ''' its creator.
    ''' </summary>
    Public Sub New(ByVal DayOfVisitDay As Date)

        DayOfVisitDay = DateSerial(DayOfVisitDay.Year, DayOfVisitDay.Month, DayOfVisitDay.Day)
        Dim id As Integer

        id = VISitorApp.GetVisitDayIdByDate(DayOfVisitDay)

        If id <> 0 Then
            LoadData(id)
        Else
            lkVisitDayId = 0
            lkVisitDayDate = DayOfVisitDay
            lkCreatedWhen = Now()
            lkCreatedBy = VISitorApp.CurrentAppUser
            SaveData()
            ' SaveData has already set this flag after the insert; it is set again here.
            lkVNewVisitDayWasCreated = True
        End If

    End Sub

    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    ''' <summary>
    ''' Fills the fields from the row with this id. The blocked info is built afterwards even when
    ''' no row matched, so BlockedInfo is never Nothing after construction.
    ''' </summary>
    Private Sub LoadData(ByVal id As Integer)
        Dim rec As ADODB.Recordset

        rec = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisitDays.idVisitReal, visit_tblVisitDays.DayOfVisitReal, visit_tblVisitDays.HeadMasterId, visit_tblVisitDays.VisitGroupId, visit_tblVisitDays.uVisitLength, visit_tblVisitDays.Popis, visit_tblVisitDays.Added, visit_tblVisitDays.AddedBy FROM visit_tblVisitDays WHERE (((visit_tblVisitDays.idVisitReal)=" & id & "));")
        With rec
            If .RecordCount > 0 Then
                lkVisitDayId = id
                lkVisitDayDate = !DayOfVisitReal
                lkVisitDayHeadMaster = New clsEmployee(CInt(.Fields("HeadMasterId").Value))
                lkVisitGroup = New clsVisitGroup(CInt(.Fields("VisitGroupId").Value))
                lkVisitDayInterval = New clsVisitDayInterval(CInt(.Fields("uVisitLength").Value))
                lkPopis = !Popis & ""
                lkCreatedBy = New clsAppUser(CInt(!AddedBy))
                lkCreatedWhen = CDate(!Added)
            End If
            .Close()
        End With

        lkBlockedInfo = New clsVisitDayBlockedInfo(Me)
    End Sub

    ''' <summary>
    ''' Inserts when the id is 0 and otherwise edits the fetched row, filling defaults for the unset
    ''' head master, group, interval and creator.
    ''' </summary>
    Private Function SaveData()

        Dim rec As ADODB.Recordset

        rec = VISitorApp.MyDtb.GetRecForWrite("SELECT visit_tblVisitDays.idVisitReal, visit_tblVisitDays.DayOfVisitReal, visit_tblVisitDays.HeadMasterId, visit_tblVisitDays.VisitGroupId, visit_tblVisitDays.uVisitLength, visit_tblVisitDays.Popis, visit_tblVisitDays.Added, visit_tblVisitDays.AddedBy FROM visit_tblVisitDays WHERE (((visit_tblVisitDays.idVisitReal)=" & lkVisitDayId & "));")
        With rec
            If lkVisitDayId = 0 Then .AddNew()
            !DayOfVisitReal = lkVisitDayDate
            ' With no head master chosen, the current user's employee becomes head master when
            ' that employee is allowed to lead visits. Otherwise 0 is stored.
            If lkVisitDayHeadMaster Is Nothing And Not VISitorApp.CurrentAppUser.Employee Is Nothing AndAlso VISitorApp.CurrentAppUser.Employee.CanBeVisitMaster Then
                lkVisitDayHeadMaster = VISitorApp.CurrentAppUser.Employee
            End If
            If Not lkVisitDayHeadMaster Is Nothing Then
                !HeadMasterId = lkVisitDayHeadMaster.EmployId
            Else
                !HeadMasterId = 0
            End If
            ' An unset group is stored as id 1 and becomes the day's group, and an unset interval
            ' is likewise stored as id 1.
            If Not lkVisitGroup Is Nothing Then
                !VisitGroupId = lkVisitGroup.VisitGroupId
            Else
                lkVisitGroup = New clsVisitGroup(1)
                !VisitGroupId = 1
            End If
            If Not lkVisitDayInterval Is Nothing Then
                !uVisitLength = lkVisitDayInterval.VisitDayIntervalId
            Else
                !uVisitLength = 1
            End If
            !Popis = lkPopis & ""
            ' With no creator set, the current user's id is stored while lkCreatedBy itself stays
            ' Nothing.
            If lkCreatedBy Is Nothing Then
                !AddedBy = VISitorApp.CurrentAppUser.UserId
            Else
                !AddedBy = lkCreatedBy.UserId
            End If
            !Added = lkCreatedWhen

            On Error Resume Next
            .Update()
            ' A failed Update reloads the stored values and passes the error on, so a failed
            ' insert reads back no id and sets no creation flag.
            If Err.Number <> 0 Then
                Dim ex As Exception = Err.GetException()
                .CancelUpdate()
                .Close()
                On Error GoTo 0
                LoadData(lkVisitDayId)
                Throw ex
            End If
            ' The new key is read back once the insert succeeds, and the flag marks the day as
            ' newly created.
            If lkVisitDayId = 0 Then
                lkVisitDayId = CInt(.Fields("idVisitReal").Value)
                lkVNewVisitDayWasCreated = True
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' Public entry to SaveData; used to write changes made while PauseAutoSaving is True.
    ''' </summary>
    Public Sub Save()
        SaveData()
    End Sub

    Public Function AddNewVisit(ByVal xPrison As clsPrison,
                                ByVal xStartTime As Date,
                                ByVal xVisitLength As Integer,
                                ByVal xRoom As clsVisitRoom) As clsVisit

        ' Uses this day's id, so the day must be saved first. The new visit reloads its own day
        ' and prison objects by id and inserts its row at once.
        AddNewVisit = New clsVisit(lkVisitDayId, xPrison.PrisonId, xStartTime, xVisitLength, xRoom)
    End Function

    Public ReadOnly Property VisitDayId() As Integer
        Get
            Return lkVisitDayId
        End Get
    End Property

    Public ReadOnly Property VisitDayDate() As Date
        Get
            Return lkVisitDayDate
        End Get
    End Property

    Public ReadOnly Property VisitDayMonth() As Date
        Get
            ' The first day of the day's month: a day on the 17th gives the 1st of that same month
            ' and year.
            Return DateSerial(lkVisitDayDate.Year, lkVisitDayDate.Month, 1)
        End Get
    End Property

    Public ReadOnly Property KeyOfDay() As String
        Get
            ' Year, month, day digits, so the keys sort in calendar order as strings.
            Return Format(lkVisitDayDate, "yyyyMMdd")
        End Get
    End Property

    Public ReadOnly Property KeyOfMonth() As String
        Get
            ' X is not a date pattern letter, so it is copied as literal text and every day of one
            ' month shares this key.
            Return Format(lkVisitDayDate, "yyyyMMXX")
        End Get
    End Property

    Public ReadOnly Property VisitDayName() As String
        Get
            ' Needs a group; after a save that started without one, the group is id 1.
            Return Format(lkVisitDayDate, "d.M.yyyy") & " " & lkVisitGroup.VisitGroupName
        End Get
    End Property

    Public Property VisitDayMaster() As clsEmployee
        Get
            Return lkVisitDayHeadMaster
        End Get
        Set(ByVal value As clsEmployee)
            ' This setter and those below persist at once unless PauseAutoSaving is True.
            lkVisitDayHeadMaster = value
            If Not lkPauseAutoSave Then SaveData()
        End Set
    End Property

    Public Property VisitDayForGroup() As clsVisitGroup
        Get
            Return lkVisitGroup
        End Get
        Set(ByVal value As clsVisitGroup)
            lkVisitGroup = value
            If Not lkPauseAutoSave Then SaveData()
        End Set
    End Property

    Public Property VisitDayVisitsInterval() As clsVisitDayInterval
        Get
            Return lkVisitDayInterval
        End Get
        Set(ByVal value As clsVisitDayInterval)
            lkVisitDayInterval = value
            If Not lkPauseAutoSave Then SaveData()
        End Set
    End Property

    Public Property VisitDayPopis() As String
        Get
            Return lkPopis
        End Get
        Set(ByVal value As String)
            lkPopis = value
            If Not lkPauseAutoSave Then SaveData()
        End Set
    End Property

    Public Property VisitDayCreatedBy() As clsAppUser
        Get
            Return lkCreatedBy
        End Get
        Set(ByVal value As clsAppUser)
            lkCreatedBy = value
            If Not lkPauseAutoSave Then SaveData()
        End Set
    End Property

    Public Property VisitDayCreatedWhen() As Date
        Get
            Return lkCreatedWhen
        End Get
        Set(ByVal value As Date)
            lkCreatedWhen = value
            If Not lkPauseAutoSave Then SaveData()
        End Set
    End Property

    ''' <summary>
    ''' Uses no instance state and passes the date as given; the date constructor strips the time
    ''' before the same lookup.
    ''' </summary>
    Public Function ExistVisitDay(ByVal DateOfVisitDay As Date) As Boolean

        Return (VISitorApp.GetVisitDayIdByDate(DateOfVisitDay) <> 0)

    End Function


    ''' <summary>
    ''' Turning this off does not save; call Save afterwards to write the pending changes.
    ''' </summary>
    Public Property PauseAutoSaving() As Boolean
        Get
            Return lkPauseAutoSave
        End Get
        Set(ByVal value As Boolean)
            lkPauseAutoSave = value
        End Set
    End Property

    Public ReadOnly Property VisitDayWasCreated() As Boolean
        Get
            Return lkVNewVisitDayWasCreated
        End Get
    End Property

    Public ReadOnly Property IsBlocked() As Boolean
        Get
            ' A day without blocked info counts as not blocked.
            If Not lkBlockedInfo Is Nothing Then Return lkBlockedInfo.IsBlocked
            Return False
        End Get
    End Property

    Public ReadOnly Property BlockedInfo() As clsVisitDayBlockedInfo
        Get
            Return lkBlockedInfo
        End Get
    End Property

    Private Function getAllVisitsOfThisDay() As ArrayList
        ' Joins the status table to skip visits whose status counts as cancelled, sorted by start
        ' time. Each id becomes a new clsVisit that loads its own row.
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisits.idVisit FROM visit_tblVisits INNER JOIN visit_iVisitsStatus ON visit_tblVisits.VisitCurrentStatus = visit_iVisitsStatus.idVisitsStatus WHERE (((visit_tblVisits.VisitDay)=" & lkVisitDayId & ") AND ((visit_iVisitsStatus.VisitCanceled)=False)) ORDER BY visit_tblVisits.VisitStart;")
        Dim Navstevy As New ArrayList

        With rec
            If .RecordCount > 0 Then
                Dim Pn As Integer

                For Pn = 0 To .RecordCount - 1
                    Navstevy.Add(New clsVisit(CInt(.Fields("idVisit").Value)))
                    .MoveNext()
                Next
            End If
            .Close()
        End With

        Return Navstevy

    End Function

    Public ReadOnly Property AllVisits() As ArrayList
        Get
            ' Runs the query on every read and returns new objects each time, so changes to
            ' earlier ones are not shared.
            Return getAllVisitsOfThisDay()
        End Get
    End Property

    Public Sub PrintVisitDayReport()
        ' Passes this day to TiskSeznamuDneNavstev, which prints the day's list; nothing here is
        ' saved.
        TiskSeznamuDneNavstev(Me)
    End Sub

End Class

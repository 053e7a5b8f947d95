''' <summary>
''' Holds the editable state of one prisoner row (type, status, VIS code and person) plus its moving
''' history, and writes each change straight back to prison_tblPrisons. LoadData reads the row and
''' then always calls UpdateMovingHistory, which rebuilds the stay list from pev_tblPrisonMoving and
''' picks the current stay; clsPrison calls that method again after a move. Each setter compares the
''' new value with the stored one and calls SaveData only on a change. SaveData inserts a row when
''' the id is 0 and updates the existing row otherwise.
''' </summary>
Public Class clsPrisonData
#Region "TItems"
    Private lkPrisonId As Int32
    Private lkPrisonType As clsPrisonType
    Private lkPrisonStatus As clsPrisonStatus
    Private lkCurrentLiving As clsPrisonMovingItem
    Private lkMovingHistory As ArrayList
    Private lkVISkod As String
    Private lkPersonId As Int32
#End Region

#Region "contructors"
    Public Sub New(ByVal Prison As clsPrison)
        MyBase.New()
        LoadData(Prison.PrisonId)
    End Sub

    Public Sub New(ByVal id As Int32)
        MyBase.New()
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Int32)
        With VISitorApp.MyDtb.GetRecForRead("SELECT prison_tblPrisons.* FROM prison_tblPrisons WHERE (((prison_tblPrisons.idPrison)=" & id & "));")
            If .RecordCount > 0 Then
                lkPrisonId = id
                lkPrisonStatus = New clsPrisonStatus(Convert.ToInt32(.Fields("PrisonStatus").Value))
                lkPrisonType = New clsPrisonType(Convert.ToInt32(.Fields("PrisonType").Value))
                lkVISkod = .Fields("VISkod").Value & ""
                lkPersonId = Convert.ToInt32(.Fields("PersonId").Value)
            Else
                ' A missing row leaves the id at 0, which makes the next SaveData insert a new row
                ' instead of updating one.
                lkPrisonId = 0
            End If
            .Close()
        End With
        UpdateMovingHistory()
    End Sub

    Public Sub UpdateMovingHistory()
        lkMovingHistory = New ArrayList
        lkCurrentLiving = Nothing
        ' Stays come newest first by validity start, and a stay whose validity row is missing is
        ' dropped by the inner join.
        With VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonMoving.idPrisonMoving FROM pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity WHERE (((pev_tblPrisonMoving.PrisonId)=" & lkPrisonId & ")) ORDER BY tblValidity.ValidityFrom DESC;")
            If .RecordCount > 0 Then
                For vrx As Integer = 1 To .RecordCount
                    Dim y As New clsPrisonMovingItem(Convert.ToInt32(.Fields("idPrisonMoving").Value))
                    lkMovingHistory.Add(y)
                    ' When several stays are valid now, the last one met ends up as
                    ' lkCurrentLiving, and that is the one with the earliest start. Example: stays
                    ' starting on day 10 and day 3, both valid, leave the day-3 stay current.
                    If y.IsCurrentLiving Then lkCurrentLiving = y
                    .MoveNext()
                Next
            End If
            .Close()
        End With

    End Sub
#End Region

    Private Sub SaveData()
        Dim Rec As ADODB.Recordset
        If lkPrisonId = 0 Then
            Rec = VISitorApp.MyDtb.GetRecForWrite("SELECT prison_tblPrisons.* FROM prison_tblPrisons;")
            Rec.AddNew()
        Else
            Rec = VISitorApp.MyDtb.GetRecForWrite("SELECT prison_tblPrisons.* FROM prison_tblPrisons WHERE (((prison_tblPrisons.idPrison)=" & lkPrisonId & "));")
        End If
        With Rec
            .Fields("VISkod").Value = lkVISkod
            If Not lkPrisonType Is Nothing Then .Fields("PrisonType").Value = lkPrisonType.PrisonTypeId
            If Not lkPrisonStatus Is Nothing Then .Fields("PrisonStatus").Value = lkPrisonStatus.PrisonStatusId
            .Fields("PersonId").Value = lkPersonId
            ' If the write fails, the pending change is cancelled and LoadData reloads the stored
            ' values, discarding the in-memory edit, before the error goes to the caller.
            Try
                .Update()
            Catch
                .CancelUpdate()
                .Close()
                LoadData(lkPrisonId)
                Throw
            End Try
            ' A row just inserted keeps its id, so the next save updates it instead of adding another.
            If lkPrisonId = 0 Then lkPrisonId = Convert.ToInt32(.Fields("idPrison").Value)
            .Close()
        End With
    End Sub


#Region "Moving"
    Public ReadOnly Property CurrentRoom() As clsPrisonRoom
        Get
            If Not lkCurrentLiving Is Nothing Then
                Return lkCurrentLiving.MovingInRoom
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

#Region "public properties"

    Public Property PrisonStatus() As clsPrisonStatus
        Get
            Return lkPrisonStatus
        End Get
        Set(ByVal value As clsPrisonStatus)
            ' Status ids are compared, so assigning a different object with the same id does not
            ' save.
            If lkPrisonStatus Is Nothing OrElse lkPrisonStatus.PrisonStatusId <> value.PrisonStatusId Then
                lkPrisonStatus = value
                SaveData()
            End If
        End Set
    End Property

    Public Property PrisonType() As clsPrisonType
        Get
            Return lkPrisonType
        End Get
        Set(ByVal value As clsPrisonType)
            ' Only a type with a higher id replaces the current one. With type 2 set, assigning 3
            ' saves, while assigning 1 or 2 is ignored.
            If lkPrisonType Is Nothing OrElse lkPrisonType.PrisonTypeId < value.PrisonTypeId Then
                lkPrisonType = value
                SaveData()
            End If
        End Set
    End Property

    Public Property VISkod() As String
        Get
            Return lkVISkod
        End Get
        Set(ByVal value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so setting an
            ' empty code when none is stored does not save.
            If lkVISkod <> value Then
                lkVISkod = value
                SaveData()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the list itself. UpdateMovingHistory swaps in a new list, so a reference taken
    ''' earlier keeps the old stays.
    ''' </summary>
    Public ReadOnly Property MovingHistory() As ArrayList
        Get
            Return lkMovingHistory
        End Get
    End Property

#End Region


End Class

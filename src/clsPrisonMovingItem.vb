''' <summary>
''' Represents one stay of a prisoner in a room: a row of pev_tblPrisonMoving with its room and
''' validity period, loaded by id in the constructor. The date properties and IsCurrentLiving read
''' that validity. clsPrisonData uses IsCurrentLiving to choose the current room, and clsPrison uses
''' it to end open stays before a move.
''' </summary>
Public Class clsPrisonMovingItem
    Private lkMovingId As Int32
    Private lkValidity As clsValidity
    Private lkRoom As clsPrisonRoom
    Public Sub New(ByVal id As Int32)
        MyBase.New()
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Int32)
        With VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonMoving.idPrisonMoving, pev_tblPrisonMoving.PrisonId, pev_tblPrisonMoving.RoomId, pev_tblPrisonMoving.ValidityId FROM pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity WHERE (((pev_tblPrisonMoving.idPrisonMoving)=" & id & "));")
            ' Because of the inner join, a moving row whose validity row is missing is not found,
            ' and the fields keep their defaults.
            If .RecordCount > 0 Then
                lkMovingId = id
                lkRoom = New clsPrisonRoom(Convert.ToInt32(.Fields("RoomId").Value))
                lkValidity = New clsValidity(Convert.ToInt32(.Fields("ValidityId").Value))
            End If
            .Close()
        End With
    End Sub

    Public ReadOnly Property MovingId() As Integer
        Get
            Return lkMovingId
        End Get
    End Property

    Public ReadOnly Property MovingInRoom() As clsPrisonRoom
        Get
            Return lkRoom
        End Get
    End Property

    Public ReadOnly Property Validate() As clsValidity
        Get
            Return lkValidity
        End Get
    End Property

    Public ReadOnly Property LivingFrom() As DateTime
        Get
            Return lkValidity.FromDateValidity
        End Get
    End Property

    Public ReadOnly Property LivingTill() As DateTime
        Get
            Return lkValidity.TillDateValidity
        End Get
    End Property

    Public ReadOnly Property IsCurrentLiving() As Boolean
        Get
            Return lkValidity.IsValidNow
        End Get
    End Property
End Class

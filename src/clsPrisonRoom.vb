''' <summary>
''' Keeps one room of pev_tblRooms in private fields. The constructor loads the row by id and builds
''' the parent department and the room type as their own objects. Each setter that sees a new value
''' writes all columns back through SaveData. PrisonOnRoom and CountOfPrisons run the same occupancy
''' query, and Delete deactivates the room only when that query finds nobody. clsPrisonRoomsType is
''' a read-only lookup of one room type's id and name.
''' </summary>
Public Class clsPrisonRoom
    Private lkPRid As Integer
    Private lkPRname As String
    Private lkRoomType As clsPrisonRoomsType
    Private lkParentDepartment As clsPrisonDepartment
    Private lkCapacity As Integer
    Private lkActive As Boolean

    Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        ' If no row has this id, nothing is assigned, so the room keeps id 0, Nothing for name,
        ' department and type, capacity 0 and inactive.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom, pev_tblRooms.RoomName, pev_tblRooms.OddeleniId, pev_tblRooms.Capacity, pev_tblRooms.RoomType, pev_tblRooms.ActiveItem FROM pev_tblRooms WHERE (((pev_tblRooms.idRoom)=" & id & "));")
        With rs
            If .RecordCount > 0 Then

                lkPRid = id
                ' Appending an empty string turns a DBNull name into "" for the String field.
                lkPRname = .Fields("RoomName").Value & ""
                lkParentDepartment = New clsPrisonDepartment(Convert.ToInt32(.Fields("OddeleniId").Value))

                lkRoomType = New clsPrisonRoomsType(Convert.ToInt32(.Fields("RoomType").Value))

                lkCapacity = .Fields("Capacity").Value


                lkActive = .Fields("ActiveItem").Value


            End If
            .Close()
        End With
    End Sub

    Private Sub SaveData()
        ' Reopens the row by the stored id for writing and sets all five columns, whichever one
        ' changed; when no row matches, nothing is written.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblRooms.idRoom, pev_tblRooms.RoomName, pev_tblRooms.OddeleniId, pev_tblRooms.Capacity, pev_tblRooms.RoomType, pev_tblRooms.ActiveItem FROM pev_tblRooms WHERE (((pev_tblRooms.idRoom)=" & lkPRid & "));")
        With rs
            If .RecordCount > 0 Then

                .Fields("RoomName").Value = lkPRname
                .Fields("OddeleniId").Value = lkParentDepartment.PrisonDepartmentId
                .Fields("RoomType").Value = lkRoomType.prisonRoomsTypeId
                .Fields("Capacity").Value = lkCapacity
                .Fields("ActiveItem").Value = lkActive
                Try
                    ' On a failed write the pending values are dropped and LoadData reloads every
                    ' field, so the object matches the stored row again before the error reaches
                    ' the caller.
                    rs.Update()
                Catch
                    .CancelUpdate()
                    .Close()
                    LoadData(lkPRid)
                    Throw
                End Try
            End If
            .Close()
        End With
    End Sub

    ReadOnly Property RoomId() As Integer
        Get
            Return lkPRid
        End Get
    End Property
    Property RoomName() As String
        Get
            Return lkPRname
        End Get
        Set(ByVal value As String)
            ' ReName's result is not used here, so a name already used in the department leaves
            ' RoomName as it was.
            If value <> lkPRname Then ReName(value)

        End Set
    End Property
    ReadOnly Property DepartmentAndRoomName As String
        Get
            Return lkParentDepartment.PrisonDepartmentName & " / " & lkPRname
        End Get
    End Property
    Public Function ReName(ByVal nname As String) As Boolean
        ' A name counts as free when the parent department finds no room by it; for example,
        ' giving this room a sibling's name returns False and saves nothing.
        If lkParentDepartment.GetPrisonRoomByName(nname) Is Nothing Then
            lkPRname = nname
            SaveData()

            Return True
        Else
            Return False

        End If
    End Function
    Property ParentDepartment() As clsPrisonDepartment
        Get
            Return lkParentDepartment
        End Get
        Set(ByVal value As clsPrisonDepartment)
            ' This setter has no equality check, so assigning the same department still writes the
            ' row.
            lkParentDepartment = value
            Me.SaveData()
        End Set
    End Property
    Property RoomsType() As clsPrisonRoomsType
        Get
            Return lkRoomType
        End Get
        Set(ByVal value As clsPrisonRoomsType)
            ' Types are compared by id, so a different object for the same type causes no write.
            If value.prisonRoomsTypeId <> lkRoomType.prisonRoomsTypeId Then
                lkRoomType = value
                Me.SaveData()
            End If
        End Set

    End Property
    Property RoomsCapacity As Integer
        Get
            Return lkCapacity
        End Get
        Set(ByVal value As Integer)
            If lkCapacity <> value Then

                lkCapacity = value
                Me.SaveData()
            End If

        End Set
    End Property
    Property RoomsIsActive As Boolean
        Get
            Return lkActive
        End Get
        Set(ByVal value As Boolean)
            If value <> lkActive Then
                lkActive = value
                Me.SaveData()
            End If

        End Set
    End Property
    ReadOnly Property PrisonOnRoom() As ArrayList
        Get

            ' A moving row counts when its validity is the main one and is either forever or has
            ' ValidityFrom <= the date from GetSQlDateFormat <= ValidityTill; each row becomes a
            ' new clsPrison, read in order with MoveNext.
            Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonMoving.PrisonId FROM pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity WHERE (((pev_tblPrisonMoving.RoomId)=" & lkPRid & ") AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((pev_tblPrisonMoving.RoomId)=" & lkPRid & ") AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat() & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat() & "));")
            Dim ks As New ArrayList
            With rs
                If .RecordCount > 0 Then
                    For i As Integer = 1 To .RecordCount

                        ks.Add(New clsPrison(Convert.ToInt32(.Fields("PrisonId").Value)))
                        .MoveNext()
                    Next
                End If

                .Close()
                Return ks
            End With

        End Get

    End Property

    ReadOnly Property CountOfPrisons() As Integer
        Get
            Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonMoving.PrisonId FROM pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity WHERE (((pev_tblPrisonMoving.RoomId)=" & lkPRid & ") AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((pev_tblPrisonMoving.RoomId)=" & lkPRid & ") AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat() & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat() & "));")


            ' One count per matching moving row, so a prisoner with two qualifying rows in this
            ' room counts twice.
            Dim cnt As Integer = rs.RecordCount
            rs.Close()
            Return cnt


        End Get
    End Property

#Region "Operace s objektem"
    Public Sub Delete()
        ' Only an empty room is deactivated; an occupied one stays as it is and the caller gets no
        ' result.
        If PrisonOnRoom.Count = 0 Then
            lkActive = False
            Me.SaveData()
        End If
    End Sub
#End Region
End Class

Public Class clsPrisonRoomsType
    Private lkPRTid As Integer
    Private lkPRTname As String

    Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal ID As Integer)
        ' If the id has no row, the type keeps id 0 and a Nothing name.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT pev_iRoomsTypes.idRoomType, pev_iRoomsTypes.RoomType FROM pev_iRoomsTypes WHERE (((pev_iRoomsTypes.idRoomType)=" & ID & "));")
        With rs
            If .RecordCount > 0 Then
                lkPRTid = ID
                lkPRTname = .Fields("RoomType").Value

            End If
            .Close()
        End With
    End Sub

    ReadOnly Property PrisonRoomsTypeName() As String
        Get
            Return lkPRTname
        End Get

    End Property
    ReadOnly Property prisonRoomsTypeId() As Integer
        Get
            Return lkPRTid
        End Get

    End Property

End Class

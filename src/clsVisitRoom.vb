' Loads one visit room type by id into read-only fields: name, short name, and flags for report
' display and virtual rooms. The constructor does the whole query, and nothing is written back.
' When no row matches, the id stays 0, the strings stay Nothing and both flags stay False.
Imports ADODB

Public Class clsVisitRoom
    Dim lkVRoomId As Integer
    Dim lkVRoomName As String
    Dim lkVRoomShrt As String
    Dim lkShowNameInReport As Boolean
    Dim lkVirtualVRoom As Boolean


    Sub New(id As Integer)
        Call LoadData(id)
    End Sub

    Private Sub LoadData(id As Integer)
        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_iVisitRoomTypes.idVisitsRoom, visit_iVisitRoomTypes.VRType, visit_iVisitRoomTypes.VRShortName, visit_iVisitRoomTypes.ShowShortName, visit_iVisitRoomTypes.IsVirtualRoom FROM visit_iVisitRoomTypes WHERE (((visit_iVisitRoomTypes.idVisitsRoom)=" & id & "));")
        With myRec

            If .RecordCount > 0 Then
                ' The id is set only on a hit, so a value of 0 marks a missing room.
                lkVRoomId = id
                lkVRoomName = .Fields("VRType").Value & ""
                lkVRoomShrt = .Fields("VRShortName").Value & ""
                ' Both flags are assigned without the & "" guard used for the strings, so a DBNull
                ' in either column raises an InvalidCastException.
                lkShowNameInReport = .Fields("ShowShortName").Value
                lkVirtualVRoom = .Fields("IsVirtualRoom").Value
            End If

            .Close()
        End With
    End Sub

    ReadOnly Property VisitRoomId As Integer
        Get
            Return lkVRoomId
        End Get
    End Property
    ReadOnly Property VisitRoomName As String
        Get
            Return lkVRoomName
        End Get
    End Property
    ReadOnly Property VisitRoomShortName As String
        Get
            Return lkVRoomShrt
        End Get
    End Property
    ReadOnly Property VisitRoomShowInReport As Boolean
        Get
            Return lkShowNameInReport
        End Get
    End Property
    ReadOnly Property VisitRoomIsVirtual As Boolean
        Get
            Return lkVirtualVRoom
        End Get
    End Property
End Class

' Loads one visit interval row by id into read-only name and minutes fields. When no row matches,
' the id stays 0 and the other fields keep their defaults.
Imports ADODB

Public Class clsVisitDayInterval
    Dim lkVDIId As Integer
    Dim lkWDIinterval As String
    Dim lkWDItimeInterval As Integer

    Sub New(id As Integer)
        Call LoadData(id)
    End Sub

    Private Sub LoadData(id As Integer)
        ' The id is concatenated directly into the SQL text.
        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visiti_iVisitsRealTimeIntevals.idVisitInterval, visiti_iVisitsRealTimeIntevals.VisitInterval, visiti_iVisitsRealTimeIntevals.VIminutes FROM visiti_iVisitsRealTimeIntevals WHERE (((visiti_iVisitsRealTimeIntevals.idVisitInterval)=" & id & "));")
        With myRec

            If .RecordCount > 0 Then
                lkVDIId = id
                lkWDIinterval = .Fields("VisitInterval").Value & ""
                ' Assigned without conversion, so a DBNull in VIminutes raises an
                ' InvalidCastException, because no error handler is set here.
                lkWDItimeInterval = .Fields("VIminutes").Value
            End If

            .Close()
        End With
    End Sub

    ReadOnly Property VisitDayIntervalId As Integer
        Get
            Return lkVDIId
        End Get
    End Property
    ReadOnly Property VisitDayIntervaName As String
        Get
            Return lkWDIinterval
        End Get
    End Property
    ReadOnly Property VisitDayIntervaTimeOfInterval As Integer
        Get
            Return lkWDItimeInterval
        End Get
    End Property
End Class

' Loads one visit status row by id into read-only fields: name, description, a workflow level
' number, and done and canceled flags. The constructor runs the query and fills every field at
' once, and nothing is written back. When the id matches no row, VisitStatusId stays 0, the
' strings stay Nothing, the level is 0 and both flags are False. The nested enum gives named
' values 1 to 7.
Imports ADODB
Public Class clsVisitStatus

    ''' <summary>
    ''' The members are plain integers from 1 to 7. New takes an Integer, so a member has to be
    ''' converted to Integer when passed in.
    ''' </summary>
    Enum eVisitStatus
        evsPredNaplanovanim = 1
        evsNaplanovana = 2
        evsCekaNaRealizaci = 3
        evsRealizovana = 4
        evsZrusena = 5
        evsNerealizovana = 6
        evsPredcasneUkoncena = 7
    End Enum

    Dim lkVisitStatusId As Integer
    Dim lkVisitStatusName As String
    Dim lkVisitStatusDescription As String
    Dim lkVisitStatusWorkFlowLevel As Integer

    Dim lkVisitDone As Boolean
    Dim lkVisitCanceled As Boolean


    Sub New(id As Integer)
        Call LoadData(id)
    End Sub

    Private Sub LoadData(id As Integer)
        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_iVisitsStatus.idVisitsStatus, visit_iVisitsStatus.VisitStatus, visit_iVisitsStatus.PopisStavu, visit_iVisitsStatus.WFvalue, visit_iVisitsStatus.VisitDone, visit_iVisitsStatus.VisitCanceled FROM visit_iVisitsStatus WHERE (((visit_iVisitsStatus.idVisitsStatus)=" & id & "));")
        With myRec

            If .RecordCount > 0 Then
                ' Set only when a row is found, so a value of 0 means the status does not exist.
                lkVisitStatusId = id
                lkVisitStatusName = .Fields("VisitStatus").Value & ""
                lkVisitStatusDescription = .Fields("PopisStavu").Value & ""
                ' Convert.ToInt32 raises an InvalidCastException on a DBNull WFvalue.
                lkVisitStatusWorkFlowLevel = Convert.ToInt32(.Fields("WFvalue").Value)

                ' Implicit conversion to Boolean fails on DBNull for either flag.
                lkVisitDone = .Fields("VisitDone").Value
                lkVisitCanceled = .Fields("VisitCanceled").Value
            End If

            .Close()
        End With
    End Sub

    ReadOnly Property VisitStatusId As Integer
        Get
            Return lkVisitStatusId
        End Get
    End Property
    ReadOnly Property VisitStatusName As String
        Get
            Return lkVisitStatusName
        End Get
    End Property
    ReadOnly Property VisitStatusDescription As String
        Get
            Return lkVisitStatusDescription
        End Get
    End Property
    ReadOnly Property VisitStatusWFLevel As Integer
        Get
            Return lkVisitStatusWorkFlowLevel
        End Get
    End Property
    ReadOnly Property VisitStatusVisitsDone As Boolean
        Get
            Return lkVisitDone
        End Get
    End Property
    ReadOnly Property VisitStatusVisitsCanceled As Boolean
        Get
            Return lkVisitCanceled
        End Get
    End Property

End Class

' Loads one visit group by id, keeping only its name and the Popis text as read-only values. A
' missing row leaves VisitGroupId at 0.
Imports ADODB

Public Class clsVisitGroup
    Dim lkVGid As Integer
    Dim lkVGname As String
    Dim lkVGDescription As String


    Sub New(id As Integer)
        Call LoadData(id)
    End Sub

    Private Sub LoadData(id As Integer)
        ' Selects every column, but only VisitGroupName and Popis are read.
        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_iVisitGroups.* FROM visit_iVisitGroups WHERE (((visit_iVisitGroups.idVisitGoup)=" & id & "));")
        With myRec

            If .RecordCount > 0 Then
                ' The id is stored only when a row exists, so a value of 0 tells callers the group
                ' was not found.
                lkVGid = id
                lkVGname = .Fields("VisitGroupName").Value & ""
                lkVGDescription = .Fields("Popis").Value & ""
            End If

            .Close()
        End With
    End Sub

    ReadOnly Property VisitGroupId As Integer
        Get
            Return lkVGid
        End Get
    End Property
    ReadOnly Property VisitGroupName As String
        Get
            Return lkVGname
        End Get
    End Property
    ReadOnly Property VisitGroupDescription As String
        Get
            Return lkVGDescription
        End Get
    End Property
End Class

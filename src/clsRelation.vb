''' <summary>
''' Reads one relationship type from relative_iRelations, takes its name from the linked iWords row,
''' and keeps the id of its reverse type. ReversRelation builds a fresh clsRelation from that id, so
''' the database is queried each time the property is read.
''' </summary>
Public Class clsRelation
    Dim lkRelationShipId As Integer
    Dim lkRelationShipName As String
    Dim lkInverzeRelationShipId As Integer

    Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim Rs As ADODB.Recordset
        Rs = VISitorApp.MyDtb.GetRecForRead("SELECT iWords.xWord, relative_iRelations.ReverseRelation FROM relative_iRelations INNER JOIN iWords ON relative_iRelations.RelationName = iWords.idWord WHERE (((relative_iRelations.idRelationShip)=" & id & "));")

        With Rs
            ' When no row matches, both ids stay 0 and the name stays Nothing.
            If .RecordCount > 0 Then
                lkRelationShipId = id
                lkRelationShipName = .Fields("xWord").Value & ""
                lkInverzeRelationShipId = Convert.ToInt32(.Fields("ReverseRelation").Value)
            End If
            .Close()
        End With
        Rs = Nothing

    End Sub

    Public ReadOnly Property RelationShipId As Integer
        Get
            Return Me.lkRelationShipId
        End Get
    End Property

    Public ReadOnly Property RelationShipName As String
        Get
            Return Me.lkRelationShipName
        End Get
    End Property

    Public ReadOnly Property ReversRelation As clsRelation
        Get
            ' A reverse id of 0 yields an object whose RelationShipId is 0 and whose name is
            ' Nothing.
            Return New clsRelation(lkInverzeRelationShipId)
        End Get
    End Property

End Class

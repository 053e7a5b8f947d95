''' <summary>
''' Collects the current relationships of one person. LoadData reads every relationship row that has
''' the person on either side. It builds each one as a clsRelationShip with that person as main
''' person, so FirstPerson is that person, and keeps only those that exist and are valid now. Items
''' are read by index.
''' </summary>
Public Class clsRelatives
    Dim lkMainPerson As clsPerson
    Dim lkGroupOfRelatives As ArrayList

    Sub New(ByVal id As Integer)
        LoadData(New clsPerson(id))

    End Sub

    Sub New(ByVal Person As clsPerson)
        LoadData(Person)

    End Sub

    Private Sub LoadData(ByVal Person As clsPerson)
        Dim Rs As ADODB.Recordset, NewRelativ As clsRelationShip, RI As Integer
        Dim GoOn As Boolean


        lkMainPerson = Person
        Rs = VISitorApp.MyDtb.GetRecForRead("SELECT relative_tblRealationsShip.idRelativePerson FROM relative_tblRealationsShip WHERE (((relative_tblRealationsShip.Person1InRelation)=" & lkMainPerson.PersonId & ")) OR (((relative_tblRealationsShip.Person2InRelation)=" & lkMainPerson.PersonId & "));")
        lkGroupOfRelatives = New ArrayList
        With Rs
            If .RecordCount > 0 Then
                For RI = 1 To .RecordCount
                    NewRelativ = New clsRelationShip(Convert.ToInt32(.Fields("idRelativePerson").Value), lkMainPerson)
                    ' AndAlso stops before Validity when the row is missing, since no validity is
                    ' loaded in that case.
                    GoOn = NewRelativ.RelationExist AndAlso NewRelativ.Validity.IsValidNow
                    If GoOn Then lkGroupOfRelatives.Add(NewRelativ)
                    .MoveNext()
                Next
            End If
            .Close()
        End With
        Rs = Nothing

    End Sub

    Public ReadOnly Property RelationShipCount() As Integer
        Get
            If lkGroupOfRelatives IsNot Nothing Then Return lkGroupOfRelatives.Count Else Return 0
        End Get

    End Property

    Public ReadOnly Property RelationShip(ByVal index As Integer) As clsRelationShip
        Get
            ' Any index outside 0 to Count-1 returns Nothing.
            If lkGroupOfRelatives IsNot Nothing AndAlso index >= 0 AndAlso index < lkGroupOfRelatives.Count Then
                Return CType(lkGroupOfRelatives.Item(index), clsRelationShip)
            Else
                Return Nothing
            End If
        End Get

    End Property

    Public Function CreateNewRelationShip(ByVal WithPerson As clsPerson, ByVal RelShip As clsRelation) As clsRelationShip
        ' Writes a new row and ends earlier links between the pair, but does not add it to this
        ' list; a new clsRelatives is needed to include it.
        Return New clsRelationShip(lkMainPerson, WithPerson, RelShip)
    End Function

End Class

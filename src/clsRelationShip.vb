''' <summary>
''' Represents one row of relative_tblRealationsShip, linking two clsPerson objects through a
''' clsRelation, with a clsValidity deciding whether the link is current. Loading by id builds the
''' persons, the relation and the validity from that row. When a main person is given, the two
''' persons are swapped if needed so that the main person comes first. The third constructor ends
''' the validity of every existing row between the same two people, in either order, and then writes
''' a new row.
''' </summary>
Public Class clsRelationShip
    Dim lkRelationId As Integer
    Dim lkRelativePerson01 As clsPerson
    Dim lkRelativePerson02 As clsPerson
    Dim lkRelationShip As clsRelation
    Dim lkValidity As clsValidity
    ''' <summary>
    ''' Must be set before LoadData runs, because LoadData reads it; the second constructor sets it
    ''' first for that reason.
    ''' </summary>
    Dim lkUseMainPerson As Boolean = False
    Dim lkMainPerson As clsPerson

    Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub

    Sub New(ByVal id As Integer, ByVal MainPerson As clsPerson)
        lkUseMainPerson = True
        lkMainPerson = MainPerson
        LoadData(id)

    End Sub

    Sub New(ByVal Person01 As clsPerson, ByVal Person02 As clsPerson, ByVal RelShip As clsRelation, Optional ByVal UseFirstAaMainPerson As Boolean = True)
        Dim Rs As ADODB.Recordset, NewR As clsRelationShip, Ri As Integer

        ' Matches rows that hold the pair in either order.
        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT relative_tblRealationsShip.* FROM relative_tblRealationsShip WHERE (((relative_tblRealationsShip.Person1InRelation)=" & Person01.PersonId & ") AND ((relative_tblRealationsShip.Person2InRelation)=" & Person02.PersonId & ")) OR (((relative_tblRealationsShip.Person1InRelation)=" & Person02.PersonId & ") AND ((relative_tblRealationsShip.Person2InRelation)=" & Person01.PersonId & "));")
        With Rs
            If .RecordCount > 0 Then
                For Ri = 1 To .RecordCount
                    ' Each existing row is loaded as a full clsRelationShip only to end its
                    ' validity. The rows themselves stay in the table.
                    NewR = New clsRelationShip(Convert.ToInt32(.Fields("idRelativePerson").Value))
                    Call NewR.RemoveRelation()
                    .MoveNext()
                Next
            End If
        End With

        lkRelativePerson02 = Person02
        lkRelativePerson01 = Person01
        lkUseMainPerson = UseFirstAaMainPerson

        ' The new link gets a fresh clsValidity ending on #12/31/9999#, and its ValidityId is
        ' stored in the row.
        lkValidity = New clsValidity(True, True, #12/31/9999#)

        If lkUseMainPerson Then lkMainPerson = Person01
        lkRelationShip = RelShip

        ' The same recordset, still open, is reused to append the new row.
        With Rs
            .AddNew()
            .Fields("Person1InRelation").Value = Person01.PersonId
            .Fields("Person2InRelation").Value = Person02.PersonId
            .Fields("RealationsId").Value = RelShip.RelationShipId
            .Fields("Validity").Value = lkValidity.ValidityId
            On Error Resume Next

            .Update()
            ' The new row's id is read back only if Update raised no error. Otherwise lkRelationId
            ' stays 0 and RelationExist is False.
            If Err.Number = 0 Then
                lkRelationId = Convert.ToInt32(.Fields("idRelativePerson").Value)
            End If

            .Close()

        End With
        Rs = Nothing
    End Sub

    ''' <summary>
    ''' Only ends validity through clsValidity. The row remains, and IsValidRelation then reports
    ''' the new state.
    ''' </summary>
    Public Sub RemoveRelation()
        lkValidity.StopValidNow()
    End Sub

    Public Sub Delete()
        Dim Rs As ADODB.Recordset

        ' Removes only the relationship row selected by lkRelationId, and errors from Delete are
        ' passed over.
        Rs = VISitorApp.MyDtb.GetRecForWrite("SELECT relative_tblRealationsShip.idRelativePerson FROM relative_tblRealationsShip WHERE ((relative_tblRealationsShip.idRelativePerson)=" & lkRelationId & ");")
        With Rs
            If .RecordCount > 0 Then
                On Error Resume Next
                .Delete(ADODB.AffectEnum.adAffectCurrent)
            End If
            .Close()
        End With
        Rs = Nothing
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim Rs As ADODB.Recordset
        Dim Rt As Boolean

        Rs = VISitorApp.MyDtb.GetRecForRead("SELECT relative_tblRealationsShip.* FROM relative_tblRealationsShip WHERE (((relative_tblRealationsShip.idRelativePerson)=" & id & "));")

        With Rs
            If .RecordCount > 0 Then
                lkRelationId = id
                lkRelativePerson01 = New clsPerson(Convert.ToInt32(.Fields("Person1InRelation").Value))
                lkRelativePerson02 = New clsPerson(Convert.ToInt32(.Fields("Person2InRelation").Value))
                lkRelationShip = New clsRelation(Convert.ToInt32(.Fields("RealationsId").Value))
                lkValidity = New clsValidity(Convert.ToInt32(.Fields("Validity").Value))

                Rt = lkUseMainPerson
                If Rt Then
                    ' Example: main person 7 with a row holding Person1=3 and Person2=7. The first
                    ' person becomes the main person object, the second becomes person 3, and the
                    ' stored relation is kept unchanged.
                    If lkRelativePerson02.PersonId = lkMainPerson.PersonId Then
                        lkRelativePerson02 = lkRelativePerson01
                        lkRelativePerson01 = lkMainPerson
                    End If
                End If
            Else
                ' A missing row gives RelationExist False and leaves the persons, the relation and
                ' the validity as Nothing.
                lkRelationId = 0
            End If
            .Close()
        End With
        Rs = Nothing

    End Sub

    Public ReadOnly Property RelationExist As Boolean
        Get
            Return lkRelationId <> 0
        End Get
    End Property

    Public ReadOnly Property IsValidRelation As Boolean
        Get
            ' Needs a loaded validity; after a missing row lkValidity is Nothing.
            Return lkValidity.IsValidNow
        End Get
    End Property

    Public ReadOnly Property RelationId As Integer
        Get
            Return lkRelationId
        End Get
    End Property

    Public ReadOnly Property FirstPerson As clsPerson
        Get
            Return lkRelativePerson01
        End Get
    End Property

    Public ReadOnly Property SecondPerson As clsPerson
        Get
            Return lkRelativePerson02
        End Get
    End Property

    Public ReadOnly Property OtherPerson(ByVal toPerson As clsPerson) As clsPerson
        Get
            ' Compares by PersonId. It returns Nothing when toPerson is on neither side.
            If lkRelativePerson01.PersonId = toPerson.PersonId Then
                Return lkRelativePerson02
            ElseIf lkRelativePerson02.PersonId = toPerson.PersonId Then
                Return lkRelativePerson01
            Else
                Return Nothing
            End If

        End Get
    End Property

    Public ReadOnly Property MainPersonInRelationShip() As clsPerson
        Get
            ' This is the main person only when one was given and that person is part of the row.
            Return lkRelativePerson01
        End Get
    End Property


    Public ReadOnly Property Relation As clsRelation
        Get
            Return lkRelationShip
        End Get
    End Property

    Public ReadOnly Property Validity As clsValidity
        Get
            Return lkValidity
        End Get
    End Property

    Public Overrides Function ToString() As String
        Dim Relative As clsPerson

        Relative = Me.OtherPerson(Me.MainPersonInRelationShip)
        ' The result is the relation name, a space, the other person's tmpFullName, a comma and
        ' their MainAdress.
        Return lkRelationShip.RelationShipName & " " & Relative.tmpFullName & ", " & Relative.MainAdress
    End Function

End Class

' Loads one department row from pev_tblOddeleni into private fields when constructed. Each setter,
' Delete and Rename changes a field and then calls SaveData, which writes the whole row back at
' once. LoadData and SaveData select the same nine columns and both locate the row by id, so
' saving depends on LoadData having found it. A failed save cancels the edit, reloads the stored
' values and raises the error again. Rooms are reached through pev_tblRooms by department id:
' getAllRooms lists the active ones, GetPrisonRoomByName finds one by name, and
' CreateNewPrisonRoom inserts one after checking that the name is free.
Imports VISitor.clsObjectElement

Public Class clsPrisonDepartment
    ''' <summary>
    ''' Assigned only in LoadData and only when a row exists, otherwise 0. SaveData, getAllRooms,
    ''' GetPrisonRoomByName, the short CreateNewPrisonRoom overload and CountOfPrisons all filter by
    ''' it.
    ''' </summary>
    Private lkPDid As Integer
    Private lkPDname As String
    Private lkPopis As String
    ''' <summary>
    ''' Id of the owning prison house. ParentPrisonHouse uses it, and it limits Rename's
    ''' duplicate-name check to departments of the same house.
    ''' </summary>
    Private lkVezniceId As Integer
    Private lkActiveItem As Boolean
    Private lkValidity As clsValidity
    Private lkForMPT As clsMainPrisonType
    Private lkVisitRoom As Integer
    Private lkVisitGroup As Integer
    Sub New(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- inicializace tridy a ziskani jejich dat 
        '-----------------------------------------------------
        '-----------------------------------------------------
        LoadData(id)
    End Sub
    ''' <summary>
    ''' Reads the single row for id. Because On Error Resume Next is active for the assignments, a
    ''' value that cannot be converted, such as a Null in a typed column, skips only that statement.
    ''' That field keeps its previous value and the remaining assignments still run.
    ''' </summary>
    Private Sub LoadData(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Nacteni dat o definovane osobe 
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim rc As ADODB.Recordset


        rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblOddeleni.idOddeleni, pev_tblOddeleni.OddelniName, pev_tblOddeleni.Popis, pev_tblOddeleni.VezniceId, pev_tblOddeleni.ActiveItem, pev_tblOddeleni.ValidityId, pev_tblOddeleni.ForMainPrisonType, pev_tblOddeleni.VisitRoom, pev_tblOddeleni.VisitGroup FROM pev_tblOddeleni WHERE (((pev_tblOddeleni.idOddeleni)=" & id & "));")
        With rc
            ' On a new instance with no matching row, every field keeps its default: lkPDid stays
            ' 0 and lkValidity and lkForMPT stay Nothing.
            If .RecordCount > 0 Then
                On Error Resume Next
                lkPDname = .Fields("OddelniName").Value
                lkPopis = .Fields("Popis").Value
                lkVezniceId = .Fields("VezniceId").Value
                lkActiveItem = .Fields("ActiveItem").Value
                lkValidity = New clsValidity(Convert.ToInt32(.Fields("ValidityId").Value))
                lkForMPT = New clsMainPrisonType(.Fields("ForMainPrisonType").Value)
                lkVisitRoom = .Fields("VisitRoom").Value
                lkVisitGroup = .Fields("VisitGroup").Value
                ' The id comes from the row rather than from the argument, so a lookup that finds
                ' no row leaves it unassigned.
                lkPDid = .Fields("idOddeleni").Value
            End If
        End With
        rc.Close()
        rc = Nothing
    End Sub
    ''' <summary>
    ''' Writes every mutable field back to the row with id lkPDid. A change made through one setter
    ''' therefore also persists any other field already changed in memory, not only the value that
    ''' triggered the save.
    ''' </summary>
    Private Sub SaveData()
        '------------------------------------------------------
        '------------------------------------------------------
        '-- ulozeni dat editace pevnych dat vezne -- dochazi k znemozneni 
        '-- uz davno nacteneho zaznamu z dochazkoveho systemu (POZOR!!!)
        '-- k tomu nemuze dojit, data se upravuji pouze v uzavrene zmene
        '------------------------------------------------------
        '------------------------------------------------------
        Dim rc As ADODB.Recordset


        rc = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblOddeleni.idOddeleni, pev_tblOddeleni.OddelniName, pev_tblOddeleni.Popis, pev_tblOddeleni.VezniceId, pev_tblOddeleni.ActiveItem, pev_tblOddeleni.ValidityId, pev_tblOddeleni.ForMainPrisonType, pev_tblOddeleni.VisitRoom, pev_tblOddeleni.VisitGroup FROM pev_tblOddeleni WHERE (((pev_tblOddeleni.idOddeleni)=" & lkPDid & "));")
        With rc
            ' If no row has lkPDid, for instance id 0 after a failed load, nothing is written and
            ' no error is raised.
            If .RecordCount > 0 Then
                ' If any write or the Update fails, the edit is cancelled, the row is reloaded
                ' into memory and the error is raised to the caller.
                On Error Resume Next
                .Fields("OddelniName").Value = lkPDname
                .Fields("Popis").Value = lkPopis
                .Fields("VezniceId").Value = lkVezniceId
                .Fields("ActiveItem").Value = lkActiveItem
                ' Needs lkValidity and lkForMPT to be loaded objects, since their ids are read
                ' here.
                .Fields("ValidityId").Value = lkValidity.ValidityId
                .Fields("ForMainPrisonType").Value = lkForMPT.MainPrisonTypeId
                .Fields("VisitRoom").Value = lkVisitRoom
                .Fields("VisitGroup").Value = lkVisitGroup
                .Update()
                If Err.Number <> 0 Then
                    Dim saveErr As Exception = Err.GetException()
                    .CancelUpdate()
                    rc.Close()
                    rc = Nothing
                    LoadData(lkPDid)
                    On Error GoTo 0
                    Throw saveErr
                End If
            End If
        End With
        rc.Close()
        rc = Nothing
    End Sub
    ReadOnly Property PrisonDepartmentId As Integer
        Get
            Return lkPDid
        End Get
    End Property
    ReadOnly Property PrisonDepartmentName As String
        Get
            Return lkPDname
        End Get
    End Property
    ''' <summary>
    ''' Saves only when the text differs, so assigning the current value makes no database write.
    ''' The value must not be Nothing, because Equals is called on it.
    ''' </summary>
    Property Popis As String
        Get
            Return lkPopis
        End Get
        Set(value As String)
            If value.Equals(lkPopis) = False Then
                lkPopis = value
                SaveData()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Each read constructs a new clsPrisonHouse and so queries pev_tblVeznice again. Callers that
    ''' use it more than once can keep the returned object.
    ''' </summary>
    ReadOnly Property ParentPrisonHouse As clsPrisonHouse
        Get
            Return New clsPrisonHouse(lkVezniceId)     ' ziskani nadrazeneho objektu pro tento objekt
        End Get
    End Property
    ReadOnly Property IsActiveDepartment As Boolean
        Get
            Return lkActiveItem
        End Get
    End Property
    Property MainPrisonType As clsMainPrisonType
        Get
            Return lkForMPT
        End Get
        Set(value As clsMainPrisonType)
            ' Compares type ids, not references, so a different object with the same
            ' MainPrisonTypeId does not trigger a save. Both value and the current lkForMPT must
            ' be non-Nothing.
            If value.MainPrisonTypeId <> lkForMPT.MainPrisonTypeId Then
                lkForMPT = value
                SaveData()
            End If
        End Set
    End Property
    Property VisitRoom As Integer
        Get
            Return lkVisitRoom
        End Get
        Set(value As Integer)
            ' Assigning the current number skips the save. VisitGroup below follows the same rule.
            If value <> lkVisitRoom Then
                lkVisitRoom = value
                SaveData()
            End If
        End Set
    End Property
    Property VisitGroup As Integer
        Get
            Return lkVisitGroup
        End Get
        Set(value As Integer)
            If value <> lkVisitGroup Then
                lkVisitGroup = value
                SaveData()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns the active rooms of this department ordered by RoomName, each built as a
    ''' clsPrisonRoom from its id. When there are none, it returns an empty list rather than
    ''' Nothing.
    ''' </summary>
    Function getAllRooms() As ArrayList
        '------------------------------------------------------
        '------------------------------------------------------
        '-- Vyhledani vsech pokoju pro tento oddeleni 
        '------------------------------------------------------
        '------------------------------------------------------
        Dim rc As ADODB.Recordset
        Dim alResultList As ArrayList

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom FROM pev_tblRooms WHERE (((pev_tblRooms.OddeleniId)=" & lkPDid & ") AND ((pev_tblRooms.ActiveItem)=True)) ORDER BY pev_tblRooms.RoomName;")
        With rc
            alResultList = New ArrayList
            If (.RecordCount > 0) Then
                ' The loop runs RecordCount times with one MoveNext per room, so it relies on
                ' RecordCount matching the rows the recordset returns.
                For a As Integer = 1 To .RecordCount
                    alResultList.Add(New clsPrisonRoom(Convert.ToInt32(.Fields("idRoom").Value)))
                    .MoveNext()
                Next
            End If
        End With
        rc.Close()
        Return alResultList
    End Function

    ''' <summary>
    ''' Soft delete. The row stays in pev_tblOddeleni with ActiveItem False, so it drops out of
    ''' lists filtered on active items, such as clsPrisonHouse.AllActiveDepartments, while this
    ''' object remains usable.
    ''' </summary>
    Sub Delete()
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- zruseni tohoto oddeleni 
        '-----------------------------------------------------
        '-----------------------------------------------------
        lkActiveItem = False
        SaveData()
    End Sub
    ''' <summary>
    ''' Applies the new name only when no department of the same prison house already has it;
    ''' otherwise the call returns with no change and no error. Callers can compare
    ''' PrisonDepartmentName afterwards to learn whether the rename took effect.
    ''' </summary>
    Sub Rename(nname As String)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- zmena jmena odelni
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim rc As ADODB.Recordset

        ' Single quotes are doubled so the name stays one SQL literal.
        rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblOddeleni.idOddeleni FROM pev_tblOddeleni WHERE (((pev_tblOddeleni.OddelniName) = '" & Replace(nname, "'", "''") & "') AND ((pev_tblOddeleni.VezniceId)=" & lkVezniceId & "));")
        With rc
            ' The check also covers inactive departments and this department itself. Renaming to
            ' the current name, for example, finds a match and saves nothing.
            If .RecordCount = 0 Then
                lkPDname = nname
                SaveData()
            End If
        End With
        rc.Close()
    End Sub
    ''' <summary>
    ''' The room is inserted into idDepartment, and the duplicate-name check looks at that
    ''' department's rooms. Returns Nothing when the name exists or the insert fails.
    ''' </summary>
    Function CreateNewPrisonRoom(idDepartment As Integer, ByVal NewRoomName As String, Optional idRoomsType As Integer = 1, Optional Capacity As Integer = 0) As clsPrisonRoom
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- vytvoreni nove mistnosti 
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim rc As ADODB.Recordset
        Dim fid As Integer

        ' The name check runs on a separate instance loaded for idDepartment, so it looks at that
        ' department's rooms even when idDepartment differs from lkPDid.
        If New clsPrisonDepartment(idDepartment).GetPrisonRoomByName(NewRoomName) Is Nothing Then   '## neexistuje jmenovca pokoje
            ' Opens the rooms table only to append to it. The new row's idRoom is read back after
            ' Update succeeds.
            rc = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblRooms.idRoom, pev_tblRooms.RoomName, pev_tblRooms.OddeleniId, pev_tblRooms.Capacity, pev_tblRooms.RoomType, pev_tblRooms.ActiveItem FROM pev_tblRooms;")
            With rc
                .AddNew()
                .Fields("RoomName").Value = NewRoomName
                .Fields("OddeleniId").Value = idDepartment
                .Fields("Capacity").Value = Capacity
                .Fields("RoomType").Value = idRoomsType
                .Fields("ActiveItem").Value = True
                ' Error trapping starts only here. A failure while setting the fields above is not
                ' caught by it and reaches the caller as an exception.
                On Error Resume Next
                .Update()
                '## zjistim jestli se to povedlo, podle cisla erroru
                If Err.Number = 0 Then
                    '## povedlo se ziskam klic zaznamu
                    fid = .Fields("idRoom").Value
                End If
            End With
            rc.Close()
            rc = Nothing
        Else
            fid = 0
        End If
        '## zkontroluji ci -li neni fid = 0 (nepovedlo se vytvoreni zaznamu) v'dycky vratim it objekt
        '## pokud se to povedlo
        If fid = 0 Then
            Return Nothing
        Else
            Return New clsPrisonRoom(fid)
        End If
    End Function
    ''' <summary>
    ''' Inserts into this department with room type 1 and capacity 0.
    ''' </summary>
    Function CreateNewPrisonRoom(ByVal NewRoomName As String) As clsPrisonRoom
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- vytvoreni nove mistnosti podlma jmena 
        '-----------------------------------------------------
        '-----------------------------------------------------
        Return CreateNewPrisonRoom(lkPDid, NewRoomName, 1)
    End Function
    ''' <summary>
    ''' Searches only this department's rooms. Exactly one match returns that room; no match or
    ''' several matches return Nothing.
    ''' </summary>
    Function GetPrisonRoomByName(ByVal RoomName As String) As clsPrisonRoom
        '------------------------------------------------------------------------------
        '------------------------------------------------------------------------------
        '-- vyhledani popisovance mistnosti v tomto oddeleni vezeni dle jeho jmena 
        '-- a uz existuje objekt me vratim jeho ID
        '-- pokud neexistuje vratim nothing/null
        '------------------------------------------------------------------------------
        '------------------------------------------------------------------------------
        Dim rc As ADODB.Recordset
        Dim fid As Integer

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom FROM pev_tblRooms WHERE (((pev_tblRooms.RoomName) Like '" & Replace(RoomName, "'", "''") & "') AND ((pev_tblRooms.OddeleniId)=" & lkPDid & "));")
        With rc
            If .RecordCount = 1 Then
                '## takove (jmeno v tehle vezeni je)
                fid = Convert.ToInt32(.Fields("idRoom").Value)
                rc.Close()
                Return New clsPrisonRoom(fid)
            Else
                rc.Close()
                Return Nothing
            End If
        End With

    End Function
    ''' <summary>
    ''' Counts prisoner-move rows placed in active rooms of this department whose validity is marked
    ''' MainValidity and is either ForEver or spans the date value from GetSQlDateFormat, with both
    ''' ends inclusive. It counts rows, so one PrisonId with two qualifying rows adds 2.
    ''' </summary>
    ReadOnly Property CountOfPrisons As Integer
        Get
            Dim rc As ADODB.Recordset

            rc = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonMoving.PrisonId FROM (pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity) INNER JOIN pev_tblRooms ON pev_tblPrisonMoving.RoomId = pev_tblRooms.idRoom WHERE (((pev_tblRooms.OddeleniId)=" & lkPDid & ") AND ((pev_tblRooms.ActiveItem)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((pev_tblRooms.OddeleniId)=" & lkPDid & ") AND ((pev_tblRooms.ActiveItem)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat & "));")
            ' RecordCount is read into a local before Close, because the closed recordset can no
            ' longer be queried.
            Dim cnt As Integer = rc.RecordCount
            rc.Close()
            Return cnt
        End Get
    End Property

End Class

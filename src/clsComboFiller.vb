''' <summary>
''' Fills Windows Forms ComboBox controls with lookup objects read from the application database.
''' Each public method runs one read-only query through VISitorApp.MyDtb.GetRecForRead and clears
''' the combo. It then wraps each returned id in the matching lookup class, sets DisplayMember to
''' the property the combo shows, selects an item by position when SelValue is in range, and closes
''' the recordset. The optional arguments only change the query text; the build, select and close
''' steps repeat from method to method. The methods share no state beyond the two constants, and the
''' combo keeps the added objects after the call.
''' </summary>
Public Class clsComboFiller
    ''' <summary>
    ''' Query of FillComboWith and the column it reads.
    ''' </summary>
    Private Const SQLselectAllEmployees As String = "SELECT emp_tblEmployees.idEmployee FROM emp_tblEmployees;"
    Private Const ItemName As String = "idEmployee"

    ''' <summary>
    ''' Passed as SelValue of FillComboWithPersonTituls: selects the first title in TitulId order.
    ''' </summary>
    Public Enum eSortBy
        sbPersistentID = 0
    End Enum


#Region " COMBO FILLERS DECLARATION "

    ''' <summary>
    ''' Lists every employee row, with no filter or ORDER BY, using the query and column name held
    ''' in the class constants. FillComboWithEmployees reads the same column with active and
    ''' validity filters.
    ''' </summary>
    Public Sub FillComboWith(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead(SQLselectAllEmployees)

        With cb
            ' Clearing first lets a form call the method again on the same combo to refresh it;
            ' without it the new rows would be appended after the old ones.
            .Items.Clear()
            ' With zero rows both DisplayMember and the loop are skipped, so an empty table leaves
            ' an empty list.
            If Rec.RecordCount > 0 Then
                .DisplayMember = "EmployeeFullName"

                ' The loop is driven by RecordCount rather than EOF, so it adds exactly
                ' RecordCount items and moves the cursor one row after each. The field is
                ' converted to Int32 before the lookup class receives it.
                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsEmployee(Convert.ToInt32(Rec.Fields(ItemName).Value)))
                    Rec.MoveNext()
                Next
            End If
            ' SelValue is a zero-based position in the freshly filled list, not a record id. With
            ' three rows, SelValue 2 selects the third item, while the default -1 or any value of
            ' 3 or more makes no selection in this call.
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        ' Closed only after the loop, because each item takes its id from the row the cursor is
        ' on.
        Rec.Close()
    End Sub

    ''' <summary>
    ''' Only statuses with ActiveItem True are listed, in ascending idPrisonStatus order, so a
    ''' SelValue position follows that id order.
    ''' </summary>
    Public Sub FillComboWithPrisonStatus(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonStatus.idPrisonStatus  FROM prison_iPrisonStatus " & _
                                                                    "WHERE (((prison_iPrisonStatus.ActiveItem)=True)) ORDER BY prison_iPrisonStatus.idPrisonStatus;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "PrisonStatusName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsPrisonStatus(Convert.ToInt32(Rec.Fields("idPrisonStatus").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Reads every room type with no WHERE or ORDER BY clause. The RoomType column is also fetched,
    ''' but each item is built from idRoomType alone.
    ''' </summary>
    Public Sub FillComboWithPrisonRoomsTypes(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT pev_iRoomsTypes.idRoomType, pev_iRoomsTypes.RoomType FROM pev_iRoomsTypes;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "PrisonRoomsTypeName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsPrisonRoomsType(Convert.ToInt32(Rec.Fields("idRoomType").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Visit rooms are sorted by VRName, so SelValue refers to the room's place in name order, not
    ''' to its idVisitRooms.
    ''' </summary>
    Public Sub FillComboWithVisitRooms(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisitRooms.idVisitRooms FROM visit_tblVisitRooms " & _
                                                                    "ORDER BY visit_tblVisitRooms.VRName;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "VisitRoomName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsVisitRoom(Convert.ToInt32(Rec.Fields("idVisitRooms").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Every relationship kind is listed in idRelationShip order; unlike the status query, there is
    ''' no ActiveItem filter.
    ''' </summary>
    Public Sub FillComboWithKindOfRelationShip(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT relative_iRelations.idRelationShip FROM relative_iRelations " & _
                                                                    "ORDER BY relative_iRelations.idRelationShip;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "RelationShipName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsRelation(Convert.ToInt32(Rec.Fields("idRelationShip").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Address types are sorted by Importantlevel, so position 0 is the type with the lowest
    ''' Importantlevel value.
    ''' </summary>
    Public Sub FillComboWithTypeOfAdress(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_iAdressTypes.idAdressType FROM adres_iAdressTypes " & _
                                                                    "ORDER BY adres_iAdressTypes.Importantlevel;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "AdressTypeName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsAdresaType(Convert.ToInt32(Rec.Fields("idAdressType").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' With FutureOnly, the default, only visit days whose DayOfVisitReal is on or after the value
    ''' from GetSQlDateFormat are listed; False lists every visit day. Neither query has an ORDER
    ''' BY.
    ''' </summary>
    Public Sub FillComboWithVisitDays(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1, _
                                      Optional ByVal FutureOnly As Boolean = True)

        Dim Rec As ADODB.Recordset

        If FutureOnly Then
            ' The GetSQlDateFormat result is concatenated into the SQL text as the right-hand side
            ' of the comparison, so it has to be a date literal the database accepts in that
            ' position.
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisitDays.idVisitReal FROM visit_tblVisitDays " & _
                                                 "WHERE (((visit_tblVisitDays.DayOfVisitReal)>=" & _
                                                 VISitorApp.MyDtb.GetSQlDateFormat & "));")
        Else
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisitDays.idVisitReal FROM visit_tblVisitDays;")
        End If

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "VisitDayName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsVisitDay(Convert.ToInt32(Rec.Fields("idVisitReal").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Lists all visit groups without ordering. The name passed to Rec.Fields must match the
    ''' selected column idVisitGoup exactly, or ADO raises an error before any item is added.
    ''' </summary>
    Public Sub FillComboWithVisitGroups(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_iVisitGroups.idVisitGoup FROM visit_iVisitGroups;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "VisitGroupName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsVisitGroup(Convert.ToInt32(Rec.Fields("idVisitGoup").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Reads every row of visiti_iVisitsRealTimeIntevals with no filter or order, building
    ''' clsVisitDayInterval items from idVisitInterval.
    ''' </summary>
    Public Sub FillComboWithTypeOfVisit(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visiti_iVisitsRealTimeIntevals.idVisitInterval FROM visiti_iVisitsRealTimeIntevals;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "VisitDayIntervaName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsVisitDayInterval(Convert.ToInt32(Rec.Fields("idVisitInterval").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Lists active employees whose main validity record applies. A row qualifies if its validity
    ''' is ForEver, or if the GetSQlDateFormat value lies between ValidityFrom and ValidityTill
    ''' inclusive. HeadMastersOnly adds CanBeVisitHeadMaster = True to both alternatives.
    ''' </summary>
    Public Sub FillComboWithEmployees(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1, _
                                      Optional ByVal HeadMastersOnly As Boolean = False)
        Dim Rec As ADODB.Recordset

        ' Example: an active employee with MainValidity True, ForEver False, ValidityFrom before
        ' and ValidityTill after the compared date passes the second OR branch. If
        ' CanBeVisitHeadMaster is False, that employee drops out only when HeadMastersOnly is
        ' True.
        If HeadMastersOnly Then
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee, tblValidity.ValidityTill " & _
                                   "FROM tblValidity INNER JOIN emp_tblEmployees ON tblValidity.idValidity = emp_tblEmployees.ValidityId " & _
                                   "WHERE (((emp_tblEmployees.ActiveItem)=True) AND ((emp_tblEmployees.CanBeVisitHeadMaster)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) " & _
                                   "OR (((emp_tblEmployees.ActiveItem)=True) AND ((emp_tblEmployees.CanBeVisitHeadMaster)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & _
                                   VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & _
                                   VISitorApp.MyDtb.GetSQlDateFormat & "));")
        Else
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee, tblValidity.ValidityTill " & _
                                   "FROM tblValidity INNER JOIN emp_tblEmployees ON tblValidity.idValidity = emp_tblEmployees.ValidityId " & _
                                   "WHERE (((emp_tblEmployees.ActiveItem)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) " & _
                                   "OR (((emp_tblEmployees.ActiveItem)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & _
                                   VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & _
                                   VISitorApp.MyDtb.GetSQlDateFormat & "));")
        End If



        ' The join can return more than one row per employee only if several main validity rows
        ' match; each matching row adds its own item.
        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "EmployeeFullName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsEmployee(Convert.ToInt32(Rec.Fields("idEmployee").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' User roles are listed in idURole order with no active filter, shown through UserRoleName.
    ''' </summary>
    Public Sub FillComboWithUsersTypes(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_iUserRoles.idURole FROM app_iUserRoles ORDER BY app_iUserRoles.idURole;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "UserRoleName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsUserRole(Convert.ToInt32(Rec.Fields("idURole").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Sex types in IDsex order. SelValue 0 therefore picks the row with the lowest IDsex.
    ''' </summary>
    Public Sub FillComboWithSex(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT iTypeOfSex.IDsex FROM iTypeOfSex ORDER BY iTypeOfSex.IDsex;")

        With cb
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                .DisplayMember = "SexName"

                For I As Integer = 1 To Rec.RecordCount
                    .Items.Add(New clsSex(Convert.ToInt32(Rec.Fields("IDsex").Value)))
                    Rec.MoveNext()
                Next
            End If
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' The WHERE idMPT &gt; 1 keeps row 1 out of the list, and rows are sorted by the
    ''' MainPrisonType name. Unlike the earlier methods, DisplayMember is set even when no rows come
    ''' back.
    ''' </summary>
    Public Sub FillComboWithPrisonMainType(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iMainPrisonTypes.idMPT " & _
                                                                "FROM prison_iMainPrisonTypes WHERE (((prison_iMainPrisonTypes.idMPT)>1)) ORDER BY prison_iMainPrisonTypes.MainPrisonType;")

        With cb
            .DisplayMember = "MainPrisonTypeName"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsMainPrisonType(Convert.ToInt32(Rec.Fields("idMPT").Value)))
                        Rec.MoveNext()
                    Next
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Without MainPrisonType, every prison type with an id above 1 is listed. With one, only types
    ''' whose MainPrisonType column equals its MainPrisonTypeId are listed, and that branch has no
    ''' id &gt; 1 condition. Example: a main type with id 3 adds MainPrisonType)=3 to the WHERE
    ''' clause.
    ''' </summary>
    Public Sub FillComboWithPrisonType(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1, _
                                       Optional ByVal MainPrisonType As clsMainPrisonType = Nothing)
        Dim Rec As ADODB.Recordset

        If MainPrisonType Is Nothing Then
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonTypes.idPrisonType " & _
                                                                       "FROM prison_iPrisonTypes WHERE ((prison_iPrisonTypes.idPrisonType)>1) ORDER BY prison_iPrisonTypes.idPrisonType;")
        Else
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonTypes.idPrisonType " & _
                                                                       "FROM prison_iPrisonTypes WHERE (((prison_iPrisonTypes.MainPrisonType)=" & MainPrisonType.MainPrisonTypeId & ")) ORDER BY prison_iPrisonTypes.idPrisonType;")
        End If
        With cb
            .DisplayMember = "PrisonTypeName"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsPrisonType(Convert.ToInt32(Rec.Fields("idPrisonType").Value)))
                        Rec.MoveNext()
                    Next
                Else
                    ' Clears the selection explicitly when the query returns nothing, so the combo
                    ' shows no choice from an earlier fill.
                    cb.SelectedItem = Nothing
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' The two flags pick titles by their row in person_iTitulPositions. Both True requires AtStart
    ''' and AtEnd, one True requires just that flag, and both False accepts either flag. Results are
    ''' in TitulId order.
    ''' </summary>
    Public Sub FillComboWithPersonTituls(ByVal cb As ComboBox, ByVal TitulBeforeName As Boolean, _
                                         Optional ByVal TitulAfterName As Boolean = False, _
                                         Optional ByVal SelValue As Integer = -1)
        Dim Selection As String
        If TitulAfterName Or TitulBeforeName Then
            If TitulAfterName And TitulBeforeName Then
                Selection = "WHERE ((((person_iTitulPositions.AtStart)=True)) AND (((person_iTitulPositions.AtEnd)=True)))"
            Else
                ' Reached when exactly one flag is True. IIf picks the column name, so
                ' TitulBeforeName True with TitulAfterName False yields the AtStart condition.
                Selection = "WHERE (((person_iTitulPositions." & IIf(TitulAfterName, "AtEnd", "AtStart") & ")=True))"
            End If
        Else
            ' With neither flag set, any title with at least one position flag True qualifies.
            Selection = "WHERE ((((person_iTitulPositions.AtStart)=True)) OR (((person_iTitulPositions.AtEnd)=True)))"
        End If
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT person_iTituls.TitulId " & _
                                                                    "FROM person_iTituls INNER JOIN person_iTitulPositions ON person_iTituls.TitulPosition = person_iTitulPositions.TitulPositonId " & _
                                                                    Selection & " ORDER BY person_iTituls.TitulId;")

        With cb
            .DisplayMember = "TitulName"
            .Items.Clear()
            If Rec.RecordCount > 0 Then
                For I As Integer = 1 To Rec.RecordCount
                    cb.Items.Add(New clsTitul(Convert.ToInt32(Rec.Fields("TitulId").Value)))
                    Rec.MoveNext()
                Next
            End If
            ' The recordset is closed before the selection step here. The items already hold their
            ' ids, so selecting afterwards does not read Rec.
            Rec.Close()
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Lists active departments whose main validity is ForEver or whose ValidityFrom to
    ''' ValidityTill range includes the GetSQlDateFormat value, sorted by OddelniName. ActiveItem is
    ''' repeated in both OR branches, so it applies to either match.
    ''' </summary>
    Public Sub FillComboWithPrisonDepartments(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblOddeleni.idOddeleni, pev_tblOddeleni.ActiveItem " & _
                                                                    "FROM pev_tblOddeleni INNER JOIN tblValidity ON pev_tblOddeleni.ValidityId = tblValidity.idValidity WHERE (((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True) AND ((pev_tblOddeleni.ActiveItem)=True)) OR (((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & _
                                                                        VISitorApp.MyDtb.GetSQlDateFormat() & ") AND ((tblValidity.ValidityTill)>=" & _
                                                                        VISitorApp.MyDtb.GetSQlDateFormat() & ") AND ((pev_tblOddeleni.ActiveItem)=True)) " & _
                                                                    "ORDER BY pev_tblOddeleni.OddelniName;")

        With cb
            .DisplayMember = "PrisonDepartmentName"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsPrisonDepartment(Convert.ToInt32(Rec.Fields("idOddeleni").Value)))
                        Rec.MoveNext()
                    Next
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' RankValueOnly above 0 narrows the list to that Rank; 0, the default -1 or any negative value
    ''' lists every rank. Both queries leave out idTypeName 1 and sort by Rank, then id. With
    ''' RankValueOnly 2, only rank-2 types appear, in id order.
    ''' </summary>
    Public Sub FillComboWithTypeOfName(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1, _
                                       Optional ByVal RankValueOnly As Integer = -1)
        Dim Rec As ADODB.Recordset

        If RankValueOnly > 0 Then
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT iTypeNames.idTypeName " & _
                                                                       "FROM iTypeNames WHERE (((iTypeNames.idTypeName)<>1)) AND ((iTypeNames.Rank)=" & RankValueOnly & ") ORDER BY iTypeNames.Rank, iTypeNames.idTypeName;")
        Else

            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT iTypeNames.idTypeName " & _
                                                                       "FROM iTypeNames WHERE (((iTypeNames.idTypeName)<>1)) ORDER BY iTypeNames.Rank, iTypeNames.idTypeName;")
        End If

        With cb
            .DisplayMember = "tonName"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsTypeOfName(Convert.ToInt32(Rec.Fields("idTypeName").Value)))
                        Rec.MoveNext()
                    Next
                Else
                    ' An empty result clears the selection, for example when no type has the
                    ' requested Rank.
                    cb.SelectedItem = Nothing
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Only rows with IsArmed True are listed, sorted by Level, so SelValue 0 picks the armed row
    ''' with the lowest Level.
    ''' </summary>
    Public Sub FillComboWithArmed(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iHodnost.idHodnost " & _
                                                                    "FROM emp_iHodnost WHERE (((emp_iHodnost.IsArmed)=True)) ORDER BY emp_iHodnost.Level;")

        With cb
            .DisplayMember = "ArmedName"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsArmed(Convert.ToInt32(Rec.Fields("idHodnost").Value)))
                        Rec.MoveNext()
                    Next
                Else
                    cb.SelectedItem = Nothing
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' Lists every employ class with no active or validity filter, sorted by Level.
    ''' </summary>
    Public Sub FillComboWithEmployClasses(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1)
        Dim Rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iEmployClass.idEmployJob " & _
                                                                    "FROM emp_iEmployClass ORDER BY emp_iEmployClass.Level;")

        With cb
            .DisplayMember = "EmployClassname"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsEmployClass(Convert.ToInt32(Rec.Fields("idEmployJob").Value)))
                        Rec.MoveNext()
                    Next
                Else
                    cb.SelectedItem = Nothing
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

    ''' <summary>
    ''' ParentDepartment, when given, limits the active rooms to those whose OddeleniId equals its
    ''' PrisonDepartmentId. The ActiveItem filter and the RoomName order apply in both branches. An
    ''' item taken from a combo filled by FillComboWithPrisonDepartments can be passed here to list
    ''' that department's rooms.
    ''' </summary>
    Public Sub FillComboWithPrisonRooms(ByVal cb As ComboBox, Optional ByVal SelValue As Integer = -1, _
                                        Optional ByVal ParentDepartment As clsPrisonDepartment = Nothing)
        Dim Rec As ADODB.Recordset

        If ParentDepartment Is Nothing Then
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom, pev_tblRooms.ActiveItem " & _
                                                                        "FROM pev_tblRooms WHERE (((pev_tblRooms.ActiveItem)=True)) ORDER BY pev_tblRooms.RoomName;")
        Else
            Rec = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom, pev_tblRooms.ActiveItem " & _
                                                                        "FROM pev_tblRooms WHERE (((pev_tblRooms.ActiveItem)=True) AND ((pev_tblRooms.OddeleniId)=" & _
                                                                        ParentDepartment.PrisonDepartmentId & ")) ORDER BY pev_tblRooms.RoomName;")
        End If

        With cb
            .DisplayMember = "RoomName"
            With .Items
                .Clear()
                If Rec.RecordCount > 0 Then
                    For I As Integer = 1 To Rec.RecordCount
                        .Add(New clsPrisonRoom(Convert.ToInt32(Rec.Fields("idRoom").Value)))
                        Rec.MoveNext()
                    Next
                Else
                    ' An empty result clears the selection, so a department with no active rooms
                    ' leaves the combo blank.
                    cb.SelectedItem = Nothing
                End If
            End With
            If SelValue >= 0 AndAlso SelValue < .Items.Count Then
                .SelectedItem = .Items(SelValue)
            End If
        End With

        Rec.Close()
    End Sub

#End Region

End Class

''' <summary>
''' Passed as RankValueOnly of FillComboWithTypeOfName: 0 lists the name types of every rank.
''' </summary>
Public Enum eEmptyLineType
    SelectType = 0
End Enum

''' <summary>
''' The prison house: departments, rooms and prisoners, as the explorer, frmCreateNewPrison and
''' frmPrisonDetail make and change them.
''' </summary>
Public Class PrisonHouseTests
    ''' <summary>
    ''' A fresh application with the first user logged in and department "A" with room "101" (a
    ''' cell for two).
    ''' </summary>
    Private Shared Function NewRoom() As clsPrisonRoom
        OpenFreshApp()
        ' Sets user 1 as the application user before anything in the prison house is created or
        ' shown.
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim dep As clsPrisonDepartment = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("A")
        ' This overload takes the department id and two numbers besides the name; other tests call
        ' the name-only overload on an existing department.
        Return dep.CreateNewPrisonRoom(dep.PrisonDepartmentId, "101", 2, 2)
    End Function

    ''' <summary>
    ''' A prisoner made as frmCreateNewPrison.btnOK_Click makes one.
    ''' </summary>
    Private Shared Function NewPrisoner(ByVal room As clsPrisonRoom, Optional ByVal born As Date = #12/14/1985#) As clsPrison
        ' CreateNewPerson stores the person and CreatePrison makes a prisoner of it; type, room
        ' and code are then set one property at a time.
        Dim prs As clsPrison = VISitorApp.MyGenerator.CreatePrison(VISitorApp.MyGenerator.CreateNewPerson("Petr", "Svoboda", born, clsSex.eSexTypes.estMale))
        ' Type 3 is the starting point PrisonerTypeIsOnlyRaised compares against: setting 2 later
        ' leaves 3, while setting 6 is kept.
        prs.PrisonType = New clsPrisonType(3)
        ' After this, the prisoner is what room.PrisonOnRoom(0) returns and what the room's tree
        ' node shows.
        prs.MovePrison(room)
        ' The detail-form tests expect this six-character code back unchanged unless they replace
        ' it.
        prs.VISkod = "AB1234"
        Return prs
    End Function

    Private Shared Function ExplorerTree() As TreeNode
        ' RunModule shows the explorer modally; CloseWhenShown closes it once it is open and
        ' returns it, so its tree can still be read after the modal call returns.
        Dim shown As frmPrisonHouseExplorer = CloseWhenShown(Of frmPrisonHouseExplorer)(Sub() RunModule(New clsActivityOfUser(clsAppUser.uUserActivity.ExplorePrisonHouse)))
        ' Node 0 is the root; its children are the department nodes, whose texts the tests expect
        ' as Oddělení followed by the department name.
        Return shown.tviewPrisonHouse.Nodes(0)
    End Function

    ''' <summary>
    ''' Shows the explorer as its module does, runs the action on it and closes it.
    ''' </summary>
    Private Shared Sub InExplorer(ByVal action As Action(Of frmPrisonHouseExplorer))
        WhenShown(Of frmPrisonHouseExplorer)(Sub(f)
                                                 ' The action runs while the modal explorer is open,
                                                 ' so it sees the form as the module built it;
                                                 ' closing it afterwards lets RunModule return.
                                                 action(f)
                                                 f.Close()
                                             End Sub, Sub() RunModule(New clsActivityOfUser(clsAppUser.uUserActivity.ExplorePrisonHouse)))
    End Sub

    ''' <summary>
    ''' Shows the explorer, selects the node at the given path of child indexes (none for the
    ''' root) as a click does, and returns the rows listed for it.
    ''' </summary>
    Private Shared Function ListedFor(ByVal ParamArray path As Integer()) As List(Of ListViewItem)
        Dim rows As List(Of ListViewItem) = Nothing
        InExplorer(Sub(f)
                       Dim node As TreeNode = f.tviewPrisonHouse.Nodes(0)
                       ' Each index descends one level: ListedFor() lists the root and
                       ' ListedFor(0) the first department.
                       For Each i As Integer In path
                           node = node.Nodes(i)
                       Next
                       ' Clearing the selection first makes the next assignment a real change, so
                       ' the selection events fire and fill the list even if this node was already
                       ' selected.
                       f.tviewPrisonHouse.SelectedNode = Nothing
                       f.tviewPrisonHouse.SelectedNode = node
                       ' The rows are copied into a list before the form closes, so the caller
                       ' reads them after InExplorer has returned.
                       rows = f.lviewDetail.Items.Cast(Of ListViewItem)().ToList()
                   End Sub)
        Return rows
    End Function

    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As List(Of String)
        ' Takes only the direct children, in tree order, so a test can compare a whole level with
        ' an array.
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList()
    End Function

    ''' <summary>
    ''' Drops data on the explorer's tree, on the node with the given key or, for Nothing, on
    ''' empty space below the nodes, as a mouse drop raises DragDrop there. Any question is
    ''' answered Yes; returns how many were asked.
    ''' </summary>
    Private Shared Function DropOnTree(ByVal frm As frmPrisonHouseExplorer, ByVal data As Object, ByVal key As String) As Integer
        ' By default the point is 2 pixels in from the left and bottom edges of the client area,
        ' below all nodes while the tree is too short to fill the control.
        Dim at As New System.Drawing.Point(2, frm.tviewPrisonHouse.ClientSize.Height - 2)
        ' Expanding makes nested room and prisoner nodes visible, so their Bounds give a point
        ' inside the control.
        frm.tviewPrisonHouse.ExpandAll()
        If key IsNot Nothing Then
            ' Find searches the whole tree by node key, such as RMid= or DPid= followed by an id,
            ' and takes the first match; an unknown key leaves an empty array and indexing it
            ' throws.
            Dim b As System.Drawing.Rectangle = frm.tviewPrisonHouse.Nodes.Find(key, True)(0).Bounds
            ' The point is 2 pixels into the node's row, at its vertical middle; bounds at Y 40
            ' with height 18 give Y 49.
            at = New System.Drawing.Point(b.X + 2, b.Y + b.Height \ 2)
        End If
        ' DragEventArgs carries screen coordinates, as a real drop does, so the control-relative
        ' point is converted first.
        at = frm.tviewPrisonHouse.PointToScreen(at)
        ' Key state 0 means no mouse button or modifier key is held; Move is both the allowed
        ' effect and the chosen one.
        Dim args As New DragEventArgs(New DataObject(data), 0, at.X, at.Y, DragDropEffects.Move, DragDropEffects.Move)
        ' OnDragDrop is protected on Control, so it is called through reflection; this raises the
        ' tree's DragDrop event as the framework would, with its handlers attached.
        Return AnsweringEach("Yes", Sub() GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.tviewPrisonHouse, {args}))
    End Function

    ''' <summary>
    ''' Takes the given rights from the administrator role.
    ''' </summary>
    Private Shared Sub Forbid(ByVal ParamArray activities As clsAppUser.uUserActivity())
        For Each a As clsAppUser.uUserActivity In activities
            ' The enum's integer value picks the permission row for that activity; the With block
            ' writes, updates and closes that one recordset.
            With VISitorApp.MyDtb.GetRecForWrite("SELECT app_tblRolesPermissions.CanDo FROM app_tblRolesPermissions WHERE (((app_tblRolesPermissions.Role)=1) AND ((app_tblRolesPermissions.Activity)=" & CInt(a) & "));")
                .Fields("CanDo").Value = False
                .Update()
                ' Each recordset is closed before the next activity's query opens another.
                .Close()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Fills the new-department form with a name and the first choices, and saves it.
    ''' </summary>
    Private Shared Function SaveNewDepartment(ByVal name As String) As frmCreateNewDepartment
        Dim frm As New frmCreateNewDepartment
        ' Shown modelessly so its controls are live and the save button can be clicked in code;
        ' the caller reads DialogResult from the returned form.
        frm.Show()
        frm.txtDepartmentName.Text = name
        ' The indexes pick fixed entries from the lists the form loads; the tests only need the
        ' save to be accepted afterwards.
        frm.cboxMainPrisonType.SelectedIndex = 1
        frm.cboxVisitRoom.SelectedIndex = 0
        frm.cboxVisitGroup.SelectedIndex = 0
        frm.btnSave.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub NewDepartmentIsShownInTheExplorer()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        ' A DialogResult of OK means the save was accepted; the department then appears among the
        ' explorer's top-level nodes.
        Assert.Equal(DialogResult.OK, SaveNewDepartment("A").DialogResult)
        Assert.Contains("Oddělení A", Texts(ExplorerTree().Nodes))
    End Sub

    <Fact>
    Public Sub DepartmentNameIsTakenOnlyByTheSameName()
        Dim room As clsPrisonRoom = NewRoom()
        ' AB1 would match A_1 or AB_ if the underscore were read as a one-character wildcard, as
        ' in SQL LIKE; both the rename and the new department below must still be accepted.
        VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("AB1")
        room.ParentDepartment.Rename("A_1")
        ' Reading through a new instance by id shows that the rename reached the database.
        Assert.Equal("A_1", New clsPrisonDepartment(room.ParentDepartment.PrisonDepartmentId).PrisonDepartmentName)
        Assert.Equal(DialogResult.OK, SaveNewDepartment("AB_").DialogResult)
    End Sub

    <Fact>
    Public Sub AllDepartmentsHoldARemovedOne()
        OpenFreshApp()
        ' Created and deleted at once; a freshly loaded house must still list it in
        ' AllDepartments, although RemovedDepartmentLeavesTheTree shows it leaving the explorer.
        VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("B").Delete()
        Dim names = New clsPrisonHouse(VISitorApp.MyPrisonHouse.id).AllDepartments.Cast(Of clsPrisonDepartment)().Select(Function(d) d.PrisonDepartmentName)
        Assert.Contains("B", names)
    End Sub

    <Fact>
    Public Sub PrisonerIsFoundInHisRoomAndInTheTree()
        Dim room As clsPrisonRoom = NewRoom()
        Dim prs As clsPrison = NewPrisoner(room)
        ' With a single prisoner in the room, index 0 must be him.
        Assert.Equal(prs.PrisonId, CType(room.PrisonOnRoom(0), clsPrison).PrisonId)
        ' The path is root, then department A, then room 101; the prisoner's node text is surname
        ' followed by first name.
        Assert.Equal({"Svoboda Petr"}, Texts(ExplorerTree().Nodes(0).Nodes(0).Nodes))
    End Sub

    <Fact>
    Public Sub DepartmentValidForATimeIsShownInTheExplorer()
        Dim room As clsPrisonRoom = NewRoom()
        Dim dep As clsPrisonDepartment = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("B")
        Dim validity As clsValidity
        ' The department's validity is found through the ValidityId column of its row, read with a
        ' direct query.
        With VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblOddeleni.ValidityId FROM pev_tblOddeleni WHERE (((pev_tblOddeleni.idOddeleni)=" & dep.PrisonDepartmentId & "));")
            validity = New clsValidity(Convert.ToInt32(.Fields("ValidityId").Value))
            .Close()
        End With
        ' Clearing the for-ever flag and setting a start date already past gives B a limited
        ' validity; the explorer must still list it, after A.
        validity.SetForEverValidity(False)
        validity.FromDateValidity = #1/1/2020#
        Assert.Equal({"Oddělení A", "Oddělení B"}, Texts(ExplorerTree().Nodes))
    End Sub

    <Fact>
    Public Sub PrisonHouseListsOnlyItsOwnPrisoners()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        Dim houseId As Integer
        ' A second house row is added directly, with zero in the address and head columns, so a
        ' department, room and prisoner can be made under it.
        With VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblVeznice.* FROM pev_tblVeznice;")
            .AddNew()
            .Fields("VezniceNazev").Value = "Druhá věznice"
            .Fields("AdresaId").Value = 0
            .Fields("HeadMaster").Value = 0
            .Update()
            ' The id is read after Update, once the database has assigned it.
            houseId = Convert.ToInt32(.Fields("idVeznice").Value)
            .Close()
        End With
        Dim dep As clsPrisonDepartment = New clsPrisonHouse(houseId).CreateNewPrisonDepartment("C")
        NewPrisoner(dep.CreateNewPrisonRoom(dep.PrisonDepartmentId, "301", 2, 2))
        ' ListedFor() lists the explorer root for the application's own house; the only row
        ' allowed is the first prisoner's, named PRid= followed by his id.
        Assert.Equal({"PRid=" & prs.PrisonId}, ListedFor().Select(Function(r) r.Name))
    End Sub

    <Fact>
    Public Sub AgeCountsThisYearsBirthdayOnlyOnceItIsPast()
        ' The prisoner turns 30 tomorrow, so the age shown today must still be 29.
        NewPrisoner(NewRoom(), Today.AddYears(-30).AddDays(1))
        ' ListedFor(0) lists department A; the sub-item at index 4 of its first row holds the age.
        Assert.Equal("29", ListedFor(0)(0).SubItems(4).Text)
    End Sub

    <Fact>
    Public Sub NewPrisonerFormSavesAndStaysOpenForAnother()
        Dim room As clsPrisonRoom = NewRoom()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", #1/2/1980#, clsSex.eSexTypes.estMale)
        Dim frm As New frmCreateNewPrison
        ' These start values are the opposite of what the assertions expect, so the test fails if
        ' the shown callback never ran.
        Dim resultAfterSave As DialogResult = DialogResult.OK
        Dim closed As Boolean = False
        Dim closedAfterSave As Boolean = True
        ' Records whether the form closes during the OK click.
        AddHandler frm.FormClosed, Sub() closed = True
        WhenShown(Of frmCreateNewPrison)(Sub()
                                             frm.UcSelectPerson1.SelectedPerson = person
                                             frm.cboxPrisonType.SelectedIndex = 0
                                             ' The department list holds clsPrisonDepartment
                                             ' objects, so A is picked by name rather than by
                                             ' index.
                                             frm.cboxPrisonSection.SelectedItem = frm.cboxPrisonSection.Items.Cast(Of clsPrisonDepartment)().First(Function(d) d.PrisonDepartmentName = "A")
                                             frm.txtVISkod.Text = "CD5678"
                                             ' The OK click must raise exactly one question,
                                             ' answered Yes; Answering asserts that count.
                                             Answering({"Yes"}, AddressOf frm.btnOK.PerformClick)
                                             ' Read right after saving: DialogResult None while
                                             ' the form is still open means it stays open for
                                             ' another entry.
                                             resultAfterSave = frm.DialogResult
                                             closedAfterSave = closed
                                             ' Storno then closes the dialog so that ShowDialog
                                             ' returns.
                                             frm.btnStorno.PerformClick()
                                         End Sub, Sub() frm.ShowDialog())
        Assert.Equal(DialogResult.None, resultAfterSave)
        Assert.False(closedAfterSave)
        ' The saved prisoner lands in room 101, the only room of department A.
        Dim prs As clsPrison = CType(room.PrisonOnRoom(0), clsPrison)
        Assert.Equal(person.PersonId, prs.PersonOfPrison.PersonId)
        Assert.Equal("CD5678", prs.VISkod)
    End Sub

    <Fact>
    Public Sub PersonOfANewPrisonerIsFoundBySurname()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", #1/2/1980#, clsSex.eSexTypes.estMale)
        Dim frm As New frmSelectPerson
        WhenShown(Of frmSelectPerson)(Sub()
                                          ' A prefix of the surname must be enough for the search;
                                          ' OK then takes the person found.
                                          frm.PanelHledani.txtPrijmeni.Text = "Nov"
                                          frm.PanelHledani.btnSearchNow.PerformClick()
                                          frm.btnOK.PerformClick()
                                      End Sub, Sub() frm.ShowDialog())
        Assert.Equal(person.PersonId, frm.SelectedPerson.PersonId)
    End Sub

    <Fact>
    Public Sub MovedPrisonerIsListedInTheNewRoomOnly()
        Dim room As clsPrisonRoom = NewRoom()
        Dim other As clsPrisonRoom = room.ParentDepartment.CreateNewPrisonRoom(room.ParentDepartment.PrisonDepartmentId, "102", 2, 2)
        Dim prs As clsPrison = NewPrisoner(room)
        ' The move must both empty the old room and fill the new one, and CurrentRoom on a
        ' reloaded prisoner shows that it was stored.
        prs.MovePrison(other)
        Assert.Equal(0, room.CountOfPrisons)
        Assert.Equal(prs.PrisonId, CType(other.PrisonOnRoom(0), clsPrison).PrisonId)
        Assert.Equal(other.RoomId, New clsPrison(prs.PrisonId).CurrentRoom.RoomId)
    End Sub

    <Fact>
    Public Sub DropsMoveNothingForAUserWithoutTheRights()
        Dim room As clsPrisonRoom = NewRoom()
        Dim other As clsPrisonRoom = room.ParentDepartment.CreateNewPrisonRoom("102")
        Dim dep As clsPrisonDepartment = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("B")
        Dim prs As clsPrison = NewPrisoner(room)
        ' Both rights are removed from role 1 before the user is set again, so the new clsAppUser
        ' is built after the change.
        Forbid(clsAppUser.uUserActivity.MovePrison, clsAppUser.uUserActivity.EditPrisonHouseItems)
        VISitorApp.SetAppUser(New clsAppUser(1))
        ' -1 would remain only if the callback never ran.
        Dim asked As Integer = -1
        ' Two drops: the prisoner onto room 102, and room 102 onto department B. The sum is 0 only
        ' if neither drop asked a question.
        InExplorer(Sub(f) asked = DropOnTree(f, prs, "RMid=" & other.RoomId) + DropOnTree(f, other, "DPid=" & dep.PrisonDepartmentId))
        Assert.Equal(0, asked)
        ' Nothing moved: the prisoner is still in 101 and room 102 still belongs to A.
        Assert.Equal(room.RoomId, New clsPrison(prs.PrisonId).CurrentRoom.RoomId)
        Assert.Equal(room.ParentDepartment.PrisonDepartmentId, New clsPrisonRoom(other.RoomId).ParentDepartment.PrisonDepartmentId)
    End Sub

    <Fact>
    Public Sub PrisonerDroppedOnEmptySpaceStaysInHisRoom()
        Dim room As clsPrisonRoom = NewRoom()
        Dim prs As clsPrison = NewPrisoner(room)
        Dim asked As Integer = -1
        ' A Nothing key drops below all nodes; no question may be asked and the prisoner must keep
        ' his room, which the NotNull check covers first.
        InExplorer(Sub(f) asked = DropOnTree(f, prs, Nothing))
        Assert.Equal(0, asked)
        Assert.NotNull(New clsPrison(prs.PrisonId).CurrentRoom)
        Assert.Equal(room.RoomId, New clsPrison(prs.PrisonId).CurrentRoom.RoomId)
    End Sub

    <Fact>
    Public Sub RoomIsRemovedOnlyWhenEmpty()
        Dim room As clsPrisonRoom = NewRoom()
        Dim prs As clsPrison = NewPrisoner(room)
        ' Deleting an occupied room leaves it in place, so the department still has one room.
        room.Delete()
        Assert.Equal(1, room.ParentDepartment.getAllRooms().Count)
        ' Moving the prisoner to a new room 102 empties 101, so the second Delete removes it and
        ' only 102 remains.
        prs.MovePrison(room.ParentDepartment.CreateNewPrisonRoom("102"))
        room.Delete()
        Assert.Equal({"102"}, room.ParentDepartment.getAllRooms().Cast(Of clsPrisonRoom)().Select(Function(r) r.RoomName))
    End Sub

    <Fact>
    Public Sub RemovedDepartmentLeavesTheTree()
        Dim room As clsPrisonRoom = NewRoom()
        Dim empty As clsPrisonDepartment = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("B")
        ' Deleting B removes it from the explorer, while AllDepartmentsHoldARemovedOne shows it
        ' still listed in AllDepartments.
        empty.Delete()
        Assert.Equal({"Oddělení A"}, Texts(ExplorerTree().Nodes))
    End Sub

    <Fact>
    Public Sub RoomAssignedToAnotherDepartmentIsListedThere()
        Dim room As clsPrisonRoom = NewRoom()
        Dim first As clsPrisonDepartment = room.ParentDepartment
        Dim other As clsPrisonDepartment = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("B")
        ' Assigning ParentDepartment moves the room: the old department's list becomes empty and
        ' the new one holds the room.
        room.ParentDepartment = other
        Assert.Equal(0, first.getAllRooms().Count)
        Assert.Equal(room.RoomId, CType(other.getAllRooms()(0), clsPrisonRoom).RoomId)
    End Sub

    <Fact>
    Public Sub RoomIsNotRenamedToANameTakenInItsDepartment()
        Dim room As clsPrisonRoom = NewRoom()
        room.ParentDepartment.CreateNewPrisonRoom("102")
        ' ReName returns False for a name another room of the same department holds; a free name
        ' returns True and is stored.
        Assert.False(room.ReName("102"))
        Assert.True(room.ReName("103"))
        Assert.Equal("103", New clsPrisonRoom(room.RoomId).RoomName)
    End Sub

    <Fact>
    Public Sub PrisonerTypeIsOnlyRaised()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        ' 2 is below the current 3 and is not stored; 6 is above it and is kept, as the reloads
        ' show.
        prs.PrisonType = New clsPrisonType(2)
        Assert.Equal(3, New clsPrison(prs.PrisonId).PrisonType.PrisonTypeId)
        prs.PrisonType = New clsPrisonType(6)
        Assert.Equal(6, New clsPrison(prs.PrisonId).PrisonType.PrisonTypeId)
    End Sub

    <Fact>
    Public Sub DetailShowsTheVisCodeAndClosingKeepsIt()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        ' ShowDetailForm(Nothing) opens the detail modally; it is closed with no edits, so the
        ' stored code must be unchanged.
        Dim shown As frmPrisonDetail = CloseWhenShown(Of frmPrisonDetail)(Sub() prs.ShowDetailForm(Nothing))
        Assert.Equal("AB1234", shown.txtVISkod.Text)
        Assert.Equal("AB1234", New clsPrison(prs.PrisonId).VISkod)
    End Sub

    <Fact>
    Public Sub VisCodeInTheDetailMustHaveSixCharacters()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        Dim refused As String = Nothing
        WhenShown(Of frmPrisonDetail)(Sub(f)
                                          ' A four-character code fails validation, so
                                          ' ValidateChildren leaves the stored code at AB1234.
                                          f.txtVISkod.Text = "ef12"
                                          f.ValidateChildren()
                                          refused = New clsPrison(prs.PrisonId).VISkod
                                          ' A valid six-character code is saved on closing, stored
                                          ' in upper case as the last assertion shows.
                                          f.txtVISkod.Text = "ef1234"
                                          f.Close()
                                      End Sub, Sub() prs.ShowDetailForm(Nothing))
        Assert.Equal("AB1234", refused)
        Assert.Equal("EF1234", New clsPrison(prs.PrisonId).VISkod)
    End Sub

    <Fact>
    Public Sub StatusChosenInTheDetailIsStored()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        WhenShown(Of frmPrisonDetail)(Sub(f)
                                          ' The second tab page is selected before the status list
                                          ' is changed.
                                          f.tcOuska.SelectedIndex = 1
                                          f.cboxPrisonStatus.SelectedIndex = 1
                                          f.Close()
                                      End Sub, Sub() prs.ShowDetailForm(Nothing))
        ' Index 1 of the status list stores status id 2.
        Assert.Equal(2, New clsPrison(prs.PrisonId).PrisonStatus.PrisonStatusId)
    End Sub

    ''' <summary>
    ''' A new one-pixel PNG file in the temporary folder.
    ''' </summary>
    Private Shared Function PhotoFile() As String
        ' A new GUID for each call, so no two images share a file.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        IO.File.WriteAllBytes(file, Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mP8z8BQDwAEhQGAhKmMIQAAAABJRU5ErkJggg=="))
        Return file
    End Function

    <Fact>
    Public Sub PhotosAreAddedMadeMainTypedAndRemoved()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        Dim file As String = PhotoFile()
        ' As ucPrisonFoto makes, marks, types and removes photos.
        Dim first As clsPrisonFoto = prs.PrisonFotos.AddNewPrisonFoto(New clsDtbImage(file), 1)
        Dim second As clsPrisonFoto = prs.PrisonFotos.AddNewPrisonFoto(New clsDtbImage(file), 1)
        ' Marking the second photo as main makes it the one MainPrisonFoto returns after a reload.
        second.IsMainPrisonFoto = True
        first.PrisonFotoType = New clsFotoType(2)
        Dim fotos As clsPrisonFotos = New clsPrison(prs.PrisonId).PrisonFotos
        Assert.Equal(second.PrisonFotoId, fotos.MainPrisonFoto.PrisonFotoId)
        Assert.Equal(2, New clsPrisonFoto(first.PrisonFotoId).PrisonFotoTypeID)
        ' Once the main photo is removed, one photo remains and it becomes the main one.
        Assert.True(second.RemovePrisonFoto())
        fotos = New clsPrison(prs.PrisonId).PrisonFotos
        Assert.Equal(1, fotos.PrisonFotosCount)
        Assert.Equal(first.PrisonFotoId, fotos.MainPrisonFoto.PrisonFotoId)
    End Sub

    <Fact>
    Public Sub StatusAndTypeAreSavedForARecordWithNoRow()
        OpenFreshApp()
        ' Record 1 has no row in prison_tblPrisons in a fresh database; setting the status and
        ' then the type must leave exactly one row holding both.
        Dim data As New clsPrisonData(1)
        data.PrisonStatus = New clsPrisonStatus(2)
        data.PrisonType = New clsPrisonType(3)
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT prison_tblPrisons.PrisonStatus, prison_tblPrisons.PrisonType FROM prison_tblPrisons;")
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal(2, Convert.ToInt32(rs.Fields("PrisonStatus").Value))
        Assert.Equal(3, Convert.ToInt32(rs.Fields("PrisonType").Value))
    End Sub

    <Fact>
    Public Sub PhotoControlActsOnThePrisonerShownAfterAnotherPerson()
        Dim prs As clsPrison = NewPrisoner(NewRoom())
        Dim other As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", #1/2/1980#, clsSex.eSexTypes.estMale)
        ' The other person gets a main photo of his own, which must survive the removal below.
        Dim otherImg As New clsDtbImage(PhotoFile(), New clsFotoType(clsDtbImage.eFotoTypy.eftMainFoto), other)
        Dim uc As New ucFotka
        uc.Person = New clsPerson(other.PersonId)
        ' Person is set before Prison; while the prisoner has no photo, the picture stays hidden
        ' and removal stays disabled.
        uc.Prison = prs
        Assert.False(uc.pboxPhoto.Visible)
        Assert.False(uc.mnuRemovePhoto.Enabled)
        Dim prsImg As New clsDtbImage(PhotoFile())
        prs.PrisonFotos.AddNewPrisonFoto(prsImg, 1)
        ' Set again after the prisoner got a photo, with a reloaded prisoner, so the control picks
        ' that photo up.
        uc.Person = New clsPerson(other.PersonId)
        uc.Prison = New clsPrison(prs.PrisonId)
        ' Removal answered Yes must delete only the prisoner's image: the other id still loads,
        ' while the removed id loads as 0.
        Answering({"Yes"}, AddressOf uc.mnuRemovePhoto.PerformClick)
        Assert.Equal(otherImg.DtbImgId, New clsDtbImage(otherImg.DtbImgId).DtbImgId)
        Assert.Equal(0, New clsDtbImage(prsImg.DtbImgId).DtbImgId)
    End Sub

    <Fact>
    Public Sub PhotoButtonHiddenByTheCallerStaysHiddenForAPerson()
        OpenFreshApp()
        Dim uc As New ucFotka
        ' Hidden before Person is set, and setting Person must not show the button again.
        uc.OperationButtonVisiblity = False
        uc.Person = New clsPerson(1)
        Assert.False(uc.btnAction.Visible)
    End Sub

    <Fact>
    Public Sub PhotoButtonShownBeforeTheFormIsShownKeepsItsRoom()
        Dim uc As New ucFotka
        Dim frm As New Form
        frm.Controls.Add(uc)
        ' The expected height with the button: its bottom edge plus the picture's top offset,
        ' measured before the flag changes.
        Dim withButton As Integer = uc.btnAction.Top + uc.btnAction.Height + uc.pboxPhoto.Top
        ' The form is never shown, yet setting the flag must still resize the control to the
        ' height computed above.
        uc.OperationButtonVisiblity = True
        Assert.Equal(withButton, uc.Height)
    End Sub
End Class

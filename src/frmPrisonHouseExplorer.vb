Public Class frmPrisonHouseExplorer

    Private lkFormControler As New clsFormControler(Me)

    '//////////////////////////////////////////////////////////////////////////
    'konstanty pro TreeView
    Private Const cPrisonTAG As String = "PRid="
    ''' <summary>
    ''' All three prefixes are five characters long and already differ in their first two letters.
    ''' GetIdFromTAG relies on the length and the AfterSelect dispatch relies on the two letters.
    ''' </summary>
    Private Const cDepartmentTAG As String = "DPid="
    Private Const cRoomTAG As String = "RMid="
    '//////////////////////////////////////////////////////////////////////////
    Private Const cimgIndexforPrisonHouse As Int32 = 0
    ''' <summary>
    ''' These indexes follow the key order set in the designer for ImageListStateIcons16x16:
    ''' prisonhouse, department, room, prison.
    ''' </summary>
    Private Const cimgIndexforDepartment As Int32 = 1
    Private Const cimgIndexforRoom As Int32 = 2
    Private Const cimgIndexforPrison As Int32 = 3
    '//////////////////////////////////////////////////////////////////////////
    Private Const cSQlpartForPrison As String = "SELECT prison_tblPrisons.idPrison, prison_tblPrisons.VISkod, tblPerson.*, iTypeOfSex.IsWoman, iTypeOfSex.IsMan, pev_tblPrisonMoving.RoomId, pev_tblOddeleni.OddelniName, pev_tblRooms.RoomName, prison_iPrisonStatus.PrisonStatus, prison_iMainPrisonTypes.IsVazba, prison_iMainPrisonTypes.IsTrest, prison_iPrisonTypes.PrisonType, iWords.xWord AS MainPrisonType, iWords4Sex.Word4Sex FROM iWords4Sex INNER JOIN (iWords INNER JOIN (prison_iMainPrisonTypes INNER JOIN ((pev_tblOddeleni INNER JOIN ((pev_tblRooms INNER JOIN (pev_tblPrisonMoving INNER JOIN (iTypeOfSex INNER JOIN (tblPerson INNER JOIN (prison_iPrisonStatus INNER JOIN prison_tblPrisons ON prison_iPrisonStatus.idPrisonStatus = prison_tblPrisons.PrisonStatus) ON tblPerson.idPerson = prison_tblPrisons.PersonId) ON iTypeOfSex.IDsex = tblPerson.Sex) ON pev_tblPrisonMoving.PrisonId = prison_tblPrisons.idPrison) ON pev_tblRooms.idRoom = pev_tblPrisonMoving.RoomId) INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity) ON pev_tblOddeleni.idOddeleni = pev_tblRooms.OddeleniId) INNER JOIN prison_iPrisonTypes ON prison_tblPrisons.PrisonType = prison_iPrisonTypes.idPrisonType) ON prison_iMainPrisonTypes.idMPT = prison_iPrisonTypes.MainPrisonType) ON iWords.idWord = prison_iMainPrisonTypes.MainPrisonType) ON (iWords4Sex.ForSex = tblPerson.Sex) AND (iWords4Sex.WordNeutral = prison_iMainPrisonTypes.MainPrisonType)"

    ''' <summary>
    ''' vytvoření sloupců v listview
    ''' </summary>
    Private Sub CreateColumnsInListView()
        '
        Dim xcolnames As String() = {"příjmení a jméno", _
                                     "VIS kód", _
                                     "umístění", _
                                     "typ vězně", _
                                     "věk", _
                                     "datum narození", _
                                     "stav"}

        ' There is one width per column name, and each is scaled by 1.5, so 90 becomes 135 pixels.
        ' Seven columns match the item text plus the six subitems of FillListViewItemByPrison.
        Dim xcolSizes As Int32() = {90, 40, 40, 50, 30, 35, 40}

        With lviewDetail
            .Columns.Clear()

            For i As Int32 = 0 To UBound(xcolnames)
                .Columns.Add(xcolnames(i), CInt(1.5F * xcolSizes(i)))
            Next
        End With

    End Sub

    ''' <summary>
    ''' příznak načítání TREELIST
    ''' true pokud probíhá přidávání položek stromu pro nový tree
    ''' </summary>
    ''' <remarks></remarks>
    Private lkLoading As Boolean = False

    ''' <summary>
    ''' načtení všech oddělení včetně místností na jednotlivých odděleních
    ''' </summary>
    ''' <remarks>cílová věznice se bere z mdlApp.VISitorApp.MyPrisonHouse</remarks>
    Private Sub LoadTree()

        ' Stays True for the whole rebuild, so AfterLabelEdit returns at once while nodes are
        ' being replaced. It is reset only at the end.
        lkLoading = True

        Dim xDepartmentNode As TreeNode
        Dim xNode As TreeNode

        With tviewPrisonHouse
            .Nodes.Clear()
            .StateImageList = ImageListStateIcons16x16
        End With

        'data pro strom se načítají z objektu AppData.MyPrisonHouse

        'kořen se pevně vytvoří do stromu pro zadanou věznici
        xNode = tviewPrisonHouse.Nodes.Add(VISitorApp.MyPrisonHouse.VezniceNazev)
        xNode.NodeFont = New Font(Font, FontStyle.Bold)
        ' The root alone holds an object tag, the clsPrisonHouse itself. Department, room and
        ' prisoner nodes hold prefixed strings.
        xNode.Tag = VISitorApp.MyPrisonHouse
        xNode.StateImageIndex = cimgIndexforPrisonHouse


        Dim xRec As ADODB.Recordset
        Dim i As Int32


        'zde se naplní všechna oddělení, na kterých leží vybraná věznice
        'oddělení 1 je ale VĚZNICE, proto nezařazovat ///
        xRec = VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblOddeleni.idOddeleni, pev_tblOddeleni.OddelniName FROM pev_tblOddeleni INNER JOIN tblValidity ON pev_tblOddeleni.ValidityId = tblValidity.idValidity " & _
                                               "WHERE (((pev_tblOddeleni.idOddeleni)>1) AND ((pev_tblOddeleni.VezniceId)=" & VISitorApp.MyPrisonHouse.id & ") AND ((pev_tblOddeleni.ActiveItem)=True) AND ((tblValidity.MainValidity)=True) AND (((tblValidity.ForEver)=True) OR (((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat & ")))) " & _
                                               "ORDER BY pev_tblOddeleni.OddelniName;")
        ' Rooms are loaded only when some department exists, and prisoners only when some room
        ' exists.
        If xRec.RecordCount > 0 Then
            For i = 1 To xRec.RecordCount
                ' Key and tag are the same "DPid=<id>" string, and the room loop finds departments
                ' by this key.
                xDepartmentNode = xNode.Nodes.Add(cDepartmentTAG & xRec.Fields.Item("idOddeleni").Value, "Oddělení " & xRec.Fields.Item("OddelniName").Value & "")
                'v tagu si schová id Department
                xDepartmentNode.Tag = cDepartmentTAG & xRec.Fields.Item("idOddeleni").Value
                xDepartmentNode.StateImageIndex = cimgIndexforDepartment

                xRec.MoveNext()
            Next i
            '
            xRec.Close()

            'nyní se načtou všechny místnosti
            xRec = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom, pev_tblRooms.RoomName, pev_tblRooms.OddeleniId, pev_iRoomsTypes.RoomType, pev_tblRooms.Capacity FROM pev_iRoomsTypes INNER JOIN pev_tblRooms ON pev_iRoomsTypes.idRoomType = pev_tblRooms.RoomType " & _
                                                  "WHERE (((pev_tblRooms.ActiveItem)=True)) ORDER BY pev_tblRooms.RoomName;")
            '
            If xRec.RecordCount > 0 Then
                Dim xfoundLestats() As TreeNode
                For i = 1 To xRec.RecordCount
                    ' The search covers only the root's direct children, where the departments
                    ' sit. A room whose department is not in the tree, such as one of another
                    ' prison house, one that is inactive or id 1, is skipped here.
                    xfoundLestats = xNode.Nodes.Find(cDepartmentTAG & xRec.Fields.Item("OddeleniId").Value, False)
                    If Not xfoundLestats Is Nothing AndAlso xfoundLestats.Length > 0 Then
                        xDepartmentNode = xfoundLestats(0).Nodes.Add(cRoomTAG & xRec.Fields.Item("idRoom").Value, xRec.Fields.Item("RoomType").Value & " " & xRec.Fields.Item("RoomName").Value)
                        'v tagu si schová id Seznam
                        xDepartmentNode.Tag = cRoomTAG & xRec.Fields.Item("idRoom").Value
                        xDepartmentNode.StateImageIndex = cimgIndexforRoom
                    End If

                    xRec.MoveNext()
                Next i
                xRec.Close()
                'nyni se na jednotlivých místnostech rozmístí osoby, které jsou v stavu
                ' - aktivní a 
                'prisoners
                xRec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_tblPrisons.idPrison, prison_tblPrisons.VISkod, tblPerson.tmpName, iTypeOfSex.IsWoman, iTypeOfSex.IsMan, pev_tblPrisonMoving.RoomId, pev_tblRooms.OddeleniId FROM (pev_tblRooms INNER JOIN (pev_tblPrisonMoving INNER JOIN (iTypeOfSex INNER JOIN (tblPerson INNER JOIN (prison_iPrisonStatus INNER JOIN prison_tblPrisons ON prison_iPrisonStatus.idPrisonStatus = prison_tblPrisons.PrisonStatus) ON tblPerson.idPerson = prison_tblPrisons.PersonId) ON iTypeOfSex.IDsex = tblPerson.Sex) ON pev_tblPrisonMoving.PrisonId = prison_tblPrisons.idPrison) ON pev_tblRooms.idRoom = pev_tblPrisonMoving.RoomId) INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity " & _
                                                        "WHERE (((prison_iPrisonStatus.IsActiveStatus)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((prison_iPrisonStatus.IsActiveStatus)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat & "));")
                '
                If xRec.RecordCount > 0 Then
                    'jmeno osoby se ulozi

                    For i = 1 To xRec.RecordCount

                        ' Rooms sit one level below departments, so this search walks all
                        ' descendants. A prisoner whose room is not in the tree is left out.
                        xfoundLestats = xNode.Nodes.Find(cRoomTAG & xRec.Fields.Item("RoomId").Value, True)
                        If Not xfoundLestats Is Nothing AndAlso xfoundLestats.Length > 0 Then
                            xDepartmentNode = xfoundLestats(0).Nodes.Add(cPrisonTAG & xRec.Fields.Item("idPrison").Value, xRec.Fields.Item("tmpName").Value)
                            'v tagu si schová id Seznam
                            xDepartmentNode.Tag = cPrisonTAG & xRec.Fields.Item("idPrison").Value
                            'popisek si ulozi IDvezne a zkratku a jmeno
                            xDepartmentNode.ToolTipText = xRec.Fields.Item("VISkod").Value & " " & xRec.Fields.Item("tmpName").Value
                            xDepartmentNode.StateImageIndex = cimgIndexforPrison
                        End If
                        '
                        xRec.MoveNext()
                    Next i
                    xRec.Close()

                    ' TopNode is the root at this point, so only the first level opens and the
                    ' departments stay collapsed. This happens only when at least one prisoner was
                    ' found.
                    tviewPrisonHouse.TopNode.Expand()
                End If

            End If

        End If

        lkLoading = False

    End Sub

    Private Sub frmPrisonHouseExplorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AllowDrop = True

        LoadTree()
        CreateColumnsInListView()

    End Sub

    ''' <summary>
    ''' z řetězce, který je v tagu treenode nebo listviewitem vrací číselnou hodnotu
    ''' </summary>
    ''' <param name="xTag"></param>
    ''' <returns></returns>
    ''' expects that tag has structure like: PRid=19
    ''' <remarks></remarks>
    Private Function GetIdFromTAG(ByVal xTag As String) As Int32
        ' Every tag is a five-character prefix followed by the id, so "RMid=42" gives 42. A tag
        ' shorter than five characters makes Substring throw, and a remainder that is not a number
        ' makes CInt throw. The root node's object tag must never reach this function.
        Return CInt(xTag.Substring(5, xTag.Length - 5))
    End Function

    ''' <summary>
    ''' zachycení potvrzení editace stromu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tviewPrisonHouse_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tviewPrisonHouse.AfterLabelEdit
        ' Label events raised during LoadTree are ignored.
        If lkLoading Then Exit Sub
        '
        'dojde ke zmene jmena 
        '1.pokud jde o ODDĚLENÍ, pak dojde ke změně JMÉNA ODDĚLENÍ
        '2. pokud jde o MÍSTNOST, pak se továrnou založí nová místnost a dojde k její aktivace
        If TypeOf (e.Node.Tag) Is String And Not (e.Label Is Nothing) Then
            'je nutno overit zmeny ///
            Dim xDepartment As clsPrisonDepartment
            Dim xRoom As clsPrisonRoom

            'byla měněna struktura?
            If Not (VISitorApp.CurrentAppUser.CanDoingThis(clsAppUser.uUserActivity.EditPrisonHouseItems)) Then
                ' Without the EditPrisonHouseItems right the new label is discarded.
                MsgBox("Nemáte oprávnění provádět změny ve struktůře " & mdlApp.VISitorApp.MyPrisonHouse.VezniceNazev & ".", MsgBoxStyle.Information, "Zamítnutí")
                e.CancelEdit = True
                Exit Sub
            End If

            If IsNodeTagTypeOf(e.Node, GetType(clsPrisonDepartment)) Then
                ' The department is loaded before Rename so that the question shows its old name.
                xDepartment = New clsPrisonDepartment(GetIdFromTAG(e.Node.Tag))
                If MsgBox("Chcete přejmenovat oddělení " & xDepartment.PrisonDepartmentName & " na " & e.Label & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení změny jména oddělení") = MsgBoxResult.Yes Then
                    xDepartment.Rename(e.Label)
                    '
                    LoadTree()
                End If
            ElseIf IsNodeTagTypeOf(e.Node, GetType(clsPrisonRoom)) Then
                xRoom = New clsPrisonRoom(GetIdFromTAG(e.Node.Tag))
                If MsgBox("Chcete přejmenovat " & xRoom.RoomsType.PrisonRoomsTypeName & " " & xRoom.RoomName & " na " & e.Label & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení změny jména " & xRoom.RoomsType.PrisonRoomsTypeName) = MsgBoxResult.Yes Then
                    If xRoom.ReName(e.Label) Then
                        LoadTree()
                    End If
                End If
            End If
            '
        Else
            e.CancelEdit = True

        End If
    End Sub

    ''' <summary>
    ''' z obsahu treenodu načte celý seznam osob na místnosti, na oddělení 
    ''' nebo na věznici 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tviewPrisonHouse_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tviewPrisonHouse.AfterSelect
        'reakce na vybrani uzlu ve stromovem listu
        Dim xId As Int32
        Dim xIdStr As String

        ' Only the root carries an object tag. Every other node has a prefixed string, which the
        ' GetIdFromTAG call below needs.
        If TypeOf (e.Node.Tag) Is clsPrisonHouse Then
            'načte jen přímo věznici a naslednou strukturu
            LoadAllPrisonsInPrisonHouse()
        Else


            xId = GetIdFromTAG(e.Node.Tag.ToString)
            ' Two letters are enough to tell the prefixes apart: "DPid=7" gives "DP". Selecting a
            ' prisoner only allows dropping, and the list keeps what it showed before.
            xIdStr = e.Node.Tag.ToString.Substring(0, 2) 'ziskej dva symboly oznacujici, zda jde o Department, Room nebo Prison
            'pokud se jedna o komplexni uroven, pak se ukaze detail
            If xIdStr = "DP" Then
                LoadAllPrisonOfDepartment(xId)
            ElseIf xIdStr = "RM" Then
                LoadAllPrisonOfRoom(xId)
            ElseIf xIdStr = "PR" Then
                tviewPrisonHouse.AllowDrop = True
            Else
            End If

        End If
    End Sub
    ''' <summary>
    ''' načte seznam osob na místnosti 
    ''' </summary>
    ''' <param name="RoomId"></param>
    ''' <remarks>pokud AddMode False pak předchozí položky seznamu jsou smazány</remarks>
    Private Function LoadAllPrisonOfRoom(ByVal RoomId As Int32, Optional ByVal AddMode As Boolean = False) As Int32
        Dim xRec As ADODB.Recordset

        'WARNING v tomto SELECT mohou za určitých okolností zůstat neodhaleni vězni, kteří jsou na odděleních, která nemají vyplněného
        'lidera a validitu. Takové osoby se navěc nevypisují ani v Průzkumníku VČ

        xRec = VISitorApp.MyDtb.GetRecForRead(cSQlpartForPrison & " WHERE (((pev_tblPrisonMoving.RoomId)=" & RoomId & ") AND ((prison_iPrisonStatus.IsActiveStatus)=True) AND ((tblValidity.MainValidity)=True) AND (((tblValidity.ForEver)=True) OR ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat & ")));")
        '
        Dim xRec1 As ADODB.Recordset
        Dim i As Int32
        Dim xListViewItem As ListViewItem

        ' xRec1 and xRec are the same recordset, so xRec.Fields below always shows the row that
        ' MoveNext has reached.
        xRec1 = xRec

        'taha sem položka ListViewItem a naplni nazvem
        If Not AddMode Then lviewDetail.Items.Clear()

        ' Room lists show photos as large icons, while department and prison house lists use
        ' details view.
        lviewDetail.View = View.LargeIcon

        'připrav a naplň ImgList s fotkami
        lviewDetail.LargeImageList = imgListPersonFoto

        'hned zjisti zda jsou nejake zaznamy
        If xRec1.RecordCount > 0 Then
            For i = 1 To xRec1.RecordCount
                'naplni dalsi sloupce
                xListViewItem = FillListViewItemByPrison(lviewDetail, xRec.Fields, 6)
                '
                If i = 1 Then
                    ' The photo list is rebuilt only when the room has records. After that,
                    ' "nofoto" is always the first image.
                    imgListPersonFoto.Images.Clear()
                    ' Thumbnails are 48 by 48 to match imgListPersonFoto.ImageSize. ThumbnailAbort only
                    ' supplies the abort callback that the call requires.
                    imgListPersonFoto.Images.Add("nofoto", VISitorApp.GetNoImage().DtbImgImage.GetThumbnailImage(48, 48, New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailAbort), New IntPtr()))
                End If

                'if prison has photo then add foto
                Dim xprfots As New clsPrisonFotos(Convert.ToInt32(xRec1.Fields.Item("idPrison").Value))

                If xprfots.PrisonFotosCount > 0 Then
                    ' Each photo is keyed by the prisoner's "PRid=" string, the same string used
                    ' as the list item key.
                    imgListPersonFoto.Images.Add(cPrisonTAG & xRec1.Fields.Item("idPrison").Value, xprfots.MainPrisonFoto.Foto.DtbImgImage.GetThumbnailImage(48, 48, New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailAbort), New IntPtr()))
                    xListViewItem.ImageIndex = imgListPersonFoto.Images.IndexOfKey(cPrisonTAG & xRec1.Fields.Item("idPrison").Value)
                Else
                    xListViewItem.ImageIndex = imgListPersonFoto.Images.IndexOfKey("nofoto")
                End If
                '
                xRec1.MoveNext()
            Next i

            Return xRec1.RecordCount

        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' return false nebo true - odvoleni na nastaveni miniaturnich obrazku
    ''' podle tots. tohoto zatim neresim ///
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ThumbnailAbort() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' načte seznam osob na oddělení 
    ''' </summary>
    ''' <param name="DepartmentId"></param>
    ''' <remarks>pokud AddMode False pak předchozí položky seznamu jsou smazány</remarks>
    Private Function LoadAllPrisonOfDepartment(ByVal DepartmentId As Int32, Optional ByVal AddMode As Boolean = False) As Int32
        Dim xRec As ADODB.Recordset

        'WARNING v tomto SELECT mohou za určitých okolností zůstat neodhaleni vězni, kteří jsou na odděleních, která nemají vyplněného
        'lidera a validitu. Takové osoby se navěc nevypisují ani v Průzkumníku VČ

        xRec = VISitorApp.MyDtb.GetRecForRead(cSQlpartForPrison & " WHERE (((pev_tblRooms.OddeleniId)=" & DepartmentId & ") AND ((prison_iPrisonStatus.IsActiveStatus)=True) AND ((tblValidity.MainValidity)=True) AND (((tblValidity.ForEver)=True) OR ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat & ")));")

        '
        Dim xRec1 As ADODB.Recordset
        Dim i As Int32


        xRec1 = xRec

        'tahat z treenodu najdi prislusne prvky
        '
        If Not AddMode Then lviewDetail.Items.Clear()

        ' Details view relies on the columns made in CreateColumnsInListView.
        lviewDetail.View = View.Details
            'hned zjisti zda jsou nejake zaznamy
            If xRec1.RecordCount > 0 Then
                For i = 1 To xRec1.RecordCount
                    'naplni dalsi sloupce

                    FillListViewItemByPrison(lviewDetail, xRec.Fields, 6)

                    xRec1.MoveNext()
                Next i

                Return xRec1.RecordCount
            Else
                Return 0
            End If

    End Function


    ''' <summary>
    ''' načte seznam všech vězňů ve věznici
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadAllPrisonsInPrisonHouse()
        Dim xRec As ADODB.Recordset

        ' Only prisoners in departments of the selected prison house are listed.
        xRec = VISitorApp.MyDtb.GetRecForRead(cSQlpartForPrison & " WHERE (((pev_tblOddeleni.VezniceId)=" & VISitorApp.MyPrisonHouse.id & ") AND ((((prison_iPrisonStatus.IsActiveStatus)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((prison_iPrisonStatus.IsActiveStatus)=True) AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat & "))));")

        '
        Dim xRec1 As ADODB.Recordset
        Dim i As Int32

        xRec1 = xRec

        ' The list is cleared only when records exist, so with no active prisoners the previous
        ' rows stay on screen.
        If xRec1.RecordCount > 0 Then
            'taha sem položka ListViewItem a naplni nazvem
            lviewDetail.Items.Clear()
            '
            lviewDetail.View = View.Details

            For i = 1 To xRec1.RecordCount
                'naplni dalsi sloupce
                '
                FillListViewItemByPrison(lviewDetail, xRec.Fields, 6)

                xRec1.MoveNext()
            Next i
        End If

        xRec1 = Nothing

    End Sub

    ''' <summary>
    ''' naplni poslední zaznam ListView jednotlivými hodnotami z flds
    ''' Jinými slovy: přidejte vězně do detailního přehledu
    ''' </summary>
    ''' <param name="flds"></param>
    ''' Rozsah podle poctu zobrazenych polozek listview 5+1, 1 zobraz a dvě uprav
    ''' <remarks></remarks>
    Private Function FillListViewItemByPrison(ByVal LiVi As ListView, ByVal flds As ADODB.Fields, Optional ByVal ColumsCount As Int32 = 6) As ListViewItem

        Dim xListViewItem As ListViewItem

        ' Image index 3 is the prisoner icon. In room view LoadAllPrisonOfRoom then replaces it
        ' with a photo index.
        xListViewItem = LiVi.Items.Add(cPrisonTAG & flds.Item("idPrison").Value, flds.Item("tmpName").Value, 3)
        'v tagu ListItem si schova ID seznamu a to načtené přímo v SELECTU
        xListViewItem.Tag = cPrisonTAG & flds.Item("idPrison").Value
        xListViewItem.StateImageIndex = cimgIndexforPrison

        ' Values 1 to 6 fill the subitems in the order of the column names. A count above 6 adds
        ' nothing more, and a smaller one leaves the last columns empty.
        For i As Int32 = 1 To ColumsCount
            Select Case i
                Case 1
                    xListViewItem.SubItems.Add(flds.Item("VISkod").Value)
                Case 2
                    xListViewItem.SubItems.Add(flds.Item("OddelniName").Value & "/" & flds.Item("RoomName").Value)
                Case 3
                    xListViewItem.SubItems.Add(flds.Item("Word4Sex").Value & " - " & flds.Item("PrisonType").Value)
                Case 4
                    ' An unknown birth date puts "?" in both the age and the date column, so later
                    ' subitems keep their column.
                    If flds.Item("BDateIsNotKnow").Value = False Then
                        ' DateDiff with "yyyy" subtracts calendar years only, so a year is taken off
                        ' while this year's birthday is still ahead: for someone born 20.6.1990 it
                        ' shows 33 on 1.3.2024.
                        xListViewItem.SubItems.Add(DateDiff("yyyy", flds.Item("BDate").Value, Now.Date) - IIf(Format$(flds.Item("BDate").Value, "MMdd") > Format$(Now.Date, "MMdd"), 1, 0))
                    Else
                        xListViewItem.SubItems.Add("?")
                    End If
                Case 5
                    If flds.Item("BDateIsNotKnow").Value = False Then
                        ' The "d.M.yyyy" format gives for example 5.3.1990, without leading zeros.
                        xListViewItem.SubItems.Add(Format$(flds.Item("BDate").Value, "d.M.yyyy"))
                    Else
                        xListViewItem.SubItems.Add("?")
                    End If
                Case 6
                    xListViewItem.SubItems.Add(flds.Item("PrisonStatus").Value)
                Case Else

            End Select

        Next


        Return xListViewItem

    End Function
    ''' <summary>
    ''' připraví kontexní menu pro prvek stromu, jenže pro jaký prvek???
    ''' </summary>
    ''' <param name="td"></param>
    ''' <remarks></remarks>
    Private Sub PrepareContextMenu(ByVal td As TreeNode)

        cmsitemCollapsAll.Visible = True
        cmsitemExpandAll.Visible = True

        'zjisti co se týče uživatele
        Dim xRec As ADODB.Recordset
        Dim xbool As Boolean
        Dim i As Int32

        With mdlApp.VISitorApp.CurrentAppUser
            ' Enabled follows the user's rights, and Visible further down follows the node kind.
            ' An item can be used only when both are set.
            xbool = .CanDoingThis(clsAppUser.uUserActivity.EditPrisonHouseItems)

            'kontextni je trebav promazat od vseho a jen nabehnout pro dany prvek
            cmsitemRenameRoom.Enabled = xbool
            cmsitemAppendRoomsToDepartment.Enabled = xbool
            cmsitemChangeRoomsType.Enabled = xbool
            cmsitemNewRoom.Enabled = xbool
            cmsitemNewDepartment.Enabled = xbool
            cmsitmRemoveRoom.Enabled = xbool
            cmsitRemoveDepartment.Enabled = xbool

            cmsitemNewVisit.Enabled = .CanDoingThis(clsAppUser.uUserActivity.CreateNewVisit)

            xbool = .CanDoingThis(clsAppUser.uUserActivity.MovePrison)

            cmsitemMovingPrison.Enabled = xbool
            cmsitemChangePrisonType.Enabled = xbool
            cmsitemChangePrisonStatus.Enabled = xbool

            xbool = .CanDoingThis(clsAppUser.uUserActivity.CanWatchPrisonData)
            cmsitemShowPrisonDetail.Enabled = xbool
            cmsitemDepartmentReport.Enabled = xbool
            cmsitemDepartmentSeznam.Enabled = xbool

        End With

        'nastav viditelnost vsech polozek//
        For Each xitm As Object In cmsTreeView.Items
            ' Only ToolStripMenuItem entries are hidden here. The separator stays visible in every
            ' case.
            If TypeOf (xitm) Is ToolStripMenuItem Then
                xitm.Visible = False
            End If
        Next xitm

        cmsitemExpandAll.Visible = True
        cmsitemCollapsAll.Visible = True
        cmsitemNewPrison.Visible = True

        'sprava zobrazeni polozek podle strany
        If td Is Nothing Then
            Exit Sub
        End If

        If IsNodeTagTypeOf(td, GetType(clsPrisonHouse)) Then

            cmsitemNewDepartment.Visible = True

        ElseIf IsNodeTagTypeOf(td, GetType(clsPrisonDepartment)) Then

            'je nutno vepsat do menu prislusna oddleni ? ///
            cmsitemNewRoom.Text = "Nová místnost na oddělení " & td.Text
            cmsitemNewRoom.Visible = True
            ' Plain integer id, read back with CInt in cmsitemNewRoom_Click.
            cmsitemNewRoom.Tag = GetIdFromTAG(CStr(td.Tag))

            cmsitemDepartmentReport.Visible = True
            cmsitemDepartmentReport.Text = "Sestava ubytovaných na oddělení " & td.Text
            ' Both print handlers read this tag as a "DPid=" string, so it must be filled for
            ' either item to work. The other menu tags in this branch hold plain integer ids
            ' instead.
            cmsitemDepartmentReport.Tag = td.Tag


            cmsitemDepartmentSeznam.Visible = True
            cmsitemDepartmentSeznam.Text = "Celkový seznam " & td.Text
            cmsitemDepartmentReport.Tag = td.Tag

            've strukture pro cmsitmRemoveRoom si uschovame cele prvky
            cmsitRemoveDepartment.Visible = True
            cmsitRemoveDepartment.Text = "Odstranit oddělení " & td.Text
            ' Plain integer id, read back with CInt in cmsiteRemoveDepartment_Click.
            cmsitRemoveDepartment.Tag = GetIdFromTAG(CStr(td.Tag))

            cmsitemRenameRoom.Text = "Přejmenovat " & td.Text
            cmsitemRenameRoom.Visible = True
            cmsitemRenameRoom.Tag = td

        ElseIf IsNodeTagTypeOf(td, GetType(clsPrisonRoom)) Then
            Dim clsRoom As New clsPrisonRoom(GetIdFromTAG(td.Tag.ToString))

            cmsitemRenameRoom.Text = "Přejmenovat " & td.Text
            cmsitemRenameRoom.Visible = True
            cmsitemRenameRoom.Tag = td

            cmsitemChangeRoomsType.Visible = True

            've strukture pro cmsitemChangeRoomsType si uschovame cele prvky
            cmsitemChangeRoomsType.Tag = clsRoom

            've strukture pro cmsitmRemoveRoom si uschovame cele prvky
            cmsitmRemoveRoom.Visible = True
            cmsitmRemoveRoom.Text = "Odstranit " & clsRoom.RoomName
            ' The room object itself is stored here, and cmsitmRemoveRoom_Click casts the tag back
            ' to clsPrisonRoom.
            cmsitmRemoveRoom.Tag = clsRoom

            Dim xRecMenuItem As ToolStripDropDownItem

            xRec = VISitorApp.MyDtb.GetRecForRead("SELECT pev_iRoomsTypes.RoomType, pev_iRoomsTypes.idRoomType FROM pev_iRoomsTypes " & _
            "WHERE (((pev_iRoomsTypes.idRoomType)>1)) ORDER BY pev_iRoomsTypes.RoomType;")
            '
            cmsitemChangeRoomsType.DropDownItems.Clear()
            '
            If xRec.RecordCount > 0 Then

                For i = 1 To xRec.RecordCount

                    xRecMenuItem = cmsitemChangeRoomsType.DropDownItems.Add(xRec.Fields.Item("RoomType").Value)
                    xRecMenuItem.Tag = xRec.Fields.Item("idRoomType").Value
                    ' The room's current type is listed but disabled, so a click always picks a
                    ' different type. Types with id 1 are never offered.
                    xRecMenuItem.Enabled = Not Convert.ToInt32(xRec.Fields.Item("idRoomType").Value) = clsRoom.RoomsType.prisonRoomsTypeId
                    ' Fresh items get a handler on every right click. The Clear call above drops
                    ' the old items together with their handlers.
                    AddHandler xRecMenuItem.Click, AddressOf ChangeRoomsType_Click
                    xRec.MoveNext()

                Next i

            End If
            '
            xRec.Close()
            '
            cmsitemAppendRoomsToDepartment.Visible = True
            cmsitemAppendRoomsToDepartment.DropDown.Tag = clsRoom
            cmsitemAppendRoomsToDepartment.DropDownItems.Clear()
            For Each xDepNode As TreeNode In tviewPrisonHouse.Nodes(0).Nodes
                xRecMenuItem = cmsitemAppendRoomsToDepartment.DropDownItems.Add(xDepNode.Text)
                xRecMenuItem.Tag = GetIdFromTAG(CStr(xDepNode.Tag))
                xRecMenuItem.Enabled = CInt(xRecMenuItem.Tag) <> clsRoom.ParentDepartment.PrisonDepartmentId
                AddHandler xRecMenuItem.Click, AddressOf cmsitemAppendRoomsToDepartment_Click
            Next

        ElseIf IsNodeTagTypeOf(td, GetType(clsPrison)) Then

            Dim xPrison As New clsPrison(GetIdFromTAG(td.Tag.ToString))

            cmsitemMovingPrison.Visible = True
            cmsitemMovingPrison.Text = "Přemístit " & xPrison.PrisonName & " na ..."
            cmsitemMovingPrison.Tag = xPrison

            ' Change type, change status and move all read the prisoner from this tag, so it has
            ' to be set whenever those submenus can be opened.
            cmsitemShowPrisonDetail.Tag = xPrison

            cmsitemNewVisit.Visible = True
            cmsitemChangePrisonType.Visible = True

            Dim xmenuItem As ToolStripDropDownItem
            xRec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonTypes.idPrisonType, iWords.xWord AS MainPrisonType, prison_iPrisonTypes.PrisonType FROM (prison_iMainPrisonTypes INNER JOIN prison_iPrisonTypes ON prison_iMainPrisonTypes.idMPT = prison_iPrisonTypes.MainPrisonType) INNER JOIN iWords ON prison_iMainPrisonTypes.MainPrisonType = iWords.idWord WHERE (((prison_iPrisonTypes.idPrisonType)>1)) ORDER BY prison_iMainPrisonTypes.idMPT, prison_iPrisonTypes.idPrisonType;")

            cmsitemChangePrisonType.DropDownItems.Clear()
            '
            If xRec.RecordCount > 0 Then


                For i = 1 To xRec.RecordCount
                    xmenuItem = cmsitemChangePrisonType.DropDownItems.Add(xRec.Fields.Item("MainPrisonType").Value & " - " & xRec.Fields.Item("PrisonType").Value)
                    xmenuItem.Tag = xRec.Fields.Item("idPrisonType").Value

                    ' The prisoner's current type is shown disabled. Types with id 1 are left out
                    ' by the query.
                    xmenuItem.Enabled = Not Convert.ToInt32(xRec.Fields.Item("idPrisonType").Value) = xPrison.PrisonType.PrisonTypeId
                    AddHandler xmenuItem.Click, AddressOf ChangePrisonType_Click
                    xRec.MoveNext()

                Next i

            End If

            xRec.Close()

            '////////////////
            cmsitemShowPrisonDetail.Visible = True
            cmsitemChangePrisonStatus.Visible = True

            xRec = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonStatus.idPrisonStatus, prison_iPrisonStatus.PrisonStatus FROM prison_iPrisonStatus WHERE (((prison_iPrisonStatus.ActiveItem)=True)) ORDER BY prison_iPrisonStatus.idPrisonStatus;")
            '
            cmsitemChangePrisonStatus.DropDownItems.Clear()
            '
            If xRec.RecordCount > 0 Then

                For i = 1 To xRec.RecordCount
                    xmenuItem = cmsitemChangePrisonStatus.DropDownItems.Add(xRec.Fields.Item("PrisonStatus").Value)

                    xmenuItem.Tag = xRec.Fields.Item("idPrisonStatus").Value
                    ' The current status is shown disabled, and only statuses marked ActiveItem
                    ' are listed.
                    xmenuItem.Enabled = Not Convert.ToInt32(xRec.Fields.Item("idPrisonStatus").Value) = xPrison.PrisonStatus.PrisonStatusId

                    AddHandler xmenuItem.Click, AddressOf ChangePrisonStatus_Click

                    xRec.MoveNext()

                Next i

            End If

            xRec.Close()


        End If
    End Sub

    ''' <summary>
    ''' Vrací Person podle e.Data.GetData
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    Private Function GetPrisonFromDragEventArgs(ByVal e As System.Windows.Forms.DragEventArgs) As clsPrison
        Return CType(e.Data.GetData(GetType(clsPrison)), clsPrison)
    End Function

    ''' <summary>
    ''' pokud xNode.Tag je řetězec pak zjisti jaký má tvar ///
    ''' jinak testuje zda xNode.Tag.GetType() je totožný s tp
    ''' </summary>
    ''' <param name="xNode"></param>
    ''' <param name="tp"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsNodeTagTypeOf(ByVal xNode As TreeNode, ByVal tp As System.Type) As Boolean
        If TypeOf (xNode.Tag) Is String Then
            ' String tags are matched by prefix, and Substring(0, 5) throws on a tag shorter than
            ' five characters. Object tags must match the type exactly, so a subclass of tp gives
            ' False. A node without a tag throws here.
            If (xNode.Tag.ToString.Substring(0, cDepartmentTAG.Length) = cDepartmentTAG And tp Is GetType(clsPrisonDepartment)) Then

            ElseIf (xNode.Tag.ToString.Substring(0, cRoomTAG.Length) = cRoomTAG And tp Is GetType(clsPrisonRoom)) Then

            ElseIf (xNode.Tag.ToString.Substring(0, cPrisonTAG.Length) = cPrisonTAG And tp Is GetType(clsPrison)) Then

            Else
                Return False
            End If
            Return True
        Else
            Return tp.Equals(xNode.Tag.GetType)
        End If

    End Function

    ''' <summary>
    ''' kontrola tvaru prvků stromu, pokud se má editovat
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tviewPrisonHouse_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tviewPrisonHouse.BeforeLabelEdit

    End Sub

    ''' <summary>
    ''' DragDrop slouží k transportu dat z okna průzkumníka věznice do epřesouvaného prvku (ve strudu) v jiném 
    ''' okně (nebo stejném) a tak zajistí přemístění tohoto objektu ///
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tviewPrisonHouse_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tviewPrisonHouse.DragDrop

        Dim TargetNode As TreeNode
        Dim xPerson As clsPrison
        Dim xRoomTo As clsPrisonRoom


        Dim xObject As Object

        ' Drag coordinates are in screen space and must be converted before hit-testing. A drop on
        ' empty space gives Nothing and does nothing.
        TargetNode = tviewPrisonHouse.GetNodeAt( _
            tviewPrisonHouse.PointToClient(New Point(e.X, e.Y)))
        If TargetNode Is Nothing Then Exit Sub

        ' An error occurs if you try Dropping a node on its parent.
        ' as first i wrote an error handler to catch the error and do nothing.
        ' coz there is a run time error raised when you attempt to add a child with the same key value as any other children
        'tady musine udelat rozmyslene kroky

        On Error Resume Next

        '//// Prida objekt dat pro dany uzel
        '////
        xObject = e.Data.GetData(GetType(clsPrison))

        'POKUD JDE O TYP prison otestuj zda jde o ROOM Tag
        If Not xObject Is Nothing Then
            ' On Error Resume Next stays in force up to the end of this handler. A failing
            ' statement is skipped, and when an If condition throws, execution goes on with the
            ' first statement inside that If block, not after it.
            ' Only a user with the MovePrison right moves a prisoner, as in the context menu.
            If IsNodeTagTypeOf(TargetNode, GetType(clsPrisonRoom)) AndAlso VISitorApp.CurrentAppUser.CanDoingThis(clsAppUser.uUserActivity.MovePrison) Then
                xPerson = GetPrisonFromDragEventArgs(e) 'mame PRISON OBJEKT
                If Not xPerson Is Nothing Then
                    ' A drop on the prisoner's current room does nothing. Only a different room
                    ' brings up the question.
                    xRoomTo = New clsPrisonRoom(GetIdFromTAG(TargetNode.Tag.ToString))
                    'pokud pocatecni a cilova mistnost je totozna pak jdi dale///
                    If (xRoomTo.RoomId <> xPerson.CurrentRoom.RoomId) Then
                        'dotaz
                        If MsgBox("Chcete přemístit osobu " & xPerson.PrisonName & " z " & xPerson.CurrentRoom.DepartmentAndRoomName & " na " & xRoomTo.DepartmentAndRoomName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení operace přesunutí") = MsgBoxResult.Yes Then
                            xPerson.MovePrison(xRoomTo)
                            '
                            LoadTree()
                        End If
                    End If
                End If
                '
            End If

        Else
            'ted musime zkusit zda neni object room
            xObject = e.Data.GetData(GetType(clsPrisonRoom))

            If Not xObject Is Nothing Then
                ' A room can be dropped only on a department node, and only by a user with the
                ' EditPrisonHouseItems right. Nothing happens when the room already belongs to that
                ' department.
                If IsNodeTagTypeOf(TargetNode, GetType(clsPrisonDepartment)) AndAlso VISitorApp.CurrentAppUser.CanDoingThis(clsAppUser.uUserActivity.EditPrisonHouseItems) Then
                    Dim xRoom As clsPrisonRoom
                    xRoom = CType(xObject, clsPrisonRoom)
                    Dim xDepartment As New clsPrisonDepartment(GetIdFromTAG(TargetNode.Tag.ToString))

                    If xDepartment Is Nothing Then Exit Sub
                    If xRoom.ParentDepartment.PrisonDepartmentId <> xDepartment.PrisonDepartmentId Then
                        If MsgBox("Chcete přeřadit " & xRoom.RoomsType.PrisonRoomsTypeName & " " & xRoom.RoomName & " z oddělení " & xRoom.ParentDepartment.PrisonDepartmentName & " na oddělení " & xDepartment.PrisonDepartmentName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Změna zařazení místnosti") = MsgBoxResult.Yes Then
                            xRoom.ParentDepartment = xDepartment
                            LoadTree()
                        End If
                    End If

                Else

                End If

            Else

            End If
        End If

    End Sub

    ''' <summary>
    ''' jen by se nemělo přetahovat něco co od jedné obecnosti na jinou (to bude řešeno v dropdrop)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tviewPrisonHouse_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tviewPrisonHouse.DragEnter
        ' Every drag is accepted at this point. DragDrop checks whether the data and the target
        ' fit and ignores any other combination.
        e.Effect = DragDropEffects.Move

    End Sub

    ''' <summary>
    ''' oživi strom
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tviewPrisonHouse_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tviewPrisonHouse.DragOver

        'sender is a TREEVIEW object
        'e is a DragEventsArgs object
        e.Effect = DragDropEffects.Move

        Dim TargetNode As TreeNode

        TargetNode = tviewPrisonHouse.GetNodeAt( _
                tviewPrisonHouse.PointToClient(New Point(e.X, e.Y)))

        'pokud se ukazatel nachazi nad nejakym uzlem pak jej rozbal
        If Not TargetNode Is Nothing Then
            ' Hovered nodes open during a drag so that rooms inside a collapsed department can be
            ' reached.
            TargetNode.Expand()
        End If

    End Sub

    Private Sub tviewPrisonHouse_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tviewPrisonHouse.ItemDrag
        ' Check for Left button and if TAG is TypeOf Seznam

        Dim xRoom As clsPrisonRoom
        Dim xTree As TreeNode

        ' Only left-button drags start. Rooms and prisoners can be dragged, while departments and
        ' the root never can.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            xTree = e.Item
            '
            If IsNodeTagTypeOf(xTree, GetType(clsPrisonRoom)) Then
                xRoom = New clsPrisonRoom(GetIdFromTAG(xTree.Tag))
                ' A new clsPrisonRoom travels as the drag data, and DragDrop asks for it by the
                ' same type.
                Me.DoDragDrop(xRoom, DragDropEffects.Move)
            ElseIf IsNodeTagTypeOf(xTree, GetType(clsPrison)) Then
                Dim xPrison As clsPrison

                xPrison = New clsPrison(GetIdFromTAG(xTree.Tag))
                Me.DoDragDrop(xPrison, DragDropEffects.Move)
            End If


        End If
    End Sub

    ''' <summary>
    ''' podobně jako na strukturním gridu, vyvolá se detail osoby na daném místě
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lviewDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lviewDetail.DoubleClick
        Dim xPrison As clsPrison
        '
        xPrison = New clsPrison(GetIdFromTAG(lviewDetail.SelectedItems.Item(0).Tag))
        xPrison.ShowDetailForm(Me)
        '
    End Sub

    ''' <summary>
    ''' Every list row holds a prisoner tag, so a drag from the list always carries a clsPrison.
    ''' </summary>
    Private Sub lviewDetail_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lviewDetail.ItemDrag
        'tady pouze prison
        Me.DoDragDrop(New clsPrison(GetIdFromTAG(CType(e.Item, ListViewItem).Tag.ToString)), DragDropEffects.Move)

    End Sub

    Private Sub tviewPrisonHouse_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tviewPrisonHouse.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' MouseEventArgs coordinates are already client coordinates, so no conversion is
            ' needed, unlike in the drag handlers.
            PrepareContextMenu(tviewPrisonHouse.GetNodeAt(New Point(e.X, e.Y)))
        End If

    End Sub

    Private Sub cmsitemRenameDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemRenameRoom.Click
        'WARNING je zasadním způsobem rozdělena funkčnost Seznam a Department
        tviewPrisonHouse.LabelEdit = True
        CType(cmsitemRenameRoom.Tag, TreeNode).BeginEdit()

        'PŘEJMENOVÁNÍ UZLU SE ASI BUDE DĚJIT PŘES STROMOVÝ LIST
        'JE TAK TREBA PŘIPRAVIT UDÁLOST PRO UZEL STROMU, NAPŘ  TREEVIEW.AfterLabelEdit 
        '//////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////
    End Sub

    Public Sub ChangeRoomsType_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim xmenuItem As ToolStripDropDownItem

        xmenuItem = CType(sender, ToolStripDropDownItem)

        Dim xPrewRoom As clsPrisonRoom
        Dim xnewRoomsType As clsPrisonRoomsType

        'najdi corresponding room a room type
        xPrewRoom = CType(xmenuItem.OwnerItem.Tag, clsPrisonRoom)
        ' The room is read from OwnerItem, which is cmsitemChangeRoomsType, whose tag
        ' PrepareContextMenu set to the clicked room. The clicked entry's own tag is the type id.
        xnewRoomsType = New clsPrisonRoomsType(CInt(xmenuItem.Tag))
        'zepta se uživatele jestli se si přeje zmnit typ místnosti
        If MsgBox("Změnit typ " & xPrewRoom.RoomsType.PrisonRoomsTypeName & " " & xPrewRoom.RoomName & " na " & xnewRoomsType.PrisonRoomsTypeName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení změny typu " & xPrewRoom.RoomsType.PrisonRoomsTypeName) = MsgBoxResult.Yes Then
            xPrewRoom.RoomsType = New clsPrisonRoomsType(CInt(xmenuItem.Tag))
            LoadTree()
        Else

        End If


    End Sub

    Public Sub ChangePrisonType_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim xmenuItem As ToolStripDropDownItem

        xmenuItem = CType(sender, ToolStripDropDownItem)

        Dim xPrewPrisonType As clsPrison
        Dim xnewPrisonType As clsPrisonType

        'najdi corresponding room a room type
        xPrewPrisonType = CType(cmsitemShowPrisonDetail.Tag, clsPrison)
        ' The prisoner above comes from cmsitemShowPrisonDetail.Tag, just as in the move and
        ' status handlers. This entry's tag carries only the chosen type id.
        xnewPrisonType = New clsPrisonType(CInt(xmenuItem.Tag))
        'zepta se uživatele jestli se si přeje zmnit typ místnosti
        If MsgBox("Chcete změnit typ vězně z " & xPrewPrisonType.PrisonType.PrisonTypeName & " na " & xnewPrisonType.PrisonTypeName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení změny typu") = MsgBoxResult.Yes Then
            xPrewPrisonType.PrisonType = New clsPrisonType(CInt(xmenuItem.Tag))
            LoadTree()

        Else

        End If


    End Sub

    Public Sub ChangePrisonStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim xmenuItem As ToolStripDropDownItem

        xmenuItem = CType(sender, ToolStripDropDownItem)

        Dim xPrewPrisonStatus As clsPrison
        Dim xnewPrisonStatus As clsPrisonStatus

        'najdi corresponding room a room type
        xPrewPrisonStatus = CType(cmsitemShowPrisonDetail.Tag, clsPrison)
        ' The prisoner comes from cmsitemShowPrisonDetail.Tag. The clicked entry's tag is the new
        ' status id.
        xnewPrisonStatus = New clsPrisonStatus(CInt(xmenuItem.Tag))
        'zepta se uživatele jestli se si přeje zmnit typ místnosti
        If MsgBox("Změnit stav " & xPrewPrisonStatus.PrisonStatus.PrisonStatusName & " na " & xnewPrisonStatus.PrisonStatusName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení změny stavu") = MsgBoxResult.Yes Then
            xPrewPrisonStatus.PrisonStatus = New clsPrisonStatus(CInt(xmenuItem.Tag))
            LoadTree()
        Else

        End If

    End Sub

    ''' <summary>
    ''' kontrola stavu při přesunu na cílové místě (nutnost potvrzení)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub MovePrison_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '////
        Dim xmenuItem As ToolStripDropDownItem
        Dim xStrip As ToolStrip

        xmenuItem = CType(sender, ToolStripDropDownItem)

        Dim xRoomTo As clsPrisonRoom
        Dim xPrison As clsPrison

        xStrip = xmenuItem.GetCurrentParent()

        ' The prisoner comes from cmsitemShowPrisonDetail.Tag, where PrepareContextMenu leaves it
        ' for every prisoner node. The clicked item's tag holds only the target room id from
        ' LoadRoomsItems.
        xPrison = CType(cmsitemShowPrisonDetail.Tag, clsPrison)

        'najdi cilovou mistnost
        xRoomTo = New clsPrisonRoom(CInt(xmenuItem.Tag))

        If MsgBox("Přestěhovat " & xPrison.PrisonName & " z " & xPrison.CurrentRoom.DepartmentAndRoomName & " na " & xRoomTo.DepartmentAndRoomName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení přemístění") = MsgBoxResult.Yes Then
            xPrison.MovePrison(xRoomTo)
            '
            LoadTree()
        Else
        End If

        '
    End Sub

    ''' <summary>
    ''' pokud došlo ke kliknutí pravým tlačítkem
    ''' na řádku pak vyvolej stejnou akci
    ''' MouseDown jako v tviewPrisonHouse
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lviewDetail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lviewDetail.MouseDown

        Dim xLVitm As ListViewItem
        Dim xTVNode As TreeNode

        'PŘIPRAVIT OBDOBNOU REAKCI JAKO U TREEVIEW - POKUD BYLA LEVÉ TLAČÍTKO, PAK ZOBRAZ PODSTROM, PŘI PRAVÉM TLAČÍTKU
        'MUSÍME VĚDĚT v jaké větvi listview se nacházíme (MyRoot)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            xLVitm = lviewDetail.GetItemAt(e.X, e.Y)

            'jmp  do toho stromu
            If Not xLVitm Is Nothing Then
                ' A throwaway node carrying the list row's "PRid=" tag lets PrepareContextMenu
                ' treat the row like a prisoner node in the tree.
                xTVNode = New TreeNode
                xTVNode.Tag = xLVitm.Tag
                PrepareContextMenu(xTVNode)
                xTVNode = Nothing
            End If
        End If
    End Sub

    Private Sub cmsitemAppendRoomsToDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xmenuItem As ToolStripDropDownItem

        xmenuItem = CType(sender, ToolStripDropDownItem)

        Dim xRoom As clsPrisonRoom
        Dim xTargetDepartment As clsPrisonDepartment

        'najdi corresponding room a room type
        xRoom = CType(xmenuItem.GetCurrentParent.Tag, clsPrisonRoom)
        xTargetDepartment = New clsPrisonDepartment(CInt(xmenuItem.Tag))
        'zepta se uživatele jestli se si přeje zmnit typ místnosti
        If MsgBox("Chcete přiřadit " & xRoom.RoomsType.PrisonRoomsTypeName & " " & xRoom.RoomName & " z oddělení " & xRoom.ParentDepartment.PrisonDepartmentName & " " & xTargetDepartment.PrisonDepartmentName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení operace") = MsgBoxResult.Yes Then
            xRoom.ParentDepartment = xTargetDepartment
            LoadTree()
        Else
        End If
    End Sub

    Private Sub cmsitemCollapsAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemCollapsAll.Click
        tviewPrisonHouse.CollapseAll()
    End Sub

    Private Sub cmsitemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemExpandAll.Click
        tviewPrisonHouse.ExpandAll()
    End Sub

    Private Sub cmsitemNewDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemNewDepartment.Click
        Dim xForm As frmCreateNewDepartment
        'PŘIDEJ NOVÉ ODDĚLENÍ
        xForm = New frmCreateNewDepartment

        With xForm
            ' The tree reloads only after OK. Any other result leaves it unchanged.
            .ShowDialog(Me)
            'DITO guznik zrusit neni aktivni
            If .DialogResult = Windows.Forms.DialogResult.OK Then LoadTree()

        End With
    End Sub

    Private Sub cmsitemNewPrison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemNewPrison.Click
        Dim xForm As frmAddNewPerson
        'PŘIDEJ NOVÉHO VĚZNĚ
        xForm = New frmAddNewPerson
        With xForm
            .ShowDialog(Me)
            'DITO guznik zrusit neni aktivni
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                Dim xPrisonForm As New frmCreateNewPrison
                xPrisonForm.UcSelectPerson1.SelectedPerson = .CreatedPerson
                xPrisonForm.ShowDialog(Me)
                LoadTree()
            End If
        End With
    End Sub

    ''' <summary>
    ''' nová místnost na daném oddělení
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsitemNewRoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemNewRoom.Click
        '
        Dim xForm As frmCreateNewRoom
        'PŘIDEJ NOVOU MÍSTNOST
        xForm = New frmCreateNewRoom

        With xForm
            ' The department id comes from cmsitemNewRoom.Tag, which PrepareContextMenu sets as an
            ' integer.
            .ShowDialog(New clsPrisonDepartment(CInt(CType(sender, ToolStripMenuItem).Tag)), Me)
            'DITO guznik zrusit neni aktivni
            If .DialogResult = Windows.Forms.DialogResult.OK Then LoadTree()

        End With

        '
    End Sub
    ''' <summary>
    ''' vytvoření nové návštěvy 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsitemNewVisit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemNewVisit.Click

        Dim xForm As frmNewVisit
        'PŘIDEJ NOVOU NÁVŠTĚVU
        xForm = New frmNewVisit

        With xForm
            ' The tree is not reloaded after planning a visit.
            .ShowDialog(Me)
            'DITO guznik zrusit neni aktivni
        End With


    End Sub


    ''' <summary>
    ''' vyvolá se detail osoby 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsitemShowPrisonDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemShowPrisonDetail.Click
        'zobrazueje detail uzivatele 
        'DITO guznik zrusit neni aktivni
        Dim xitem As ToolStripDropDownItem
        xitem = CType(sender, ToolStripDropDownItem)
        Dim xPrison As clsPrison
        '
        xPrison = CType(xitem.Tag, clsPrison)
        xPrison.ShowDetailForm(Me)
        '
    End Sub


    ''' <summary>
    ''' vymazání oddělení, pokud se jedná o prázdné oddělení
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsiteRemoveDepartment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsitRemoveDepartment.Click

        Dim xitem As ToolStripDropDownItem
        Dim xIdDepartment As Int32
        Dim x1 As Int32
        Dim x2 As Int32
        '
        xitem = CType(sender, ToolStripDropDownItem)
        Dim xDepartment As clsPrisonDepartment
        xDepartment = New clsPrisonDepartment(CInt(xitem.Tag)) 'Ta normalne funguje i pokud je licha
        'tahle s licha nefunguje
        x1 = xDepartment.CountOfPrisons
        x2 = xDepartment.getAllRooms.Count

        ' A department can be removed only when it has no prisoners and no rooms. When both counts
        ' are above zero, the rooms message is the one shown.
        If x1 = 0 And x2 = 0 Then
            'nyní se musí odstranit místnosti
            If MsgBox("Opravdu chcete odstranit oddělení " & xDepartment.PrisonDepartmentName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení operace") = MsgBoxResult.Yes Then
                xDepartment.Delete()
                LoadTree()
            Else
            End If
        Else
            If x2 > 0 Then
                MsgBox("Oddělení nelze odstranit, neboť obsahuje několik (" & CStr(x2) & ") místností", MsgBoxStyle.Critical, "Chyba")
            Else
                MsgBox("Oddělení nelze odstranit, neboť obsahuje několik (" & CStr(x1) & ") osob", MsgBoxStyle.Critical, "Chyba")
            End If
        End If
    End Sub


    ''' <summary>
    ''' vymazání místnosti, pokud se jedná o prázdnou místnost
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsitmRemoveRoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsitmRemoveRoom.Click

        Dim xitem As ToolStripDropDownItem
        Dim x As Int32

        xitem = CType(sender, ToolStripDropDownItem)
        Dim xRoom As clsPrisonRoom
        xRoom = CType(xitem.Tag, clsPrisonRoom)
        x = xRoom.CountOfPrisons

        ' A room can be removed only while it holds no prisoners.
        If x = 0 Then
            'nyní se musí odstranit místnosti
            If MsgBox("Opravdu chcete odstranit " & xRoom.RoomsType.PrisonRoomsTypeName & " " & xRoom.RoomName & " z oddělení " & xRoom.ParentDepartment.PrisonDepartmentName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení operace") = MsgBoxResult.Yes Then
                xRoom.Delete()
                LoadTree()
            Else
            End If
        Else
            MsgBox("Nelze místnost odstranit, neboť obsahuje několik (" & CStr(x) & ") osob.", MsgBoxStyle.Critical, "Chyba")
        End If


    End Sub

    Private Sub cmsitemMovingPrison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemMovingPrison.Click

    End Sub

    Private Sub cmsitemMovingPrison_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsitemMovingPrison.DropDownOpening
        LoadRoomsItems()
    End Sub
    ''' <summary>
    ''' naplni menu aktualnim seanamem mistnosti (jmeno oddeleni a misnosti)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadRoomsItems()

        Dim xRec As ADODB.Recordset
        'nejprv agreguje odděleni a pak místnosti
        xRec = VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblRooms.idRoom, pev_tblOddeleni.OddelniName, pev_tblOddeleni.idOddeleni, pev_tblRooms.RoomName FROM pev_tblOddeleni INNER JOIN pev_tblRooms ON pev_tblOddeleni.idOddeleni = pev_tblRooms.OddeleniId WHERE (((pev_tblOddeleni.ActiveItem)=True) AND ((pev_tblRooms.ActiveItem)=True) AND ((pev_tblOddeleni.VezniceId)=" & VISitorApp.MyPrisonHouse.id & ")) ORDER BY pev_tblOddeleni.OddelniName, pev_tblRooms.RoomName;")

        'pokud se jedna o aktuální seznam prvků
        'v každém kole je nutno projet cely seznam v current menuItem
        Dim xMenuItem1 As ToolStripMenuItem
        Dim xMenuItem2 As ToolStripDropDownItem

        With cmsitemMovingPrison
            'nejprve smaž položky, pokud na ně může být vymáhán event click ..
            .DropDownItems.Clear()

            If xRec.RecordCount > 0 Then
                Dim i As Int32
                For i = 1 To xRec.RecordCount

                    'zjisti zda je uz odstranit nebo pridej nove
                    xMenuItem1 = Nothing
                    Dim xFound As Boolean = False

                    If .DropDownItems.Count > 0 Then
                        ' Departments are matched by the id in the tag, not by name, so two
                        ' departments with the same name still get separate submenus. Because the
                        ' query is ordered by department name, each department's rooms come
                        ' together.
                        For Each xMenuItem1 In .DropDownItems
                            If xMenuItem1.Tag.ToString = xRec.Fields.Item("idOddeleni").Value Then
                                xFound = True
                                Exit For
                            End If
                        Next xMenuItem1
                    End If

                    If Not xFound Then
                        xMenuItem1 = .DropDownItems.Add(xRec.Fields.Item("OddelniName").Value)
                        xMenuItem1.Tag = xRec.Fields.Item("idOddeleni").Value
                    End If

                    xMenuItem2 = xMenuItem1.DropDownItems.Add(xRec.Fields.Item("RoomName").Value & "")
                    ' MovePrison_Click uses this room id as the move target.
                    xMenuItem2.Tag = xRec.Fields.Item("idRoom").Value

                    AddHandler xMenuItem2.Click, AddressOf MovePrison_Click

                    xRec.MoveNext()

                Next i
            End If
        End With

        xRec.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cmsitemDepartmentSeznam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemDepartmentSeznam.Click
        Dim x As clsPrisonDepartment

        ' Reads cmsitemDepartmentReport.Tag, because PrepareContextMenu fills the department
        ' string there and not on this item.
        x = New clsPrisonDepartment(GetIdFromTAG(CType(cmsitemDepartmentReport.Tag, String)))

        mdlPrint.TiskSkontrace(x)
    End Sub

    Private Sub cmsitemDepartmentReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsitemDepartmentReport.Click
        Dim x As clsPrisonDepartment

        x = New clsPrisonDepartment(GetIdFromTAG(CType(cmsitemDepartmentReport.Tag, String)))

        mdlPrint.TiskSkontrace(x)
    End Sub
End Class

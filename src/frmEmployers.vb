''' <summary>
''' Shows active employees in a list view, grouped by employment class in a tree view. On load it
''' builds the tree from the employment classes, creates the columns and fills the list with every
''' active employee. Selecting a node reloads the list from the clsEmployClass in that node's Tag,
''' or shows all employees when the node has no Tag. Each list item holds its clsEmployee in Tag,
''' which the detail, double-click and remove handlers read back. After an OK dialog or a removal,
''' the list is reloaded from the currently selected tree node, so the current filter is kept.
''' </summary>
Public Class frmEmployers
    'a co kdy m nalzt? Moje d?len? na 3 ?rovn? ve vpa?e. Nap?. %CKEY$ bych se pak musel proch?sat v?emi mo?n?mi ?rovn?mi
    Private Const cKeyOfAll As String = "ALL="
    Private Const cKeyOfES As String = "EMC="
    Private Const cKeyOfEmP As String = "EMP="
    ''' <summary>
    ''' Every list item uses the same image, index 0 of the list view's image list.
    ''' </summary>
    Private Const cImgIndex As Integer = 0

    Private Sub CreateHeadColumns()
        Dim arrString() As String = {"Jméno zaměstnance", "Funkce", "Titul", "Hodnost", "Vedoucí návštěv", "Číslo SP"}
        ' Widths are relative units multiplied by 17 pixels, so 8 gives 136 and 3 gives 51; this
        ' array must be as long as arrString, whose UBound drives the loop.
        Dim arrInt() As Integer = {8, 8, 3, 8, 6, 4}
        With lviewDetail
            .Columns.Clear()
            For iOrder As Integer = 0 To UBound(arrString)
                lviewDetail.Columns.Add(arrString(iOrder), CInt(arrInt(iOrder) * 17.0F))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Items.Add already places the item in the list view, so callers ignore the returned item; the
    ''' subitems must be added in the column order set by CreateHeadColumns.
    ''' </summary>
    Private Function CreateAndFillListViewItem(ByVal id As Integer) As ListViewItem
        Dim obj As New clsEmployee(id)
        Dim lvi As ListViewItem = lviewDetail.Items.Add(cKeyOfEmP & CStr(obj.EmployId), obj.Person.tmpFullName, cImgIndex)
        With lvi
            .Tag = obj
            .SubItems.Add(obj.EmpClass.EmployClassName)
            If obj.Person.PersonHasAnyTitul Then
                Dim strTmp As String = ""
                For iTitul As Integer = 0 To obj.Person.PersonTitulsCount - 1
                    ' Titles are joined with ", " before all but the first, so titles A and B give
                    ' "A, B".
                    strTmp &= IIf(iTitul > 0, ", ", "") & obj.Person.Titul(iTitul).Titul.TitulName
                Next
                .SubItems.Add(strTmp)
            Else
                .SubItems.Add("")
            End If
            If obj.EmpClass.IsArmed Then
                ' Uniformed staff show rank and unit as "rank - name"; everyone else gets the
                ' civilian text.
                .SubItems.Add(obj.EmpClass.Armed.SluzHodnost.SluzHodnostName & " - " & obj.EmpClass.Armed.ArmedName)
            Else
                .SubItems.Add("civilní pracovník")
            End If
            If obj.CanBeVisitMaster Then
                .SubItems.Add("ANO")
            Else
                .SubItems.Add("")
            End If
            .SubItems.Add(obj.CisloPrukazu)
        End With
        Return lvi
    End Function

    ''' <summary>
    ''' Returns the child with this key, or adds one when the lookup raises an error or finds
    ''' nothing, so repeated keys reuse one node instead of duplicating it.
    ''' </summary>
    Private Function GetNode(ByVal pNode As TreeNode, ByVal key As String, ByVal txt As String) As TreeNode
        On Error Resume Next
        GetNode = pNode.Nodes(key)
        If Err.Number <> 0 OrElse GetNode Is Nothing Then GetNode = pNode.Nodes.Add(key, txt)
    End Function

    Private Sub LoadDataToTree()
        Dim objEmpClass As clsEmployClass
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iEmployClass.idEmployJob " & _
                                                                    "FROM emp_iEmployClass " & _
                                                                    "ORDER BY emp_iEmployClass.Level DESC;")

        'Vet?? spl?uje DTB, TREE, LISTVIEW - viz komentar ve frmArmed
        With tviewEmploy
            .Nodes.Clear()
            Dim tFirst As TreeNode = .Nodes.Add(VISitorApp.MyPrisonHouse.VezniceNazev)
            ' This node has no Tag, so selecting it, or the untagged root, makes LoadEmployByNode
            ' show all employees.
            Dim tnAll As TreeNode = GetNode(tFirst, cKeyOfAll, "Všichni zaměstnanci")
            If rec.RecordCount > 0 Then
                ' Walks the recordset RecordCount times, advancing with MoveNext, so the loop
                ' depends on RecordCount giving the real row count.
                For iRow As Integer = 0 To rec.RecordCount - 1
                    objEmpClass = New clsEmployClass(Convert.ToInt32(rec.Fields("idEmployJob").Value))
                    ' From here on, errors in this procedure are skipped, so a failing class row
                    ' does not stop the rest of the tree from loading.
                    On Error Resume Next
                    ' Class nodes go directly under the root, beside the "all" node, in the
                    ' query's order of Level descending.
                    tnAll = GetNode(tFirst, cKeyOfES & CStr(objEmpClass.EmployClassId), objEmpClass.EmployClassName)
                    tnAll.Tag = objEmpClass
                    rec.MoveNext()
                Next
            End If
            tFirst.Expand()
        End With
        rec.Close()
    End Sub


    Private Sub frmEmployers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The columns must exist before ShowAllEmployee adds items with subitems.
        LoadDataToTree()
        CreateHeadColumns()
        lviewDetail.View = View.Details
        ShowAllEmployee()
    End Sub

    Private Sub tviewEmploy_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tviewEmploy.AfterSelect
        If e.Node IsNot Nothing Then LoadEmployByNode(e.Node)
    End Sub


    ''' <summary>
    ''' A node with a Tag filters by that class; a Nothing node leaves the list unchanged.
    ''' </summary>
    Private Sub LoadEmployByNode(ByVal TNode As TreeNode)
        If TNode IsNot Nothing Then
            If TNode.Tag IsNot Nothing Then
                ShowEmployGroup(CType(TNode.Tag, clsEmployClass).EmployClassId)
            Else
                ShowAllEmployee()
            End If
        End If
    End Sub

    Private Sub ShowEmployGroup(ByVal egrp As clsEmployClass)
        ShowEmployGroup(egrp.EmployClassId)
    End Sub

    ''' <summary>
    ''' Lists only rows with ActiveItem True in the given class, ordered by class Level and then by
    ''' person name.
    ''' </summary>
    Private Sub ShowEmployGroup(ByVal id As Integer)
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee " & _
                                                                "FROM tblPerson INNER JOIN (emp_tblEmployees INNER JOIN emp_iEmployClass ON emp_tblEmployees.JobsClasificationId = emp_iEmployClass.idEmployJob) " & _
                                                                    "ON tblPerson.idPerson = emp_tblEmployees.PersonId " & _
                                                                "WHERE (((emp_tblEmployees.ActiveItem)=True) " & _
                                                                    "AND ((emp_tblEmployees.JobsClasificationId)=" & id & ")) " & _
                                                                "ORDER BY emp_iEmployClass.Level, tblPerson.tmpName;")
        ' Clears the list first, so a reload replaces the items instead of appending to them.
        lviewDetail.Items.Clear()
        If rec.RecordCount > 0 Then
            For iRow As Integer = 0 To rec.RecordCount - 1
                CreateAndFillListViewItem(Convert.ToInt32(rec.Fields("idEmployee").Value))
                rec.MoveNext()
            Next
        End If
        ' The label shows the row count, for example 3 gives "Je zobrazeno 3 zaměstnanců".
        lblInfo.Text = GetSlovZamestnancu(rec.RecordCount)
        rec.Close()
    End Sub

    ''' <summary>
    ''' Same query as ShowEmployGroup without the class filter.
    ''' </summary>
    Private Sub ShowAllEmployee()
        Dim rec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee " & _
                                                                    "FROM tblPerson INNER JOIN (emp_tblEmployees INNER JOIN emp_iEmployClass ON emp_tblEmployees.JobsClasificationId = emp_iEmployClass.idEmployJob) " & _
                                                                        "ON tblPerson.idPerson = emp_tblEmployees.PersonId " & _
                                                                    "WHERE (((emp_tblEmployees.ActiveItem)=True)) " & _
                                                                    "ORDER BY emp_iEmployClass.Level, tblPerson.tmpName;")
        lviewDetail.Items.Clear()
        If rec.RecordCount > 0 Then
            For iRow As Integer = 0 To rec.RecordCount - 1
                CreateAndFillListViewItem(Convert.ToInt32(rec.Fields("idEmployee").Value))
                rec.MoveNext()
            Next
        End If
        lblInfo.Text = GetSlovZamestnancu(rec.RecordCount)
        rec.Close()
    End Sub

    ''' <summary>
    ''' Chooses the wording by count: 0, 1, 2 to 4, and anything else, for example 7 gives "Seznam
    ''' obsahuje 7 zaměstnanců".
    ''' </summary>
    Private Function GetSlovZamestnancu(ByVal kolik As Integer) As String
        Select Case kolik
            Case 0 : Return "Není zobrazen žádný zaměstnanec"
            Case 1 : Return "Zobrazen je jeden zaměstnance"
            Case 2, 3, 4 : Return "Je zobrazeno " & kolik & " zaměstnanců"
            Case Else : Return "Seznam obsahuje " & kolik & " zaměstnanců"
        End Select
    End Function

    ''' <summary>
    ''' Only the first selected item is opened.
    ''' </summary>
    Private Sub lviewDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lviewDetail.DoubleClick
        If lviewDetail.SelectedItems.Count > 0 Then
            Dim obj As clsEmployee = CType(lviewDetail.SelectedItems(0).Tag, clsEmployee)
            If obj IsNot Nothing Then
                ShowEmployDetail(obj)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no As clause the Boolean result is returned as Object; none of the callers read it.
    ''' </summary>
    Private Function ShowEmployDetail(ByVal emp As clsEmployee)
        Dim frmEdit As New frmEditEmployee
        frmEdit.ShowDialog(emp, Me)
        ' The result is read before Dispose, and the list is reloaded only on OK.
        Dim res As Windows.Forms.DialogResult = frmEdit.DialogResult
        frmEdit.Dispose()
        If res = Windows.Forms.DialogResult.OK Then
            LoadEmployByNode(tviewEmploy.SelectedNode)
            Return True
        End If
        Return False
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnNewEmploy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEmploy.Click
        ' The new-employee dialog follows the same pattern: modal, refresh on OK, then dispose.
        With New frmCreateNewEmployee
            .ShowDialog(Me)
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                LoadEmployByNode(tviewEmploy.SelectedNode)
            End If
            .Dispose()
        End With
    End Sub

    Private Sub lviewDetail_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lviewDetail.SelectedIndexChanged
        ' The remove and detail buttons are enabled only while an item is selected.
        btnRemoveEmployee.Enabled = lviewDetail.SelectedItems.Count > 0
        btnEmployDetail.Enabled = btnRemoveEmployee.Enabled
    End Sub

    Private Sub btnRemoveEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEmployee.Click
        If lviewDetail.SelectedItems.Count > 0 Then
            Dim obj As clsEmployee = CType(lviewDetail.SelectedItems(0).Tag, clsEmployee)
            If obj IsNot Nothing Then
                If MsgBox("Opravdu chcete odstranit zaměstnance " & obj.EmployeeFullName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení odstranění zaměstnance") = MsgBoxResult.Yes Then
                    ' Removal only clears ActiveItem; the reload's queries list only ActiveItem
                    ' True rows, so the employee drops out of the list.
                    obj.ActiveItem = False
                    LoadEmployByNode(tviewEmploy.SelectedNode)
                End If
            Else
                MsgBox("Omlouváme se,, ale nelze identifikovat zaměstnance pro provedení operaci 'Odstranti'.", MsgBoxStyle.Question, "Chyba identifikace objektu")
            End If
        End If
    End Sub

    Private Sub btnEmployDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployDetail.Click
        ' With no selection, SelectedItems(0) raises an error that is skipped, obj stays Nothing,
        ' and no dialog opens.
        On Error Resume Next
        Dim obj As clsEmployee = CType(lviewDetail.SelectedItems(0).Tag, clsEmployee)
        If obj IsNot Nothing Then
            ShowEmployDetail(obj)
        End If
    End Sub


End Class

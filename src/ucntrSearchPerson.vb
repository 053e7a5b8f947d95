''' <summary>
''' A user control that searches for people: it turns the criteria entered in its visible panels
''' into one SQL query for person IDs and reports the result through events. A role must be set
''' first through SetForSearching or the SearchingFor property. That reads from the database which
''' GroupBoxes to show, stacks them, fills the role's combo boxes and raises AfterResize. Each
''' search, started by the button or by Enter in a text box, first saves a snapshot of the visible
''' controls into lkSearchHistory. DoSearch then nests one subquery per filled criterion, runs the
''' query and passes the IDs out through lkResult, AfterEmptySearch and AfterSearch. The history
''' buttons move lkHistoryIndex through the snapshots and write the saved values back, and the
''' Validating handler checks text boxes against the word and character lists.
''' </summary>
Public Class ucntrSearchPerson

    'udalost pri dokonceni vyhledavani
    Public Event AfterSearch(e As ArrayList)
    'udalost po vyhledavani - zjisteno prazdne vyhledavani
    Public Event AfterEmptySearch()
    'udalost pri zmene velikosti formulare
    Public Event AfterResize(e As Size)
    'udalost pokud nastane chyba pri validacich textovych retezcu
    Public Event ValidatingError(e As Control, msg As String)

    'vlastni maximalni delka relevantniho textoveho retezce
    Private Const lkcMaxParamTextLen As Integer = 20

    'c informace o hledanem typu osoby
    Private Structure sPersonTypeSearchInfo
        Dim PersonRole As clsPersonRole
        Dim Looking4 As Boolean
    End Structure

    'c struktura pro ulozeni historie vyhledavaci parametru
    Private Structure sSearchConfiguration
        ''' <summary>
        ''' Name of the control the entry came from; LoadParameters uses it to find the control
        ''' again, first among the direct children and then one level deeper.
        ''' </summary>
        Dim ControlNameNazev As String
        ''' <summary>
        ''' Holds the TextBox text, the CheckBox or RadioButton Checked flag, the ComboBox
        ''' SelectedItem or the DateTimePicker Value, as an Object.
        ''' </summary>
        Dim ControlValue As Object
        ''' <summary>
        ''' LoadParameters writes ControlValue back only when this is True; all other entries stay
        ''' as ClearAll left them.
        ''' </summary>
        Dim UseForSearching As Boolean
    End Structure

    'c seznam zakazanych slov v SQL
    Private lkcTabuWords() As String = {"SELECT", "FROM", "INSERT", "UPDATE", "SORTED", "WHERE", "DROP", "TABLE"}
    'c seznam zakazanych znaku v SQL
    Private lkcTabuChars() As String = {"=", "-", "'", ";", "*", "%"}

    ''' <summary>
    ''' Nothing until SetForSearching runs; ShowPanelsForSearching, LoadDataItems and DoSearch all
    ''' dereference it, so a role must be set before any of them runs.
    ''' </summary>
    Private lkLooking4Group As clsPersonRole
    ''' <summary>
    ''' Nothing before the first search, after which DoSearch replaces it with a new list of Integer
    ''' person IDs on every run, empty when nothing matched.
    ''' </summary>
    Private lkResult As ArrayList
    ''' <summary>
    ''' One entry per search, each an ArrayList of sSearchConfiguration covering every non-label
    ''' child of the GroupBoxes visible at that moment; it is not cleared when the role changes.
    ''' </summary>
    Private lkSearchHistory As New ArrayList

    ''' <summary>
    ''' The final ID query text of the latest search, stored before it is run.
    ''' </summary>
    Private lkLastSQL As String
    ''' <summary>
    ''' Filled ByRef by IsValidate; the Validating handler sets it to "" before each check, so it
    ''' stays empty after a successful one.
    ''' </summary>
    Private lkValidatingErrorMessage As String
    ''' <summary>
    ''' Overwritten by every Validating event, so it reflects only the text box checked most
    ''' recently.
    ''' </summary>
    Private lkAllAreValidatedOK As Boolean = True
    'aktualne ukazovany parametr v historii
    Private lkHistoryIndex As Integer

#Region "Tady se nastavi typy hledani"


    'vyhledej relevantni podminky podle ID (hodnota je predavana z Combo)
    Public Sub SetForSearching(LookingFor As clsPersonRole.ePersonRoles)
        ' The steps run in order: build the role object, then lay out the panels for it, then fill
        ' its combos, then refresh the history buttons. AfterResize is raised last because
        ' ShowPanelsForSearching may have changed Me.Height.
        lkLooking4Group = New clsPersonRole(Convert.ToInt32(LookingFor))
        ShowPanelsForSearching()
        LoadDataItems()
        ChangeButtonLoadParamsStatus()
        RaiseEvent AfterResize(Me.Size)
    End Sub

    'nastavovani hodnot pro jednotlive kontroly - copmboboxy, checkboxy neprislusi 
    'na uroven funkce "ShowPanel" ale na uroven podkontrol v prislusnem gboxSearchCriteria
    Private Sub LoadDataItems()
        ' Only the user, prison and employee roles have combos to fill; for any other role nothing
        ' is loaded. Each loop runs RecordCount times, so a recordset that reports -1 leaves the
        ' combo empty.
        Select Case lkLooking4Group.PersonRoleId
            Case clsPersonRole.ePersonRoles.eprUser
                ' Only user roles with an id above 1 are offered; each item is a clsUserRole built
                ' from the id, and DisplayMember picks the property the combo shows.
                Dim rst As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_iUserRoles.idURole FROM app_iUserRoles WHERE (((app_iUserRoles.idURole)>1)) ORDER BY app_iUserRoles.idURole;")
                With cboxUserType
                    .DisplayMember = "UserRoleName"
                    With .Items
                        .Clear()
                        If rst.RecordCount > 0 Then
                            For i As Integer = 1 To rst.RecordCount
                                .Add(New clsUserRole(Convert.ToInt32(rst.Fields("idURole").Value)))
                                rst.MoveNext()
                            Next
                        End If
                    End With
                End With

            Case clsPersonRole.ePersonRoles.eprPrison
                ' The prison type combos are filled by the shared ComboBoxFiller, and the status
                ' combo below gets only the status rows flagged ActiveItem.
                VISitorApp.ComboBoxFiller.FillComboWithPrisonMainType(Me.cboxMainPrisonType, -1)
                VISitorApp.ComboBoxFiller.FillComboWithPrisonType(Me.cboxSubPrisonType, -1, Nothing)
                'load pouze aktivnich prisonStatus
                Dim rst As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonStatus.idPrisonStatus FROM prison_iPrisonStatus WHERE (((prison_iPrisonStatus.ActiveItem)=True)) ORDER BY prison_iPrisonStatus.idPrisonStatus;")
                With cboxPrisonStatus
                    .Items.Clear()
                    .DisplayMember = "PrisonStatusName"
                    For i As Integer = 1 To rst.RecordCount
                        .Items.Add(New clsPrisonStatus(Convert.ToInt32(rst.Fields("idPrisonStatus").Value)))
                        rst.MoveNext()
                    Next
                End With

            ' The class combo holds clsEmployClass objects, which DoSearch casts back to read
            ' EmployClassId. The rank combos hold plain strings, which DoSearch matches by their
            ' Text in a Like clause.
            Case clsPersonRole.ePersonRoles.eprEmploee
                Dim rst As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iEmployClass.idEmployJob, emp_iEmployClass.JobsClassName, emp_iEmployClass.Level FROM emp_iEmployClass ORDER BY emp_iEmployClass.Level;")
                With cboxEmplClass
                    .Items.Clear()
                    .DisplayMember = "EmployClassname"
                    If rst.RecordCount > 0 Then
                        For i As Integer = 1 To rst.RecordCount
                            .Items.Add(New clsEmployClass(Convert.ToInt32(rst.Fields("idEmployJob").Value)))
                            rst.MoveNext()
                        Next
                    End If
                End With
                rst.Close()

                ' Only ranks flagged IsArmed are listed, ordered by Level; appending "" turns a
                ' DBNull name into an empty string instead of failing.
                rst = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iHodnost.idHodnost, emp_iHodnost.Hodnost FROM emp_iHodnost WHERE (((emp_iHodnost.IsArmed)=True)) ORDER BY emp_iHodnost.Level;")
                With cboxHodnost
                    .Items.Clear()
                    If rst.RecordCount > 0 Then
                        For i As Integer = 1 To rst.RecordCount
                            .Items.Add(rst.Fields("Hodnost").Value & "")
                            rst.MoveNext()
                        Next
                    End If
                End With
                rst.Close()

                ' Only service ranks with an id above 1 are listed, ordered by Level, and are
                ' stored as strings in the same way as the ranks above.
                rst = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iSluzHodn.idSluzHodn, emp_iSluzHodn.SluzHodn FROM emp_iSluzHodn WHERE (((emp_iSluzHodn.idSluzHodn)>1)) ORDER BY emp_iSluzHodn.Level;")
                With cboxSluzebniHodnost
                    .Items.Clear()
                    If rst.RecordCount > 0 Then
                        For i As Integer = 1 To rst.RecordCount
                            .Items.Add(rst.Fields("SluzHodn").Value & "")
                            rst.MoveNext()
                        Next
                    End If
                End With
                rst.Close()

        End Select
    End Sub

    'Zobrazi pouze ty panely, ktere jsou urceny pro hledany typ osoby
    Private Sub ShowPanelsForSearching()
        'vyber pro jaky typ osoby hledame
        'gboxBasic: Prijmeni, Jmeno, Datum Narozeni
        'gboxSex: Muz, Zena, Nerozhoduje, 
        'gboxEmployee: Kod, Hodnost atp.
        Dim rst As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT tblAppControl.xControName, tblAppDefinitionsForPanelSearching.xShow FROM (tblAppControl INNER JOIN tblAppParentObjects ON tblAppControl.xParentObject = tblAppParentObjects.idParentObject) INNER JOIN tblAppDefinitionsForPanelSearching ON tblAppControl.idControl = tblAppDefinitionsForPanelSearching.xControl WHERE (((tblAppDefinitionsForPanelSearching.xPersonRoleId)=" & lkLooking4Group.PersonRoleId & ")) ORDER BY tblAppControl.xIndex;")
        ' OutValue becomes True when the role has no panel definitions; every GroupBox is then
        ' shown in its designed place and the layout below is skipped.
        Dim OutValue As Boolean = False
        Dim ctrl As Control
        ' Stays -1 when no definitions exist, which leaves the lblInfo position and the control
        ' height untouched further down.
        Dim lastControlPos As Integer = -1

        If rst Is Nothing OrElse rst.RecordCount = 0 Then
            OutValue = True
        End If

        For Each ctrl In Me.Controls
            If TypeOf ctrl Is GroupBox Then ctrl.Visible = OutValue
        Next

        If Not OutValue Then
            ' Shown panels are stacked from the top with an 8-pixel gap. Example: panels 100 and
            ' 60 high get Top 8 and 116, leaving lastControlPos at 184.
            lastControlPos = 8
            'zobraz jen ty ktere chces
            For i = 1 To rst.RecordCount
                ' From here on, any failing statement in this procedure is skipped and execution
                ' goes on with the next one, including the Close at the end when rst is Nothing.
                On Error Resume Next
                ctrl = Me.Controls(rst.Fields("xControName").Value)

                ' Only GroupBoxes whose Tag is "PANEL4SEARCH" are moved or hidden by a definition
                ' row; the rows are read in tblAppControl.xIndex order, which gives the stacking
                ' order.
                If ctrl IsNot Nothing AndAlso
                TypeOf ctrl Is GroupBox AndAlso
                ctrl.Tag = "PANEL4SEARCH" Then
                    If CBool(rst.Fields("xShow").Value) Then
                        ctrl.Top = lastControlPos
                        lastControlPos = lastControlPos + ctrl.Height + 8
                        ctrl.Visible = True
                    Else
                        ctrl.Visible = False
                    End If
                End If
                rst.MoveNext()
            Next
        End If
        On Error Resume Next
        rst.Close()

        ' lblInfo goes under the last shown panel. Continuing the example with a 20-pixel label:
        ' Top 184 and a control height of 212.
        If lastControlPos > 0 Then
            lblInfo.Top = lastControlPos
            lastControlPos = lastControlPos + lblInfo.Height + 8
        End If

        'pokud to nejsou vsechny prvky viditelne
        'ponechej vychozi velikost
        If lastControlPos > 0 Then
            Me.Height = lastControlPos
        End If

        lblInfo.Text = "Oblast vyhledávání je nastavena pro '" & lkLooking4Group.PersonRoleName & "'."

        'vertikalni centrovani btnSearchNow
        btnSearchNow.Top = gboxBasic.Top + (gboxBasic.Height - btnSearchNow.Height) \ 2

        ' The clear and history buttons stack under the search button, each 8 pixels below the
        ' previous one.
        btnClearAllControls.Top = btnSearchNow.Top + btnSearchNow.Height + 8
        btnLoadPreviousParam.Top = btnClearAllControls.Top + btnClearAllControls.Height + 8
        btnLoadNextParam.Top = btnLoadPreviousParam.Top + btnLoadPreviousParam.Height + 8

    End Sub

#End Region

    'priprava dotazu a vyhledani Person ID v nastavenem rozsahu
    Private Sub DoSearch()
        ' Appended after the escaped user text in every Like pattern below.
        Dim lcAllChars As String = VISitorApp.MyDtb.zzAllChars
        Dim sqlForQueryNameOfPersons As String = ""
        Dim sqlForQueryPerson As String = ""

        ' Collects one complete SELECT of tblPerson.idPerson per filled criterion; the Select Case
        ' further down joins them so a person must meet every criterion.
        Dim SearchCriteriaForUse As New ArrayList
        Dim operatorType As Integer
        Dim rst As ADODB.Recordset

        Dim idx As Integer = 0

        'kolekce nazvu subcontrols vyhledavaciho prikazu
        If gboxBasic.Visible Then
            ' NameType 3 rows are matched against the surname box and NameType 2 rows against the
            ' first-name box; rows with an unknown birth date are excluded from the date match.
            If txtPrijmeni.Text.Length > 0 Then _
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM tblPerson INNER JOIN (iNames INNER JOIN tblNameOfPersons ON iNames.idNamesWord = tblNameOfPersons.xName) ON tblPerson.idPerson = tblNameOfPersons.PersonIdx WHERE (((iNames.xNamesWord) Like '" & SqlSafeText(txtPrijmeni.Text) & lcAllChars & "') AND ((tblNameOfPersons.NameType)=3))")

            If txtJmeno.Text.Length > 0 Then _
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM tblPerson INNER JOIN (iNames INNER JOIN tblNameOfPersons ON iNames.idNamesWord = tblNameOfPersons.xName) ON tblPerson.idPerson = tblNameOfPersons.PersonIdx WHERE (((iNames.xNamesWord) Like '" & SqlSafeText(txtJmeno.Text) & lcAllChars & "') AND ((tblNameOfPersons.NameType)=2))")

            If dtpDatumNarozeni.Checked Then _
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM tblPerson WHERE (((tblPerson.BDate)=" & VISitorApp.MyDtb.GetSQlDateFormat(dtpDatumNarozeni.Value) & ") AND ((tblPerson.BDateIsNotKnow)=False))")
        End If

        ' No sex criterion is added when "any" is selected or when neither male nor female is
        ' checked; the empty Then branch covers that case.
        If gboxSex.Visible Then
            'pokud uzivatel neurcil typ sexu
            If rbtnPersonIsAnySex.Checked Or
               Not (rbtnPersonIsFemale.Checked Or rbtnPersonIsMale.Checked) Then
            Else
                ' Starts from the "not set" value and is overwritten by the checked button; the
                ' enum value goes into the SQL as a number.
                operatorType = clsSex.eSexTypes.estNeurceno
                If rbtnPersonIsMale.Checked Then
                    operatorType = clsSex.eSexTypes.estMale
                ElseIf rbtnPersonIsFemale.Checked Then
                    operatorType = clsSex.eSexTypes.estFemale
                End If
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM tblPerson WHERE (((tblPerson.Sex)=" & operatorType & ") AND ((tblPerson.idPerson)<>0))")
            End If
        End If

        If gboxEmployee.Visible Then
            If txtEmployKod.Text.Length > 0 Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM emp_tblEmployees INNER JOIN tblPerson ON emp_tblEmployees.PersonId = tblPerson.idPerson WHERE (((emp_tblEmployees.EmpCode) Like '" & SqlSafeText(txtEmployKod.Text) & lcAllChars & "') AND ((emp_tblEmployees.ActiveItem)=True))")

            If cboxEmplClass.SelectedItem IsNot Nothing Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM emp_tblEmployees INNER JOIN tblPerson ON emp_tblEmployees.PersonId = tblPerson.idPerson WHERE (((emp_tblEmployees.JobsClasificationId)=" & CType(cboxEmplClass.SelectedItem, clsEmployClass).EmployClassId & ") AND ((emp_tblEmployees.ActiveItem)=True))")

            If cboxHodnost.SelectedItem IsNot Nothing Then _
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM emp_iHodnost INNER JOIN (emp_iEmployClass INNER JOIN (emp_tblEmployees INNER JOIN tblPerson ON emp_tblEmployees.PersonId = tblPerson.idPerson) ON emp_iEmployClass.idEmployJob = emp_tblEmployees.JobsClasificationId) ON emp_iHodnost.idHodnost = emp_iEmployClass.Armed WHERE (((emp_tblEmployees.ActiveItem)=True) AND ((emp_iHodnost.Hodnost) Like '" & SqlSafeText(cboxHodnost.Text) & lcAllChars & "'))")

            If cboxSluzebniHodnost.SelectedItem IsNot Nothing Then _
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM emp_iSluzHodn INNER JOIN (emp_iHodnost INNER JOIN (emp_iEmployClass INNER JOIN (emp_tblEmployees INNER JOIN tblPerson ON emp_tblEmployees.PersonId = tblPerson.idPerson) ON emp_iEmployClass.idEmployJob = emp_tblEmployees.JobsClasificationId) ON emp_iHodnost.idHodnost = emp_iEmployClass.Armed) ON emp_iSluzHodn.idSluzHodn = emp_iHodnost.SluzHodnost WHERE (((emp_tblEmployees.ActiveItem)=True) AND ((emp_iSluzHodn.SluzHodn) Like '" & SqlSafeText(cboxSluzebniHodnost.Text) & lcAllChars & "'))")

            ' Both flags go into one criterion. Example: only checkIsArmed checked gives
            ' IsArmed=TRUE AND IsCivil=FALSE, and checking both requires both to be TRUE.
            If checkIsCivil.Checked Or checkIsArmed.Checked Then _
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM emp_iHodnost INNER JOIN (emp_iEmployClass INNER JOIN (emp_tblEmployees INNER JOIN tblPerson ON emp_tblEmployees.PersonId = tblPerson.idPerson) ON emp_iEmployClass.idEmployJob = emp_tblEmployees.JobsClasificationId) ON emp_iHodnost.idHodnost = emp_iEmployClass.Armed WHERE (((emp_tblEmployees.ActiveItem)=True) AND ((emp_iHodnost.IsArmed)=" & IIf(checkIsArmed.Checked, "TRUE", "FALSE") & ") AND ((emp_iEmployClass.IsCivil)=" & IIf(checkIsCivil.Checked, "TRUE", "FALSE") & "))")
        End If

        ' Prison room and section criteria count only a move whose validity is the main one and is
        ' either open-ended (ForEver) or has today between ValidityFrom and ValidityTill.
        If gboxPrison.Visible Then
            If txtVISid.Text.Length > 0 Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson WHERE (((prison_tblPrisons.VISkod) Like '" & SqlSafeText(txtVISid.Text) & lcAllChars & "'))")

            'dotaz ktery najde vezne dle oddeleni
            If txtPrisonHouseSection.Text.Length > 0 Then
                SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM pev_tblOddeleni INNER JOIN ((tblValidity INNER JOIN (pev_tblPrisonMoving INNER JOIN (prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson) ON pev_tblPrisonMoving.PrisonId = prison_tblPrisons.idPrison) ON tblValidity.idValidity = pev_tblPrisonMoving.ValidityId) INNER JOIN pev_tblRooms ON pev_tblPrisonMoving.RoomId = pev_tblRooms.idRoom) ON pev_tblOddeleni.idOddeleni = pev_tblRooms.OddeleniId WHERE (((tblValidity.ForEver)=True) AND ((pev_tblOddeleni.OddelniName) Like '" & SqlSafeText(txtPrisonHouseSection.Text) & lcAllChars & "') AND ((tblValidity.MainValidity)=True)) OR (((pev_tblOddeleni.OddelniName) Like '" & SqlSafeText(txtPrisonHouseSection.Text) & lcAllChars & "') AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat(Now) & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat(Now) & "))")
            End If

            If txtPrisonRoom.Text.Length > 0 Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM (tblValidity INNER JOIN (pev_tblPrisonMoving INNER JOIN (prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson) ON pev_tblPrisonMoving.PrisonId = prison_tblPrisons.idPrison) ON tblValidity.idValidity = pev_tblPrisonMoving.ValidityId) INNER JOIN pev_tblRooms ON pev_tblPrisonMoving.RoomId = pev_tblRooms.idRoom WHERE (((pev_tblRooms.RoomName) Like '" & SqlSafeText(txtPrisonRoom.Text) & lcAllChars & "') And ((tblValidity.MainValidity)=True) And (((tblValidity.ForEver)=True) Or (((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat(Now) & ") And ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat(Now) & "))))")

            ' Main type and sub type are independent criteria; the main type is reached through
            ' prison_iPrisonTypes, the sub type is compared directly with
            ' prison_tblPrisons.PrisonType.
            If cboxMainPrisonType.SelectedItem IsNot Nothing Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM prison_iPrisonTypes INNER JOIN (prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson) ON prison_iPrisonTypes.idPrisonType = prison_tblPrisons.PrisonType WHERE (((prison_iPrisonTypes.MainPrisonType)=" & CType(cboxMainPrisonType.SelectedItem, clsMainPrisonType).MainPrisonTypeId & "))")

            If cboxSubPrisonType.SelectedItem IsNot Nothing Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson WHERE (((prison_tblPrisons.PrisonType)=" & CType(cboxSubPrisonType.SelectedItem, clsPrisonType).PrisonTypeId & "))")

            If cboxPrisonStatus.SelectedItem IsNot Nothing Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson WHERE (((prison_tblPrisons.PrisonStatus)=" & CType(cboxPrisonStatus.SelectedItem, clsPrisonStatus).PrisonStatusId & "))")
        End If


        If gboxUser.Visible Then
            ' Matches people through app_tblUsers.AssignedRoleOfUserId against the chosen
            ' clsUserRole's id.
            If cboxUserType.SelectedItem IsNot Nothing Then _
               SearchCriteriaForUse.Add("SELECT tblPerson.idPerson FROM tblPerson INNER JOIN app_tblUsers ON tblPerson.idPerson = app_tblUsers.AssignedRoleOfUserId WHERE (((app_tblUsers.UserTypeId)=" & CType(cboxUserType.SelectedItem, clsUserRole).UserRoleId & "))")
        End If

        If gboxValidity.Visible Then

        End If

        ' With no criteria, each role falls back to all of its people. Visitor sets
        ' nothing here, so sqlForQueryPerson stays "".
        Select Case SearchCriteriaForUse.Count
            Case 0 'vsechny lidi mimo ty zruseny
                Select Case lkLooking4Group.PersonRoleId
                    Case clsPersonRole.ePersonRoles.eprAnyPerson
                        sqlForQueryPerson = "SELECT tblPerson.idPerson FROM tblPerson;"
                    Case clsPersonRole.ePersonRoles.eprEmploee
                        sqlForQueryPerson = "SELECT tblPerson.idPerson FROM emp_tblEmployees INNER JOIN tblPerson ON emp_tblEmployees.PersonId = tblPerson.idPerson WHERE (((emp_tblEmployees.ActiveItem)=True));"
                    Case clsPersonRole.ePersonRoles.eprPrison
                        sqlForQueryPerson = "SELECT tblPerson.idPerson FROM prison_tblPrisons INNER JOIN tblPerson ON prison_tblPrisons.PersonId = tblPerson.idPerson;"
                    Case clsPersonRole.ePersonRoles.eprUser
                        sqlForQueryPerson = "SELECT tblPerson.idPerson FROM tblPerson INNER JOIN app_tblUsers ON tblPerson.idPerson = app_tblUsers.AssignedRoleOfUserId;"
                    Case clsPersonRole.ePersonRoles.eprVisitor
                End Select
            ' A single criterion is used exactly as built, without the idPerson<>0 filter that the
            ' merged form adds.
            Case 1
                sqlForQueryPerson = SearchCriteriaForUse.Item(0).ToString
            Case Else
                ' The first query goes whole into a frame that ends with its own "AND", so a
                ' first query with no "AND" or with an OR still gets every further criterion.
                sqlForQueryPerson = "SELECT tblPerson.idPerson FROM tblPerson WHERE (((tblPerson.idPerson) IN (" & SearchCriteriaForUse.Item(0).ToString & ")) AND ((tblPerson.idPerson)<>0))"
                For i = 1 To SearchCriteriaForUse.Count - 1
                    ' Merges criteria by splicing each further query into the accumulated one at
                    ' its last "AND". Example: surname query plus the sex query becomes
                    ' "...IN (surname query)) AND (tblPerson.idPerson IN (sex query)) AND
                    ' ((tblPerson.idPerson)<>0))".
                    idx = sqlForQueryPerson.LastIndexOf("AND")
                    ' The spliced text ends with "AND", so on the next pass the last "AND" is that
                    ' one and the next criterion goes right after it.
                    If idx > 0 Then sqlForQueryPerson = sqlForQueryPerson.Substring(0, idx) & "AND (tblPerson.idPerson IN (" & SearchCriteriaForUse.Item(i).ToString & ")) AND" & sqlForQueryPerson.Substring(idx + "AND".Length)
                Next
        End Select


        ' Keeps only people that have a surname row (NameType 3) and sorts them by that surname
        ' word; each matching surname row yields one idPerson row.
        sqlForQueryNameOfPersons = "SELECT tblPerson.idPerson FROM tblPerson INNER JOIN (iNames INNER JOIN tblNameOfPersons ON iNames.idNamesWord = tblNameOfPersons.xName) ON tblPerson.idPerson = tblNameOfPersons.PersonIdx WHERE (((tblNameOfPersons.NameType)=3) AND (tblPerson.idPerson IN (" & sqlForQueryPerson & "))) ORDER BY iNames.xNamesWord;"
        ' Stored before the query runs, so LastSQL shows this text even if running it fails.
        lkLastSQL = sqlForQueryNameOfPersons

        ' Places the final query text on the system clipboard on every search.
        Clipboard.SetText(sqlForQueryNameOfPersons)

        rst = VISitorApp.MyDtb.GetRecForRead(sqlForQueryNameOfPersons)
        lkResult = New ArrayList
        ' On an empty result AfterEmptySearch is raised first, and AfterSearch still follows with
        ' an empty list, not Nothing.
        If rst.RecordCount > 0 Then
            For i As Integer = 1 To rst.RecordCount
                lkResult.Add(Convert.ToInt32(rst.Fields("idPerson").Value))
                rst.MoveNext()
            Next
        Else
            RaiseEvent AfterEmptySearch()
        End If
        rst.Close()
        RaiseEvent AfterSearch(lkResult)
    End Sub

    'pokud byla provedeno vyhledani vrati vysledek
    Public ReadOnly Property SearchingResult As ArrayList
        Get
            Return lkResult
        End Get
    End Property

    'funkce Vraci velikost pole vyhledanych osob
    Public ReadOnly Property SearchResultSize As Integer
        Get
            ' Returns 0 until the first search has created lkResult.
            If lkResult Is Nothing Then
                Return 0
            Else
                Return lkResult.Count
            End If
        End Get
    End Property

    Private Sub SearchNow()
        ' The snapshot is taken before the query is built, so every attempt is recorded even when
        ' it finds nothing.
        SaveThisSearch2History()
        'Set Default Position to History Index
        lkHistoryIndex = lkSearchHistory.Count - 1
        ' Example: after three searches the count is 3 and the index 2, so "<< 2" is shown and the
        ' next button is hidden.
        ChangeButtonLoadParamsStatus()
        DoSearch()
    End Sub

    Private Sub btnSearchNow_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchNow.Click
        SearchNow()
    End Sub

    Private Sub ClearAll()
        ' Only direct children of visible GroupBoxes are reset. Types are matched by exact name,
        ' so a subclass of one of these controls is left untouched.
        For Each gb In Me.Controls
            If TypeOf gb Is GroupBox AndAlso gb.visible Then
                For Each ctrl As Control In gb.controls
                    'specialni podminka pro labely - ty se nemaji nuluvat
                    If Not TypeOf ctrl Is Label Then
                        Select Case ctrl.GetType.ToString
                            Case "System.Windows.Forms.TextBox"
                                Dim txtbox As TextBox = ctrl
                                txtbox.Text = ""
                                ' The radio buttons are all unchecked, which DoSearch treats as
                                ' "any sex".
                                txtbox = Nothing
                            Case "System.Windows.Forms.CheckBox"
                                Dim chkbox As CheckBox = ctrl
                                chkbox.Checked = False
                                chkbox = Nothing
                            Case "System.Windows.Forms.ComboBox"
                                Dim cb As ComboBox = ctrl
                                cb.SelectedItem = Nothing
                                cb = Nothing
                            Case "System.Windows.Forms.RadioButton"
                                Dim rb As RadioButton = ctrl
                                rb.Checked = False
                                rb = Nothing
                            Case "System.Windows.Forms.DateTimePicker"
                                Dim dt As DateTimePicker = ctrl
                                If dt.Checked Then
                                    ' A checked picker is reset to the current time and then
                                    ' unchecked, so DoSearch drops the birth date criterion; an
                                    ' unchecked picker keeps its value.
                                    dt.Value = Now
                                    dt.Checked = False
                                End If
                                dt = Nothing
                        End Select
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub btnClearAllControls_Click(sender As System.Object, e As System.EventArgs) Handles btnClearAllControls.Click
        ClearAll()
    End Sub

    ''' <summary>
    ''' Records every non-label child of the visible GroupBoxes, so one snapshot can be replayed by
    ''' LoadParameters in the same layout.
    ''' </summary>
    Private Sub SaveThisSearch2History()
        Dim ctrls As New ArrayList
        Dim o As sSearchConfiguration

        For Each gb In Me.Controls
            If TypeOf gb Is GroupBox AndAlso gb.visible Then
                For Each ctrl As Control In gb.controls
                    'specialni podminka pro labely - ty se neukladaji
                    If Not TypeOf ctrl Is Label Then
                        ' Assigning Nothing resets all three fields of the structure, so a control
                        ' of a type not listed below is stored by name with UseForSearching False.
                        o = Nothing
                        o.ControlNameNazev = ctrl.Name
                        Select Case ctrl.GetType.ToString
                            Case "System.Windows.Forms.TextBox"
                                Dim txtbox As TextBox = ctrl
                                o.UseForSearching = txtbox.Text.Length > 0
                                o.ControlValue = CType(ctrl, TextBox).Text
                                txtbox = Nothing
                            Case "System.Windows.Forms.RadioButton"
                                Dim rb As RadioButton = ctrl
                                ' Check and radio states are always marked for restoring, so an
                                ' unchecked state is put back as well.
                                o.UseForSearching = True
                                o.ControlValue = rb.Checked
                                rb = Nothing
                            Case "System.Windows.Forms.CheckBox"
                                Dim chkbox As CheckBox = ctrl
                                o.UseForSearching = True
                                o.ControlValue = chkbox.Checked
                                chkbox = Nothing
                            Case "System.Windows.Forms.ComboBox"
                                Dim cb As ComboBox = ctrl
                                ' SelectedIndex -1 means no selection, and such a combo is then
                                ' left as ClearAll sets it.
                                o.UseForSearching = cb.SelectedIndex <> -1
                                o.ControlValue = cb.SelectedItem
                                cb = Nothing
                            Case "System.Windows.Forms.DateTimePicker"
                                Dim dt As DateTimePicker = ctrl
                                o.UseForSearching = Not dt.Checked
                                o.ControlValue = dt.Value
                                dt = Nothing
                        End Select

                        ctrls.Add(o)
                    End If
                Next
            End If
        Next
        ' The snapshot list is appended after the loop, so its index equals the history count
        ' before the call.
        lkSearchHistory.Add(ctrls)
    End Sub

    'Vraci naposled pouzyty SQL prikaz odesany na DB pro zjistovani ID osob dle podminky
    Public ReadOnly Property LastSQL As String
        Get
            Return lkLastSQL
        End Get
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property SearchingFor As clsPersonRole.ePersonRoles
        Get
            ' Until a role is set, lkLooking4Group is Nothing and 0 is returned.
            If lkLooking4Group Is Nothing Then Return Nothing
            Return lkLooking4Group.PersonRoleId
        End Get
        Set(value As clsPersonRole.ePersonRoles)
            SetForSearching(value)
        End Set
    End Property

    ''' <summary>
    ''' Escape empties the box it was pressed in and Enter starts a search directly; setting Handled
    ''' stops the key from also reaching the text box.
    ''' </summary>
    Private Sub txtPrijmeni_Keydown(sender As Object, e As KeyEventArgs) Handles txtPrijmeni.KeyDown, txtJmeno.KeyDown, txtVISid.KeyDown, txtPrisonRoom.KeyDown, txtPrisonHouseSection.KeyDown, txtEmployKod.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                If TypeOf sender Is TextBox Then CType(sender, TextBox).Text = ""
                e.Handled = True
            Case Keys.Enter
                SearchNow()
                e.Handled = True
        End Select
    End Sub

#Region "Vlastni validace"

    'Validace zadaneho retezce vuci zakazanym SQL sentencim
    Private Function IsValidate(TestControl As TextBox, ByRef msg As String) As Boolean
        ' Empty text passes at once; text over lkcMaxParamTextLen (20) characters fails before any
        ' word is checked.
        Dim validatingOk As Boolean = True
        Dim searchArray() As String
        With TestControl
            If .Text.Length > 0 Then
                If .Text.Length > lkcMaxParamTextLen Then
                    msg = "Délka textového řetězce v prvku " & .Name & " je delší než je povolená hranice " & lkcMaxParamTextLen & " znaků."
                    validatingOk = False
                Else
                    'rozbit text a zkoumat jednotlive slova
                    searchArray = Split(.Text.ToUpper, " ")
                    'najdi zakazana slova
                    For i = 0 To searchArray.Count - 1
                        ' The word test runs before the character test for the same word. This
                        ' Exit For leaves the word loop directly, because it is not inside the
                        ' character loop.
                        If lkcTabuWords.Contains(searchArray(i)) Then
                            msg = "Prvek " & .Name & " obsahuje zakázané slovo '" & searchArray(i) & "'."
                            validatingOk = False
                            Exit For
                        End If
                        'pokud stale nic nenaslo, najdi zakazane znaky
                        For j = 0 To lkcTabuChars.Count - 1
                            ' Example: "O'Neil" passes the word list and then fails here on the
                            ' apostrophe.
                            If searchArray(i).Contains(lkcTabuChars(j)) Then
                                msg = "Prvek " & .Name & " obsahuje slovo '" & searchArray(i) & "', které obsahuje nepovolený znak '" & lkcTabuChars(j) & "'."
                                validatingOk = False
                                Exit For
                            End If
                        Next
                        ' The Exit For inside the character loop leaves only that loop, so this
                        ' line stops the outer word loop as well.
                        If Not validatingOk Then Exit For
                    Next
                End If
            End If
        End With
        Return validatingOk
    End Function

    'zdvojeni apostrofu pro bezpecne vlozeni textu do SQL retezce
    Private Function SqlSafeText(value As String) As String
        ' Doubling each apostrophe keeps it inside the quoted Like literal. Example: "O'Neil"
        ' becomes "O''Neil". The rank combos' Text reaches SQL only through this, as they are not
        ' validated.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    'validace textboxu pomoci vlastni validacni rutiny
    Private Sub txtEmployKod_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPrijmeni.Validating, txtPrisonHouseSection.Validating, txtVISid.Validating, txtJmeno.Validating, txtPrisonRoom.Validating, txtEmployKod.Validating
        Dim ctrl As Control = CType(sender, TextBox)
        Me.lblInfo.Text = "Validace..."
        lkValidatingErrorMessage = ""

        ' The search button stays disabled while the check runs and ends up enabled only if this
        ' box passes.
        Me.btnSearchNow.Enabled = False

        If Not IsValidate(ctrl, lkValidatingErrorMessage) Then
            lkAllAreValidatedOK = False
            Me.lblInfo.Text = "Chyba validace : " & lkValidatingErrorMessage
            RaiseEvent ValidatingError(ctrl, lkValidatingErrorMessage)
            ' In WinForms, Cancel keeps the focus in the failing box; the message is also shown in
            ' lblInfo and passed to ValidatingError listeners.
            e.Cancel = True
        Else
            lkAllAreValidatedOK = True
            Me.lblInfo.Text = "Vše v pořádku."
        End If
        Me.btnSearchNow.Enabled = lkAllAreValidatedOK
    End Sub

    Public ReadOnly Property ValidatingMsg As String
        Get
            Return lkValidatingErrorMessage
        End Get
    End Property

    Public ReadOnly Property ValidatingOK As Boolean
        Get
            Return lkAllAreValidatedOK
        End Get
    End Property

#End Region


#Region "save param data before search"

    'nastaveni stavu prikazovych tlacitek pro nahazeni parametru
    Private Sub ChangeButtonLoadParamsStatus()
        ' The back button is hidden at the oldest entry, and its caption counts the older
        ' snapshots, which equals the index.
        Select Case lkHistoryIndex
            Case 0
                btnLoadPreviousParam.Visible = False
                btnLoadPreviousParam.Text = "<<"
            Case Else
                btnLoadPreviousParam.Visible = True
                btnLoadPreviousParam.Text = "<< " & lkHistoryIndex
        End Select

        Select Case lkHistoryIndex
            ' The forward button is hidden at the newest entry. Example: count 5 and index 1 show
            ' "<< 1" and "3 >>", the number of newer snapshots.
            Case Is > lkSearchHistory.Count - 2
                btnLoadNextParam.Visible = False
                btnLoadNextParam.Text = ">>"
            Case Else
                btnLoadNextParam.Visible = True
                btnLoadNextParam.Text = (lkSearchHistory.Count - lkHistoryIndex - 1) & " >>"
        End Select
    End Sub

    Private Sub LoadParameters(idx As Integer)
        Dim less As Boolean
        ' An index outside the history is ignored, so pressing back at index 0 asks for -1 and
        ' nothing changes.
        less = idx >= 0 And
        idx < lkSearchHistory.Count
        If less Then
            lkHistoryIndex = idx
        Else
            Exit Sub
        End If

        ChangeButtonLoadParamsStatus()

        Dim params As ArrayList = lkSearchHistory(idx)
        Dim p As sSearchConfiguration

        ' Clearing first means controls whose snapshot entry has UseForSearching False end up
        ' empty, not keeping the current values.
        ClearAll()
        Dim toClear As Control
        'dump settings
        For i = 0 To params.Count - 1
            p = params(i)
            If p.UseForSearching Then
                'pokud se jedna o primy objekt
                toClear = Me.Controls(p.ControlNameNazev)
                If toClear Is Nothing Then
                    'jinak najdi prvek mezi podrizenymi kontrolami
                    For Each gb As Control In Me.Controls
                        If gb.HasChildren Then
                            For Each child As Control In gb.Controls
                                If child.Name = p.ControlNameNazev Then
                                    toClear = child
                                    Exit For
                                End If
                            Next
                        End If
                        If toClear IsNot Nothing Then Exit For
                    Next
                End If
                'vrat data z historie
                Select Case toClear.GetType.ToString
                    Case "System.Windows.Forms.TextBox"
                        DirectCast(toClear, TextBox).Text = p.ControlValue.ToString
                    Case "System.Windows.Forms.CheckBox"
                        DirectCast(toClear, CheckBox).Checked = CBool(p.ControlValue)
                    Case "System.Windows.Forms.RadioButton"
                        DirectCast(toClear, RadioButton).Checked = CBool(p.ControlValue)
                    Case "System.Windows.Forms.ComboBox"
                        DirectCast(toClear, ComboBox).SelectedItem = p.ControlValue
                    Case "System.Windows.Forms.DateTimePicker"
                        DirectCast(toClear, DateTimePicker).Value = CDate(p.ControlValue)
                End Select
            End If
        Next
    End Sub

    Private Sub btnLoadPreviousParam_Click(sender As Object, e As EventArgs) Handles btnLoadPreviousParam.Click
        ' The step back and the step forward both go through LoadParameters, which checks the
        ' range and moves lkHistoryIndex.
        LoadParameters(lkHistoryIndex - 1)
    End Sub

    Private Sub btnLoadNextParam_Click(sender As Object, e As EventArgs) Handles btnLoadNextParam.Click
        LoadParameters(lkHistoryIndex + 1)
    End Sub

#End Region


#Region "construction and destruction"
    ''' <summary>
    ''' InitializeComponent creates the child controls that every other method here refers to by
    ''' name, so it must run first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

End Class

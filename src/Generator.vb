''' <summary>
''' This class carry with creating clsData objects either with or without 
''' the user interaction. Method in this class implement so called Create
''' pattern.
''' </summary>
''' <remarks>This class is intendedto be shared for all kind of VISitor
''' classes.</remarks>
Public Class clsGenerator
#Region "Class fields"
#End Region ' Fields
#Region "Class events"
#End Region ' Events and delegates of the class
#Region "Class base"
#End Region  'Class base
#Region "Class private subs and functions"
#End Region ' Class private subs and functions
#Region "Class functions and subroutines"
    ''' <summary>
    ''' Default method for the creating clsPerson with unset PeopleName,
    ''' with unknown Sex and unset birth date. Method preferes Add and
    ''' SetUp method for the created data.
    ''' </summary>
    ''' <returns>The fresh new created clsPerson.</returns>
    ''' <remarks>Add method prefere boolean answer over the step variable
    ''' and setup method. Then create the object with default setup.
    ''' </remarks>
    Public Function CreateNewPerson() As clsPerson
        Return GetNewPerson()
    End Function
    ''' <summary>
    ''' Creates new basic clsPerson dataset, with parameters mentioned in
    ''' method call. It's mean, nothing optional and everything is
    ''' typical parameter of the constructor of class.
    ''' </summary>
    ''' <param name="xJmeno"></param>
    ''' <param name="xPrijmeni"></param>
    ''' <param name="xDatumNarozeni"></param>
    ''' <param name="xPohlavi"></param>
    ''' <returns></returns>
    ''' <remarks>Classical Create method with direct parameters from
    ''' the class constructor.</remarks>
    Public Function CreateNewPerson(ByVal xJmeno As String, ByVal xPrijmeni As String, Optional ByVal xDatumNarozeni As Date = #12/31/9999#, Optional ByVal xPohlavi As clsSex.eSexTypes = clsSex.eSexTypes.ensUnKnow)
        ' The empty person row is inserted first to obtain an id; the names, sex and birth date
        ' are saved afterwards.
        Dim xPerson As clsPerson = GetNewPerson()
        With xPerson
            .Jmeno.AddBasicName(xJmeno, xPrijmeni)
            .PersonSex = New clsSex(xPohlavi)
            .BirthDate = xDatumNarozeni
            .SavePersonData()
        End With
        Return xPerson
    End Function
    ''' <summary>
    ''' Private function handle the easyfied creating new clsPerson
    ''' entities.
    ''' </summary>
    ''' <returns>The fresh new created empty clsPerson object.</returns>
    ''' <remarks>At first the function create fresh new clsPerson object
    ''' in the database. Then the new uniqe recod is created and its id
    ''' is used for the returned object.</remarks>
    Private Function GetNewPerson() As clsPerson
        Dim xId As Integer
        ' Every call inserts a row, even if the returned person is never filled in.
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblPerson.idPerson FROM tblPerson;")
            .AddNew()
            .Update()
            xId = .Fields("idPerson").Value
            .Close()
        End With
        Return New clsPerson(xId)
    End Function
    Public Function CreatePrison(ByVal fromPerson As clsPerson) As clsPrison
        ' The prison row is written before the role assignment, so it remains even if the role
        ' insert fails below.
        Dim xPrison As clsPrison = GetNewPrison(fromPerson.PersonId)
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblAssignedPersonsRoles.IDrole, tblAssignedPersonsRoles.PersonIdx, tblAssignedPersonsRoles.PersonRole, tblAssignedPersonsRoles.Period FROM tblAssignedPersonsRoles;")
            .AddNew()
            .Fields("PersonIdx").Value = fromPerson.PersonId
            .Fields("PersonRole").Value = New clsPersonRole(clsPersonRole.ePersonRoles.eprPrison).PersonRoleId
            ' The validity is saved by its constructor as main and forever, so IsValidOn ignores
            ' its dates.
            .Fields("Period").Value = New clsValidity(True, True, #12/31/9999#).ValidityId
            On Error Resume Next         ' Only one value of given type can be added, or the same role is given twice.
            .Update()
            .Close()
        End With
        Return xPrison
    End Function
    Private Function GetNewPrison(ByVal PersonId As Integer) As clsPrison
        Dim xId As Integer
        'Add new record into database
        With VISitorApp.MyDtb.GetRecForWrite("SELECT prison_tblPrisons.idPrison, prison_tblPrisons.PersonId FROM prison_tblPrisons;")
            .AddNew()
            .Fields("PersonId").Value = PersonId
            On Error Resume Next
            .Update()
            ' If the insert fails, xId stays 0 and a clsPrison for id 0 is returned.
            If Err.Number = 0 Then
                xId = Convert.ToInt32(.Fields("idPrison").Value)
            End If
            .Close()
        End With
        Return New clsPrison(xId)
    End Function
    ''' <summary>
    ''' Provede celý proces vytvoření nové identity celé osoby s uživatelským
    ''' zadáním.
    ''' </summary>
    ''' <param name="dlgTitle">Titulek dialogu</param>
    ''' <returns>Vrátí novou osobu, pokud je zadána, jinak vrací ničeho
    ''' nebo pokud není osoba zadána, pak jen null.</returns>
    ''' <remarks>Pokud dojde k vytvoření nové identity osoby, pak je
    ''' vrácen dokončený objekt clsPerson. Pokud dojde k zamítnutí nové
    ''' identity osoby, pak je vrácen nic, neboli Nothing.</remarks>
    Public Function CreateNewPersonWithDialog(Optional ByVal dlgTitle As String = "") As clsPerson
        Dim frm As New frmAddNewPerson()
        If dlgTitle.Length > 0 Then frm.Text = dlgTitle
        frm.ShowDialog()
        Dim clsNewPerson As clsPerson
        clsNewPerson = frm.CreatedPerson
        frm.Dispose()
        If Not clsNewPerson Is Nothing Then
            Return clsNewPerson
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Vytvoří nového zaměstnance zadaného typu a reaktivizuje všechny
    ''' ostatní propojené zaměstnanectví s týmž zaměstnancem jako
    ''' neplatné.
    ''' </summary>
    ''' <param name="fromPerson">Osoba, která bude zaměstnancem.</param>
    ''' <param name="EmpCls">Typ zaměstnance.</param>
    ''' <returns>Objekt zaměstnance.</returns>
    ''' <remarks></remarks>
    Public Function CreateNewEmployee(ByVal fromPerson As clsPerson, ByVal EmpCls As clsEmployClass) As clsEmployee
        ' Before the new employment is added, every earlier employment of the person that is valid
        ' now is ended. The newest-first order does not change the result.
        With VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee, emp_tblEmployees.ValidityId FROM emp_tblEmployees WHERE (((emp_tblEmployees.PersonId)=" & fromPerson.PersonId & ")) ORDER BY emp_tblEmployees.Added DESC;")

            Dim xValidity As clsValidity

            If .RecordCount > 0 Then
                For i As Integer = 1 To .RecordCount
                    xValidity = New clsValidity(Convert.ToInt32(.Fields("ValidityId").Value))
                    If xValidity.IsValidNow Then
                        ' StopValidNow sets the end to now and clears the main flag, so IsValidOn
                        ' returns False afterwards.
                        xValidity.StopValidNow()
                    End If
                    .MoveNext()
                Next
            End If

            .Close()

            ' Založíme, nebo udržme občanku za pracovníkem.
            With VISitorApp.MyDtb.GetRecForWrite("SELECT emp_tblEmployees.* FROM emp_tblEmployees;")
                .AddNew()
                .Fields("PersonId").Value = fromPerson.PersonId
                .Fields("JobsClasificationId").Value = EmpCls.EmployClassId
                .Fields("ValidityId").Value = New clsValidity(True, True, #12/31/9999#).ValidityId
                On Error Resume Next
                .Update()
                If Err.Number <> 0 Then
                    .Close()
                    Return Nothing
                End If
                Dim xEmpId As Integer = Convert.ToInt32(.Fields("idEmployee").Value)
                .Close()
                Return New clsEmployee(xEmpId)
            End With

        End With
    End Function
    ''' <summary>
    ''' Creates new application user according to function parameters.
    ''' </summary>
    ''' <param name="fromPerson">Person to asign user role.</param>
    ''' <param name="userType">Type of the user.</param>
    ''' <returns>Object of the created user.</returns>
    ''' <remarks></remarks>
    Public Function CreateNewUser(ByVal fromPerson As clsPerson, ByVal userType As clsUserRole, ByVal userValidity As clsValidity) As clsAppUser
        With VISitorApp.MyDtb.GetRecForWrite("SELECT app_tblUsers.* FROM app_tblUsers;")

            Dim xEmpUser As Integer
            Dim xUser As clsAppUser = Nothing

            ' The user role is assigned before the user row is inserted; if that insert fails, the
            ' role stays assigned and Nothing is returned.
            xEmpUser = fromPerson.AssignPersonRole(clsPersonRole.ePersonRoles.eprUser)

            .AddNew()
            .Fields("ParentPerson").Value = fromPerson.PersonId
            .Fields("UserTypeId").Value = userType.UserRoleId
            .Fields("AssignedRoleOfUserId").Value = xEmpUser
            .Fields("Platnost").Value = userValidity.ValidityId
            On Error Resume Next
            .Update()

            If Err.Number = 0 Then
                ' xEmpUser held the role-assignment id until here and holds the new user id from
                ' now on.
                xEmpUser = Convert.ToInt32(.Fields("idUser").Value)

                xUser = New clsAppUser(xEmpUser)
            End If
            .Close()
            Return xUser
        End With
    End Function
    Public Function CreateVisitDay(ByVal DateOfVisitDay As DateTime) As clsVisitDay
        Return New clsVisitDay(DateOfVisitDay)
    End Function
#End Region ' Class functions and subroutines
End Class

''' <summary>
''' Loads application users, their roles, permitted activities and activity groups from database
''' tables through ADO recordsets. Each object reads its row by id in its constructor and keeps
''' default field values when no row matches. clsAppUser ties a user row to its person, role,
''' validity and, when one can be found, an employee. Its activity list comes from the employee's
''' class for a default role and from the role's permission rows otherwise. CanDoingThis answers
''' permission checks by matching uUserActivity values against those activity ids. Only the
''' auto-login flag, password hash and Windows user name are written back, immediately on change
''' unless auto-saving is paused.
''' </summary>
Public Class clsActivityOfUser
    Private lkUserActivityId As Integer
    Private lkUserActivityName As String
    ''' <summary>
    ''' Built from the row's ActivityGroup column when the row loads, and left Nothing if no row
    ''' matches the id.
    ''' </summary>
    Private lkParentActivityGroup As clsGroupsOfActivity
    Property lkActivityDescription As String
    Private lkActivityIconIndex As Integer
    Private lkIsUserOperation As Boolean

    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        ' Only the current (first) record of the result is read; if nothing matches, every field
        ' keeps its default of 0, Nothing or False and the object is still created.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_iUserActivity.* FROM app_iUserActivity WHERE (((app_iUserActivity.idActivity)=" & id & "));")
        With rs
            If .RecordCount > 0 Then

                lkUserActivityId = id
                ' Appending an empty string turns a Null column into an empty string, so name and
                ' description are never Nothing once a row is found.
                lkUserActivityName = .Fields("Activity").Value & ""
                lkActivityDescription = .Fields("Popis").Value & ""

                ' Convert.ToInt32 throws on a Null IconIdx, so this column must be filled for
                ' every activity row.
                lkActivityIconIndex = Convert.ToInt32(.Fields("IconIdx").Value)
                lkIsUserOperation = .Fields("IsUserOperation").Value
                ' Each activity builds its own group object, so activities of the same group hold
                ' separate clsGroupsOfActivity instances, and each costs one extra query.
                lkParentActivityGroup = New clsGroupsOfActivity(Convert.ToInt32(.Fields("ActivityGroup").Value))

            End If
            ' Closed whether or not a row was found, so no recordset is left open after
            ' construction.
            .Close()
        End With
    End Sub

    ReadOnly Property ActivityId() As Integer
        Get
            Return lkUserActivityId
        End Get

    End Property
    ReadOnly Property IsUserOperation() As Boolean
        Get
            Return lkIsUserOperation
        End Get

    End Property
    ReadOnly Property ActivityName() As String
        Get
            Return lkUserActivityName
        End Get

    End Property
    ReadOnly Property ActivityDescription() As String
        Get
            Return lkActivityDescription
        End Get

    End Property
    ReadOnly Property GroupOfActivity() As clsGroupsOfActivity
        Get
            Return lkParentActivityGroup
        End Get

    End Property
    ReadOnly Property ActivityIconIndex() As Integer
        Get
            Return lkActivityIconIndex
        End Get

    End Property

End Class

''' <summary>
''' Wraps one row of app_tblUsers together with the person, role, validity and optional employee it
''' refers to; SaveData writes back only three of its columns.
''' </summary>
Public Class clsAppUser
    Private lkUserId As Integer
    Private lkPersonOfuser As clsPerson
    Private lkUserRole As clsUserRole
    Private lkPlatnost As clsValidity
    ''' <summary>
    ''' Integer hash of the password; HasNOPassword treats a stored 0 as no password set.
    ''' </summary>
    Private lkPassHASH As Integer
    Private lkWUN As String
    Private lkAutoLogged As Boolean
    ''' <summary>
    ''' When True, the WUN and AutoLoggin setters only change memory, and the caller has to call
    ''' SaveData to store the change.
    ''' </summary>
    Private lkDontAutoSave As Boolean = False
    Private lkEmployeeId As Integer
    Private lkEmployee As clsEmployee
    Private lkEmployClass As clsEmployClass
    ''' <summary>
    ''' Not set by LoadData; it is filled and then reused by the Activities property.
    ''' </summary>
    Private lkActivities As ArrayList


    Public Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub
    Private Sub LoadData(ByVal id As Integer)
        ' Because of the inner join, a user whose AssignedRoleOfUserId matches no
        ' tblAssignedPersonsRoles row returns no record, which leaves UserId at 0 and every object
        ' field Nothing.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_tblUsers.*, tblAssignedPersonsRoles.PersonIdx, tblAssignedPersonsRoles.Period FROM app_tblUsers INNER JOIN tblAssignedPersonsRoles ON app_tblUsers.AssignedRoleOfUserId = tblAssignedPersonsRoles.IDrole WHERE (((app_tblUsers.idUser)=" & id & "));")
        With rs
            If .RecordCount > 0 Then

                lkUserId = id
                lkPersonOfuser = New clsPerson(Convert.ToInt32(.Fields("ParentPerson").Value))
                lkUserRole = New clsUserRole(Convert.ToInt32(.Fields("UserTypeId").Value))
                lkPlatnost = New clsValidity(Convert.ToInt32(.Fields("Platnost").Value))
                lkEmployeeId = .Fields("ParentEmployee").Value
                ' Example: ParentEmployee is 0 and the join through the assigned person finds
                ' employee 42, so employee 42 and its class are loaded; if that lookup also finds
                ' none, it returns 0 and the Else branch runs.
                If lkEmployeeId = 0 Then lkEmployeeId = GetEmployeeIdOfUserId(lkUserId)
                If lkEmployeeId <> 0 Then
                    lkEmployee = New clsEmployee(lkEmployeeId)
                    lkEmployClass = lkEmployee.EmpClass
                Else
                    ' lkEmployClass stays Nothing as well, which makes Activities use the role's
                    ' own list.
                    lkEmployee = Nothing
                End If
                lkAutoLogged = .Fields("AutoLogged").Value
                lkPassHASH = .Fields("PassHash").Value
                lkWUN = .Fields("WinUsrName").Value & ""

            End If
            .Close()
        End With

    End Sub
    Public Sub SaveData()
        ' Reopens the row by the id set in LoadData; if that row no longer exists, nothing is
        ' written and no error is raised.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT app_tblUsers.* FROM app_tblUsers WHERE (((app_tblUsers.idUser)=" & lkUserId & "));")
        With rs
            If .RecordCount > 0 Then

                .Fields("AutoLogged").Value = lkAutoLogged
                .Fields("PassHash").Value = lkPassHASH
                .Fields("WinUsrName").Value = lkWUN
                ' If Update fails, the pending edit is cancelled and every field is reloaded from
                ' the database, so memory matches the stored row again before the exception is
                ' rethrown to the caller.
                Try
                    rs.Update()
                Catch
                    .CancelUpdate()
                    .Close()
                    LoadData(lkUserId)
                    Throw
                End Try
            End If
            .Close()
        End With
    End Sub
    ReadOnly Property UserId() As Integer
        Get
            Return lkUserId
        End Get

    End Property
    ReadOnly Property PersonOfuser() As clsPerson
        Get
            Return lkPersonOfuser


        End Get

    End Property
    ReadOnly Property RoleOfUser() As clsUserRole
        Get
            Return lkUserRole


        End Get

    End Property
    ReadOnly Property IsValid() As Boolean
        Get
            ' Delegates to the validity built from the Platnost column, so a user object needs a
            ' loaded row before this can be read.
            Return lkPlatnost.IsValidNow


        End Get

    End Property
    ReadOnly Property Activities() As ArrayList
        Get
            Static lkLoaded As Boolean
            If Not lkLoaded Then
                ' A default-role user who is no employee has no class and takes the role's own
                ' list, which is empty for a default role.
                If lkUserRole.IsDefaultRole AndAlso Not lkEmployClass Is Nothing Then
                    ' The employee class's list is used only for a default role; any other role
                    ' uses its own permission rows, even when the user is an employee.
                    lkActivities = lkEmployClass.Activities
                Else
                    lkActivities = lkUserRole.Activities
                End If


                lkLoaded = True
            End If
            Return lkActivities

        End Get

    End Property
    ReadOnly Property Employee() As clsEmployee
        Get

            Return lkEmployee


        End Get

    End Property
    ''' <summary>
    ''' Returns 0 through the implicit function result when the join finds no employee; when there
    ''' are several matches, only the first row's id is used.
    ''' </summary>
    Private Function GetEmployeeIdOfUserId(ByVal usrid As Integer) As Integer
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee FROM emp_tblEmployees INNER JOIN (app_tblUsers INNER JOIN tblAssignedPersonsRoles ON app_tblUsers.AssignedRoleOfUserId = tblAssignedPersonsRoles.IDrole) ON emp_tblEmployees.PersonId = tblAssignedPersonsRoles.PersonIdx WHERE (((app_tblUsers.idUser)=" & usrid & "));")
        With rs
            If .RecordCount > 0 Then
                GetEmployeeIdOfUserId = .Fields("idEmployee").Value
            End If
            .Close()
        End With
    End Function
    ReadOnly Property AllUserFotos() As ArrayList
        Get
            ' Pictures tagged for the user role come first; all of the person's pictures are
            ' returned only when none are tagged.
            Dim xdata As ArrayList = lkPersonOfuser.AllFotos.GetAllImagesForRole(New clsPersonRole(clsPersonRole.ePersonRoles.eprUser))
            If xdata.Count = 0 Then
                xdata = lkPersonOfuser.AllFotos.GetAllPersonImages
            End If

            Return xdata
        End Get

    End Property
    ReadOnly Property AboutUser() As String
        Get
            ' Role name, one space, then the person's name in the szjPrijmeniJmeno display style.
            Return lkUserRole.UserRoleName & " " & lkPersonOfuser.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)

        End Get
    End Property


    ReadOnly Property ToString() As String
        Get
            Return AboutUser

        End Get
    End Property
    Public Property WUN As String
        Get
            Return lkWUN
        End Get
        Set(ByVal value As String)
            ' Assigning the current value does nothing and causes no database write; a new value
            ' is stored and, unless saving is paused, written with the other two editable columns.
            If value <> lkWUN Then


                lkWUN = value
                If Not lkDontAutoSave Then Me.SaveData()

            End If
        End Set

    End Property
    Public Property AutoLoggin As Boolean
        Get
            Return lkAutoLogged
        End Get
        Set(ByVal value As Boolean)
            ' Follows the same change test and auto-save rule as WUN.
            If value <> lkAutoLogged Then


                lkAutoLogged = value
                If Not lkDontAutoSave Then Me.SaveData()

            End If

        End Set

    End Property
    Public Function IsValidPassword(ByVal TestPass As String) As Boolean

        ' Compares hashes, not text: the candidate is passed through the same GetHashOfString that
        ' SaveUserPassword used for the stored value.
        Return GetHashOfString(TestPass) = lkPassHASH

    End Function
    Public ReadOnly Property HasPassword() As Boolean
        Get
            Return Not HasNOPassword
        End Get
    End Property
    Public ReadOnly Property HasNOPassword() As Boolean
        Get
            ' A stored hash of exactly 0 counts as no password.
            Return lkPassHASH = 0
        End Get
    End Property
    ''' <summary>
    ''' Storing and checking both go through this one function, so they always hash the same way.
    ''' </summary>
    Private Function GetHashOfString(ByVal xString As String) As Integer
        Return xString.GetHashCode

    End Function
    Public Sub SaveUserPassword(ByVal NewPass As String)

        lkPassHASH = GetHashOfString(NewPass)

        ' Writes to the database every time, whatever PauseAutoSaving is set to.
        SaveData()
    End Sub
    Public Property PauseAutoSaving() As Boolean
        Get
            Return lkDontAutoSave
        End Get
        Set(ByVal value As Boolean)
            ' With this set to True, several setter changes can be made and then stored by a
            ' single SaveData call.
            lkDontAutoSave = value
        End Set
    End Property
    Default Public ReadOnly Property CanDoingThis(ByVal ActivityIndex As uUserActivity) As Boolean
        Get
            Dim Can As Boolean = False
            ' Reading Activities first makes sure lkActivities is filled; the loop then indexes
            ' that field directly and stops at the first match.
            For i As Integer = 0 To Activities.Count - 1
                ' Example: user(uUserActivity.EditPerson) is True only if an activity whose
                ' ActivityId is 3 is in the list.
                If CType(lkActivities(i), clsActivityOfUser).ActivityId = ActivityIndex Then
                    Can = True
                    Exit For
                End If
            Next
            Return Can
        End Get
    End Property
    ReadOnly Property Validity() As clsValidity
        Get
            Return lkPlatnost


        End Get

    End Property

    Friend Property PassHASH() As Integer
        Get
            Return lkPassHASH
        End Get
        Set(ByVal value As Integer)
            ' Setting the hash here does not save; the caller must call SaveData afterwards.
            lkPassHASH = value
        End Set
    End Property
    Public Function CloneUser(ByVal usertype As clsUserRole) As clsAppUser
        With VISitorApp.MyGenerator
            ' The new user belongs to the same person, takes the given role and gets a freshly
            ' built validity; the Windows user name is not copied.
            Dim newuser As clsAppUser = .CreateNewUser(lkPersonOfuser, usertype, New clsValidity(True, True, #12/31/9999#))
            With newuser
                ' This setter saves by itself if the value differs; the SaveData call below is
                ' still needed because setting PassHASH never saves.
                .AutoLoggin = lkAutoLogged
                .PassHASH = lkPassHASH
                .SaveData()
            End With
            Return newuser

        End With
    End Function
    Public Sub ShowDialogForChangeUserPassword(ByVal owner As System.Windows.Forms.IWin32Window)
        Dim newwu As New frmUserPassword
        ' Uses the form's own ShowDialog overload, which takes this user and the owner window.
        newwu.ShowDialog(Me, owner)
    End Sub
    Public Sub ShowDialogForUserData(ByVal owner As System.Windows.Forms.IWin32Window)
        Dim newwu As New frmUserData
        newwu.ShowDialog(Me, owner)
    End Sub

    ''' <summary>
    ''' CanDoingThis compares these values directly with ActivityId, that is, with idActivity in
    ''' app_iUserActivity.
    ''' </summary>
    Public Enum uUserActivity
        Unspecific = 1
        AddNewPerson = 2
        EditPerson = 3
        Removeperson = 4
        AddNewEmployee = 5
        EditEmployee = 6
        RemoveEmployee = 7
        CreateNewUser = 8
        EditUser = 9
        RemoveUser = 10
        CreateNewPrison = 11
        EditPrisonData = 12
        MovePrison = 13
        RemovePrison = 14
        CreateNewVisit = 15
        CancelVisit = 16
        CreateNewVisitDay = 17
        SetVisitDayBlocked = 18
        RemoveVisitDay = 19
        EditIndexes = 20
        ReadPrisonData = 21
        CanWatchVisitDays = 22
        CanWatchVisits = 23
        CanWatchPrisonData = 24
        CanWatchPerson = 25
        CanWatchUsers = 26
        ExplorePrisonHouse = 27
        EditPrisonHouseItems = 28
    End Enum

End Class

''' <summary>
''' Holds one row of app_iActivityGroups; the group's member activities are queried separately, only
''' when AllSubActivities is first read.
''' </summary>
Public Class clsGroupsOfActivity
    Private lkActGroupId As Integer
    Private lkActGroupName As String

    Private lkActGroupDesc As String
    Private lkActGroupIconIdx As Integer
    Private lkSubActivities As ArrayList


    Public Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub
    Private Sub LoadData(ByVal id As Integer)
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_iActivityGroups.* FROM app_iActivityGroups WHERE (((app_iActivityGroups.idActivityGroup)=" & id & "));")
        With rs
            If .RecordCount > 0 Then

                lkActGroupId = id
                lkActGroupName = .Fields("ActivityGroup").Value & ""
                lkActGroupDesc = .Fields("Popis").Value & ""
                lkActGroupIconIdx = Convert.ToInt32(.Fields("IconIdx").Value)


            End If
            .Close()
        End With
    End Sub
    ReadOnly Property ActivityGroupId() As Integer
        Get
            Return lkActGroupId

        End Get

    End Property
    ReadOnly Property ActivityGroupsName() As String
        Get
            Return lkActGroupName

        End Get

    End Property
    ReadOnly Property ActivityGroupsDescription() As String
        Get
            Return lkActGroupDesc

        End Get

    End Property
    ReadOnly Property ActivityGroupIconIndex() As Integer
        Get
            Return lkActGroupIconIdx

        End Get

    End Property
    ReadOnly Property AllSubActivities() As ArrayList
        Get
            Static lksubloaded As Boolean
            If Not lksubloaded Then
                ' Every id found builds a full clsActivityOfUser, which loads its own group
                ' object, so this pass runs one query per member activity and one per group object
                ' it builds.
                Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_iUserActivity.idActivity FROM app_iUserActivity WHERE (((app_iUserActivity.ActivityGroup)=" & lkActGroupId & "));")
                lkSubActivities = New ArrayList
                With rs
                    If .RecordCount > 0 Then


                        ' RecordCount sets the number of passes, and MoveNext advances exactly one
                        ' row per pass.
                        For i As Integer = 1 To .RecordCount
                            lkSubActivities.Add(New clsActivityOfUser(Convert.ToInt32(.Fields("idActivity").Value)))
                            .MoveNext()
                        Next
                    End If
                    .Close()
                    lksubloaded = True
                End With
            End If


            Return lkSubActivities
        End Get


    End Property
End Class
''' <summary>
''' Holds one row of app_iUserRoles; its permitted activities and their distinct groups are loaded
''' together, the first time either list is read.
''' </summary>
Public Class clsUserRole
    Private lkUserRoleId As Integer
    Private lkUserRoleName As String
    Private lkDefaultRole As Boolean
    Private lkRoleDescription As String
    Private lkUnSpecific As Boolean
    Private lkActivities As ArrayList
    Private lkGActivities As ArrayList

    Public Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub
    Private Sub LoadData(ByVal id As Integer)
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_iUserRoles.* FROM app_iUserRoles WHERE (((app_iUserRoles.idURole)=" & id & "));")
        With rs
            If .RecordCount > 0 Then

                lkUserRoleId = id
                lkUserRoleName = .Fields("RoleName").Value & ""
                lkDefaultRole = .Fields("IsDefault").Value
                lkRoleDescription = .Fields("Popis").Value & ""

                lkUnSpecific = .Fields("IsUnSpecific").Value

            End If
            .Close()
        End With
    End Sub

    ReadOnly Property UserRoleName As String
        Get
            Return lkUserRoleName
        End Get
    End Property
    ReadOnly Property UserRoleId() As Integer
        Get
            Return lkUserRoleId
        End Get

    End Property
    ReadOnly Property UserRoleDescription As String
        Get
            Return lkRoleDescription
        End Get
    End Property
    ReadOnly Property IsDefaultRole As Boolean
        Get
            Return lkDefaultRole
        End Get
    End Property
    ReadOnly Property GroupsOfActivities() As ArrayList
        Get
            ' Both list properties share LoadActivities, so reading either one fills both lists.
            If lkGActivities Is Nothing Then LoadActivities()
            Return lkGActivities
        End Get

    End Property
    Private Sub LoadActivities()

        Static lkLoaded As Boolean

        If Not lkLoaded Then
            Dim useractivity As clsActivityOfUser
            Dim usaccti As New ArrayList
            lkActivities = New ArrayList
            lkGActivities = New ArrayList
            ' A default role ends up with two empty lists; clsAppUser.Activities takes such a
            ' user's activities from the employee class instead.
            If lkDefaultRole Then
                'activity jsou odvozeny od rolí zamìstnance
            Else
                ' Only permission rows whose CanDo is True are counted.
                Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_tblRolesPermissions.Activity FROM app_tblRolesPermissions WHERE (((app_tblRolesPermissions.Role)=" & lkUserRoleId & ") AND ((app_tblRolesPermissions.CanDo)=True));")
                With rs
                    If .RecordCount > 0 Then

                        For i As Integer = 1 To .RecordCount
                            useractivity = New clsActivityOfUser(Convert.ToInt32(.Fields("Activity").Value))
                            lkActivities.Add(useractivity)
                            ' usaccti keeps each group id once, in the order first seen; for
                            ' example, activities in groups 2, 5 and 2 give the ids 2 and 5.
                            If Not usaccti.Contains(useractivity.GroupOfActivity.ActivityGroupId) Then usaccti.Add(useractivity.GroupOfActivity.ActivityGroupId)
                            .MoveNext()
                        Next

                    Else
                        lkActivities = New ArrayList

                    End If
                    .Close()
                    lkLoaded = True
                End With
                ' Builds one group object per distinct id; with no permitted activities, both
                ' lists stay empty but not Nothing, so the getters do not load them again.
                If usaccti.Count > 0 Then
                    lkGActivities = New ArrayList
                    For i As Integer = 1 To usaccti.Count
                        lkGActivities.Add(New clsGroupsOfActivity(Convert.ToInt32(usaccti(i - 1))))
                    Next
                End If

            End If
        End If
    End Sub
    ReadOnly Property IsUnSpecific() As Boolean
        Get
            Return lkUnSpecific
        End Get

    End Property
    ReadOnly Property Activities() As ArrayList
        Get
            If lkActivities Is Nothing Then LoadActivities()
            Return lkActivities
        End Get

    End Property

End Class

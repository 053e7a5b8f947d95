' Wraps one row of emp_tblEmployees. The constructor reads the row by id and builds the linked job
' classification, validity and person objects, and keeps the card code and three flags in fields.
' Each of the four editable properties writes all four values back through SaveData straight away,
' unless StopAutoSaving is True. A caller can therefore set StopAutoSaving, change several values,
' and then call SaveData once, which also turns StopAutoSaving off again. The classification,
' validity and person links are only read here and are never written back.
Imports VISitor.mdlApp

''' <summary>
''' Reprezentuje odpovidajiciho zamestnance, 
''' Kazda osoba muze byt zamestnance, ktery definuje prislusnost k
''' prislusne OE nebo odboru. Kazda osoba vystupuje  i jako navstevnik
''' pokud se k dane osobe vaze nejaky zamestnanec, pak tento lze ziskat z objeku clsPerson
''' </summary>
Public Class clsEmployee
    ''' <summary>
    ''' Stays at its default 0 when LoadData finds no row, and SaveData uses it to find the row it
    ''' writes.
    ''' </summary>
    Private lkEmployId As Integer
    Private lkEmployClass As clsEmployClass
    Private lkActivities As ArrayList 'AssignToActivities
    Private lkValidity As clsValidity
    Private lkPerson As clsPerson
    Private lkVirtual As Boolean
    Private lkActiveItem As Boolean
    Private lkCanBeVisitMaster As Boolean
    Private lkPrukaz As String
    ''' <summary>
    ''' When True, the setters only change their field; SaveData sets it back to False after
    ''' writing.
    ''' </summary>
    Private lkStopAutoSaving As Boolean


    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        ' When no row matches, every field keeps its default, so lkEmployClass, lkValidity and
        ' lkPerson stay Nothing.
        With VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.* " &
                        "FROM emp_tblEmployees " &
                        "WHERE (((emp_tblEmployees.idEmployee)=" & id & "));")
            If .RecordCount > 0 Then
                lkEmployId = id
                ' Each linked object is built from its foreign key, so loading an employee also
                ' loads its classification, its validity and its person, and the person loads its
                ' own titles and photos.
                lkEmployClass = New clsEmployClass(Convert.ToInt32(.Fields("JobsClasificationId").Value))
                lkValidity = New clsValidity(Convert.ToInt32(.Fields("ValidityId").Value))
                lkPerson = New clsPerson(Convert.ToInt32(.Fields("PersonId").Value))
                lkVirtual = .Fields("Virtual").Value
                lkActiveItem = .Fields("ActiveItem").Value
                ' Appending an empty string turns a NULL card code into an empty string.
                lkPrukaz = .Fields("EmpCode").Value & ""
                lkCanBeVisitMaster = .Fields("CanBeVisitHeadMaster").Value
            End If
            .Close()
        End With
    End Sub

    Public Sub SaveData()
        ' Copies back only the four editable columns; if the row is not found nothing is written,
        ' but StopAutoSaving is still reset below.
        With VISitorApp.MyDtb.GetRecForWrite("SELECT emp_tblEmployees.* " &
                                  "FROM emp_tblEmployees " &
                                  "WHERE (((emp_tblEmployees.idEmployee)=" & lkEmployId & "));")
            If .RecordCount > 0 Then
                .Fields("Virtual").Value = lkVirtual
                .Fields("ActiveItem").Value = lkActiveItem
                .Fields("EmpCode").Value = lkPrukaz
                .Fields("CanBeVisitHeadMaster").Value = lkCanBeVisitMaster
                .Update()
            End If
            .Close()
        End With
        ' Resetting here means a batch started with StopAutoSaving = True ends with this explicit
        ' call, and later setter calls save on their own again.
        lkStopAutoSaving = False
    End Sub

    ''' <summary>
    ''' Comes from the job classification, not from a list held by this employee.
    ''' </summary>
    ReadOnly Property Activities() As ArrayList
        Get
            Return lkEmployClass.Activities
        End Get
    End Property

    ReadOnly Property EmployId() As Integer
        Get
            Return lkEmployId
        End Get
    End Property

    ReadOnly Property EmpClass() As clsEmployClass
        Get
            Return lkEmployClass
        End Get
    End Property
    ''' <summary>
    ''' Vlastni fyzicka osoba
    ''' </summary>
    ReadOnly Property Person() As clsPerson
        Get
            Return lkPerson
        End Get
    End Property

    ReadOnly Property Validity() As clsValidity
        Get
            Return lkValidity
        End Get
    End Property

    Property CanBeVisitMaster() As Boolean
        Get
            Return lkCanBeVisitMaster
        End Get
        Set(ByVal Value As Boolean)
            lkCanBeVisitMaster = Value
            ' The field changes first, and SaveData then writes all four editable values, not only
            ' this one; the other setters follow the same pattern.
            If lkStopAutoSaving Then Return
            SaveData()
        End Set
    End Property

    Property CisloPrukazu() As String
        Get
            Return lkPrukaz
        End Get
        Set(ByVal Value As String)
            lkPrukaz = Value
            If lkStopAutoSaving Then Return
            SaveData()
        End Set
    End Property

    Property IsVirtual() As Boolean
        Get
            Return lkVirtual
        End Get
        Set(ByVal Value As Boolean)
            lkVirtual = Value
            If lkStopAutoSaving Then Return
            SaveData()

        End Set
    End Property

    Property ActiveItem() As Boolean
        Get
            Return lkActiveItem
        End Get
        Set(ByVal Value As Boolean)
            lkActiveItem = Value
            If lkStopAutoSaving Then Return
            SaveData()

        End Set
    End Property

    '--------------------------------------------------------------------------------------------
    ' Doplnena Fototeka
    '-----------------------------------------------------------------
    ReadOnly Property AllEmployFotos() As ArrayList
        Get
            ' Keeps only the person's photos whose photo type belongs to the employee role.
            Return lkPerson.AllFotos.GetAllImagesForRole(New clsPersonRole(clsPersonRole.ePersonRoles.eprEmploee))
        End Get
    End Property


    '--------------------------------------------------------------------------------------------
    ' Doplnek cast pro reseni tmp FullName OS
    '--------------------------------------------------------------------------------------------
    ReadOnly Property EmployeeFullName() As String  '  prozatimni reseni formajtu zavisleho vstupu !
        Get

            ' A placeholder is returned when no person was loaded, for example when the employee
            ' id matched no row.
            If lkPerson Is Nothing Then
                Return "?"
            End If

            EmployeeFullName = lkPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)

            If lkPerson.PersonHasAnyTitul Then
                ' Titles are applied in list order, each one prepended or appended to the growing
                ' string. With front titles A and then B, the result starts "B A ", so the later
                ' front title ends up outermost.
                For n As Integer = 1 To lkPerson.PersonTitulsCount
                    With lkPerson.Titul(n - 1)
                        If .Titul.TitulIsAtFront Then
                            EmployeeFullName = .Titul.TitulName & " " & EmployeeFullName
                        Else
                            EmployeeFullName = EmployeeFullName & " " & .Titul.TitulName
                        End If
                    End With
                Next
            End If

            With Me.lkEmployClass
                ' The classification parts are added last, so they come first. For classification
                ' X, rank R and short form S on an armed classification, the result is "X R S. "
                ' followed by the titled name.
                If .IsArmed Then EmployeeFullName = .SFce.SluzHodnostName & " " & .Armed.ArmedShort & ". " & EmployeeFullName
                EmployeeFullName = .EmployClassName & " " & EmployeeFullName
            End With
        End Get
    End Property

    ''' <summary>
    ''' Only this setter turns automatic saving off; SaveData and this setter are the only ways to
    ''' turn it back on.
    ''' </summary>
    Property StopAutoSaving() As Boolean

        Get
            Return lkStopAutoSaving
        End Get
        Set(ByVal Value As Boolean)
            lkStopAutoSaving = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------------
End Class

''' <summary>
''' Loads one row of iPersonRoles by id and exposes its id, name and description as read-only
''' values. Both constructors go through LoadData. The ePersonRoles overload passes the enum's
''' integer, so the enum values must equal idPersonType keys.
''' </summary>
Public Class clsPersonRole
    Dim lkPersonRoleId As Integer
    Dim lkPersonRoleName As String
    Dim lkPersonRoleDescription As String

    Sub New(ByVal id As Integer)
        LoadData(id)

    End Sub

    Sub New(ByVal PersonRole As ePersonRoles)
        LoadData(Convert.ToInt32(PersonRole))

    End Sub

    Private Sub LoadData(ByVal id As Integer)
        Dim Rs As ADODB.Recordset
        Rs = VISitorApp.MyDtb.GetRecForRead("SELECT iPersonRoles.idPersonType, iPersonRoles.PersonType, iPersonRoles.Popis FROM iPersonRoles WHERE (((iPersonRoles.idPersonType)=" & id & "));")

        With Rs
            ' When no row matches, the id stays 0 and the name and description stay Nothing.
            If .RecordCount > 0 Then
                lkPersonRoleId = id
                ' Appending "" turns a database Null into an empty string.
                lkPersonRoleName = .Fields("PersonType").Value & ""
                lkPersonRoleDescription = .Fields("Popis").Value & ""
            End If
            .Close()
        End With
        Rs = Nothing


    End Sub

    Public ReadOnly Property PersonRoleName As String
        Get
            Return Me.lkPersonRoleName
        End Get

    End Property

    Public ReadOnly Property PersonRoleId As Integer
        Get
            Return Me.lkPersonRoleId
        End Get

    End Property

    Public ReadOnly Property PersonRoleDescription As String
        Get
            Return Me.lkPersonRoleDescription
        End Get

    End Property


    Public Enum ePersonRoles
        eprAnyPerson = 1
        eprPrison = 2
        eprEmploee = 3
        eprRelative = 4
        eprVisitor = 5
        eprUser = 6
    End Enum

End Class

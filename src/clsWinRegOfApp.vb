' Keeps the list of known database file names in the current user's registry, under Software, then
' the company name, the assembly name and DataSource. Each name is a string value called dtb
' followed by its index. The value main holds the index of the default name as a DWORD. Every
' operation opens the key afresh, creates missing subkeys on the way, and closes the key again;
' setting the default raises DefaultDatabaseChanged with the name at that index.
Imports Microsoft.Win32
Public Class clsWinRegOfApp
    Public Event DefaultDatabaseChanged(ByVal newDefDtb As String)
    ''' <summary>
    ''' Opening the key path once at construction creates any missing subkeys.
    ''' </summary>
    Private Sub TestMyWinReg()
        GetMyDataSourceRegKey().Close()
    End Sub
    Private lkwrCompanyName As String = My.Application.Info.CompanyName
    Private lkwrAppName As String = My.Application.Info.AssemblyName
    Private lkwrDataSources As String = "DataSource"
    Private lkwkDtbName As String = "dtb"
    Private lkwkSelectedDtb As String = "main"
    Private Function GetDtbsCount() As Integer
        Dim rk As Microsoft.Win32.RegistryKey = GetMyDataRegKey()
        Dim result As Integer = 0
        For Each xx As String In rk.GetValueNames
            ' Counts value names starting with dtb, so main is excluded; it counts entries rather
            ' than reading the highest index, so dtb0 and dtb2 give 2.
            If xx.Substring(0, lkwkDtbName.Length) = lkwkDtbName Then result += 1
        Next
        rk.Close()
        Return result
    End Function

    Private Function GetWRKSoftware(Optional ByVal OpenWithPermission As RegistryKeyPermissionCheck = RegistryKeyPermissionCheck.ReadWriteSubTree) As RegistryKey
        Return Registry.CurrentUser.OpenSubKey("Software", OpenWithPermission)
    End Function
    Private Function GetMyAppRegKey(Optional ByVal OpenWithPermission As RegistryKeyPermissionCheck = RegistryKeyPermissionCheck.ReadWriteSubTree) As RegistryKey
        Return GetRegKey(GetWRKSoftware(OpenWithPermission), lkwrCompanyName & "/" & lkwrAppName, OpenWithPermission)
    End Function
    Private Function GetMyDataRegKey(Optional ByVal OpenWithPermission As RegistryKeyPermissionCheck = RegistryKeyPermissionCheck.ReadWriteSubTree) As RegistryKey
        Return GetRegKey(GetWRKSoftware(OpenWithPermission), lkwrCompanyName & "/" & lkwrAppName & "/" & lkwrDataSources, OpenWithPermission)
    End Function
    Private Function GetMyDataSourceRegKey(Optional ByVal OpenWithPermission As RegistryKeyPermissionCheck = RegistryKeyPermissionCheck.ReadWriteSubTree) As RegistryKey
        Return GetRegKey(GetWRKSoftware(OpenWithPermission), lkwrCompanyName & "/" & lkwrAppName & "/" & lkwrDataSources, OpenWithPermission)
    End Function
    Private Function GetSubRK(ByVal ParentRK As RegistryKey, ByVal SubRKname As String, Optional ByVal OpenWithPermission As RegistryKeyPermissionCheck = RegistryKeyPermissionCheck.ReadWriteSubTree) As RegistryKey
        Dim result As RegistryKey = ParentRK.OpenSubKey(SubRKname, OpenWithPermission)
        If result Is Nothing Then
            ' A key that does not open is created, closed and then opened again with the requested
            ' permission.
            ParentRK.CreateSubKey(SubRKname, RegistryKeyPermissionCheck.ReadWriteSubTree).Close()
            result = GetSubRK(ParentRK, SubRKname, OpenWithPermission)
        End If
        Return result
    End Function
    Private Function GetRegKey(ByVal BaseRK As RegistryKey, ByVal pth As String, Optional ByVal OpenWithPermission As RegistryKeyPermissionCheck = RegistryKeyPermissionCheck.ReadWriteSubTree, Optional ByVal PathSep As String = "/") As RegistryKey
        ' The path is split on the separator here, so each part is one key name. Every parent,
        ' including the Software key passed in, is closed once its child is open, which leaves
        ' only the returned key for the caller to close.
        Dim st As String() = (pth.Split(PathSep))
        Dim result As Microsoft.Win32.RegistryKey = BaseRK
        For n As Integer = 0 To UBound(st)
            Dim nextRK As RegistryKey = GetSubRK(result, st(n), OpenWithPermission)
            result.Close()
            result = nextRK
        Next
        Return result
    End Function

    Private Function GetDatabaseName(ByVal index As Integer) As String
        Dim rk As Microsoft.Win32.RegistryKey = GetMyDataRegKey()
        Dim result As String = ""
        For Each xx As String In rk.GetValueNames
            ' Matches the exact name, so index 1 reads dtb1; a missing index returns an empty
            ' string.
            If xx = (lkwkDtbName & index) Then result = rk.GetValue(xx)
        Next
        rk.Close()
        Return result
    End Function
    Private Sub SetDatabaseName(ByVal dtbname As String, ByVal index As Integer)
        Dim rk As Microsoft.Win32.RegistryKey = GetMyDataRegKey()
        rk.SetValue(lkwkDtbName & index, dtbname, RegistryValueKind.String)
        rk.Close()
    End Sub
    Private Function GetDefaultDtbIndex() As Integer
        Dim rk As Microsoft.Win32.RegistryKey = GetMyDataRegKey()
        ' A missing main value comes back as Nothing and converts to 0, so the first entry is the
        ' default until one is set.
        Dim result As Integer = rk.GetValue(lkwkSelectedDtb)
        rk.Close()
        Return result
    End Function
    Public Sub SetDefaultDtbIndex(ByVal index As Integer)
        Dim rk As Microsoft.Win32.RegistryKey = GetMyDataRegKey()
        rk.SetValue(lkwkSelectedDtb, index, RegistryValueKind.DWord)
        rk.Close()
        ' The event carries the name stored at that index, which is empty when no such entry
        ' exists.
        RaiseEvent DefaultDatabaseChanged(GetDatabaseName(index))
    End Sub

    ReadOnly Property DatabasesCount() As Integer
        Get
            Return GetDtbsCount()
        End Get
    End Property

    ReadOnly Property DefaultDatabase() As String
        Get
            Return GetDatabaseName(GetDefaultDtbIndex)
        End Get
    End Property

    ReadOnly Property DatabaseName(ByVal index As Integer) As String
        Get
            Return GetDatabaseName(index)
        End Get
    End Property

    Public Function SaveDatabaseName(ByVal dtbname As String, Optional ByVal index As Integer = -1)
        Dim myindex As Integer
        ' With -1, the new index starts at the current count, so with dtb0 and dtb1 present the name
        ' is stored as dtb2. Indexes already in use are skipped.
        If index = -1 Then myindex = GetDtbsCount() Else myindex = index
        ' An explicit index is written as given and overwrites any name already stored there.
        Do While index = -1 AndAlso GetDatabaseName(myindex) <> ""
            myindex += 1
        Loop
        SetDatabaseName(dtbname, myindex)
        Return myindex
    End Function
    Public Sub SaveDatabaseNameAndSetAsDefault(ByVal dtbname As String, Optional ByVal index As Integer = -1)
        SetDefaultDtbIndex(SaveDatabaseName(dtbname, index))
    End Sub
    Public Sub New()
        TestMyWinReg()
    End Sub
    ReadOnly Property IndexOfDefaultDatabase As Integer
        Get
            Return GetDefaultDtbIndex()
        End Get
    End Property
    Public Sub RemoveDatabaseName(ByVal index As Integer)
        Dim rk As Microsoft.Win32.RegistryKey = GetMyDataRegKey()
        ' Deleting a missing value throws. Nothing adjusts main here, so removing the default
        ' entry makes DefaultDatabase return an empty string.
        rk.DeleteValue(lkwkDtbName & index)
        rk.Close()
    End Sub

End Class

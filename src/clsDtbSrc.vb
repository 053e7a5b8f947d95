''' <summary>
''' This class carries with DTB source of the VISitor program.
''' The source can be either a direct file dtb, or dtb located
''' at some remotely accessable server, etc.
''' </summary>
''' <remarks></remarks>
Public Class clsDtbSrc
#Region "Class fields"
    ' Class can support other sources of db data, than access database file.
    ' Including such a remote server. Then revise following private fields.
    ' Currently used name of the VISitor database file.
    Private lkCurrentDatabaseFile As String
    ' There is used the default list of the app's directories for finding
    ' the default Dtb file. So locally run with test Dtb app do not destroy
    ' runing working version.
    Private Const cDtbFileName As String = "visitordtb.mdb"
    Private Const cPth2Fnd As String = "VISitorDtb"

    Private WithEvents lkMyWinREg As clsWinRegOfApp

#End Region
#Region "Class events"
    Public Event NameOfDTBHasChanged(ByVal newName As String)
#End Region ' DtbSrc events
#Region "Class private methods"
    ''' <summary>
    ''' Starting in the application folder, probes each folder's direct subfolders for one named
    ''' exactly cPth2Fnd (case-sensitive), then moves one level up and repeats until such a folder
    ''' is found.
    ''' </summary>
    Private Function GetDefaultDtbName() As String
        ' This method CHECK the Access database file.
        ' It tries to find it in the most likely place then in less likely.
        ' firstable we have to remember the start position of our search.
        ' Then simply probe the directory, then go one level up...
        ' Stop searching when access file is found.
        Dim baseDir As String = My.Application.Info.DirectoryPath
        Dim foundDir As String = ""
        Dim html() As String
        Do
            html = System.IO.Directory.GetDirectories(baseDir)
            If html IsNot Nothing Then
                For i As Integer = 0 To UBound(html)
                    If (FileIO.FileSystem.GetName(html(i)).Equals(cPth2Fnd)) Then
                        foundDir = FileIO.FileSystem.CombinePath(baseDir, html(i))
                        Exit For
                    End If
                Next
            End If
            If foundDir.Length = 0 Then baseDir = FileIO.FileSystem.GetParentPath(baseDir)
        Loop While foundDir.Length = 0 AndAlso Not String.IsNullOrEmpty(baseDir)
        ' Only the folder is searched for; the database file name is appended without checking
        ' that the file exists.
        If foundDir.Length > 0 Then
            foundDir = FileIO.FileSystem.CombinePath(foundDir, cDtbFileName)
        End If
        Return foundDir
    End Function
#End Region  ' DtbSrc private sub and functions
#Region "Class publis methods"

    ' Default class constructor.
    Public Sub New()
        lkMyWinREg = New clsWinRegOfApp()
        Dim DfltDtbMustBeSet As Boolean = False

        ' A new default is searched for when no database is registered, the stored default is
        ' empty, or its file no longer exists.
        If lkMyWinREg.DatabasesCount = 0 Then
            DfltDtbMustBeSet = True
        Else
            Dim xFileName As String = lkMyWinREg.DefaultDatabase
            If (xFileName.Length = 0) Or (Not FileIO.FileSystem.FileExists(xFileName)) Then
                DfltDtbMustBeSet = True
            End If
        End If
        If DfltDtbMustBeSet Then
            Dim xFileName As String = GetDefaultDtbName()
            ' This branch does not call SetLocalValueOfDtb, so DefaultDatabaseName is set here
            ' only if the registry object raises DefaultDatabaseChanged.
            lkMyWinREg.SaveDatabaseNameAndSetAsDefault(xFileName, -1)
        Else
            ' NameOfDTBHasChanged raised from the constructor reaches no outside handler, because
            ' none can be attached before New returns.
            SetLocalValueOfDtb(lkMyWinREg.DefaultDatabase)
        End If
    End Sub
    ''' <summary>
    ''' Returns name of the presently used default database.
    ''' </summary>
    Public ReadOnly Property DefaultDatabaseName() As String
        Get
            Return lkCurrentDatabaseFile
        End Get
    End Property
    ''' <summary>
    ''' Called when name of the default dtb name is changed outside
    ''' this class. Then informs all object listening to the event,
    ''' that current name of the dtb has been changed.
    ''' </summary>
    Private Sub lkMyWinREg_DefaultDatabaseChanged(ByVal newDefDtb As String) Handles lkMyWinREg.DefaultDatabaseChanged
        ' Reads the registry's current default rather than the event argument.
        SetLocalValueOfDtb(lkMyWinREg.DefaultDatabase)
    End Sub
    Private Sub SetLocalValueOfDtb(ByVal currDtbFle As String)
        lkCurrentDatabaseFile = currDtbFle
        RaiseEvent NameOfDTBHasChanged(lkCurrentDatabaseFile)
    End Sub
    ''' <summary>
    ''' Method returns reference to the registry reader and actualizer
    ''' of the database sources path.
    ''' </summary>
    Public ReadOnly Property WinReg() As clsWinRegOfApp
        Get
            Return lkMyWinREg
        End Get
    End Property
#End Region ' DtbSrc publis sub and functions
End Class

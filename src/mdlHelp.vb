' Opens the program's compiled HTML Help file, found beside the executable, through the native
' HtmlHelp call. ShowHelpForForm looks up a form's help context number in tblAppForms. It falls
' back to ShowGeneralHelp when the form is Nothing, has no row, or its number is null or 0. Both
' paths parent the help window on the main form, or on the first open form when there is none.
Imports System.Runtime.InteropServices
Imports System.IO


Module mdlHelp
    Private Const cHelpFileName As String = "visitorhelp.chm"

    Private Const HH_DISPLAY_TOPIC = &H0
    Private Const HH_HELP_CONTEXT = &HF

    Private Declare Function HtmlHelp Lib "Hhctrl.ocx" Alias "HtmlHelpA" _
    (
 ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    ''' <summary>
    ''' Returns False without calling HtmlHelp when the file is absent. Topic 0 opens the default
    ''' topic, any other value is sent as a context number, and a nonzero result counts as success.
    ''' </summary>
    Private Function LaunchHTMLHelp(ByVal HelpFile As String, Optional ByVal WindowHandle As Integer = 0, Optional ByVal Topic As Integer = 0) As Boolean
        Dim retval As Long
        LaunchHTMLHelp = False
        If File.Exists(HelpFile) Then
            If Topic = 0 Then
                retval = HtmlHelp(WindowHandle, HelpFile, HH_DISPLAY_TOPIC, 0)
            Else
                retval = HtmlHelp(WindowHandle, HelpFile, HH_HELP_CONTEXT, Topic)
            End If
            LaunchHTMLHelp = (retval <> 0)
        End If
    End Function

    Private Function GetAppHandle() As Integer
        If VISitorApp.GetMainForm IsNot Nothing Then
            Return VISitorApp.GetMainForm.Handle
        Else
            Return My.Application.OpenForms(0).Handle
        End If

    End Function

    Private Function getHelpFile() As String
        Return FileIO.FileSystem.CombinePath(My.Application.Info.DirectoryPath, cHelpFileName)
    End Function


    Public Sub ShowHelpForForm(frm As Form)
        Dim good As Integer = 0
        If frm IsNot Nothing Then good = getTopicOfForm(frm)
        If frm Is Nothing OrElse good = 0 Then
            Call ShowGeneralHelp()
            Exit Sub
        End If
        LaunchHTMLHelp(getHelpFile, GetAppHandle, good)
    End Sub

    Private Function getTopicOfForm(frm As Form) As Integer
        ' Quotes in the form name are doubled, so frm'X becomes frm''X and stays inside the SQL
        ' string literal.
        Dim rcs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT tblAppForms.xHelpMsg FROM tblAppForms WHERE (((tblAppForms.FormName) Like '" & frm.Name.Replace("'", "''") & "'));")

        ' Only the first returned row is read, and a 0 from any branch makes ShowHelpForForm open
        ' general help.
        If rcs.RecordCount > 0 Then

            'is there null value?
            If IsDBNull(rcs.Fields("xHelpMsg").Value) Then Return 0

            Return Convert.ToInt32(rcs.Fields("xHelpMsg").Value)

        Else
            'Chyba - pro toto okno nenajídena v db výsada. Tato aplikace bude pokračovat bez ní

            'Return General help
            Return 0

        End If

    End Function

    Public Sub ShowGeneralHelp()
        LaunchHTMLHelp(getHelpFile, GetAppHandle, 0)
    End Sub


End Module

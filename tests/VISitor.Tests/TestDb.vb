''' <summary>
''' Makes a fresh database file from the shipped SQL, registers it as the default source of the
''' application and opens the application on it, as frmMDI does at start.
''' </summary>
Public Module TestDb
    Public Function OpenFreshApp() As clsApp
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "VISitorTests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim file As String = IO.Path.Combine(dir, "visitordtb.mdb")
        Dim sql As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "visitordtb.sql")
        Dim psi As New ProcessStartInfo("sh", "-c ""sqlite3 '" & file & "' < '" & sql & "'""")
        psi.UseShellExecute = False
        Using p As Process = Process.Start(psi)
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
        Call New clsWinRegOfApp().SaveDatabaseNameAndSetAsDefault(file)
        VISitorApp = New clsApp
        Return VISitorApp
    End Function

    ''' <summary>
    ''' Runs sql with sqlite3 on the database file the application has open.
    ''' </summary>
    Public Sub RunSql(ByVal sql As String)
        Dim psi As New ProcessStartInfo("sqlite3", """" & VISitorApp.MyDtb.DatabaseName & """ """ & sql & """")
        psi.UseShellExecute = False
        Using p As Process = Process.Start(psi)
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub
End Module

''' <summary>
''' Runs an action that shows a form of type T modally, and hands that form to onShown once it
''' is shown.
''' </summary>
Public Module ShownForms
    Public Sub WhenShown(Of T As Form)(ByVal onShown As Action(Of T), ByVal action As Action)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim shown As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If shown Is Nothing Then Exit Sub
                                   timer.Stop()
                                   onShown(shown)
                               End Sub
        timer.Start()
        action()
        timer.Stop()
    End Sub

    ''' <summary>
    ''' Runs an action that shows a form of type T modally, closes that form once it is shown and
    ''' returns it.
    ''' </summary>
    Public Function CloseWhenShown(Of T As Form)(ByVal action As Action) As T
        Dim shown As T = Nothing
        WhenShown(Of T)(Sub(f)
                            shown = f
                            f.Close()
                        End Sub, action)
        Return shown
    End Function

    ''' <summary>
    ''' Clicks, on each message box shown while the action runs, the button that answerFor names
    ''' for the count of boxes answered so far (none for Nothing), and returns that count.
    ''' </summary>
    Private Function Clicking(ByVal answerFor As Func(Of Integer, String), ByVal action As Action) As Integer
        Dim n As Integer = 0
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType().Name = "MessageBoxForm" AndAlso answerFor(n) IsNot Nothing Then
                                           For Each b As Button In f.Controls.OfType(Of Button)()
                                               If b.Text = answerFor(n) Then
                                                   n += 1
                                                   b.PerformClick()
                                                   Exit Sub
                                               End If
                                           Next
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return n
    End Function

    ''' <summary>
    ''' Clicks, in turn, the buttons named in answers on the message boxes shown while the action runs.
    ''' </summary>
    Public Sub Answering(ByVal answers As String(), ByVal action As Action)
        Assert.Equal(answers.Length, Clicking(Function(n) If(n < answers.Length, answers(n), Nothing), action))
    End Sub

    ''' <summary>
    ''' Clicks the button named answer on each message box shown while the action runs, and
    ''' returns how many there were.
    ''' </summary>
    Public Function AnsweringEach(ByVal answer As String, ByVal action As Action) As Integer
        Return Clicking(Function(n) answer, action)
    End Function

    ''' <summary>
    ''' Types, in turn, the texts in answers into the input boxes titled title shown while the
    ''' action runs, and accepts each.
    ''' </summary>
    Public Sub Typing(ByVal title As String, ByVal answers As String(), ByVal action As Action)
        Dim n As Integer = 0
        Dim answered As Form = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim ask As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = title AndAlso f IsNot answered)
                                   If ask Is Nothing OrElse n = answers.Length Then Exit Sub
                                   answered = ask
                                   ask.Controls.OfType(Of TextBox)().First().Text = answers(n)
                                   n += 1
                                   ask.AcceptButton.PerformClick()
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Assert.Equal(answers.Length, n)
    End Sub
End Module

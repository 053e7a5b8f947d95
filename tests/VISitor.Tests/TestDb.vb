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
End Module

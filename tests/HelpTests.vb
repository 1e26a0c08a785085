''' <summary>
''' ﾍﾙﾌﾟ > ﾍﾙﾌﾟ: AssistantDB.chm from the program's folder in the help viewer.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub Help_opens_the_programs_chm_in_the_viewer()
        ' Points MONO_HELP_VIEWER at the help-viewer script under stubs, four folders up from the
        ' test output, so the help command launches it.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/help-viewer")))
        Dim chm As String = IO.Path.Combine(Application.StartupPath, "AssistantDB.chm")
        ' The program looks for the chm in Application.StartupPath, so BesideTestHost copies it
        ' there.
        Using main As New frmMain, files As New BesideTestHost("AssistantDB.chm")
            main.MenuItem37.PerformClick()
            Dim viewer As Diagnostics.Process = Nothing
            ' Polls up to 100 times at 100 ms, about ten seconds, for an xchm process whose /proc
            ' command line holds the chm path.
            For i = 1 To 100
                viewer = Diagnostics.Process.GetProcesses().FirstOrDefault(
                    Function(p) p.ProcessName.EndsWith("xchm") AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(chm))
                If viewer IsNot Nothing Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotNull(viewer)
            viewer.Kill()
        End Using
    End Sub

End Class

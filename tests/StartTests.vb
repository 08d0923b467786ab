''' <summary>
''' Tests what happens when the form loads. After two components are deleted, load copies plugin
''' folders into AddinsManager, enables only the controls whose components exist and shows the root
''' with a trailing backslash. Load instead refuses, with one box and no backup, when a same-named
''' process runs or the registry value is missing.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LoadBacksUpPluginsAndEnablesWhatIsPresent()
        Using install As New Install()
            Directory.Delete(Path.Combine(install.Root, "XLDoctor"), True)
            Directory.Delete(Path.Combine(install.Root, "Addins/VideoAddin"), True)
            Dim form = install.Show()
            Assert.Equal({"AudioAddin", "Community", "FlowMonitorAddin", "IPLocationAddin", "ImageInfoAddin", "MediaMonitorAddin", "RightButtonMenuAddin"},
                         Directory.GetDirectories(Path.Combine(install.Root, "AddinsManager")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))
            Assert.False(form.Controls("Doctor").Enabled)
            Assert.False(form.Controls("Video").Enabled)
            For Each name In {"KanKan", "Plugin", "Audio", "Community", "FlowMonitor", "ImageInfo", "IPLocation", "RightButtonMenu", "MediaMonitor"}
                Assert.True(form.Controls(name).Enabled, name)
            Next
            Assert.Equal("ThunderPath:" & install.Root & "\", form.Controls("PathLabel").Text)
            Assert.Empty(install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub LoadRefusesWithoutInstallOrWhileThunderRuns()
        Dim sleep = Path.Combine(Path.GetTempPath(), "Thunder")
        ' A copy of sleep under that name makes a matching process appear in the process list.
        File.Copy("/bin/sleep", sleep, True)
        Using thunder = Process.Start(sleep, "60"), install As New Install()
            Try
                install.Show()
                Assert.Equal({"发现迅雷进程"}, install.Captions)
                Assert.False(install.Exists("AddinsManager"))
            Finally
                thunder.Kill()
                thunder.WaitForExit()
            End Try
        End Using
        ' With registered False the Path value is never written, and the earlier Dispose already
        ' deleted it.
        Using install As New Install(registered:=False)
            install.Show()
            Assert.Equal({"未能发现迅雷"}, install.Captions)
            Assert.False(install.Exists("AddinsManager"))
        End Using
    End Sub
End Class

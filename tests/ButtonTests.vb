''' <summary>
''' Tests that each button on the main form removes its component's files from a temporary install,
''' disables itself and opens exactly one message box. AssertRemoves runs the shared sequence: it
''' creates an Install, shows the form and clicks the button. It then checks that each listed path
''' is gone, that the same-named control is disabled, and that Captions holds only the expected
''' caption. Other tests cover Save, Clear and Reset, and a click that throws because its folder is
''' missing. Every test works inside a Using block, so its install folder and registry value are
''' removed afterwards.
''' </summary>
Public Class ButtonTests

    ''' <summary>Clicks a component's button; its files go, the button is disabled and its box shown.</summary>
    Private Shared Sub AssertRemoves(button As String, caption As String, ParamArray gone As String())
        Using install As New Install()
            install.Show()
            install.Click(button)
            For Each name In gone
                Assert.False(install.Exists(name), name)
            Next
            Assert.False(install.Form.Controls(button).Enabled)
            ' Captions collects the title of every extra form that Install's timer closes, so a
            ' one-element array means exactly one box appeared.
            Assert.Equal({caption}, install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub DoctorRemovesTheDoctor()
        AssertRemoves("Doctor", "迅雷医生", "Addins/DoctorAddin", "XLDoctor", "Addins/addins_cache.xml")
    End Sub

    <Fact>
    Public Sub KanKanRemovesThePlayer()
        AssertRemoves("KanKan", "迅雷看看", "Addins/minixmp", "Addins/Kankan", "Addins/KankanAddin", "minixmp", "Program/XmpIcon", "Program/kankan.ico", "Program/Xmp.exe", "Program/xmp.ini",
                      "Program/XmpAddins.dll", "Program/XmpPlayer.dll", "Program/XmpPlaylistMgr.dll", "Program/XmpSubtitle.dll", "Program/XmpUtility.dll", "Addins/addins_cache.xml")
    End Sub

    <Fact>
    Public Sub PluginRemovesThePlatformAndFailsWhenItIsGone()
        AssertRemoves("Plugin", "迅雷应用", "Xar/PluginPlatform")
        Using install As New Install()
            install.Show()
            ' The folder is deleted after Show, so load still finds it and enables Plugin, and
            ' only the click meets the missing directory.
            Directory.Delete(Path.Combine(install.Root, "Xar/PluginPlatform"), True)
            Assert.Throws(Of DirectoryNotFoundException)(Sub() install.Click("Plugin"))
            ' A failed click must leave the button enabled and open no box.
            Assert.True(install.Form.Controls("Plugin").Enabled)
            Assert.Empty(install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub SaveKeepsOnlyEnabledCheckedPlugins()
        Using install As New Install()
            ' Deleted before Show, so load disables FlowMonitor and Save must not count it.
            Directory.Delete(Path.Combine(install.Root, "Addins/FlowMonitorAddin"), True)
            install.Show()
            ' Created after load, this folder belongs to no enabled, checked plugin, so Save is
            ' expected to remove it.
            Directory.CreateDirectory(Path.Combine(install.Root, "Addins/ExtraAddin"))
            CType(install.Form.Controls("Audio"), CheckBox).Checked = True
            install.Click("Save")
            ' Ordinal ordering keeps the comparison independent of culture and of the file
            ' system's enumeration order.
            Assert.Equal({"AudioAddin", "Community", "HideTaskInfoAddin"},
                         Directory.GetFileSystemEntries(Path.Combine(install.Root, "Addins")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))
            Assert.True(install.Exists("Addins/AudioAddin/addin.xml"))
            Assert.Contains("<Hide>1</Hide>", File.ReadAllText(Path.Combine(install.Root, "Profiles/HideTaskInfoAddin/Data.xml")))
            Assert.Equal({"插件管理"}, install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub ClearRemovesDataAndTemp()
        ' This folder lies outside Root, so the test creates it itself to prove that Clear reaches
        ' the system temp path.
        Dim temp = Path.Combine(Path.GetTempPath(), "Thunder Network")
        Directory.CreateDirectory(temp)
        Using install As New Install()
            install.Show()
            install.Click("Clear")
            Assert.False(install.Exists("Data"))
            Assert.False(Directory.Exists(temp))
            Assert.Equal({"缓存清理"}, install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub ResetRemovesProfiles()
        Using install As New Install()
            install.Show()
            install.Click("Reset")
            Assert.False(install.Exists("Profiles"))
            Assert.Equal({"重置迅雷"}, install.Captions)
        End Using
    End Sub
End Class

Public Class ButtonTests

    <Fact>
    Public Sub DoctorRemovesTheDoctor()
        Using install As New Install()
            install.Show()
            install.Click("Doctor")
            Assert.False(install.Exists("Addins/DoctorAddin") OrElse install.Exists("XLDoctor") OrElse install.Exists("Addins/addins_cache.xml"))
            Assert.False(install.Form.Controls("Doctor").Enabled)
            Assert.Equal({"迅雷医生"}, install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub KanKanRemovesThePlayer()
        Using install As New Install()
            install.Show()
            install.Click("KanKan")
            For Each gone In {"Addins/minixmp", "Addins/Kankan", "Addins/KankanAddin", "minixmp", "Program/XmpIcon", "Program/kankan.ico", "Program/Xmp.exe", "Program/xmp.ini",
                              "Program/XmpAddins.dll", "Program/XmpPlayer.dll", "Program/XmpPlaylistMgr.dll", "Program/XmpSubtitle.dll", "Program/XmpUtility.dll", "Addins/addins_cache.xml"}
                Assert.False(install.Exists(gone), gone)
            Next
            Assert.False(install.Form.Controls("KanKan").Enabled)
            Assert.Equal({"迅雷看看"}, install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub PluginRemovesThePlatformAndFailsWhenItIsGone()
        Using install As New Install()
            install.Show()
            install.Click("Plugin")
            Assert.False(install.Exists("Xar/PluginPlatform"))
            Assert.False(install.Form.Controls("Plugin").Enabled)
            Assert.Equal({"迅雷应用"}, install.Captions)
        End Using
        Using install As New Install()
            install.Show()
            Directory.Delete(Path.Combine(install.Root, "Xar/PluginPlatform"), True)
            Assert.Throws(Of DirectoryNotFoundException)(Sub() install.Click("Plugin"))
            Assert.True(install.Form.Controls("Plugin").Enabled)
            Assert.Empty(install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub SaveKeepsOnlyEnabledCheckedPlugins()
        Using install As New Install()
            Directory.Delete(Path.Combine(install.Root, "Addins/FlowMonitorAddin"), True)
            install.Show()
            Directory.CreateDirectory(Path.Combine(install.Root, "Addins/ExtraAddin"))
            CType(install.Form.Controls("Audio"), CheckBox).Checked = True
            install.Click("Save")
            Assert.Equal({"AudioAddin", "Community", "HideTaskInfoAddin"},
                         Directory.GetFileSystemEntries(Path.Combine(install.Root, "Addins")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))
            Assert.True(install.Exists("Addins/AudioAddin/addin.xml"))
            Assert.Contains("<Hide>1</Hide>", File.ReadAllText(Path.Combine(install.Root, "Profiles/HideTaskInfoAddin/Data.xml")))
            Assert.Equal({"插件管理"}, install.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub ClearRemovesDataAndTemp()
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

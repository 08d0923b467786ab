''' <summary>
''' Checks everything the OK button changes in one run. It strips two nametable entries, zeroes
''' fixed byte ranges in the executable and deletes a set of files. It also writes the HideTaskInfo
''' profile and copies and registers LinkHelper.dll through the regsvr32 stub, which logs its
''' arguments. A second install, left unchecked, must only unregister and must not get the dll.
''' </summary>
Public Class OneClickTests

    Const LoadingCommunity As String = "<nametable  class='Thunder.LoadingCommunity'  id='Thunder.LoadingCommunity'  path='layout\LoadingCommunity.xml'  type='control' />"
    Const BTTaskInfo As String = "<nametable  class='Thunder.BTTaskInfo'  id='Thunder.BTTaskInfo'  path='layout\TaskMgrWnd\TaskRelateArea\BTTaskInfo.xml'  type='control' />"

    ''' <summary>Waits for the regsvr32 calls; OK_Click does not wait for the one that registers.</summary>
    Private Shared Function Calls(install As Install, count As Integer) As String()
        Dim log = Path.Combine(install.Root, "regsvr32.log")
        ' Polls up to 50 times at 100 ms, about five seconds. It then reads the log anyway, so a
        ' short or missing log fails the test instead of hanging.
        For i = 1 To 50
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllLines(log)
    End Function

    <Fact>
    Public Sub OneClickChangesTheInstallAndRegistersLinkHelper()
        Using install As New Install()
            Dim nametable = Path.Combine(install.Root, "Xar/Thunder/nametable.cfg")
            Dim exe = Path.Combine(install.Root, "Program/Thunder.exe")
            ' Read before Show, so the comparison is against the untouched file.
            Dim before = File.ReadAllBytes(exe)
            CType(install.Show().Controls("LinkHelper"), CheckBox).Checked = True
            install.Click("OK")

            Dim text = File.ReadAllText(nametable)
            Assert.DoesNotContain(LoadingCommunity, text)
            Assert.DoesNotContain(BTTaskInfo, text)
            Assert.Contains("<nametable  class='Thunder.MainWnd'", text)
            Assert.Contains("<nametable  class='Thunder.TaskList'", text)
            Dim after = File.ReadAllBytes(exe)
            Assert.Equal(before.Length, after.Length)
            For i = 0 To before.Length - 1
                ' For example, 798420 must become 0, 798545 keeps its old byte because it is odd,
                ' and 798655 lies outside both ranges and is kept.
                Dim cleared = (i >= 798416 AndAlso i <= 798424) OrElse (i >= 798544 AndAlso i <= 798654 AndAlso i Mod 2 = 0)
                Assert.True(after(i) = If(cleared, 0, before(i)), "byte " & i)
            Next
            For Each gone In {"Program/XLFlashGameSetup.exe", "Program/ThunderLiveUD.exe", "Program/MiniXmpInstall.exe", "Addins/addins_cache.xml", "Data/MediaInfoAddin", "XLUU", "language", "ThunderInstaller"}
                Assert.False(install.Exists(gone), gone)
            Next
            Assert.True(install.Exists("Addins/HideTaskInfoAddin/placeholder.txt"))
            Assert.Contains("<Hide>1</Hide>", File.ReadAllText(Path.Combine(install.Root, "Profiles/HideTaskInfoAddin/Data.xml")))
            Assert.Equal(File.ReadAllBytes(Path.Combine(Install.Repo, "src/Resources/LinkHelper.dll")), File.ReadAllBytes(Path.Combine(install.Root, "BHO/LinkHelper.dll")))
            ' Built with backslashes because the logged regsvr32 arguments use them, unlike the
            ' paths from Path.Combine.
            Dim dll = install.Root & "\BHO\LinkHelper.dll"
            ' The unregister call must come before the register call.
            Assert.Equal({"/s /u " & dll, "/s " & dll}, Calls(install, 2))
            Assert.Equal({"迅雷一键"}, install.Captions)
        End Using
        ' The checkbox is left unchecked here, so OK only unregisters.
        Using install As New Install()
            install.Show()
            install.Click("OK")
            Assert.False(install.Exists("BHO/LinkHelper.dll"))
            Assert.Equal({"/s /u " & install.Root & "\BHO\LinkHelper.dll"}, Calls(install, 1))
        End Using
    End Sub
End Class

' A single Windows Forms window that finds the target program's install root and then changes that
' installation on disk. Load resolves the root and three shared directories into form fields,
' keeps a one-time backup of eight add-ins, and enables each button and checkbox only when its
' files exist. Every click handler uses those fields, so they all depend on Load having finished
' without exiting. Save rebuilds the add-in directory from the backup according to the checkboxes.
' The other handlers delete component folders, caches or profiles, or patch configuration and the
' executable.
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class MainForm

    ''' <summary>
    ''' Read from the registry when the form is constructed, before Load runs. It is Nothing when
    ''' the key or value is absent, and Load later overwrites it with the install root, which ends
    ''' in a backslash.
    ''' </summary>
    Dim ThunderPath As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Thunder Network\Thunder", "Path", Nothing)
    ''' <summary>
    ''' AddinsPath, DataPath and ProfilesPath are set only in Load, either under the install root or
    ''' under shared system-drive folders, and every handler builds its paths on them.
    ''' </summary>
    Dim AddinsPath As String
    Dim DataPath As String
    Dim ProfilesPath As String

    ''' <summary>
    ''' Draws three section headings, each with a one-pixel underline eight pixels below it that
    ''' fades from light blue to transparent. It also draws a separator at y 285, whose two
    ''' 150-pixel halves fade in toward the centre and out again, and a light-grey footer band
    ''' starting at y 320.
    ''' </summary>
    Private Sub MainForm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawString("迅雷一键", MyBase.Font, Brushes.DarkBlue, 5.0!, 50.0!)
        Using B As New LinearGradientBrush(New Point(0, 0), New Point(357, 0), Color.LightSkyBlue, Color.Transparent) : e.Graphics.FillRectangle(B, New Rectangle(56, 58, 300, 1)) : End Using
        e.Graphics.DrawString("组件清理", MyBase.Font, Brushes.DarkBlue, 5.0!, 125.0!)
        Using B As New LinearGradientBrush(New Point(0, 0), New Point(357, 0), Color.LightSkyBlue, Color.Transparent) : e.Graphics.FillRectangle(B, New Rectangle(56, 133, 300, 1)) : End Using
        e.Graphics.DrawString("插件管理", MyBase.Font, Brushes.DarkBlue, 5.0!, 180.0!)
        Using B As New LinearGradientBrush(New Point(0, 0), New Point(357, 0), Color.LightSkyBlue, Color.Transparent) : e.Graphics.FillRectangle(B, New Rectangle(56, 188, 300, 1)) : End Using
        Using B As New LinearGradientBrush(New Point(0, 0), New Point(300, 0), Color.Transparent, Color.DodgerBlue) : e.Graphics.FillRectangle(B, New Rectangle(0, 285, 150, 1)) : End Using '左边变色
        Using B As New LinearGradientBrush(New Point(0, 0), New Point(300, 0), Color.DodgerBlue, Color.Transparent) : e.Graphics.FillRectangle(B, New Rectangle(150, 285, 150, 1)) : End Using '右边变色
        Using B As New SolidBrush(Color.FromArgb(240, 240, 240)) : e.Graphics.FillRectangle(B, New Rectangle(0, 320, 357, 27)) : End Using
        e.Graphics.DrawLine(Pens.LightGray, New Point(0, 320), New Point(350, 320)) '画底下的横线
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The whole setup runs only when no process of that name is running, so no file touched
        ' here or in the handlers is held open by the target program.
        If Process.GetProcessesByName("Thunder").Length = 0 Then
            ' With no registry entry, the tool's own folder is accepted as the install root only
            ' if it contains Program\Thunder.exe. Otherwise the app exits, and Return stops the
            ' rest of Load from running against a null path.
            If ThunderPath = vbNullString Then
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Program\Thunder.exe") Then
                    ThunderPath = Application.StartupPath & "\"
                Else
                    MessageBox.Show("请放入迅雷根目录中运行!", "未能发现迅雷")
                    Application.Exit()
                    Return
                End If
            Else
                ' The registry value is treated as a file two levels below the root. For example,
                ' C:\App\Program\Thunder.exe gives C:\App, and then C:\App\.
                ThunderPath = My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.GetParentPath(ThunderPath)) & "\"
            End If
            ' When the install is on the system drive and the OS major version is 6, the shared
            ' folders under the drive root are used instead of folders beside the install.
            ' SystemDirectory.Substring(0, 3) yields a root such as C:\. The drive-letter
            ' comparison is case-sensitive.
            If ThunderPath.Substring(0, 1) = Mid(System.Environment.SystemDirectory, 1, 1) And Environment.OSVersion.Version.Major = 6 Then
                AddinsPath = System.Environment.SystemDirectory.Substring(0, 3) & "Users\All Users\Thunder Network\Thunder\Addins\"
                DataPath = System.Environment.SystemDirectory.Substring(0, 3) & "Users\All Users\Thunder Network\Thunder\Data\"
                ProfilesPath = System.Environment.SystemDirectory.Substring(0, 3) & "Users\Public\Documents\Thunder Network\Thunder\Profiles\"
            Else
                AddinsPath = ThunderPath & "Addins\"
                DataPath = ThunderPath & "Data\"
                ProfilesPath = ThunderPath & "Profiles\"
            End If
            ' The empty Then branch means the backup in AddinsManager is made only once, on the
            ' first run. Later runs keep whatever was copied then, even if the live add-ins
            ' change.
            If My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager") Then
            Else
                ' Once enabled here, Resume Next stays in force for the rest of Load. Each copy of
                ' an add-in that is absent fails silently and simply leaves no backup folder.
                On Error Resume Next
                My.Computer.FileSystem.CreateDirectory(ThunderPath & "AddinsManager")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "AudioAddin", ThunderPath & "AddinsManager\AudioAddin")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "Community", ThunderPath & "AddinsManager\Community")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "FlowMonitorAddin", ThunderPath & "AddinsManager\FlowMonitorAddin")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "ImageInfoAddin", ThunderPath & "AddinsManager\ImageInfoAddin")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "IPLocationAddin", ThunderPath & "AddinsManager\IPLocationAddin")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "RightButtonMenuAddin", ThunderPath & "AddinsManager\RightButtonMenuAddin")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "MediaMonitorAddin", ThunderPath & "AddinsManager\MediaMonitorAddin")
                My.Computer.FileSystem.CopyDirectory(AddinsPath & "VideoAddin", ThunderPath & "AddinsManager\VideoAddin")
            End If
            ' Each control's Enabled state records whether its files exist now. Save_Click relies
            ' on this for the add-in checkboxes, copying only from backups that exist.
            Doctor.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "XLDoctor")
            KanKan.Enabled = My.Computer.FileSystem.FileExists(ThunderPath & "Program\kankan.ico")
            Plugin.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "Xar\PluginPlatform")
            Audio.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\AudioAddin")
            Community.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\Community")
            FlowMonitor.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\FlowMonitorAddin")
            ImageInfo.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\ImageInfoAddin")
            IPLocation.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\IPLocationAddin")
            RightButtonMenu.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\RightButtonMenuAddin")
            MediaMonitor.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\MediaMonitorAddin")
            Video.Enabled = My.Computer.FileSystem.DirectoryExists(ThunderPath & "AddinsManager\VideoAddin")
            ' Reads the product version from the executable's file version resource. It is shown
            ' next to the resolved root so the user can see which installation was picked.
            VersionLabel.Text = "ThunderVersion:" & FileVersionInfo.GetVersionInfo(ThunderPath & "Program\Thunder.exe").ProductVersion
            PathLabel.Text = "ThunderPath:" & ThunderPath
        Else
            MessageBox.Show("请先关闭迅雷后再运行!", "发现迅雷进程")
            Application.Exit()
        End If
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Resume Next lets every later step run even when an earlier file or folder is missing, so
        ' a partial run still reaches the final message.
        On Error Resume Next
        '修改文件============================================
        My.Computer.FileSystem.DeleteFile(AddinsPath & "addins_cache.xml")
        ' Installs the bundled add-in that ships beside this tool. Its profile entry, written
        ' further down, sets Hide to 1.
        My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\HideTaskInfoAddin", AddinsPath & "HideTaskInfoAddin")
        ' The replacement UI package is optional: the copy happens only when the zip sits beside
        ' this tool, and it overwrites the existing default.zip.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\ThunderUI.zip") Then My.Computer.FileSystem.CopyFile(Application.StartupPath & "\ThunderUI.zip", ThunderPath & "Xar\Thunder\res\default.zip", True)
        ' Removes two exact nametable entries by replacing them with an empty string. The match
        ' includes the double spaces, so an entry written any other way is left in place, and the
        ' file is rewritten either way.
        Dim NameTable As String = My.Computer.FileSystem.ReadAllText(ThunderPath & "Xar\Thunder\nametable.cfg").Replace("<nametable  class='Thunder.LoadingCommunity'  id='Thunder.LoadingCommunity'  path='layout\LoadingCommunity.xml'  type='control' />", Nothing).Replace("<nametable  class='Thunder.BTTaskInfo'  id='Thunder.BTTaskInfo'  path='layout\TaskMgrWnd\TaskRelateArea\BTTaskInfo.xml'  type='control' />", Nothing)
        My.Computer.FileSystem.WriteAllText(ThunderPath & "Xar\Thunder\nametable.cfg", NameTable, False)
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "Data\MediaInfoAddin", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        ' Loads the whole executable into memory and zeroes fixed byte offsets, whatever the file
        ' holds at those positions. The first loop clears 9 consecutive bytes, 798416 through
        ' 798424 inclusive. The second clears 56 bytes at every even offset from 798544 to 798654.
        ' The file is then overwritten whole.
        Dim ExeBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(ThunderPath & "Program\Thunder.exe")
        For i As Integer = 798416 To 798424
            ExeBytes(i) = 0
        Next
        For i As Integer = 798544 To 798654 Step 2
            ExeBytes(i) = 0
        Next
        My.Computer.FileSystem.WriteAllBytes(ThunderPath & "Program\Thunder.exe", ExeBytes, False)
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\XLFlashGameSetup.exe")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\ThunderLiveUD.exe")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\MiniXmpInstall.exe")
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "XLUU", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "language", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "ThunderInstaller", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.CreateDirectory(ProfilesPath & "HideTaskInfoAddin")
        ' Encoding.UTF8 writes a byte-order mark before the XML declaration. CreateDirectory above
        ' makes sure the folder exists first.
        My.Computer.FileSystem.WriteAllText(ProfilesPath & "HideTaskInfoAddin\Data.xml", "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<Hide>1</Hide>", False, System.Text.Encoding.UTF8)
        ' The DLL is unregistered, and regsvr32 waited for, before it is overwritten or deleted.
        Process.Start("regsvr32", "/s /u """ & ThunderPath & "BHO\LinkHelper.dll""").WaitForExit()
        ' When checked, the embedded resource replaces the DLL and is registered again, without
        ' waiting for regsvr32. When unchecked, the DLL is only deleted, after the unregistration
        ' above.
        If LinkHelper.Checked Then
            My.Computer.FileSystem.WriteAllBytes(ThunderPath & "BHO\LinkHelper.dll", My.Resources.LinkHelper, False)
            Process.Start("regsvr32", "/s """ & ThunderPath & "BHO\LinkHelper.dll""")
        Else
            My.Computer.FileSystem.DeleteFile(ThunderPath & "BHO\LinkHelper.dll")
        End If
        MessageBox.Show("已成功完成!", "迅雷一键")
    End Sub

    Private Sub Doctor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Doctor.Click
        On Error Resume Next
        ' Removes the add-in, its program folder and the add-in cache. The button is then disabled
        ' to match the state Load would detect on its next run.
        My.Computer.FileSystem.DeleteDirectory(AddinsPath & "DoctorAddin", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "XLDoctor", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteFile(AddinsPath & "addins_cache.xml")
        Doctor.Enabled = False
        MessageBox.Show("已成功完成!", "迅雷医生")
    End Sub

    Private Sub KanKan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KanKan.Click
        On Error Resume Next
        ' Deletes the player's add-in folders, program folder, icon and DLLs. Removing
        ' Program\kankan.ico is what makes Load leave this button disabled on later runs.
        My.Computer.FileSystem.DeleteDirectory(AddinsPath & "minixmp", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(AddinsPath & "Kankan", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(AddinsPath & "KankanAddin", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "minixmp", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "Program\XmpIcon", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\kankan.ico")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\Xmp.exe")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\xmp.ini")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\XmpAddins.dll")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\XmpPlayer.dll")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\XmpPlaylistMgr.dll")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\XmpSubtitle.dll")
        My.Computer.FileSystem.DeleteFile(ThunderPath & "Program\XmpUtility.dll")
        My.Computer.FileSystem.DeleteFile(AddinsPath & "addins_cache.xml")
        KanKan.Enabled = False
        MessageBox.Show("已成功完成!", "迅雷看看")
    End Sub

    ''' <summary>
    ''' Without Resume Next, a missing or locked folder raises an exception. The button is enabled
    ''' only when the folder existed at load, and it is disabled right after a successful delete.
    ''' </summary>
    Private Sub Plugin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plugin.Click
        My.Computer.FileSystem.DeleteDirectory(ThunderPath & "Xar\PluginPlatform", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        Plugin.Enabled = False
        MessageBox.Show("已成功完成!", "迅雷应用")
    End Sub

    ''' <summary>
    ''' Wipes the entire add-in directory and rebuilds it. The bundled add-in and its Hide profile
    ''' are always restored, and each backed-up add-in comes back only if its checkbox is both
    ''' enabled and checked. Any add-in outside the eight backed up in Load does not survive a save.
    ''' </summary>
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        On Error Resume Next
        My.Computer.FileSystem.DeleteDirectory(AddinsPath, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.CreateDirectory(AddinsPath)
        My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\HideTaskInfoAddin", AddinsPath & "HideTaskInfoAddin")
        My.Computer.FileSystem.CreateDirectory(ProfilesPath & "HideTaskInfoAddin")
        My.Computer.FileSystem.WriteAllText(ProfilesPath & "HideTaskInfoAddin\Data.xml", "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<Hide>1</Hide>", False, System.Text.Encoding.UTF8)
        ' The non-short-circuit And evaluates both properties. Enabled guards against copying from
        ' a backup folder that was never created.
        If Audio.Enabled And Audio.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\AudioAddin", AddinsPath & "AudioAddin")
        If Community.Enabled And Community.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\Community", AddinsPath & "Community")
        If FlowMonitor.Enabled And FlowMonitor.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\FlowMonitorAddin", AddinsPath & "FlowMonitorAddin")
        If ImageInfo.Enabled And ImageInfo.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\ImageInfoAddin", AddinsPath & "ImageInfoAddin")
        If IPLocation.Enabled And IPLocation.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\IPLocationAddin", AddinsPath & "IPLocationAddin")
        If RightButtonMenu.Enabled And RightButtonMenu.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\RightButtonMenuAddin", AddinsPath & "RightButtonMenuAddin")
        If MediaMonitor.Enabled And MediaMonitor.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\MediaMonitorAddin", AddinsPath & "MediaMonitorAddin")
        If Video.Enabled And Video.Checked Then My.Computer.FileSystem.CopyDirectory(ThunderPath & "AddinsManager\VideoAddin", AddinsPath & "VideoAddin")
        MessageBox.Show("已成功完成!", "插件管理")
    End Sub

    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        On Error Resume Next
        ' Deletes the data directory and a vendor folder under the user's temp path. Either may be
        ' absent; Resume Next skips that case.
        My.Computer.FileSystem.DeleteDirectory(DataPath, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        My.Computer.FileSystem.DeleteDirectory(Path.GetTempPath() & "Thunder Network", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        MessageBox.Show("已成功完成!", "缓存清理")
    End Sub

    Private Sub Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reset.Click
        On Error Resume Next
        ' Deleting the profiles directory also removes the Hide setting written by OK and Save,
        ' until one of them runs again.
        My.Computer.FileSystem.DeleteDirectory(ProfilesPath, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        MessageBox.Show("已成功完成!", "重置迅雷")
    End Sub

    Private Sub HelpLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpLink.LinkClicked
        ' Hands a custom-protocol URI to the shell, which passes it to whatever handler is
        ' registered for that scheme.
        Process.Start("tencent://message/?uin=123456789&Menu=yes")
    End Sub

End Class

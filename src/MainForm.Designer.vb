<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.OK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.KanKan = New System.Windows.Forms.Button
        Me.Doctor = New System.Windows.Forms.Button
        Me.Clear = New System.Windows.Forms.Button
        Me.Reset = New System.Windows.Forms.Button
        Me.Video = New System.Windows.Forms.CheckBox
        Me.MediaMonitor = New System.Windows.Forms.CheckBox
        Me.RightButtonMenu = New System.Windows.Forms.CheckBox
        Me.IPLocation = New System.Windows.Forms.CheckBox
        Me.ImageInfo = New System.Windows.Forms.CheckBox
        Me.FlowMonitor = New System.Windows.Forms.CheckBox
        Me.Community = New System.Windows.Forms.CheckBox
        Me.Audio = New System.Windows.Forms.CheckBox
        Me.Save = New System.Windows.Forms.Button
        Me.ButtonTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpLink = New System.Windows.Forms.LinkLabel
        Me.LinkHelper = New System.Windows.Forms.CheckBox
        Me.PathLabel = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.Plugin = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OK
        '
        Me.OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OK.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.OK.Location = New System.Drawing.Point(228, 69)
        Me.OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(87, 33)
        Me.OK.TabIndex = 0
        Me.OK.Text = "一键修改"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 51)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "1.去除广告,侧边栏及无用插件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.去除XLFlashGame,ThunderLiveUD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.去除多余文件及文件夹"
        '
        'KanKan
        '
        Me.KanKan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KanKan.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.KanKan.Location = New System.Drawing.Point(122, 143)
        Me.KanKan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.KanKan.Name = "KanKan"
        Me.KanKan.Size = New System.Drawing.Size(100, 33)
        Me.KanKan.TabIndex = 2
        Me.KanKan.Text = "迅雷看看"
        Me.KanKan.UseVisualStyleBackColor = True
        '
        'Doctor
        '
        Me.Doctor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Doctor.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Doctor.Location = New System.Drawing.Point(15, 143)
        Me.Doctor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Doctor.Name = "Doctor"
        Me.Doctor.Size = New System.Drawing.Size(100, 33)
        Me.Doctor.TabIndex = 1
        Me.Doctor.Text = "迅雷医生"
        Me.Doctor.UseVisualStyleBackColor = True
        '
        'Clear
        '
        Me.Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Clear.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Clear.Location = New System.Drawing.Point(68, 290)
        Me.Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(100, 23)
        Me.Clear.TabIndex = 12
        Me.Clear.Text = "缓存清理"
        Me.ButtonTip.SetToolTip(Me.Clear, "清理迅雷运行后产生的缓存及临时文件")
        Me.Clear.UseVisualStyleBackColor = True
        '
        'Reset
        '
        Me.Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Reset.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Reset.Location = New System.Drawing.Point(174, 290)
        Me.Reset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Reset.Name = "Reset"
        Me.Reset.Size = New System.Drawing.Size(100, 23)
        Me.Reset.TabIndex = 13
        Me.Reset.Text = "设置重置"
        Me.ButtonTip.SetToolTip(Me.Reset, "删除迅雷保存的设置,重置到初始状态")
        Me.Reset.UseVisualStyleBackColor = True
        '
        'Video
        '
        Me.Video.AutoSize = True
        Me.Video.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Video.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Video.Location = New System.Drawing.Point(258, 220)
        Me.Video.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Video.Name = "Video"
        Me.Video.Size = New System.Drawing.Size(81, 22)
        Me.Video.TabIndex = 10
        Me.Video.Text = "视频预览"
        Me.Video.UseVisualStyleBackColor = True
        '
        'MediaMonitor
        '
        Me.MediaMonitor.AutoSize = True
        Me.MediaMonitor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MediaMonitor.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MediaMonitor.Location = New System.Drawing.Point(177, 220)
        Me.MediaMonitor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MediaMonitor.Name = "MediaMonitor"
        Me.MediaMonitor.Size = New System.Drawing.Size(81, 22)
        Me.MediaMonitor.TabIndex = 9
        Me.MediaMonitor.Text = "视频监视"
        Me.MediaMonitor.UseVisualStyleBackColor = True
        '
        'RightButtonMenu
        '
        Me.RightButtonMenu.AutoSize = True
        Me.RightButtonMenu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RightButtonMenu.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RightButtonMenu.Location = New System.Drawing.Point(96, 220)
        Me.RightButtonMenu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RightButtonMenu.Name = "RightButtonMenu"
        Me.RightButtonMenu.Size = New System.Drawing.Size(81, 22)
        Me.RightButtonMenu.TabIndex = 8
        Me.RightButtonMenu.Text = "关联菜单"
        Me.RightButtonMenu.UseVisualStyleBackColor = True
        '
        'IPLocation
        '
        Me.IPLocation.AutoSize = True
        Me.IPLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.IPLocation.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.IPLocation.Location = New System.Drawing.Point(15, 220)
        Me.IPLocation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IPLocation.Name = "IPLocation"
        Me.IPLocation.Size = New System.Drawing.Size(81, 22)
        Me.IPLocation.TabIndex = 7
        Me.IPLocation.Text = "地理位置"
        Me.IPLocation.UseVisualStyleBackColor = True
        '
        'ImageInfo
        '
        Me.ImageInfo.AutoSize = True
        Me.ImageInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ImageInfo.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ImageInfo.Location = New System.Drawing.Point(258, 200)
        Me.ImageInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ImageInfo.Name = "ImageInfo"
        Me.ImageInfo.Size = New System.Drawing.Size(81, 22)
        Me.ImageInfo.TabIndex = 6
        Me.ImageInfo.Text = "图像预览"
        Me.ImageInfo.UseVisualStyleBackColor = True
        '
        'FlowMonitor
        '
        Me.FlowMonitor.AutoSize = True
        Me.FlowMonitor.Checked = True
        Me.FlowMonitor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowMonitor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FlowMonitor.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FlowMonitor.Location = New System.Drawing.Point(177, 200)
        Me.FlowMonitor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FlowMonitor.Name = "FlowMonitor"
        Me.FlowMonitor.Size = New System.Drawing.Size(81, 22)
        Me.FlowMonitor.TabIndex = 5
        Me.FlowMonitor.Text = "流量监控"
        Me.FlowMonitor.UseVisualStyleBackColor = True
        '
        'Community
        '
        Me.Community.AutoSize = True
        Me.Community.Checked = True
        Me.Community.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Community.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Community.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Community.Location = New System.Drawing.Point(96, 200)
        Me.Community.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Community.Name = "Community"
        Me.Community.Size = New System.Drawing.Size(81, 22)
        Me.Community.TabIndex = 4
        Me.Community.Text = "迅雷社区"
        Me.Community.UseVisualStyleBackColor = True
        '
        'Audio
        '
        Me.Audio.AutoSize = True
        Me.Audio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Audio.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Audio.Location = New System.Drawing.Point(15, 200)
        Me.Audio.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Audio.Name = "Audio"
        Me.Audio.Size = New System.Drawing.Size(81, 22)
        Me.Audio.TabIndex = 3
        Me.Audio.Text = "音乐播放"
        Me.Audio.UseVisualStyleBackColor = True
        '
        'Save
        '
        Me.Save.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Save.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Save.Location = New System.Drawing.Point(15, 249)
        Me.Save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(318, 33)
        Me.Save.TabIndex = 11
        Me.Save.Text = "保存修改"
        Me.Save.UseVisualStyleBackColor = True
        '
        'HelpLink
        '
        Me.HelpLink.AutoSize = True
        Me.HelpLink.BackColor = System.Drawing.Color.Transparent
        Me.HelpLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpLink.Location = New System.Drawing.Point(316, 331)
        Me.HelpLink.Name = "HelpLink"
        Me.HelpLink.Size = New System.Drawing.Size(32, 17)
        Me.HelpLink.TabIndex = 16
        Me.HelpLink.TabStop = True
        Me.HelpLink.Text = "帮助"
        Me.ButtonTip.SetToolTip(Me.HelpLink, "向作者请求帮助")
        '
        'LinkHelper
        '
        Me.LinkHelper.AutoSize = True
        Me.LinkHelper.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkHelper.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkHelper.Location = New System.Drawing.Point(219, 98)
        Me.LinkHelper.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LinkHelper.Name = "LinkHelper"
        Me.LinkHelper.Size = New System.Drawing.Size(129, 22)
        Me.LinkHelper.TabIndex = 1
        Me.LinkHelper.Text = "添加多专用链支持"
        Me.ButtonTip.SetToolTip(Me.LinkHelper, "自动将迅雷无法识别的专用链地址解码,例如""qqdl://""")
        Me.LinkHelper.UseVisualStyleBackColor = True
        '
        'PathLabel
        '
        Me.PathLabel.AutoEllipsis = True
        Me.PathLabel.BackColor = System.Drawing.Color.Transparent
        Me.PathLabel.Font = New System.Drawing.Font("微软雅黑", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PathLabel.ForeColor = System.Drawing.Color.Gray
        Me.PathLabel.Location = New System.Drawing.Point(-2, 332)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(312, 12)
        Me.PathLabel.TabIndex = 14
        Me.PathLabel.Text = "ThunderPath:(Unknown)"
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoEllipsis = True
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Font = New System.Drawing.Font("微软雅黑", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.Gray
        Me.VersionLabel.Location = New System.Drawing.Point(-2, 320)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(137, 16)
        Me.VersionLabel.TabIndex = 15
        Me.VersionLabel.Text = "ThunderVersion:(Unknown)"
        '
        'Plugin
        '
        Me.Plugin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Plugin.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Plugin.Location = New System.Drawing.Point(228, 143)
        Me.Plugin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Plugin.Name = "Plugin"
        Me.Plugin.Size = New System.Drawing.Size(100, 33)
        Me.Plugin.TabIndex = 3
        Me.Plugin.Text = "迅雷应用"
        Me.Plugin.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(351, 347)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.LinkHelper)
        Me.Controls.Add(Me.HelpLink)
        Me.Controls.Add(Me.Plugin)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.PathLabel)
        Me.Controls.Add(Me.KanKan)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Video)
        Me.Controls.Add(Me.Doctor)
        Me.Controls.Add(Me.MediaMonitor)
        Me.Controls.Add(Me.Reset)
        Me.Controls.Add(Me.RightButtonMenu)
        Me.Controls.Add(Me.Clear)
        Me.Controls.Add(Me.IPLocation)
        Me.Controls.Add(Me.ImageInfo)
        Me.Controls.Add(Me.FlowMonitor)
        Me.Controls.Add(Me.Audio)
        Me.Controls.Add(Me.Community)
        Me.Controls.Add(Me.Save)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ThunderManager V1.7.0326"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents KanKan As System.Windows.Forms.Button
    Friend WithEvents Doctor As System.Windows.Forms.Button
    Friend WithEvents Clear As System.Windows.Forms.Button
    Friend WithEvents Reset As System.Windows.Forms.Button
    Friend WithEvents Video As System.Windows.Forms.CheckBox
    Friend WithEvents MediaMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents RightButtonMenu As System.Windows.Forms.CheckBox
    Friend WithEvents IPLocation As System.Windows.Forms.CheckBox
    Friend WithEvents ImageInfo As System.Windows.Forms.CheckBox
    Friend WithEvents FlowMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents Community As System.Windows.Forms.CheckBox
    Friend WithEvents Audio As System.Windows.Forms.CheckBox
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents ButtonTip As System.Windows.Forms.ToolTip
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents HelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Plugin As System.Windows.Forms.Button
    Friend WithEvents LinkHelper As System.Windows.Forms.CheckBox

End Class

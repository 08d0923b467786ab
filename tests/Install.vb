<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A stand-in install laid out by stubs/make-install, with the registry's Path value pointing at
''' it; Show makes and shows MainForm as My.Application does, and every box the form opens is
''' closed, its caption kept in Captions.
''' </summary>
Public Class Install
    Implements IDisposable

    Public Shared ReadOnly Repo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Const Key As String = "HKEY_CURRENT_USER\Software\Thunder Network\Thunder"
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Captions As New List(Of String)
    Public Form As MainForm
    WithEvents Boxes As New Timer With {.Interval = 200}

    Shared Sub New()
        Environment.SetEnvironmentVariable("PATH", Repo & "/stubs:" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub New(Optional registered As Boolean = True)
        Process.Start("sh", Repo & "/stubs/make-install " & Root).WaitForExit()
        Environment.SetEnvironmentVariable("REGSVR32_LOG", Root & "/regsvr32.log")
        If registered Then Microsoft.Win32.Registry.SetValue(Key, "Path", Root & "/Program/Thunder.exe")
    End Sub

    Public Function Show() As MainForm
        Boxes.Start()
        Form = New MainForm()
        Form.Show()
        ' Takes up the quit message that Load's Application.Exit posts, which would end the next box.
        Application.DoEvents()
        Return Form
    End Function

    Public Sub Click(name As String)
        CType(Form.Controls(name), Button).PerformClick()
    End Sub

    Public Function Exists(name As String) As Boolean
        Return File.Exists(Path.Combine(Root, name)) OrElse Directory.Exists(Path.Combine(Root, name))
    End Function

    Private Sub Boxes_Tick(sender As Object, e As EventArgs) Handles Boxes.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box IsNot Form Then
                Captions.Add(box.Text)
                box.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Dispose()
        If Form IsNot Nothing Then Form.Dispose()
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Thunder Network\Thunder").DeleteValue("Path", False)
        Directory.Delete(Root, True)
    End Sub
End Class

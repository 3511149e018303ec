
' The updater started by 011: the update menu answered Yes starts 在线升级.exe (008_Update with 011's settings) from
' the program's folder, and the updater, once it has updated, starts 伪原创.exe from there. The processes started get
' what scripts/start.sh gives them: the web stand-in as their proxy and the program's dlls on MONO_PATH.
<Collection("MainForm")>
Public Class UpdaterTests

    ' The Mono processes started since "before" whose command line names the file; waits up to ten seconds for one.
    Private Shared Function Started(file As String, before As HashSet(Of Integer)) As List(Of Process)
        Dim found As New List(Of Process)
        PumpUntil(Function()
                      For Each p In Process.GetProcesses().Where(Function(x) Not before.Contains(x.Id))
                          Try
                              Using r As New StreamReader("/proc/" & p.Id & "/cmdline")
                                  If r.ReadToEnd().Contains(file) Then found.Add(p)
                              End Using
                          Catch ex As IOException
                          End Try
                      Next
                      Return found.Count > 0
                  End Function, 10)
        Return found
    End Function

    Private Shared Function Alive(ps As List(Of Process)) As Boolean
        Threading.Thread.Sleep(500)
        Return ps.Any(Function(p) Not p.HasExited)
    End Function

    <Fact>
    Public Sub UpdateMenuStartsTheUpdaterWhichUpdatesAndStartsTheProgram()
        Dim files As New RunnerFiles()
        files.Put("在线升级.exe", "在线升级.exe.config", "伪原创.exe", "伪原创.exe.config")
        files.Clear("update-notes.txt")
        Dim srv = StartWeb()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & srv.Port)
        Environment.SetEnvironmentVariable("MONO_PATH", AppDomain.CurrentDomain.BaseDirectory)
        Dim regVer = Registry.CurrentUser.CreateSubKey("Software\lormevio\Free").GetValue("ver")
        Dim before As New HashSet(Of Integer)(Process.GetProcesses().Select(Function(p) p.Id))
        Dim running As New List(Of Process)
        Try
            ' The menu that checksqllogin shows after a login, answered Yes: the updater runs from the program's
            ' folder, and the program closes.
            Dim f As New test.MainForm()
            Dim menu = CType(Ctl(f, "在线升级"), ToolStripMenuItem)
            menu.Visible = True
            Dim yes As New Timer With {.Interval = 50}
            AddHandler yes.Tick, Sub()
                                     For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                         yes.Stop()
                                         box.Controls.OfType(Of Button)().First(Function(b) b.Text.Contains("Yes") OrElse b.DialogResult = DialogResult.Yes).PerformClick()
                                     Next
                                 End Sub
            yes.Start()
            menu.PerformClick()
            yes.Dispose()
            Assert.True(f.IsDisposed)
            Dim updater = Started("在线升级.exe", before)
            running.AddRange(updater)
            Assert.NotEmpty(updater)
            Assert.True(Alive(updater))

            ' The updater as 011's settings give it (the runner's settings are 011's): it fetches its page, writes the
            ' file the page lists beside the program, records the version and starts 伪原创.exe from that folder.
            Dim u As New Update.Form1()
            u.Show()
            Dim lv = Find(Of ListView)(u, "ListView1")
            PumpUntil(Function() lv.Items.Count > 0)
            Assert.Equal("可更新版本：1.3", Find(Of Label)(u, "lblver").Text)
            Assert.Equal("提示", AnswerBox(u, Sub() Find(Of Button)(u, "Button2").PerformClick(), Function(box) box.Text))
            Dim page = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "web", "static", "update.dalrenix.example", "lormevio", "files", "update-notes.txt")
            Assert.Equal(File.ReadAllBytes(page), File.ReadAllBytes(Path.Combine(Application.StartupPath, "update-notes.txt")))
            Assert.Equal("1.3", Registry.CurrentUser.OpenSubKey("Software\lormevio\Free").GetValue("ver"))
            Dim program = Started("伪原创.exe", before)
            running.AddRange(program)
            Assert.NotEmpty(program)
            Assert.True(Alive(program))
        Finally
            For Each p In running.Where(Function(x) Not x.HasExited)
                p.Kill()
                p.WaitForExit(5000)
            Next
            srv.Stop()
            Environment.SetEnvironmentVariable("http_proxy", Nothing)
            Environment.SetEnvironmentVariable("MONO_PATH", Nothing)
            Using k = Registry.CurrentUser.CreateSubKey("Software\lormevio\Free")
                If regVer Is Nothing Then k.DeleteValue("ver", False) Else k.SetValue("ver", regVer)
            End Using
            files.Restore()
        End Try
    End Sub

End Class

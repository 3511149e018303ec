
' The update through Update.Form1: the version page and its files come from the web stand-in, which serves
' a static folder (static/ or static-nover/ beside this file) as update.dalrenix.example.
<Collection("Update")>
Public Class UpdateTests
    Private Const RegPath As String = "Software\lormevio\Free"

    ' Clicks a button of the form and answers the message box it opens; returns that box's title and
    ' the list rows (name, path, size, state) as they stand while the box is up.
    Private Shared Function ClickThroughMsgBox(ByVal f As Form, ByVal button As String, ByRef rows As List(Of String)) As String
        Dim seen As New List(Of String)
        Dim lv = Find(Of ListView)(f, "ListView1")
        Dim title = AnswerBox(f, Sub() Find(Of Button)(f, button).PerformClick(),
                              Function(box)
                                  For Each it As ListViewItem In lv.Items
                                      seen.Add(String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                                  Next
                                  Return box.Text
                              End Function)
        rows = seen
        Return title
    End Function

    Private Shared Function RegVer() As Object
        Using k = Registry.CurrentUser.CreateSubKey(RegPath)
            Return k.GetValue("ver")
        End Using
    End Function

    Private Shared Sub SetRegVer(ByVal v As Object)
        Using k = Registry.CurrentUser.CreateSubKey(RegPath)
            If v Is Nothing Then k.DeleteValue("ver", False) Else k.SetValue("ver", v)
        End Using
    End Sub

    ' The labels show the remote and local versions, the list the files; 确定更新 writes each file
    ' into the program folder (none outside it) and records the new version. The program folder is
    ' Application.StartupPath, here the test host's folder: the files have names of their own and go again.
    <Fact>
    Public Sub UpdatesTheProgramFolderAndVersion()
        Dim oldVer = RegVer()
        Dim dir = Application.StartupPath
        Dim written = {"lormevio-readme.txt", "lormevio-words.dat"}.Select(Function(n) Path.Combine(dir, n)).ToArray()
        Dim outside = Path.Combine(Path.GetDirectoryName(dir), "lormevio-outside.txt")
        For Each p In written.Concat({outside})
            File.Delete(p)
        Next
        SetRegVer(Nothing)
        Dim srv = StartWeb(Here("static"))
        Try
            Dim f As New Update.Form1()
            f.Show()
            Dim lv = Find(Of ListView)(f, "ListView1")
            PumpUntil(Function() lv.Items.Count > 0)
            Assert.Equal("可更新版本：2.0", Find(Of Label)(f, "lblver").Text)
            Assert.Equal("本地的版本：1.0", Find(Of Label)(f, "lblver1").Text)
            Assert.Equal({"lormevio-readme.txt|\", "lormevio-words.dat|\", "lormevio-outside.txt|\..\"},
                         lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())

            Dim rows As List(Of String) = Nothing
            Assert.Equal("提示", ClickThroughMsgBox(f, "Button2", rows))
            Dim src = Here("static/update.dalrenix.example/lormevio/files/")
            Assert.Equal(File.ReadAllBytes(src & "lormevio-readme.txt"), File.ReadAllBytes(written(0)))
            Assert.Equal(File.ReadAllBytes(src & "lormevio-words.dat"), File.ReadAllBytes(written(1)))
            Assert.Equal("lormevio-words.dat|\|" & New FileInfo(written(1)).Length & "|已经完成", rows(1))
            Assert.False(File.Exists(outside))
            Assert.Equal("lormevio-outside.txt|\..\", rows(2))
            Assert.Equal("2.0", RegVer())
            f.Dispose()
        Finally
            srv.Stop()
            SetRegVer(oldVer)
            For Each p In written
                File.Delete(p)
            Next
        End Try
    End Sub

    ' A file the server doesn't have: the old file stays as it was, its row says 下载失败, the message says so and
    ' the old version stays recorded, so the update can be run again.
    <Fact>
    Public Sub AFailedDownloadKeepsTheOldFileAndVersion()
        Dim oldVer = RegVer()
        SetRegVer("1.0")
        Dim local = Path.Combine(Application.StartupPath, "lormevio-gone.dat")
        File.WriteAllText(local, "old")
        Dim srv = StartWeb(Here("static-missing"))
        Try
            Dim f As New Update.Form1()
            f.Show()
            Dim lv = Find(Of ListView)(f, "ListView1")
            PumpUntil(Function() lv.Items.Count > 0)
            Dim rows As New List(Of String)
            Dim said = AnswerBox(f, Sub() Find(Of Button)(f, "Button2").PerformClick(),
                                 Function(box)
                                     rows.Add(String.Join("|", lv.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                                     Return DialogText(box)
                                 End Function)
            Assert.Contains("下载失败", said)
            Assert.EndsWith("|下载失败", rows.Single())
            Assert.Equal("old", File.ReadAllText(local))
            Assert.False(File.Exists(local & ".part"))
            Assert.Equal("1.0", RegVer())
            Assert.True(Find(Of Button)(f, "Button2").Enabled)
            f.Dispose()
        Finally
            srv.Stop()
            SetRegVer(oldVer)
            File.Delete(local)
        End Try
    End Sub

    ' A page without a version: the labels say so, and 确定更新 stops at its message without
    ' downloading or recording anything.
    <Fact>
    Public Sub PageWithoutVersionRefusesTheUpdate()
        Dim oldVer = RegVer()
        SetRegVer("1.5")
        Dim srv = StartWeb(Here("static-nover"))
        Try
            Dim f As New Update.Form1()
            f.Show()
            Dim lbl = Find(Of Label)(f, "lblver")
            PumpUntil(Function() lbl.Text <> "当前版本")
            Assert.Equal("未获取远程版本", lbl.Text)
            Assert.Equal("无法启动在线更新", Find(Of Label)(f, "lblver1").Text)
            Assert.Equal(0, Find(Of ListView)(f, "ListView1").Items.Count)

            Dim rows As List(Of String) = Nothing
            Assert.Equal("提示", ClickThroughMsgBox(f, "Button2", rows))
            Assert.True(Find(Of Button)(f, "Button2").Enabled)
            Assert.Equal("1.5", RegVer())
            f.Dispose()
        Finally
            srv.Stop()
            SetRegVer(oldVer)
        End Try
    End Sub
End Class

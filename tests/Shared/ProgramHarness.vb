
' Scaffolding of the tests that start a program as its users start it, linked into each such test project: forms
' and controls reached by reflection, the message pump, the web stand-in as the HTTP proxy, statements run through
' the program's own Jet driver, the program's files put beside the test runner (RunnerFiles) and the program's
' default form shown with its message boxes read and closed (StartedProgram).
Public Module ProgramHarness

    ' A file or folder beside the test assembly.
    Public Function Here(name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    ' A control or component of the form by its field name (WithEvents fields are properties).
    Public Function Ctl(f As Form, name As String) As Object
        Return f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Public Function Find(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ' A public shared field of one of the program's modules (typeName e.g. "SeoBuilder.BaseFun").
    Public Function Field(app As [Assembly], typeName As String, name As String) As Object
        Return app.GetType(typeName).GetField(name, BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ' A form's default instance (My.Forms), as the program's modules reach it; myProject is the My.MyProject type.
    Public Function DefaultForm(app As [Assembly], myProject As String, name As String) As Form
        Dim forms = app.GetType(myProject).GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    ' Raises a control's (or menu item's, timer's) event the way it raises it itself, through its On<Event>, so the
    ' form's Handles run.
    Public Sub Raise(target As Object, evt As String, Optional args As EventArgs = Nothing)
        Dim m = target.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).First(Function(x) x.Name = "On" & evt AndAlso x.GetParameters().Length = 1)
        m.Invoke(target, {If(args, EventArgs.Empty)})
    End Sub

    Public Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Starts the web stand-in on stubs/web's corpus and the given static folder (stubs/web's own if none) and makes
    ' it the HTTP proxy.
    Public Function StartWeb(Optional staticDir As String = Nothing) As Global.web.Server
        Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim srv = Global.web.Server.Start(0, Path.Combine(root, "stubs", "web", "corpus"), If(staticDir, Path.Combine(root, "stubs", "web", "static")))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", srv.Port)
        Return srv
    End Function

    ' Runs a statement on db.db through the program's own Jet driver.
    Public Sub Exec(app As [Assembly], sql As String)
        Dim conn As Object = Activator.CreateInstance(app.GetType("System.Data.OleDb.OleDbConnection"), "Provider = Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\db.db")
        conn.Open()
        Dim cmd As Object = Activator.CreateInstance(app.GetType("System.Data.OleDb.OleDbCommand"), sql, conn)
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    ' The current row of a reader of the program's Jet driver, read by position until the row ends.
    Public Function Cells(r As Object) As List(Of Object)
        Dim row As New List(Of Object)
        Try
            Do
                row.Add(r(row.Count))
            Loop
        Catch ex As Exception
        End Try
        Return row
    End Function

    ' Disposes a form with the forms it owns and the items of its tool and status strips, which Mono leaves to their
    ' finalizers, then runs the finalizers of what the test left while the message loop waits: a WinForms finalizer
    ' lays out or frees windows on the finalizer thread, and run beside a later test's message loop it can bring the
    ' test host down.
    Public Sub DisposeForm(f As Form)
        For Each o In f.OwnedForms
            o.Dispose()
        Next
        For Each strip In AllControls(f).OfType(Of ToolStrip)()
            For Each item In strip.Items.Cast(Of ToolStripItem)().ToList()
                item.Dispose()
            Next
        Next
        f.Dispose()
        GC.Collect() : GC.WaitForPendingFinalizers()
    End Sub

    Private Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' A message box's caption and text.
    Public Function DialogText(o As Form) As String
        Dim s = o.Text
        For Each fld In o.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If fld.FieldType Is GetType(String) AndAlso fld.Name.Contains("text") Then s &= "|" & CStr(fld.GetValue(o))
        Next
        Return s
    End Function

    ' Runs act, which opens a message box over f, and answers that box: read takes from it what the test needs while
    ' it is up, then the box is closed. Returns what read returned.
    Public Function AnswerBox(f As Form, act As Action, read As Func(Of Form, String)) As String
        Dim said As String = Nothing
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If box IsNot f AndAlso box.Modal Then
                        said = read(box)
                        closer.Stop()
                        box.Close()
                    End If
                Next
            End Sub
        closer.Start()
        act()
        PumpUntil(Function() said IsNot Nothing)
        closer.Dispose()
        Return said
    End Function

End Module

' The program's folder (Application.StartupPath) is the test runner's, which other programs' tests use too: files
' are put there for a test and Restore puts back what was there before.
Public Class RunnerFiles
    ' Files put into or taken from the program's folder, with what was there before (Nothing: no file).
    Private ReadOnly before As New Dictionary(Of String, Byte())
    Private ReadOnly madeDirs As New List(Of String)

    ' Copies the files named (a folder: all its files) from beside the test assembly into the program's folder.
    Public Sub Put(ParamArray names() As String)
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        If Path.GetFullPath(Application.StartupPath).TrimEnd("/"c) = Path.GetFullPath(here).TrimEnd("/"c) Then Return
        For Each name In names
            Dim srcs = If(Directory.Exists(Path.Combine(here, name)), Directory.GetFiles(Path.Combine(here, name), "*", SearchOption.AllDirectories), {Path.Combine(here, name)})
            For Each src In srcs
                Dim dst = Path.Combine(Application.StartupPath, src.Substring(here.Length).TrimStart("/"c, "\"c))
                before(dst) = If(File.Exists(dst), File.ReadAllBytes(dst), Nothing)
                Dim d = Path.GetDirectoryName(dst)
                While Not Directory.Exists(d)
                    madeDirs.Add(d)
                    d = Path.GetDirectoryName(d)
                End While
                Directory.CreateDirectory(Path.GetDirectoryName(dst))
                File.Copy(src, dst, True)
            Next
        Next
    End Sub

    ' Takes the files named out of the program's folder, so that the program makes them afresh.
    Public Sub Clear(ParamArray names() As String)
        For Each name In names
            Dim dst = Path.Combine(Application.StartupPath, name)
            before(dst) = If(File.Exists(dst), File.ReadAllBytes(dst), Nothing)
            File.Delete(dst)
        Next
    End Sub

    Public Sub Restore()
        For Each kv In before
            If kv.Value Is Nothing Then File.Delete(kv.Key) Else File.WriteAllBytes(kv.Key, kv.Value)
        Next
        For Each d In madeDirs.OrderByDescending(Function(x) x.Length)
            Directory.Delete(d, True)
        Next
    End Sub
End Class

' A program started as its users start it: the web stand-in as the HTTP proxy, the program's files beside the runner
' (files put, fresh taken away), its settings key cleared, setup run, then its default form shown until ready says
' it has loaded. Message boxes are modal: a timer reads them into Dialogs and closes them.
Public Class StartedProgram
    Implements IDisposable
    Public ReadOnly Form As Form
    Public ReadOnly Dialogs As New List(Of String)
    Private ReadOnly web As Global.web.Server
    Private ReadOnly closer As New Timer With {.Interval = 50}
    Private ReadOnly files As New RunnerFiles()
    Private ReadOnly app As [Assembly]
    Private ReadOnly baseFun As String

    ' myProject: the My.MyProject type; baseFun: the module holding myConn, the program's open connection.
    Public Sub New(app As [Assembly], myProject As String, formName As String, baseFun As String, regKey As String,
                   put As String(), fresh As String(), setup As Action, ready As Func(Of Form, Boolean))
        Me.app = app
        Me.baseFun = baseFun
        web = StartWeb()
        files.Clear(fresh)
        files.Put(put)
        ' Mono's file dialogs open on the Desktop folder and, when it is missing (a fresh account here), first show a
        ' box of their own saying so, which can come up after a test has answered the dialog; a user's account has one.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Registry.CurrentUser.DeleteSubKeyTree(regKey, False)
        setup()
        AddHandler closer.Tick, Sub()
                                    For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If o.Modal Then Dialogs.Add(DialogText(o)) : o.Close()
                                    Next
                                End Sub
        closer.Start()
        Form = DefaultForm(app, myProject, formName)
        Form.Show()
        PumpUntil(Function() ready(Form))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        DisposeForm(Form)
        web.Stop()
        Field(app, baseFun, "myConn").Close()
        files.Restore()
    End Sub
End Class

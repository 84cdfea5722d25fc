Imports System.Diagnostics
Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading

''' <summary>
''' Runs the program's forms as a user meets them: one UI thread for the whole test run (the
''' program's default form instances belong to the thread that uses them), the licence server's
''' stand-in on this machine, and a data folder of the tests' own ($HOME is set in test.runsettings).
''' </summary>
Friend Module Ui

    ''' <summary>The program's default form instances (Form1, LicenceSend, ...), as its own code names them.</summary>
    Public ReadOnly Property App As 原価計算女王.My.MyProject.MyForms
        Get
            Return 原価計算女王.My.MyProject.Forms
        End Get
    End Property

    Private marshal As Control
    Private ReadOnly ready As New ManualResetEventSlim(False)
    Private server As Process
    Private lastPosted As ManualResetEventSlim

    ''' <summary>The Shift_JIS encoding the program's data files are written in.</summary>
    Public ReadOnly Sjis As Encoding = Encoding.GetEncoding("shift_jis")

    Private Sub EnsureStarted()
        If marshal IsNot Nothing Then Exit Sub
        Dim t As New Thread(Sub()
                                marshal = New Control()
                                marshal.CreateControl()
                                Dim h = marshal.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.Wait()
        server = StartServer(8931, Path.Combine(RepoDir(), "stubs", "LicenceServer", "release"))
    End Sub

    ''' <summary>
    ''' Starts the licence server's stand-in on 127.0.0.1 with a release folder, unless one answers on
    ''' that port already; it ends when the tests' AppDomain is unloaded or the process exits.
    ''' </summary>
    Public Function StartServer(ByVal port As Integer, ByVal release As String) As Process
        Try
            Using c As New TcpClient("127.0.0.1", port)
                Return Nothing
            End Using
        Catch ex As SocketException
        End Try
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenceServer.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & release & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Dim p = Process.Start(psi)
        p.StandardOutput.ReadLine()
        ' xunit runs the tests in an AppDomain of their own, which Mono unloads at the end without a ProcessExit there.
        Dim endServer As EventHandler = Sub() If Not p.HasExited Then p.Kill()
        AddHandler AppDomain.CurrentDomain.ProcessExit, endServer
        AddHandler AppDomain.CurrentDomain.DomainUnload, endServer
        Return p
    End Function

    Public Function RepoDir() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(d.FullName, "stubs"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ''' <summary>One of Form1's menu items by its name (its fields are Private), for a test to click as a user does.</summary>
    Public Function Form1Menu(ByVal name As String) As ToolStripItem
        Return CType(GetType(Form1).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App.Form1), ToolStripItem)
    End Function

    ''' <summary>Runs an action on the UI thread and waits for it.</summary>
    Public Sub Run(ByVal action As Action)
        EnsureStarted()
        marshal.Invoke(action)
    End Sub

    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        EnsureStarted()
        Return CType(marshal.Invoke(f), T)
    End Function

    ''' <summary>Starts an action on the UI thread without waiting: for one that opens a modal window. The event it returns is set once the action has ended.</summary>
    Public Function Post(ByVal action As Action) As ManualResetEventSlim
        EnsureStarted()
        Dim done As New ManualResetEventSlim()
        marshal.BeginInvoke(Sub()
                                Try
                                    action()
                                Finally
                                    done.Set()
                                End Try
                            End Sub)
        lastPosted = done
        Return done
    End Function

    ''' <summary>Waits for an open form that fits, up to the timeout.</summary>
    Public Function WaitForm(ByVal fits As Func(Of Form, Boolean), Optional ByVal seconds As Integer = 20) As Form
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do While DateTime.Now < until
            Dim f = Run(Function() Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso fits(x)))
            If f IsNot Nothing Then Return f
            Thread.Sleep(100)
        Loop
        Throw New TimeoutException("no such window opened")
    End Function

    ''' <summary>
    ''' Waits for a message box, answers it and returns its message once the posted action that showed
    ''' it has ended or opened another window, so that what it does after the box is done.
    ''' </summary>
    Public Function Answer(Optional ByVal result As DialogResult = DialogResult.OK) As String
        Dim box = WaitForm(Function(x) x.GetType().Name.Contains("MessageBox"))
        Dim before = Run(Function() Application.OpenForms.Cast(Of Form).ToList())
        Dim posted = lastPosted
        Dim text = Run(Function()
                           Dim message = box.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                               Where(Function(fi) fi.FieldType Is GetType(String) AndAlso fi.Name.Contains("text")).
                               Select(Function(fi) CStr(fi.GetValue(box))).FirstOrDefault()
                           box.DialogResult = result
                           Return message
                       End Function)
        Dim until = DateTime.Now.AddSeconds(30)
        Do While posted IsNot Nothing AndAlso Not posted.Wait(50) AndAlso DateTime.Now < until
            If Run(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible AndAlso Not before.Contains(f))) Then Exit Do
        Loop
        Return text
    End Function

    ''' <summary>An empty data folder, with its image folders, and no settings file.</summary>
    Public Sub ResetData()
        If Directory.Exists(Module1.Dir) Then Directory.Delete(Module1.Dir, True)
        For Each d In {"", "IngImage", "ItemsImage", "PkgImage"}
            Directory.CreateDirectory(Path.Combine(Module1.Dir, d))
        Next
    End Sub

    ''' <summary>Writes a data file of the program as its writers do: Shift_JIS, a record a line.</summary>
    Public Sub WriteData(ByVal file As String, ParamArray lines() As String)
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf, Sjis)
    End Sub

    Public Function ReadData(ByVal file As String) As String()
        Return IO.File.ReadAllLines(file, Sjis)
    End Function

    ''' <summary>Opens the main window as the program starts it, up to the licence prompt, and answers it.</summary>
    Public Sub StartMain()
        Post(Sub() App.Form1.Show())
        WaitForm(Function(x) x.GetType().Name.Contains("MessageBox"))
    End Sub

    ''' <summary>
    ''' The main window behind the licence check, which the stand-in always refuses: the start runs
    ''' up to the licence prompt, registration is chosen, and the registration window is put aside.
    ''' </summary>
    Public Sub OpenMain()
        StartMain()
        Answer(DialogResult.Yes)
        WaitForm(Function(x) TypeOf x Is LicenceSend)
        Run(Sub()
                App.LicenceSend.Hide()
                App.Form1.Enabled = True
            End Sub)
    End Sub

    ''' <summary>Closes every window of the program, so the next test starts afresh.</summary>
    Public Sub CloseAll()
        Run(Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is LicenceSend Then CType(f, LicenceSend).TextBox2.Text = "done"
                    f.Dispose()
                Next
            End Sub)
    End Sub

End Module

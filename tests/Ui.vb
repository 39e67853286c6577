Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one thread that owns the program's default instances (My.Forms keeps one
''' set per thread), answers message boxes and file dialogs there, and gives each test a fresh
''' config.cfg made from the shipped SQL in a temporary folder.
''' </summary>
Friend Module Ui
    Friend Reply As DialogResult = DialogResult.Yes
    Friend ReadOnly Said As New List(Of String)
    Friend Const Bell As String = "insert into schedule(ringfile,starthour,startminute,dayoftheweek,times,weather,project) values "
    Private Host As Form
    Private Shown As Boolean
    Private Dialog As FileDialog, DialogFile As String

    ''' <summary>
    ''' The default instances of the two windows, as the program reaches them.
    ''' </summary>
    Friend ReadOnly Property MainWindow As Form1
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms.Form1
        End Get
    End Property

    Friend ReadOnly Property SettingsWindow As Form2
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms.Form2
        End Get
    End Property

    Friend Sub Run(ByVal work As Action)
        If Host Is Nothing Then Start()
        Said.Clear()
        Reply = DialogResult.Yes
        Host.Invoke(Sub()
                        Fresh()
                        work()
                    End Sub)
    End Sub

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     Host = New Form
                                     Dim handle As IntPtr = Host.Handle
                                     Dim answerer As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                     AddHandler answerer.Tick, AddressOf Answer
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    Private Sub Fresh()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "bells-" & Guid.NewGuid().ToString("N"))
        For Each folder As String In {"data", "ring"}
            IO.Directory.CreateDirectory(IO.Path.Combine(dir, folder))
            For Each f As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder))
                IO.File.Copy(f, IO.Path.Combine(dir, folder, IO.Path.GetFileName(f)))
            Next
        Next
        Sql(dir, "")
        Fullpath = dir & IO.Path.DirectorySeparatorChar
        ErrOpenBase = 0
    End Sub

    ''' <summary>
    ''' Shows the main window as it stands behind the licence check, which tests never pass:
    ''' Form1_Load is left out, and only the state the jobs need from it is set. The timers stay
    ''' off unless a test starts them.
    ''' </summary>
    Friend Sub Behind()
        If Not Shown Then
            RemoveHandler MainWindow.Load, [Delegate].CreateDelegate(GetType(EventHandler), MainWindow, "Form1_Load")
            For i As Integer = 1 To 10
                MainWindow.Combo1.Items.Add(i)
                If i <= 7 Then MainWindow.Combo2.Items.Add(i)
                If i <= 2 Then MainWindow.Combo3.Items.Add(i)
            Next
            Shown = True
        End If
        MainWindow.Ring.Enabled = False
        MainWindow.Timer1.Enabled = False
        MainWindow.Show()
        GetSysinfo()
        project = 1
        MyDay = Weekday(Now, FirstDayOfWeek.Monday)
        Weather = 0
        InitForm = False
        AutoChange = False
    End Sub

    ''' <summary>
    ''' Runs SQL on config.cfg in dir through sqlite3; an empty text makes it from config.sql.
    ''' </summary>
    Friend Sub Sql(ByVal dir As String, ByVal text As String)
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(dir, "config.cfg") & """") With {.UseShellExecute = False, .RedirectStandardInput = True}}
        p.Start()
        p.StandardInput.Write(If(text = "", IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config.sql")), text))
        p.StandardInput.Close()
        p.WaitForExit()
    End Sub

    Friend Sub Sql(ByVal text As String)
        Sql(Fullpath, text)
    End Sub

    ''' <summary>
    ''' The first column of the first row a query gives, read through sqlite3.
    ''' </summary>
    Friend Function Value(ByVal query As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & Fullpath & "config.cfg"" """ & query & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Value = p.StandardOutput.ReadLine()
        p.WaitForExit()
    End Function

    ''' <summary>
    ''' Starts the weather stand-in from stubs/ on the port that tests/app.config names.
    ''' </summary>
    Friend Function WeatherStandIn() As Process
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", Quoted("WeatherService.exe") & " 8731") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadLine()
        Return p
    End Function

    ''' <summary>
    ''' Runs WeatherUpdate for a city in this assembly run as a program (see Main) and returns what
    ''' the main window then shows: text, Weather, Combo3's index, Label17, and which icons show.
    ''' </summary>
    Friend Function WeatherShown(ByVal city As String, ByVal networking As Boolean) As String()
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", Quoted("WindowsApplication1.Tests.exe") & " " & city & " " & networking) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        WeatherShown = p.StandardOutput.ReadLine().Split("|"c)
        p.WaitForExit()
    End Function

    ''' <summary>
    ''' Mono reads application settings from the entry assembly's config file, which a test's
    ''' domain has none of. Run as a program, this assembly's config points the weather service at
    ''' the stand-in, as the program's own config does for a run.
    ''' </summary>
    Friend Sub Main(ByVal args() As String)
        Run(Sub()
                Behind()
                MainWindow.Check2.Checked = CBool(args(1))
                Invoke(MainWindow, "WeatherUpdate", args(0))
                Console.WriteLine(String.Join("|", MainWindow.WeatherTxt.Text, Weather, MainWindow.Combo3.SelectedIndex, MainWindow.Label17.Text,
                                              MainWindow.WeatherPic.Visible AndAlso MainWindow.WeatherPic.Image IsNot Nothing,
                                              MainWindow.WeatherPic1.Visible AndAlso MainWindow.WeatherPic2.Image IsNot Nothing))
            End Sub)
    End Sub

    ''' <summary>
    ''' Lets the window manager answer, pumping messages until done or three seconds pass.
    ''' </summary>
    Friend Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(3)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Function Quoted(ByVal file As String) As String
        Return """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file) & """"
    End Function

    ''' <summary>
    ''' The next time the dialog opens, the file is typed into it and Open is pressed.
    ''' </summary>
    Friend Sub Pick(ByVal d As FileDialog, ByVal file As String)
        Dialog = d
        DialogFile = file
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Said.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                f.DialogResult = Reply
            End If
        Next
        If Dialog IsNot Nothing AndAlso Hidden(Dialog, "form").Visible Then
            Hidden(Dialog, "fileNameComboBox").Text = DialogFile
            CType(Hidden(Dialog, "openSaveButton"), Button).PerformClick()
            Dialog = Nothing
        End If
    End Sub

    Private Function Hidden(ByVal o As Object, ByVal name As String) As Control
        Dim t As Type = o.GetType()
        Do Until t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>
    ''' Calls a member of the program that is not public, as its own events would.
    ''' </summary>
    Friend Function Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return Unwrapped(target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance), target, args)
    End Function

    ''' <summary>
    ''' Clicks a control as a person would, through its Click event.
    ''' </summary>
    Friend Sub Click(ByVal c As Control)
        Raise(c, "OnClick")
    End Sub

    ''' <summary>
    ''' Raises a control's event through its On method, e.g. OnClick.
    ''' </summary>
    Friend Sub Raise(ByVal c As Control, ByVal method As String)
        Unwrapped(GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance), c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Invokes a method and lets an exception it throws through as it is.
    ''' </summary>
    Private Function Unwrapped(ByVal method As MethodInfo, ByVal target As Object, ByVal args() As Object) As Object
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function
End Module

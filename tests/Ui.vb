Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one thread that owns the program's default instances (My.Forms keeps one
''' set per thread), answers message boxes and file dialogs there, and gives each test a fresh
''' config.cfg made from the shipped SQL in a temporary folder.
''' </summary>
Friend Module Ui
    Friend Reply As DialogResult = DialogResult.Yes
    Friend ReadOnly Said As New List(Of String)
    Private Host As Form
    Private Dialog As FileDialog, DialogFile As String

    ''' <summary>
    ''' The default instances of the two windows, as the program reaches them.
    ''' </summary>
    Friend ReadOnly Property Main As Form1
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms.Form1
        End Get
    End Property

    Friend ReadOnly Property Settings As Form2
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
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "data"))
        For Each f As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
            IO.File.Copy(f, IO.Path.Combine(dir, "data", IO.Path.GetFileName(f)))
        Next
        Sql(dir, "")
        Fullpath = dir & IO.Path.DirectorySeparatorChar
        ErrOpenBase = 0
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
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Clicks a control as a person would, through its Click event.
    ''' </summary>
    Friend Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub
End Module

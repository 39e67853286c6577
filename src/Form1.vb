Imports System.Runtime.InteropServices
Imports WindowsApplication1.cn.com.webxml.www
Public Class Form1
    Public Sub New()
        InitializeComponent()
        ' Registered here rather than through a Handles clause; Form1_MouseMove subtracts
        ' mouse_offset from the cursor position to place the window while it is dragged.
        AddHandler Me.MouseDown, AddressOf Form1_MouseDown
    End Sub
#Region "API"
    'API申明
    Friend Const SE_PRIVILEGE_ENABLED As Integer = &H2
    ''' <summary>
    ''' Access rights DoExitWin asks for on the process token: it must both read the token and
    ''' change its privileges.
    ''' </summary>
    Friend Const TOKEN_QUERY As Integer = &H8
    Friend Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    ''' <summary>
    ''' The privilege ExitWindowsEx needs before it will shut down or reboot; DoExitWin enables it
    ''' on this process's token.
    ''' </summary>
    Friend Const SE_SHUTDOWN_NAME As String = "SeShutdownPrivilege"

    'ExitWindowsEx() API参数
    Friend Const EWX_LOGOFF As Integer = &H0
    ''' <summary>
    ''' Flags for ExitWindowsEx, combined with Or; Reboot, PowerOff and LogoOff each add EWX_FORCE
    ''' to one action.
    ''' </summary>
    Friend Const EWX_SHUTDOWN As Integer = &H1
    Friend Const EWX_REBOOT As Integer = &H2
    Friend Const EWX_FORCE As Integer = &H4
    Friend Const EWX_POWEROFF As Integer = &H8
    Friend Const EWX_FORCEIFHUNG As Integer = &H10

    ''' <summary>
    ''' Mirrors a Win32 TOKEN_PRIVILEGES holding exactly one privilege. Pack:=1 keeps the layout at
    ''' 4 + 8 + 4 = 16 bytes; default alignment would pad 4 bytes before the 8-byte Luid and shift
    ''' Attr.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure TokPriv1Luid
        Public Count As Integer
        Public Luid As Long
        Public Attr As Integer
    End Structure

    <DllImport("kernel32.dll", ExactSpelling:=True)> _
    Friend Shared Function GetCurrentProcess() As IntPtr
    End Function
    ''' <summary>
    ''' Declare without Auto binds the ANSI entry point; phtok receives the token handle that
    ''' DoExitWin passes on to AdjustTokenPrivileges.
    ''' </summary>
    Friend Declare Function OpenProcessToken Lib "advapi32.dll" (ByVal h As IntPtr, ByVal acc As Integer, ByRef phtok As IntPtr) As Boolean
    ''' <summary>
    ''' Auto lets the runtime pick the ANSI or Unicode entry point to match the string arguments;
    ''' pluid is filled by reference.
    ''' </summary>
    Friend Declare Auto Function LookupPrivilegeValue Lib "advapi32.dll" (ByVal host As String, ByVal name As String, ByRef pluid As Long) As Boolean
    Friend Declare Function AdjustTokenPrivileges Lib "advapi32.dll" (ByVal htok As IntPtr, ByVal disall As Boolean, ByRef newst As TokPriv1Luid, ByVal len As Integer, ByVal prev As IntPtr, ByVal relen As IntPtr) As Boolean
    Friend Declare Function ExitWindowsEx Lib "user32.dll" (ByVal flg As Integer, ByVal rea As Integer) As Boolean
    ''' <summary>
    ''' Runs the shutdown sequence in a fixed order: open this process's token, look up the shutdown
    ''' privilege, enable it, then call ExitWindowsEx. If the privilege step is moved after
    ''' ExitWindowsEx, the shutdown and reboot requests are refused.
    ''' </summary>
    Private Shared Sub DoExitWin(ByVal flg As Integer)
        Dim tp As TokPriv1Luid
        Dim pcs As IntPtr = GetCurrentProcess()
        Dim htok As IntPtr = IntPtr.Zero
        Dim bRet As Boolean = OpenProcessToken(pcs, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, htok)
        ' One privilege entry, marked enabled; Luid is filled in by the next call.
        tp.Count = 1
        tp.Luid = 0
        tp.Attr = SE_PRIVILEGE_ENABLED
        bRet = LookupPrivilegeValue(Nothing, SE_SHUTDOWN_NAME, tp.Luid)
        ' False for disall means only the listed privilege changes; the zero length and null
        ' pointers mean the previous state is not returned.
        bRet = AdjustTokenPrivileges(htok, False, tp, 0, IntPtr.Zero, IntPtr.Zero)
        bRet = ExitWindowsEx(flg, 0)
    End Sub
    ''' <summary>
    ''' EWX_FORCE closes other programs without letting them prompt or cancel.
    ''' </summary>
    Public Shared Sub Reboot()
        DoExitWin(EWX_REBOOT Or EWX_FORCE)
    End Sub
    Public Shared Sub PowerOff()
        ' Called from Ring_Tick when the clock reaches the scheduled shutdown time.
        DoExitWin(EWX_POWEROFF Or EWX_FORCE)
    End Sub
    Public Shared Sub LogoOff()
        DoExitWin(EWX_LOGOFF Or EWX_FORCE)
    End Sub
#End Region
#Region "加载窗体"

    ''' <summary>
    ''' Startup order matters. It refuses a second instance, sets state, validates the serial, and
    ''' builds the UI and quick buttons. The combo boxes are filled and WeatherUpdate runs while
    ''' InitForm is True, so their change handlers skip the schedule query. Only then is
    ''' LoadAutoRing called once for the first ring.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        '检测是否已开启程序
        Dim myProcesses As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)
        ' The array includes this process, so an upper bound above 0 means at least two instances;
        ' with two running the bound is 1.
        If myProcesses.GetUpperBound(0) > 0 Then
            MsgBox("魔铃2012已在运行中，请勿重复打开，请检查系统托盘图标！", MsgBoxStyle.Critical)
            End
        End If
        ' Starts on top, matching Check1, which the designer creates checked.
        TopMost = True
        '应用ICON
        NotifyIcon1.Icon = Me.Icon
        '初始化全局变量
        If Strings.Right(Application.StartupPath, 1) = "" Then
            Fullpath = Application.StartupPath
        Else
            ' Fullpath keeps a trailing separator of the platform so relative paths such as
            ' "data/b0", which Windows takes too, can be appended directly.
            Fullpath = Application.StartupPath & IO.Path.DirectorySeparatorChar
        End If
        ' AutoRing is the flag PictureBox1_Click flips; 0 is automatic mode, in which the program
        ' starts with the Ring timer on. MoveEnable 1 allows window dragging.
        AutoRing = 0
        MoveEnable = 1
        ErrOpenBase = 0
        Syserror = 0
        RingTimes = 0
        RingTimes1 = 0
        '日期初始化
        Xingqi = Weekday(Now, FirstDayOfWeek.Monday)
        ' Xingqi and MyDay number the days Monday 1 to Sunday 7, as the settings window stores
        ' dayoftheweek, which LoadAutoRing compares against.
        MyDay = Xingqi
        ' Start time of this run; Timer2_Tick measures the two-hour trial limit and backward clock
        ' changes from it.
        RunTimeRecord = Now
        ChangeSet = 0
        Balance = 0
        Weather = 0
        project = 1
        Softver = "魔铃2012 V3.0α内部测试版 Build 20120302"
        '支持的文件类型
        Mediatype = "所有支持的格式|*.wma;*.wax;*.wmv;*.wvx;*.asf;*.asx;*.wpl;*.wm;*.wmx;*.wmd;*.wmz;*.dvr-ms;*.vob;*.cda;*.mp3;*.m3u;*.avi;*.wav;*.mpeg;*.mpg;*.mpe;*.m1v;*.mp2;*.mpv2;*.mpa;*.mid;*.midi;*.rmi;*.aif;*.aifc;*.aiff;*.au;*.snd|所有文件|*.*"
        HelpProvider.HelpNamespace = Fullpath & "\readme.chm"
        '获取系统信息
        GetSysinfo()
        ' GetSysinfo sets Syserror; 1 ends the program before the serial check uses Schoolname and
        ' Serialno.
        Select Case Syserror
            Case 1 '获取系统信息失败
                MsgBox("系统信息错误，请联系作者！程序异常退出！")
                Me.Close()
                End
        End Select
        '检验合法性
        If Serialno <> Procode(Schoolname) And Serialno <> Democode(Schoolname) Then
            ' Prodemo records the result of the check: 0 rejected, 2 trial, 1 full.
            MsgBox("您使用的是盗版，请联系作者购买序列号，按确定键退出")
            Prodemo = 0
            Me.Close()
            End
        ElseIf Serialno = Democode(Schoolname) Then
            ' Only the trial enables Timer2. Its designer interval is 60000 ms, so the limit is
            ' checked once a minute.
            MsgBox("您使用的是试用版，两小时后将停止自动打铃，按确定键继续")
            Prodemo = 2
            Label17.Text = "本软件注册给：" & Schoolname & "（试用版）"
            Timer2.Enabled = True
        Else
            Prodemo = 1
            Label17.Text = "本软件注册给：" & Schoolname & "（正式版）"
            Timer2.Enabled = False

        End If
        '初始化窗体
        Check2.Checked = (IsLink <> 0)
        '初始化背景
        Me.BackgroundImage = System.Drawing.Image.FromFile(Fullpath & "data/b0" & FormColor & ".dat")
        '加载快捷按钮设置
        LoadShortCut()
        '加载快捷按钮音乐地址
        GetShortCutSong()
        '加载播放列表
        GetPlayList()
        '隐藏 webbrowser 控件
        WebBrowser1.Hide()
        '加载窗体设置完毕
        InitForm = True
        '播放方案设置
        Combo1.BeginUpdate()
        ' Ten plans; Combo1_SelectedIndexChanged turns index 0..9 into project 1..10.
        Combo1.Items.Add("方案一")
        Combo1.Items.Add("方案二")
        Combo1.Items.Add("方案三")
        Combo1.Items.Add("方案四")
        Combo1.Items.Add("方案五")
        Combo1.Items.Add("方案六")
        Combo1.Items.Add("方案七")
        Combo1.Items.Add("方案八")
        Combo1.Items.Add("方案九")
        Combo1.Items.Add("方案十")
        Combo1.SelectedIndex = 0
        Combo1.EndUpdate()
        Combo2.BeginUpdate()
        ' The list starts on Monday and ends on Sunday, unlike DayOfWeek, which starts at Sunday
        ' 0.
        Combo2.Items.Add("星期一")
        Combo2.Items.Add("星期二")
        Combo2.Items.Add("星期三")
        Combo2.Items.Add("星期四")
        Combo2.Items.Add("星期五")
        Combo2.Items.Add("星期六")
        Combo2.Items.Add("星期天")
        Combo2.EndUpdate()
        ' Maps the day to the combo order: each day moves down one, so Wednesday 3 becomes index
        ' 2 and Sunday 7 index 6.
        Combo2.SelectedIndex = Xingqi - 1
        Combo3.BeginUpdate()
        ' Index 0 and 1 match the Weather values 0 and 1 that LoadAutoRing receives.
        Combo3.Items.Add("晴好天气")
        Combo3.Items.Add("恶劣天气")
        Combo3.SelectedIndex = 0
        Combo3.EndUpdate()
        ' May set Weather and Combo3; with InitForm still True the combo handler does not query
        ' the schedule, so the single LoadAutoRing below sees the final Weather.
        WeatherUpdate(MyCity)
        '激活自动铃声
        Auto = LoadAutoRing(project, MyDay, Weather)
        '状态初始化完毕
        InitForm = False
    End Sub
#End Region
#Region "窗体移动"
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The grab offset is where the form was pressed, in its own coordinates.
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' Any click on the form body closes an open skin palette.
    ''' </summary>
    Private Sub Form1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If PictureBox2.Visible = True Then
            HideColor()
        End If
    End Sub
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If MoveEnable = 1 Then
            ' Drags with either left or right button, but only while MoveEnable is 1; dialogs and
            ' the playlist panel clear it.
            If e.Button = System.Windows.Forms.MouseButtons.Left Or e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim Mp As Point
                ' MousePosition is in screen coordinates; subtracting the grab offset keeps the
                ' grabbed point under the cursor. Cursor (500, 300) with offset (30, 10) puts the
                ' window at (470, 290).
                Mp = sender.findform.MousePosition
                Mp.Offset(-mouse_offset.X, -mouse_offset.Y)
                sender.findform.Location = Mp
            End If
        End If
    End Sub
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Minimizing hides the form and shows the tray icon; the ShowInTaskbar setting leaves the
        ' tray as the only way back.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Visible = False
            Me.NotifyIcon1.Visible = True
        End If
    End Sub
#End Region
#Region "窗体控制常规按钮"
    ''' <summary>
    ''' Restores from the tray and hides the icon again, undoing Form1_Resize.
    ''' </summary>
    Private Sub notifyIcon1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NotifyIcon1.Click
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.NotifyIcon1.Visible = False
    End Sub
    Private Sub Winmini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Winmini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub winclose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles winclose1.Click
        If MsgBox("退出软件将无法继续响铃，你确定要退出本程序吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' End follows Close, so the process stops at once, including the Ring timer and the
        ' player.
        Me.Close()
        End
    End Sub
    Private Sub winclose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles winclose2.Click
        If MsgBox("退出软件将无法继续响铃，你确定要退出本程序吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Close()
        End
    End Sub
    Private Sub aboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aboutme.Click
        ' Shows the version text set into Softver during Form1_Load.
        MsgBox("author@mail.example 小铃工作室出品" & vbLf & vbLf & Softver, MsgBoxStyle.OkOnly, "Copyright 2012 示例学校版权所有")
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Each click swaps the button image, toggles AutoRing between 0 and 1, and enables or
        ' disables the Ring timer, which drives both automatic bells and scheduled shutdown.
        If AutoRing = 0 Then
            PictureBox1.Image = System.Drawing.Image.FromFile(Fullpath & "data/r2.dat")
            AutoRing = 1
            Ring.Enabled = False
            Label17.Text = "手动模式启用，所有闹铃停止！"
        Else
            PictureBox1.Image = System.Drawing.Image.FromFile(Fullpath & "data/r21.dat")
            AutoRing = 0
            Ring.Enabled = True
            Label17.Text = "自动闹铃模式打开！"
        End If
    End Sub
#End Region
#Region "设置窗体换肤"
    ''' <summary>
    ''' Toggles the palette: the frame PictureBox2 and the five colour swatches are shown or hidden
    ''' together.
    ''' </summary>
    Private Sub skin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skin.Click
        If PictureBox2.Visible = True Then
            HideColor()
        Else
            PictureBox2.Visible = True
            c1.Visible = True
            c2.Visible = True
            c3.Visible = True
            c4.Visible = True
            c5.Visible = True
        End If
    End Sub
    Private Sub c1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1.Click
        ' Swatch n loads data/b0n.dat, the same name pattern Form1_Load builds from FormColor, and
        ' passes n to ChangeColor.
        Me.BackgroundImage = System.Drawing.Image.FromFile(Fullpath & "data/b01.dat")
        HideColor()
        ChangeColor(1)
    End Sub
    ''' <summary>
    ''' Hides every palette part; used by the swatches, the skin button and clicks on the form.
    ''' </summary>
    Private Sub HideColor()
        c1.Visible = False
        c2.Visible = False
        c3.Visible = False
        c4.Visible = False
        c5.Visible = False
        PictureBox2.Visible = False
    End Sub
    Private Sub c2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c2.Click
        Me.BackgroundImage = System.Drawing.Image.FromFile(Fullpath & "data/b02.dat")
        HideColor()
        ChangeColor(2)
    End Sub
    Private Sub c3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c3.Click
        Me.BackgroundImage = System.Drawing.Image.FromFile(Fullpath & "data/b03.dat")
        HideColor()
        ChangeColor(3)
    End Sub
    Private Sub c4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c4.Click
        Me.BackgroundImage = System.Drawing.Image.FromFile(Fullpath & "data/b04.dat")
        HideColor()
        ChangeColor(4)
    End Sub
    Private Sub c5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c5.Click
        Me.BackgroundImage = System.Drawing.Image.FromFile(Fullpath & "data/b05.dat")
        HideColor()
        ChangeColor(5)
    End Sub
#End Region
#Region "窗体上置"
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        If Check1.Checked = True Then
            TopMost = True
        Else
            TopMost = False
        End If
    End Sub
#End Region
#Region "时间显示"
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Literal Chinese characters pass through ToString unchanged; ddd is the current culture's
        ' short weekday name. Timer1 fires every 1000 ms.
        Label16.Text = Now.ToString("现在是yyyy年M月d日 HH:mm:ss ddd")
    End Sub
#End Region
#Region "播放文件"
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Dragging is turned off while the file dialog is open; Movetime turns it back on one
        ' second later.
        MoveEnable = 0
        Panel1.Visible = False '暂时关闭播放列表

        With OpenFileDialog1
            .Filter = Mediatype
            .FilterIndex = 1
            .Title = "打开播放一个文件"
            .FileName = ""

        End With
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Stops the current sound and replaces CurrentList with just the chosen file, so a
            ' ring or list playing now is dropped.
            Player.Ctlcontrols.stop()
            strFileName = OpenFileDialog1.FileName
            Media = Player.newMedia(strFileName)
            CurrentList.clear()
            CurrentList.appendItem(Media)
            Player.Ctlcontrols.play()
        End If
        ' Started whether or not a file was chosen, so dragging always resumes.
        Movetime.Enabled = True
    End Sub
#End Region
#Region "显示播放列表"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Shows or hides the playlist editor panel over the player.
        If Panel1.Visible = False Then
            Panel1.Visible = True

        Else
            Panel1.Visible = False
        End If
    End Sub
#End Region
#Region "播放列表设置"
    '隐藏播放列表
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Visible = False
        ' Dragging resumes one second after the panel closes.
        Movetime.Enabled = True
    End Sub
    '添加到列表
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Dragging stays off after this dialog until Movetime is started again, for example by
        ' closing the panel with Button8.
        MoveEnable = 0
        '打开文件框
        With OpenFileDialog1
            .Filter = Mediatype
            .FilterIndex = 1
            .Title = "添加一个文件到播放列表"
            .FileName = ""

        End With
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            strFileName = OpenFileDialog1.FileName
            ' Only the on-screen list changes; the database copy is updated by Button7.
            ListBox1.Items.Add(strFileName)
        End If
    End Sub
    '移动时间，为解决播放列表移动闪窗的问题
    Private Sub Movetime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Movetime.Tick
        ' One-shot: it re-enables dragging and stops itself, so each start gives a single
        ' one-second delay.
        MoveEnable = 1
        Movetime.Enabled = False
    End Sub
    '删除功能
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ListBox1.Items.Remove(ListBox1.SelectedItem)
    End Sub
    '清除列表
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel1.Visible = False
        ' The panel is hidden before asking; if the user answers No, nothing in the list or the
        ' database changes.
        If MsgBox("清空播放列表之后无法恢复，你确定要清空吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        OpenDataBase2()
        ' Empties the saved playlist table in the second database before the on-screen list is
        ' cleared.
        conn2.Execute("delete from playlist")
        CloseDataBase2()
        ListBox1.Items.Clear()
    End Sub
    '向上
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Without a selection there is nothing to move.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Dim i As Int16
        Dim item As Object

        With ListBox1
            i = .SelectedIndex
            item = .SelectedItem
            ' The top item cannot move up. Otherwise the item is taken out and reinserted one slot
            ' higher, for example index 3 to 2, and re-selected so repeated clicks keep moving it.
            If i > 0 Then
                .Items.RemoveAt(.SelectedIndex)
                .Items.Insert(i - 1, item)
                .SelectedItem = item
            End If
        End With
    End Sub
    '向下
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Dim i As Int16
        Dim item As Object

        With ListBox1
            i = .SelectedIndex
            item = .SelectedItem
            ' The last item cannot move down; the rest works like Button3 in the other direction.
            If i < .Items.Count - 1 Then
                .Items.RemoveAt(.SelectedIndex)
                .Items.Insert(i + 1, item)
                .SelectedItem = item
            End If
        End With
    End Sub
#End Region
#Region "播放方案选择"
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Skipped while Form1_Load fills the combo, so the schedule is queried once at the end of
        ' loading.
        If InitForm = True Then Exit Sub
        project = Combo1.SelectedIndex + 1
        Auto = LoadAutoRing(project, MyDay, Weather)
    End Sub
#End Region
#Region "加载自动铃声"
    ''' <summary>
    ''' Finds the next bell and the next shutdown. It sets NextRingId, NextHour, NextMinute and
    ''' RingTimes from the first schedule row for the plan, for the weekday or for every day (0),
    ''' and for the weather. It sets IsPowerOff, Offhour and Offminute from the poweroff table. It
    ''' returns 1 if a bell remains today and 0 if not; callers store this in Auto, which Ring_Tick
    ''' reads.
    ''' </summary>
    Private Function LoadAutoRing(ByVal plan As Int16, ByVal dayNumber As Int16, ByVal weatherMode As Int16) As Int16
        Dim FunctionReturnValue As Int16
        rs = New ADODB.Recordset
        Select Case weatherMode
            Case 0
                ' For Weather 0, rows of every weather mode. The inner query keeps hours from now
                ' on; the outer one drops rows in the current hour at or before the current
                ' minute. At 10:15, 10:15 and 9:50 are out, and 10:16 comes before 11:00.
                Sqlstr = "select top 1 * from ( select * from schedule where project=" & plan & " and ( dayoftheweek=" & dayNumber & " or dayoftheweek=0) and int(starthour)>=" & Hour(Now) & _
                        ") where not (int(starthour)=hour(now()) and int(startminute)<= minute(now())) order by int(starthour),int(startminute)"
            ' For Weather 1, rows whose weather is not 1, filtered by the same time rule as the
            ' case above.
            Case 1
                Sqlstr = "select top 1 * from ( select * from schedule where project=" & plan & " and ( dayoftheweek=" & dayNumber & " or dayoftheweek=0) and weather<>1 and int(starthour)>=" & Hour(Now) & _
                        ") where not (int(starthour)=hour(now()) and int(startminute)<= minute(now())) order by int(starthour),int(startminute)"

        End Select
        OpenDataBase()
        rs.Open(Sqlstr, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        ' EOF means no bell is left today; NextRingId, NextHour and NextMinute then keep their old
        ' values, but Auto becomes 0 and Ring_Tick ignores them.
        If rs.EOF = False Then
            FunctionReturnValue = 1
            NextRingId = Int(rs.Fields("ringfile").Value)
            NextHour = Int(rs.Fields("starthour").Value)
            NextMinute = Int(rs.Fields("startminute").Value)
            RingTimes = Int(rs.Fields("times").Value)
        Else
            FunctionReturnValue = 0
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        ' The weekday comes from the clock, not from dayNumber, so the weekday combo does not change
        ' shutdown. Only rows with inuse=1 at a time still ahead are taken, by the same hour and
        ' minute rule as the bells.
        Sqlstr = "select top 1 * from ( select * from poweroff where project=" & plan & " and dayoftheweek=" & Weekday(Now, FirstDayOfWeek.Monday) & " and int(offhour)>=" & Now.Hour & " and inuse=1) where not (int(offhour)=hour(now()) and int(offminute)<= minute(now()))"
        rs.Open(Sqlstr, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.EOF = False Then
            IsPowerOff = 1
            Offhour = Int(rs.Fields("offhour").Value)
            Offminute = Int(rs.Fields("offminute").Value)
        Else
            IsPowerOff = 0
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        ' Both queries share rs and conn; the connection is closed after the second one.
        rs = Nothing
        CloseDataBase()
        Return FunctionReturnValue
    End Function
#End Region
#Region "加载快捷按钮"
    ''' <summary>
    ''' Copies the captions of the first ten shortcut rows, in id order, onto Label6 to Label15;
    ''' Label6 is quick button 1. The table needs at least ten rows.
    ''' </summary>
    Private Sub LoadShortCut()
        rs = New ADODB.Recordset
        Sqlstr = "select * from shortcut order by id"
        OpenDataBase()
        rs.Open(Sqlstr, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Label6.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label7.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label8.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label9.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label10.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label11.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label12.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label13.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label14.Text = rs.Fields("caption").Value
        rs.MoveNext()
        Label15.Text = rs.Fields("caption").Value
        rs.MoveNext()
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        CloseDataBase()
    End Sub
#End Region
#Region "立即对时"
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Time sync runs only when networking is allowed; the result is handled in
        ' WebBrowser1_DocumentCompleted.
        If Check2.Checked = True Then
            Label17.Text = "正在连接网络，请稍候……"
            WebBrowser1.Navigate("http://www.time.ac.cn/stime.asp")
            WebBrowser1.Refresh()
        Else
            If MsgBox("当前设置为不允许联网，是否改为允许联网？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            Check2.Checked = True
            Label17.Text = "已启用联网模式，现在您可以对时了！"
            ' Saves the setting through ChangeLink and updates IsLink, which Form1_Load reads into
            ' Check2.
            ChangeLink(True)
            IsLink = True
        End If
    End Sub
#End Region
#Region "对时程序"
    ''' <summary>
    ''' Parses the server time out of the loaded page and sets the system clock. A page without the
    ''' fixed marker text counts as a failure.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim pageText, timeText As String

        If InStr(WebBrowser1.Document.Body.InnerText, "陕西天文台") = 0 Then
            Label17.Text = "网络对时失败，请稍后再试！"
            Exit Sub
        End If


        pageText = WebBrowser1.Document.Body.InnerText

        ' InStr points at the first character of the 7-character label, so +7 lands just after it;
        ' 20 characters are taken and line breaks removed.
        timeText = Trim(Replace(Mid(pageText, InStr(pageText, "服务器时间: ") + 7, 20), vbCrLf, ""))
        timeText = Replace(timeText, " ", "")
        ' Splits at the last "日": a string like "Y年M月D日hh:mm:ss" gives the time "hh:mm:ss" and the
        ' date "Y年M月D日", which the next three replacements turn into "Y-M-D".
        Dim timest As String = Strings.Right(timeText, Len(timeText) - InStrRev(timeText, "日"))
        Dim datest As String = Strings.Left(timeText, Len(timeText) - Len(timest))
        datest = Replace(datest, "年", "-")
        datest = Replace(datest, "月", "-")
        datest = Replace(datest, "日", "")
        ' Checks the joined date and time before anything is changed. Setting Today and TimeOfDay
        ' changes the system clock itself and needs the rights to do so.
        If IsDate(datest + " " + timest) Then
            Today = CDate(datest)
            TimeOfDay = CDate(timest)
            Label17.Text = "网络对时成功，系统时间已校正！"
        Else
            Label17.Text = "网络对时失败，请检查网络连接！"
        End If
    End Sub
#End Region
#Region "点击快捷按钮"
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        ClickButton(1)
    End Sub
    ''' <summary>
    ''' Plays quick-button sound id (1..10) from Song(id - 1) in place of whatever is playing. It
    ''' returns 0, or 1 after showing a message when the file cannot be opened or played.
    ''' </summary>
    Private Function ClickButton(ByVal id As Int16) As Int16
        On Error GoTo L0
        Player.Ctlcontrols.stop()
        Media = Player.newMedia(Song(id - 1))
        CurrentList.clear()
        CurrentList.appendItem(Media)
        Player.Ctlcontrols.play()
        Return 0
L0:     ClickButton = 1
        MsgBox("铃声文件不能正常播放，请更换铃声文件！")
    End Function
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        ClickButton(2)
    End Sub
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        ClickButton(3)
    End Sub
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        ClickButton(4)
    End Sub
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        ClickButton(5)
    End Sub
    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        ClickButton(6)
    End Sub
    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        ClickButton(7)
    End Sub
    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        ClickButton(8)
    End Sub
    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        ClickButton(9)
    End Sub
    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        ClickButton(10)
    End Sub
#End Region
#Region "试用与注册控制"
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Start time more than an hour ahead of now means the clock was set back; the program
        ' stops.
        If DateDiff("h", Now, RunTimeRecord) > 1 Then
            MsgBox("系统时间被修改超出了正常范围！如果是由本软件引起的，请暂停使用网络对时功能！")
            Ring.Enabled = False
            PictureBox1.Enabled = False
            Label20.Enabled = False
            Ring.Enabled = False
            Timer2.Enabled = False
            End
        End If
        ' DateDiff "h" counts hour boundaries crossed: a start at 8:00 reaches 2 at 10:00, and a
        ' start at 8:59 also reaches 2 at 10:00. Only ringing is stopped, and Timer2 stops itself.
        If DateDiff("h", RunTimeRecord, Now) >= 2 Then
            MsgBox("试用时间到，自动闹铃停止！")
            Ring.Enabled = False
            PictureBox1.Enabled = False
            Timer2.Enabled = False
        End If
    End Sub
#End Region
#Region "铃声控制"
    ''' <summary>
    ''' Runs every 900 ms, so each wall-clock second, including second 0, is seen at least once.
    ''' Ringing is followed at once by LoadAutoRing, which moves NextHour and NextMinute to a later
    ''' minute. A second tick in the same second therefore does not ring again.
    ''' </summary>
    Private Sub Ring_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ring.Tick
        If Auto = 0 Then
            Label18.Text = "下次闹铃：今天没有了！"
        Else
            ' Pads the minute to two digits: NextMinute = 5 shows as "时05分".
            If Len(CStr(NextMinute)) = 2 Then
                Label18.Text = "下次闹铃：" & NextHour & "时" & NextMinute & "分"
            Else
                Label18.Text = "下次闹铃：" & NextHour & "时0" & NextMinute & "分"
            End If
            If Now.Hour = NextHour And Now.Minute = NextMinute And Now.Second = 0 Then
                ' A bell still playing from the previous match is cut off before the new one
                ' starts.
                If PlayNow = 1 Then Player.Ctlcontrols.stop() '立即关闭前一次铃声
                PlayNow = 1  '更新列表已经播放铃声的状态
                OpenRing = 0
                ' The schedule is reloaded even after a failed play, so the next bell is still
                ' picked up.
                If PlayRing(NextRingId) = False Then
                    Label17.Text = "出现错误，铃声未能正常播放！"
                    PlayNow = 0
                    Auto = LoadAutoRing(project, MyDay, Weather)
                    Exit Sub
                End If
                Auto = LoadAutoRing(project, MyDay, Weather)
            End If
        End If
        ' ChangeSet at 1 requests a schedule reload on the next tick; it is reset after the
        ' reload.
        If ChangeSet = 1 Then
            Auto = LoadAutoRing(project, MyDay, Weather)
            ChangeSet = 0
        End If

        '激活自动关机功能
        If IsPowerOff = 1 Then
            If Len(CStr(Offminute)) = 2 Then
                Label18.Text = Label18.Text & "　关机：" & Trim(Str(Offhour)) & "时" & Trim(Str(Offminute)) & "分"
            Else
                Label18.Text = Label18.Text & "　关机：" & Trim(Str(Offhour)) & "时0" & Trim(Str(Offminute)) & "分"
            End If
            ' At second 0 of the shutdown minute, PowerOff forces the machine off through DoExitWin.
            If Now.Hour = Offhour And Now.Minute = Offminute And Now.Second = 0 Then
                Label18.Text = "正在关机……"
                PowerOff()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills CurrentList with the ring file from GetRingUrl, added RingTimes + 1 times (RingTimes 2
    ''' gives three plays), then starts playback. It returns False on any error.
    ''' </summary>
    Private Function PlayRing(ByVal id As Int16) As Boolean
        Dim i As Int16

        On Error GoTo L0
        Media = Player.newMedia(GetRingUrl(id))
        CurrentList.clear()
        For i = 0 To RingTimes
            CurrentList.appendItem(Media)
        Next
        Player.Ctlcontrols.play()
        Return True
L0:     Return False
    End Function

#End Region
#Region "天气更新"
    ''' <summary>
    ''' Chooses the weather mode. With networking on, it asks the web service for the city and maps
    ''' the ninth and tenth returned items to local .dat icons. Weather becomes 0 only if both icon
    ''' numbers are 2 or less. With networking off, or on any failure (L1), it falls back to good
    ''' weather and the default icon. AutoChange is True throughout, so Combo3's handler does not
    ''' overwrite the icons.
    ''' </summary>
    Private Sub WeatherUpdate(ByVal city As String)
        Dim forecast() As String
        AutoChange = True
        If Check2.Checked = True Then
            On Error GoTo L1
            Dim weatherService As New WeatherWebService
            forecast = weatherService.getWeatherbyCityName(city)
            ' "1.gif" becomes "1.dat", naming an image file in the data folder.
            Weather1 = Trim(Replace(forecast(8), "gif", "dat"))
            Weather2 = Trim(Replace(forecast(9), "gif", "dat"))
            If Weather1 = "nothing.dat" Or Weather2 = "nothing.dat" Or Weather1 = "" Or Weather2 = "" Then GoTo L1
            ' Equal icons show one large "a_" image; different ones show an "b_" image for the
            ' first and a plain one for the second.
            If Weather1 = Weather2 Then
                WeatherPic1.Image = Nothing
                WeatherPic2.Image = Nothing
                WeatherPic1.Visible = False
                WeatherPic2.Visible = False
                WeatherPic.Visible = True
                WeatherPic.Image = System.Drawing.Image.FromFile(Fullpath & "data/a_" & Weather1)
            Else
                WeatherPic.Image = Nothing
                WeatherPic.Visible = False
                WeatherPic1.Visible = True
                WeatherPic2.Visible = True
                WeatherPic1.Image = System.Drawing.Image.FromFile(Fullpath & "data/b_" & Weather1)
                WeatherPic2.Image = System.Drawing.Image.FromFile(Fullpath & "data/" & Weather2)
            End If
            ' The shown text is the part of the seventh item after its last space.
            WeatherTxt.Text = Strings.Right(forecast(6), Len(forecast(6)) - InStrRev(forecast(6), " "))
            If IsNumeric(Replace(Weather1, ".dat", "")) = True And IsNumeric(Replace(Weather2, ".dat", "")) = True Then
                ' For example, 1.dat and 7.dat give 7 > 2, so bad weather (1); names that are not
                ' numbers jump to L1.
                If Int(Replace(Weather1, ".dat", "")) <= 2 And Int(Replace(Weather2, ".dat", "")) <= 2 Then
                    Weather = 0
                    Combo3.SelectedIndex = 0
                Else
                    Weather = 1
                    Combo3.SelectedIndex = 1
                End If
            Else
                GoTo L1
            End If

        Else
            ' Networking off always means good weather and manual mode.
            Weather = 0
            Combo3.SelectedIndex = 0
            WeatherPic1.Image = Nothing
            WeatherPic2.Image = Nothing
            WeatherPic1.Visible = False
            WeatherPic2.Visible = False
            WeatherPic.Visible = True
            WeatherPic.Image = System.Drawing.Image.FromFile(Fullpath & "data/a_0.dat")
            WeatherTxt.Text = "手动调整模式"
        End If
        AutoChange = False
        Exit Sub
' Reached through On Error or GoTo; it leaves the same state as the networking-off branch.
L1:     Label17.Text = "联网不成功，启动良好天气模式！"
        Weather = 0
        Combo3.SelectedIndex = 0
        WeatherPic1.Image = Nothing
        WeatherPic2.Image = Nothing
        WeatherPic1.Visible = False
        WeatherPic2.Visible = False
        WeatherPic.Visible = True
        WeatherPic.Image = System.Drawing.Image.FromFile(Fullpath & "data/a_0.dat")
        WeatherTxt.Text = "手动调整模式"
        AutoChange = False
    End Sub
#End Region
#Region "手动点击天气"
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        ' Only a user change redraws the icon; changes made by WeatherUpdate leave its icons in
        ' place.
        If AutoChange = False Then
            WeatherPic.Visible = True
            WeatherPic1.Visible = False
            WeatherPic2.Visible = False
            Select Case Combo3.SelectedIndex
                Case 0
                    WeatherPic.Image = System.Drawing.Image.FromFile(Fullpath & "data/a_0.dat")
                    WeatherTxt.Text = "手动调整模式"
                    Weather = 0
                Case 1
                    WeatherPic.Image = System.Drawing.Image.FromFile(Fullpath & "data/a_5.dat")
                    WeatherTxt.Text = "手动调整模式"
                    Weather = 1
            End Select
        End If
        ' During Form1_Load, the schedule is queried once at the end instead of here.
        If InitForm = True Then Exit Sub
        Auto = LoadAutoRing(project, MyDay, Weather)
    End Sub
#End Region
#Region "允许联网"
    Private Sub Check2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2.Click
        ChangeLink(Check2.Checked)
    End Sub
#End Region
#Region "保存播放列表"
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim i As Int16
        ' An empty list is refused so that the saved playlist is not wiped.
        If ListBox1.Items.Count = 0 Then
            MsgBox("播放列表中没有任何文件，不能保存！")
            Exit Sub
        End If
        On Error GoTo L0
        OpenDataBase2()
        ' The table is cleared first and rewritten in list order. If Savelist fails partway, the
        ' rows written so far remain and the error message is shown.
        conn2.Execute("delete from playlist")
        CloseDataBase2()
        For i = 0 To ListBox1.Items.Count - 1
            Savelist(ListBox1.Items(i))
        Next
        MsgBox("保存列表成功！")
        Exit Sub
L0:     CloseDataBase2()
        MsgBox("保存列表失败，请稍后再试！")
    End Sub
#End Region
#Region "播放播放列表"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel1.Visible = False
        Dim i As Int16

        If ListBox1.Items.Count = 0 Then
            MsgBox("列表中没有可以播放的文件！")
            Exit Sub
        End If
        ' Replaces the player queue with every list item in order, then starts from the first.
        Player.Ctlcontrols.stop()
        CurrentList.clear()
        For i = 0 To ListBox1.Items.Count - 1
            strFileName = ListBox1.Items(i)
            Media = Player.newMedia(strFileName)
            CurrentList.appendItem(Media)
        Next
        Player.Ctlcontrols.play()
    End Sub
#End Region
#Region "设置"
    Private Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label20.Click
        ' Playback stops and this form hides while Form2 is open.
        Player.Ctlcontrols.stop()
        Form2.Show()
        Me.Visible = False

    End Sub
#End Region
#Region "声道选择"
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Each click cycles stereo, left and right: Balance 0 to 1 to 2 to 0, setting the player
        ' balance to -100, 100 and 0.
        Select Case Balance
            Case 0
                Button10.Text = "左声道"
                Player.settings.balance = -100
                Balance = 1
            Case 1
                Button10.Text = "右声道"
                Player.settings.balance = 100
                Balance = 2
            Case 2
                Button10.Text = "立体声"
                Player.settings.balance = 0
                Balance = 0
        End Select
    End Sub
#End Region
#Region "星期设置"
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If InitForm = True Then Exit Sub
        ' MyDay takes the combo index plus one, Monday 1 to Sunday 7, before the schedule is
        ' reloaded.
        MyDay = Combo2.SelectedIndex + 1
        Auto = LoadAutoRing(project, MyDay, Weather)
    End Sub
#End Region
End Class

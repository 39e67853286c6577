''' <summary>
''' One test for each job of the main window through Form1's default instance.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Runs the window's Ring_Tick handler once, at once, through Ui.Invoke, so a test need not
    ''' wait for the Ring timer to fire.
    ''' </summary>
    Private Shared Sub Tick()
        Ui.Invoke(MainWindow, "Ring_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Ticks at second 0 of the minute of at, the moment Ring_Tick rings a bell or powers off.
    ''' </summary>
    Private Shared Sub TickAt(ByVal at As Date)
        ' Polls every 50 ms until the clock reaches second 0 of at's minute. Only the minute field
        ' is compared, so a target in the next hour still matches: at 10:59:40 with at = 11:00:40
        ' the loop ends at 11:00:00. With at one minute ahead, this waits up to about a minute.
        Do Until Now.Minute = at.Minute AndAlso Now.Second = 0
            Threading.Thread.Sleep(50)
        Loop
        ' The tick lands inside second 0, the one second in which, per the summary, Ring_Tick
        ' acts.
        Tick()
    End Sub

    <Fact>
    Public Sub StartMakesTheDefaultInstanceMainAndStopsAtTheSerialCheck()
        Ui.Run(Sub()
                   ' A fresh application object, so OnCreateMainForm sets its MainForm, which must
                   ' be the same object as the default instance the other tests use.
                   Dim app As New Global.WindowsApplication1.My.MyApplication
                   Ui.Invoke(app, "OnCreateMainForm")
                   Assert.Same(MainWindow, Ui.Invoke(app, "get_MainForm"))
                   ' On the seeded config, GetSysinfo returns 0 and leaves Syserror at 0, yet
                   ' CheckSerialNo gives 0 for the stored name and serial, which is where start-up
                   ' stops.
                   Assert.Equal(0S, GetSysinfo())
                   Assert.Equal(0S, Syserror)
                   Assert.Equal("Example Middle School", Schoolname)
                   Assert.Equal(0, CheckSerialNo(Schoolname, Serialno))
                   ' With the sysinfo rows gone, the next GetSysinfo sets Syserror to 1.
                   Ui.Sql("delete from sysinfo;")
                   GetSysinfo()
                   Assert.Equal(1S, Syserror)
                   ' Syserror is assigned here without qualification, so it is shared state; it is
                   ' reset so later tests do not start with the error flag set.
                   Syserror = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub ClockShowsTheDateAndTime()
        Ui.Run(Sub()
                   ' Timer1_Tick writes the clock text, and only its fixed prefix and the current
                   ' year are checked.
                   Ui.Invoke(MainWindow, "Timer1_Tick", Nothing, EventArgs.Empty)
                   Assert.StartsWith("现在是" & Now.Year & "年", MainWindow.Label16.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutomaticBellRingsAtItsMinuteThenLoadsTheNext()
        Ui.Run(Sub()
                   Ui.Behind()
                   Dim at As Date = Now.AddMinutes(1)
                   ' Column order, as the tests use it, is ringfile, hour, minute, day, times,
                   ' weather and plan. This adds a bell for ringfile 2 at the next minute and a
                   ' bell for ringfile 3 at 23:59, both in plan 1 with day 0, which matches any
                   ' plan day.
                   Ui.Sql("delete from schedule; " & Ui.Bell & "(2,'" & at.ToString("HH") & "','" & at.ToString("mm") & "',0,2,1,1), (3,'23','59',0,0,0,1);")
                   ' Arguments are plan 1, today's plan day and good weather (0). Auto is 0 when
                   ' no later bell is found.
                   Auto = Ui.Invoke(MainWindow, "LoadAutoRing", 1S, MyDay, 0S)
                   Tick()
                   ' The hour is unpadded and the minute has two digits, so a bell at 09:05 reads
                   ' 9时05分.
                   Assert.Equal("下次闹铃：" & at.Hour & "时" & at.ToString("mm") & "分", MainWindow.Label18.Text)
                   TickAt(at)
                   ' At its minute the bell plays, and the player shows a three-item list led by
                   ' ringfile 2's bell2.wav for this bell with times 2.
                   Assert.Equal("Playing 1/3: bell2.wav", MainWindow.Player.Text)
                   ' Once it has rung, the next bell loaded is the 23:59 row.
                   Assert.Equal(59S, NextMinute)
                   ' The settings window asks for a reload through ChangeSet.
                   Ui.Sql("delete from schedule;")
                   ' ChangeSet = 1 makes the next tick reload. With the schedule now empty, Auto
                   ' becomes 0 and the tick clears the flag.
                   ChangeSet = 1
                   Tick()
                   Assert.Equal(0S, Auto)
                   Assert.Equal(0S, ChangeSet)
               End Sub)
    End Sub

    <Fact>
    Public Sub ModeButtonSwitchesTheRingTimer()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' The program starts in automatic mode: Form1_Load's AutoRing and the designer's Ring.
                   AutoRing = 0
                   MainWindow.Ring.Enabled = True
                   ' Clearing the image lets the NotNull check below prove that the click set a
                   ' picture.
                   MainWindow.PictureBox1.Image = Nothing
                   ' The first click switches to manual mode and turns the Ring timer off. The
                   ' second click turns it back on.
                   Ui.Click(MainWindow.PictureBox1)
                   Assert.False(MainWindow.Ring.Enabled)
                   Assert.Equal("手动模式启用，所有闹铃停止！", MainWindow.Label17.Text)
                   Assert.NotNull(MainWindow.PictureBox1.Image)
                   Ui.Click(MainWindow.PictureBox1)
                   Assert.True(MainWindow.Ring.Enabled)
                   Assert.Equal("自动闹铃模式打开！", MainWindow.Label17.Text)
                   ' Left off so the real timer does not tick during later tests.
                   MainWindow.Ring.Enabled = False
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickButtonPlaysItsSound()
        Ui.Run(Sub()
                   Ui.Invoke(MainWindow, "LoadShortCut")
                   ' Fills the shortcut sounds. Label7 is the quick button bound to ringfile 2, so
                   ' its click plays bell2.wav as a one-item list.
                   GetShortCutSong()
                   Assert.Equal("下课铃", MainWindow.Label7.Text)
                   Ui.Click(MainWindow.Label7)
                   Assert.Equal("Playing 1/1: bell2.wav", MainWindow.Player.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenPlaysTheChosenFile()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' Ui.Pick presets the file the dialog returns, so btnOpen plays just that file.
                   Ui.Pick(MainWindow.OpenFileDialog1, Fullpath & "ring/music1.wav")
                   Ui.Click(MainWindow.btnOpen)
                   Assert.Equal("Playing 1/1: music1.wav", MainWindow.Player.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistLoadsAndIsEdited()
        Ui.Run(Sub()
                   Ui.Behind()
                   Ui.Sql("insert into playlist(filestr) values ('a.wav'), ('b.wav');")
                   ' Emptied first so the list holds only what GetPlayList reads from the table:
                   ' a.wav and b.wav.
                   MainWindow.ListBox1.Items.Clear()
                   GetPlayList()
                   ' Button2 shows the playlist editor panel.
                   Ui.Click(MainWindow.Button2)
                   Assert.True(MainWindow.Panel1.Visible)
                   Ui.Pick(MainWindow.OpenFileDialog1, Fullpath & "ring/bell1.wav")
                   ' Button6 appends the picked file, which gives a, b, bell1.
                   Ui.Click(MainWindow.Button6)
                   MainWindow.ListBox1.SelectedIndex = 2
                   ' Button3 moves the selected item up one place, to a, bell1, b. Button4 then
                   ' moves a down one place, to bell1, a, b.
                   Ui.Click(MainWindow.Button3)
                   MainWindow.ListBox1.SelectedIndex = 0
                   Ui.Click(MainWindow.Button4)
                   Assert.Equal({Fullpath & "ring/bell1.wav", "a.wav", "b.wav"}, MainWindow.ListBox1.Items.Cast(Of String))
                   ' Button5 removes a.wav, so the selection stayed on the item Button4 moved.
                   Ui.Click(MainWindow.Button5)
                   Assert.Equal({Fullpath & "ring/bell1.wav", "b.wav"}, MainWindow.ListBox1.Items.Cast(Of String))
                   Ui.Click(MainWindow.Button8)
                   Assert.False(MainWindow.Panel1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistIsSavedPlayedAndCleared()
        Ui.Run(Sub()
                   Ui.Behind()
                   MainWindow.ListBox1.Items.Clear()
                   ' Saving an empty list is refused with the first message. Only the second click
                   ' saves.
                   Ui.Click(MainWindow.Button7)
                   ' The apostrophe in c's.wav would end a quoted SQL literal, and the stored text
                   ' below shows it comes back whole.
                   MainWindow.ListBox1.Items.AddRange({"c's.wav", "d.wav"})
                   Ui.Click(MainWindow.Button7)
                   Assert.Equal({"播放列表中没有任何文件，不能保存！", "保存列表成功！"}, Ui.Said)
                   Assert.Equal("c's.wav|d.wav", Ui.Value("select group_concat(filestr, '|') from playlist order by id"))
                   ' Button1 plays the saved list from its first item, 1 of 2.
                   Ui.Click(MainWindow.Button1)
                   Assert.Equal("Playing 1/2: c's.wav", MainWindow.Player.Text)
                   ' Button9 asks first. No keeps the list, and Yes empties both the list box and
                   ' the playlist table.
                   Ui.Reply = DialogResult.No
                   Ui.Click(MainWindow.Button9)
                   Assert.Equal(2, MainWindow.ListBox1.Items.Count)
                   Ui.Reply = DialogResult.Yes
                   Ui.Click(MainWindow.Button9)
                   Assert.Equal(0, MainWindow.ListBox1.Items.Count)
                   Assert.Equal("0", Ui.Value("select count(*) from playlist"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlanDayAndWeatherChoicesReloadTheNextBell()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' Plan 2 holds an every-day bell at 23:30 and one bell for each plan day 1 to 7
                   ' at 23:51 to 23:57, and plan 1 holds an every-day bell at 23:40.
                   Ui.Sql("delete from schedule; " & Ui.Bell & "(1,'23','40',0,0,0,1), (1,'23','30',0,0,0,2), (1,'23','51',1,0,0,2), (1,'23','52',2,0,0,2)," &
                          "(1,'23','53',3,0,0,2), (1,'23','54',4,0,0,2), (1,'23','55',5,0,0,2), (1,'23','56',6,0,0,2), (1,'23','57',7,0,0,2);")
                   ' Choosing the second plan sets project to 2.
                   MainWindow.Combo1.SelectedIndex = 1
                   Assert.Equal(2S, project)
                   For day As Integer = 0 To 6
                       ' Removes plan 2's every-day 23:30 bell, which would otherwise come before
                       ' every day-specific one. Repeating the delete on later passes changes
                       ' nothing.
                       Ui.Sql("delete from schedule where project=2 and dayoftheweek=0;")
                       ' Combo2 index d picks plan day d + 1, and the change reloads the next bell
                       ' at minute 51 + d, e.g. index 3 gives 23:54.
                       MainWindow.Combo2.SelectedIndex = day
                       Assert.Equal(CShort(51 + day), NextMinute)
                   Next
                   MainWindow.Combo1.SelectedIndex = 0
                   ' Back on plan 1, only the 23:40 every-day bell applies.
                   Assert.Equal(40S, NextMinute)
                   ' The second weather choice sets Weather to 1 and shows the manual-mode text
                   ' and a picture.
                   MainWindow.Combo3.SelectedIndex = 1
                   Assert.Equal(1S, Weather)
                   Assert.Equal("手动调整模式", MainWindow.WeatherTxt.Text)
                   Assert.NotNull(MainWindow.WeatherPic.Image)
               End Sub)
    End Sub

    <Fact>
    Public Sub WeatherFromTheServiceChoosesTheMode()
        ' Starts the weather service process. The Finally block kills it even when an assertion
        ' fails, which frees its port.
        Dim service As Process = Ui.WeatherStandIn()
        Try
            ' For the first city, clear weather gives 0s and the first flag. For the second city,
            ' rain gives 1s and the second flag.
            Assert.Equal({"晴", "0", "0", "", "True", "False"}, Ui.WeatherShown("北京", True))
            Assert.Equal({"小雨转中雨", "1", "1", "", "False", "True"}, Ui.WeatherShown("上海", True))
        Finally
            service.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub NetworkingChoiceIsSaved()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' Set checked without a click, so the first click turns networking off and the
                   ' second turns it on.
                   MainWindow.Check2.Checked = True
                   Ui.Click(MainWindow.Check2)
                   ' GetSysinfo rereads sysinfo, so IsLink reflects the saved value rather than
                   ' the checkbox.
                   GetSysinfo()
                   Assert.Equal(0S, IsLink)
                   Ui.Click(MainWindow.Check2)
                   GetSysinfo()
                   Assert.Equal(1S, IsLink)
               End Sub)
    End Sub

    <Fact>
    Public Sub TimeSyncOffersNetworkingThenLoadsThePage()
        Ui.Run(Sub()
                   Ui.Behind()
                   MainWindow.Check2.Checked = False
                   ' Networking is off in both the form and the table, so Label2 first asks
                   ' whether to allow it.
                   Ui.Sql("update sysinfo set islink=0;")
                   Ui.Click(MainWindow.Label2)
                   Assert.Equal({"当前设置为不允许联网，是否改为允许联网？"}, Ui.Said)
                   ' The reply allows networking, which both checks the box and saves islink = 1.
                   Assert.True(MainWindow.Check2.Checked)
                   Assert.Equal("1", Ui.Value("select islink from sysinfo"))
                   ' With networking now allowed, the second click goes on to connect.
                   Ui.Click(MainWindow.Label2)
                   Assert.Equal("正在连接网络，请稍候……", MainWindow.Label17.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SkinsAreShownChosenAndSaved()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' The skin button toggles the palette picture and its swatches.
                   Ui.Click(MainWindow.skin)
                   Assert.True(MainWindow.PictureBox2.Visible AndAlso MainWindow.c5.Visible)
                   Ui.Click(MainWindow.skin)
                   Assert.False(MainWindow.PictureBox2.Visible OrElse MainWindow.c1.Visible)
                   Dim swatches() As Label = {MainWindow.c1, MainWindow.c2, MainWindow.c3, MainWindow.c4, MainWindow.c5}
                   ' Swatch n replaces the background image, hides the palette and saves n as
                   ' FormColor, e.g. c3 stores 3.
                   For n As Integer = 1 To 5
                       Ui.Click(MainWindow.skin)
                       Dim before As Image = MainWindow.BackgroundImage
                       Ui.Click(swatches(n - 1))
                       Assert.NotSame(before, MainWindow.BackgroundImage)
                       Assert.False(MainWindow.PictureBox2.Visible)
                       GetSysinfo()
                       Assert.Equal(CShort(n), FormColor)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub TopMostFollowsItsCheckBox()
        Ui.Run(Sub()
                   ' TopMost follows Check1 at once, with no click involved.
                   MainWindow.Check1.Checked = False
                   Assert.False(MainWindow.TopMost)
                   MainWindow.Check1.Checked = True
                   Assert.True(MainWindow.TopMost)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChannelButtonCyclesTheBalance()
        Ui.Run(Sub()
                   ' Balance is shared state, so it starts at 0 and each run begins from stereo.
                   Balance = 0
                   For Each expected As Integer In {-100, 100, 0}
                       ' Each click steps the player's balance through -100, 100 and 0. After the
                       ' full cycle the caption is back to stereo.
                       Ui.Click(MainWindow.Button10)
                       Assert.Equal(expected, MainWindow.Player.settings.balance)
                   Next
                   Assert.Equal("立体声", MainWindow.Button10.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowMinimisesToTheTrayDragsClosesAndShowsAbout()
        Ui.Run(Sub()
                   Ui.Behind()
                   Ui.Click(MainWindow.Winmini)
                   ' Hiding happens through window messages, so the loop pumps them until the
                   ' window is gone.
                   Ui.PumpUntil(Function() Not MainWindow.Visible)
                   Assert.False(MainWindow.Visible)
                   Assert.True(MainWindow.NotifyIcon1.Visible)
                   ' Under Mono the window is shown again only once the state has settled, and Resize
                   ' may show the icon again until then (see README).
                   Ui.Invoke(MainWindow, "notifyIcon1_Click", Nothing, EventArgs.Empty)
                   Assert.False(MainWindow.NotifyIcon1.Visible)
                   Ui.PumpUntil(Function() MainWindow.WindowState = FormWindowState.Normal)
                   Assert.Equal(FormWindowState.Normal, MainWindow.WindowState)
                   ' Shown again by hand so the drag and close steps work on a visible window.
                   MainWindow.Visible = True
                   ' Pressing at (30, 10) records that point as the drag offset.
                   Ui.Invoke(MainWindow, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 30, 10, 0))
                   Assert.Equal(New Point(30, 10), mouse_offset)
                   ' MoveEnable = 1 lets the move handler drag the window.
                   MoveEnable = 1
                   Ui.Invoke(MainWindow, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 31, 11, 0))
                   ' The new location is the real cursor position minus the offset, whatever
                   ' coordinates the move event carries.
                   Assert.Equal(New Point(Control.MousePosition.X - 30, Control.MousePosition.Y - 10), MainWindow.Location)
                   ' Answering No to the exit question keeps the program open.
                   Ui.Reply = DialogResult.No
                   Ui.Click(MainWindow.winclose1)
                   Assert.True(MainWindow.Visible)
                   ' Fixed so the about text can be compared exactly.
                   Softver = "V3"
                   Ui.Click(MainWindow.aboutme)
                   ' Ui.Said holds the messages in the order shown: the exit question first, then
                   ' the about box.
                   Assert.Equal({"退出软件将无法继续响铃，你确定要退出本程序吗？", "author@mail.example 小铃工作室出品" & vbLf & vbLf & "V3"}, Ui.Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialStopsRingingAfterTwoHours()
        Ui.Run(Sub()
                   Ui.Behind()
                   MainWindow.Ring.Enabled = True
                   MainWindow.Timer2.Enabled = True
                   ' Two hours since the run started is the trial limit, which Timer2_Tick checks.
                   RunTimeRecord = Now.AddHours(-2)
                   Ui.Invoke(MainWindow, "Timer2_Tick", Nothing, EventArgs.Empty)
                   Assert.Equal({"试用时间到，自动闹铃停止！"}, Ui.Said)
                   Assert.False(MainWindow.Ring.Enabled OrElse MainWindow.Timer2.Enabled OrElse MainWindow.PictureBox1.Enabled)
                   ' Turned back on because the mode button test clicks PictureBox1.
                   MainWindow.PictureBox1.Enabled = True
               End Sub)
    End Sub

    <Fact>
    Public Sub PowerOffTimeIsShownAndReachesTheWindowsApi()
        Ui.Run(Sub()
                   Ui.Behind()
                   Dim at As Date = Now.AddMinutes(1)
                   ' Sets plan 1's power-off for every day to the next minute and turns it on.
                   Ui.Sql("update poweroff set offhour='" & at.ToString("HH") & "', offminute='" & at.ToString("mm") & "', inuse=1 where project=1;")
                   Auto = Ui.Invoke(MainWindow, "LoadAutoRing", 1S, MyDay, 0S)
                   Tick()
                   Assert.EndsWith("　关机：" & at.Hour & "时" & at.ToString("mm") & "分", MainWindow.Label18.Text)
                   ' The call is expected to fail with TypeLoadException when it reaches the
                   ' Windows call.
                   Assert.ThrowsAny(Of TypeLoadException)(Sub() Form1.PowerOff())
                   ' A power-off time switched off in the settings window is no longer acted on.
                   Ui.Sql("update poweroff set inuse=0;")
                   ' Switching power-off off and asking for a reload takes the power-off part out
                   ' of Label18, and nothing acts on it at its minute either.
                   ChangeSet = 1
                   Tick()
                   Assert.DoesNotContain("关机", MainWindow.Label18.Text)
                   TickAt(at)
                   Assert.DoesNotContain("关机", MainWindow.Label18.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsLabelStopsPlaybackAndOpensTheSettings()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' Something is played first so that the stop is visible.
                   Ui.Click(MainWindow.Label7)
                   ' Label20 stops playback, hides the main window and opens settings. Closing
                   ' settings shows the main window again.
                   Ui.Click(MainWindow.Label20)
                   Assert.Equal("Stopped", MainWindow.Player.Text)
                   Assert.True(SettingsWindow.Visible)
                   Assert.False(MainWindow.Visible)
                   SettingsWindow.Close()
                   Assert.True(MainWindow.Visible)
               End Sub)
    End Sub
End Class

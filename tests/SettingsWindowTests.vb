''' <summary>
''' One test for each job of the settings window through Form2's default instance.
''' </summary>
Public Class SettingsWindowTests

    ''' <summary>
    ''' A new settings window on this test's config.cfg, as Label20 opens it.
    ''' </summary>
    Friend Shared Function Opened() As Form2
        ' Disposing the default instance makes VB create a new one on next use, so Label20 opens a
        ' fresh window.
        Ui.Behind()
        SettingsWindow.Dispose()
        Ui.Click(MainWindow.Label20)
        Return SettingsWindow
    End Function

    ''' <summary>
    ''' Takes Object so it works for any list or combo box through late binding, giving each item's
    ''' text.
    ''' </summary>
    Friend Shared Function Items(ByVal list As Object) As String()
        Return CType(list.Items, IList).Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub RingFilesAreListedEditedAddedAndDeleted()
        Ui.Run(Sub()
                   Dim f As Form2 = Opened()
                   Assert.Equal({"上课铃", "下课铃", "广播体操"}, Items(f.List1))
                   f.List1.SelectedIndex = 1
                   ' Selecting a ring file loads its stored path, which is relative.
                   Assert.Equal("ring\bell2.wav", f.Text2.Text)
                   f.Text1.Text = "下课"
                   Ui.Click(f.Command2)
                   Ui.Click(f.Command1)
                   ' Blanks and colons are stripped, giving 午休铃.
                   f.Text1.Text = "午 休:铃"
                   Ui.Pick(f.OpenFileDialog1, Fullpath & "ring/music1.wav")
                   Ui.Click(f.Command5)
                   Ui.Click(f.Command2)
                   Assert.Equal({"上课铃", "下课", "广播体操", "午休铃"}, Items(f.List1))
                   ' The Fullpath prefix is dropped from the picked file, so the stored URL is
                   ' relative.
                   Assert.Equal("ring/music1.wav", Ui.Value("select ringurl from ringfile where ringname='午休铃'"))
                   f.List1.SelectedIndex = 0
                   ' No keeps the ring file. Yes deletes it, and both answers show the same
                   ' question.
                   Ui.Reply = DialogResult.No
                   Ui.Click(f.Command6)
                   Assert.Equal(4, f.List1.Items.Count)
                   Ui.Reply = DialogResult.Yes
                   Ui.Click(f.Command6)
                   Assert.Equal({"下课", "广播体操", "午休铃"}, Items(f.List1))
                   Assert.Equal({"铃声修改成功！", "新增铃声成功！", "删除铃声不可恢复，确定要删除吗？", "删除铃声不可恢复，确定要删除吗？"}, Ui.Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub BellsAreListedLoadedChangedAddedAndDeleted()
        Ui.Run(Sub()
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage2
                   Assert.Equal({"08:00 上课铃", "08:45 下课铃", "14:00 上课铃"}, Items(f.List2))
                   f.Combo2.SelectedIndex = 1
                   ' Plan day 1 adds the Monday 10:00 bell to the every-day ones.
                   Assert.Equal({"08:00 上课铃", "08:45 下课铃", "10:00 广播体操", "14:00 上课铃"}, Items(f.List2))
                   f.List2.SelectedIndex = 2
                   ' Selecting a bell fills the ring, hour, minute, times, day, weather and plan
                   ' choices.
                   Assert.Equal({"广播体操", "10", "00", "重复1次", "周一", "恶劣天气停播", "方案一"},
                                {f.Combo3.Text, f.Combo4.Text, f.Combo5.Text, f.Combo6.Text, f.Combo7.Text, f.Combo9.Text, f.Combo8.Text})
                   ' Minute index n gives minute n, so index 30 saves "30" to bell id 3.
                   f.Combo5.SelectedIndex = 30
                   Ui.Click(f.Command7)
                   Assert.Equal("30", Ui.Value("select startminute from schedule where id=3"))
                   Ui.Click(f.Command8)
                   f.Combo3.SelectedIndex = 0
                   f.Combo4.SelectedIndex = 9
                   f.Combo5.SelectedIndex = 15
                   ' Cleared so that the save below must set it, which asks the main window to
                   ' reload.
                   ChangeSet = 0
                   Ui.Click(f.Command7)
                   Assert.Equal(1S, ChangeSet)
                   Assert.Contains("09:15 上课铃", Items(f.List2))
                   f.List2.SelectedIndex = Array.IndexOf(Items(f.List2), "09:15 上课铃")
                   ' Command9 deletes the selected bell after asking, and the row leaves the table
                   ' too.
                   Ui.Click(f.Command9)
                   Assert.DoesNotContain("09:15 上课铃", Items(f.List2))
                   Assert.Equal("0", Ui.Value("select count(*) from schedule where starthour='09'"))
                   f.Combo3.SelectedIndex = 1
                   f.Combo4.SelectedIndex = 9
                   f.Combo5.SelectedIndex = 20
                   Ui.Click(f.Command7)
                   Assert.Contains("09:20 下课铃", Items(f.List2))
                   Assert.Equal({"闹铃修改成功！", "新增闹铃成功！", "删除闹铃设置不可恢复，确定要删除吗？", "新增闹铃成功！"}, Ui.Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlanIsCopiedOverTheTarget()
        Ui.Run(Sub()
                   ' Plan 3 gets one bell, which a copy must replace.
                   Ui.Sql(Ui.Bell & "(1,'07','00',0,0,0,3);")
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage2
                   ' Target index 2 is plan 3, and the source is plan 1.
                   f.Combo32.SelectedIndex = 2
                   Ui.Reply = DialogResult.No
                   Ui.Click(f.Command17)
                   Assert.Equal("07", Ui.Value("select group_concat(starthour) from schedule where project=3"))
                   Ui.Reply = DialogResult.Yes
                   Ui.Click(f.Command17)
                   Assert.Equal("方案复制成功！", Ui.Said.Last())
                   ' The copy holds the same fields in the same order as plan 1.
                   Assert.Equal(Ui.Value("select group_concat(ringfile||starthour||startminute||dayoftheweek||times||weather) from schedule where project=1 order by id"),
                                Ui.Value("select group_concat(ringfile||starthour||startminute||dayoftheweek||times||weather) from schedule where project=3 order by id"))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickButtonsAreSavedOntoTheMainWindow()
        Ui.Run(Sub()
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage3
                   Assert.Equal({"上课铃", "上课铃"}, {f.Text3.Text, f.Combo10.Text})
                   f.Text3.Text = "早读"
                   ' Ring index 2 stores ringfile 3. Saving updates the table, the main window's
                   ' Label6 and its first quick sound.
                   f.Combo10.SelectedIndex = 2
                   Ui.Click(f.Command10)
                   Assert.Equal({"快捷按钮修改成功！"}, Ui.Said)
                   Assert.Equal("早读|3", Ui.Value("select caption||'|'||ringfile from shortcut where id=1"))
                   Assert.Equal("早读", MainWindow.Label6.Text)
                   Assert.EndsWith("music1.wav", Song(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub PowerOffTimesFollowThePlanChosen()
        Ui.Run(Sub()
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage4
                   ' Plan 1, Monday (dayoftheweek 1) starts at 17:30, not in use.
                   Assert.Equal({"17", "30", "False"}, {f.Combo21.Text, f.Combo20.Text, f.Check1.Checked.ToString()})
                   f.Check1.Checked = True
                   f.Combo21.SelectedIndex = 12
                   ChangeSet = 0
                   ' Button2 saves the shown day and sets ChangeSet.
                   Ui.Click(f.Button2)
                   Assert.Equal(1S, ChangeSet)
                   Assert.Equal("12|30|1", Ui.Value("select offhour||'|'||offminute||'|'||inuse from poweroff where project=1 and dayoftheweek=1"))
                   ' Combo30 picks the day, and each day shows its own saved time.
                   f.Combo30.SelectedIndex = 1
                   Assert.Equal({"17", "False"}, {f.Combo21.Text, f.Check1.Checked.ToString()})
                   f.Combo21.SelectedIndex = 6
                   Ui.Click(f.Button2)
                   f.Combo30.SelectedIndex = 0
                   Assert.Equal("12", f.Combo21.Text)
                   f.Combo30.SelectedIndex = 1
                   Assert.Equal("06", f.Combo21.Text)
                   ' Leaving and re-entering the tab keeps the chosen day's values.
                   f.TabControl1.SelectedTab = f.TabPage1
                   f.TabControl1.SelectedTab = f.TabPage4
                   Assert.Equal("06", f.Combo21.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationShowsUnlocksAndRefusesAWrongSerial()
        Ui.Run(Sub()
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage5
                   ' The stored name and serial are shown locked, and the button offers to
                   ' register again.
                   Assert.Equal({Schoolname, Serialno, "重新注册"}, {f.Text13.Text, f.Text14.Text, f.Command15.Text})
                   Assert.False(f.Text13.Enabled)
                   Assert.Equal("上海", f.city.Text)
                   ' Choosing another province changes the city shown.
                   f.state.SelectedIndex = 2
                   Assert.Equal("哈尔滨", f.city.Text)
                   ' The first click unlocks the name.
                   Ui.Click(f.Command15)
                   Assert.True(f.Text13.Enabled)
                   ' A name of fewer than six characters is refused. A wrong serial is refused as
                   ' well, and sysinfo keeps the old name.
                   f.Text13.Text = "abcde"
                   Ui.Click(f.Command15)
                   f.Text13.Text = "Another School"
                   f.Text14.Text = "123456"
                   Ui.Click(f.Command15)
                   Assert.Equal({"注册名不得少于六个字符", "您使用了错误的序列号！注册失败！"}, Ui.Said)
                   Assert.Equal("Example Middle School", Ui.Value("select schoolname from sysinfo"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheBuyButtonCallsRundll32()
        Ui.Run(Sub()
                   Softver = "V3"
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage6
                   Assert.Contains("软件版本：V3", f.Label45.Text)
                   ' Command18 starts rundll32, and here that fails with FileNotFoundException.
                   Assert.Throws(Of IO.FileNotFoundException)(Sub() Ui.Click(f.Command18))
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryCloseShowsTheMainWindowAgain()
        Ui.Run(Sub()
                   For i As Integer = 0 To 6
                       Dim f As Form2 = Opened()
                       Dim closers() As Control = {f.Command16, f.Command14, f.Command11, f.Command4, f.Command3, f.Button1}
                       Assert.False(MainWindow.Visible)
                       ' The six buttons and Close each shut the window, dispose it and show the
                       ' main window.
                       If i = 6 Then f.Close() Else Ui.Click(closers(i))
                       Assert.True(MainWindow.Visible)
                       Assert.True(f.IsDisposed)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub EditsOnAChosenTabSurviveFocusMovesInsideIt()
        Ui.Run(Sub()
                   Dim f As Form2 = Opened()
                   f.TabControl1.SelectedTab = f.TabPage2
                   f.Combo3.SelectedIndex = 2
                   ' Focus moves within a tab must not undo what was chosen there.
                   f.Combo4.Focus()
                   Assert.Equal("广播体操", f.Combo3.Text)
                   f.TabControl1.SelectedTab = f.TabPage3
                   f.Text3.Text = "早读"
                   f.Combo10.Focus()
                   Assert.Equal("早读", f.Text3.Text)
                   f.TabControl1.SelectedTab = f.TabPage4
                   f.Check1.Checked = True
                   f.Check2.Focus()
                   Assert.True(f.Check1.Checked)
                   f.TabControl1.SelectedTab = f.TabPage5
                   Ui.Click(f.Command15)
                   f.Text13.Focus()
                   Assert.True(f.Text13.Enabled)
               End Sub)
    End Sub
End Class

''' <summary>
''' The rules and error paths the jobs rest on: the serial check, LoadAutoRing's time, day and
''' weather rules, GetScheduleId's parsing, the refusals of empty or duplicate input, and the
''' weather fallbacks.
''' </summary>
Public Class RulesTests

    ''' <summary>
    ''' Loads the next bell for plan 1 and today under the given weather. It returns none when Auto
    ''' is 0, otherwise the unpadded hour and minute, e.g. 9:5 for 09:05.
    ''' </summary>
    Private Shared Function NextBell(ByVal weather As Short) As String
        Auto = Ui.Invoke(MainWindow, "LoadAutoRing", 1S, MyDay, weather)
        Return If(Auto = 0, "none", NextHour & ":" & NextMinute)
    End Function

    <Fact>
    Public Sub SerialCheckRefusesWrongSerials()
        ' An empty, a short and a long serial, and the name itself, all give 0.
        For Each serial As String In {"", "0", "123456789012345678901234", "Example Middle School"}
            Assert.Equal(0, CheckSerialNo("Example Middle School", serial))
        Next
    End Sub

    <Fact>
    Public Sub NextBellIsTheEarliestLaterTodayForThePlanDayAndWeather()
        Ui.Run(Sub()
                   Ui.Behind()
                   Dim soon As Date = Now.AddMinutes(1)
                   ' Gives a day in 1..7 other than MyDay: 7 gives 1, and 3 gives 4.
                   Dim other As Integer = MyDay Mod 7 + 1
                   ' The rows are the current minute (not later), 00:00 today (already past),
                   ' 23:59 every day, 23:50 another day, 23:51 for good weather only, 23:52 in
                   ' plan 2, and today's bell at the next minute. Only that last one is the
                   ' earliest later bell.
                   Ui.Sql("delete from schedule; " & Ui.Bell & "(1,'" & Now.ToString("HH") & "','" & Now.ToString("mm") & "',0,0,0,1)," &
                          "(1,'00','00'," & MyDay & ",0,0,1), (1,'23','59',0,0,0,1), (1,'23','50'," & other & ",0,0,1)," &
                          "(1,'23','51',0,0,1,1), (1,'23','52',0,0,0,2), (1,'" & soon.ToString("HH") & "','" & soon.ToString("mm") & "'," & MyDay & ",0,0,1);")
                   Assert.Equal(soon.Hour & ":" & soon.Minute, NextBell(0))
                   ' Leaves the 23:xx rows, among which 23:51 is the earliest bell still open in
                   ' good weather.
                   Ui.Sql("delete from schedule where starthour<>'23';")
                   ' A bell marked to stop in bad weather (weather 1) is taken in good weather only.
                   Assert.Equal("23:51", NextBell(0))
                   Assert.Equal("23:59", NextBell(1))
                   ' What remains is the other day's 23:50 and plan 2's 23:52, neither of which
                   ' counts.
                   Ui.Sql("delete from schedule where startminute in ('51','59');")
                   Assert.Equal("none", NextBell(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub PowerOffIsTodaysNextTimeInUseForThePlan()
        Ui.Run(Sub()
                   Ui.Behind()
                   ' Today as 1 for Monday through 7 for Sunday, the numbering poweroff's
                   ' dayoftheweek uses here.
                   Dim today As Integer = Weekday(Now, FirstDayOfWeek.Monday)
                   ' Power-off is only set when today's row is in use and still ahead. The first
                   ' three updates each break one of these rules: the wrong day, 00:00 already
                   ' past, and not in use.
                   Ui.Sql("update poweroff set offhour='23', offminute='59', inuse=1 where project=1 and dayoftheweek<>" & today & ";")
                   NextBell(0)
                   Assert.Equal(0S, IsPowerOff)
                   Ui.Sql("update poweroff set offhour='00', offminute='00', inuse=1 where project=1 and dayoftheweek=" & today & ";")
                   NextBell(0)
                   Assert.Equal(0S, IsPowerOff)
                   Ui.Sql("update poweroff set offhour='23', offminute='58', inuse=0 where project=1 and dayoftheweek=" & today & ";")
                   NextBell(0)
                   Assert.Equal(0S, IsPowerOff)
                   Ui.Sql("update poweroff set inuse=1 where project=1 and dayoftheweek=" & today & ";")
                   NextBell(0)
                   Assert.Equal({1S, 23S, 58S}, {IsPowerOff, Offhour, Offminute})
               End Sub)
    End Sub

    <Fact>
    Public Sub ScheduleIdIsFoundFromTheListedText()
        Ui.Run(Sub()
                   ' Only the exact two-digit HH:MM text, in the right plan, finds bell id 1. Text
                   ' without the space throws IndexOutOfRangeException.
                   Assert.Equal(1S, GetScheduleId("08:00 上课铃", 1))
                   Assert.Equal(0S, GetScheduleId("8:00 上课铃", 1))
                   Assert.Equal(0S, GetScheduleId("08:00 上课铃", 2))
                   Assert.Throws(Of IndexOutOfRangeException)(Sub() GetScheduleId("08:00上课铃", 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub RingFileRefusesEmptyNameEmptyPathAndSameName()
        Ui.Run(Sub()
                   Dim f As Form2 = SettingsWindowTests.Opened()
                   ' Command1 starts a new ring file.
                   Ui.Click(f.Command1)
                   ' Blanks and colons are stripped from names, so " ：" becomes empty and "上 课铃"
                   ' becomes an existing name. The empty path is refused as well.
                   For Each entry As String() In {({" ：", "ring\x.wav"}), ({"新铃", ""}), ({"上 课铃", "ring\x.wav"})}
                       f.Text1.Text = entry(0)
                       f.Text2.Text = entry(1)
                       Ui.Click(f.Command2)
                   Next
                   Assert.Equal({"请输入您要定义的铃声名称！", "请输入文件路径或选择一个本软件支持的声音、视频文件！", "存在同名铃声，请使用修改功能或改名！"}, Ui.Said)
                   ' None of the three is saved, so the table keeps its 3 ring files.
                   Assert.Equal("3", Ui.Value("select count(*) from ringfile"))
               End Sub)
    End Sub

    <Fact>
    Public Sub BellRefusesMissingFieldsAndDuplicates()
        Ui.Run(Sub()
                   Dim f As Form2 = SettingsWindowTests.Opened()
                   f.TabControl1.SelectedTab = f.TabPage2
                   ' Command8 starts a new bell.
                   Ui.Click(f.Command8)
                   ' Each save adds one field before it is refused again.
                   Ui.Click(f.Command7)
                   f.Combo3.SelectedIndex = 0
                   Ui.Click(f.Command7)
                   ' Hour index 8 and minute index 0 give 08:00, which with the first ring repeats
                   ' an existing bell.
                   f.Combo4.SelectedIndex = 8
                   f.Combo5.SelectedIndex = 0
                   Ui.Click(f.Command7)
                   Assert.Equal({"请选择一个铃声！", "请正确设定闹铃时间！", "已经存在同样的闹铃，请使用修改功能！"}, Ui.Said)
                   Assert.Equal("5", Ui.Value("select count(*) from schedule"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlanCopyRefusesTheSamePlanAndAnEmptySource()
        Ui.Run(Sub()
                   Dim f As Form2 = SettingsWindowTests.Opened()
                   f.TabControl1.SelectedTab = f.TabPage2
                   ' Target index 0 is plan 1, the same as the source.
                   f.Combo32.SelectedIndex = 0
                   Ui.Click(f.Command17)
                   ' Source index 4 is plan 5, which has no bells. The overwrite question is asked
                   ' before that is found.
                   f.Combo31.SelectedIndex = 4
                   Ui.Click(f.Command17)
                   Assert.Equal({"源方案和目标方案不能相同！", "复制方案将使目标方案原有设置被覆盖且不能恢复，确定要这样吗？", "源方案没有任何闹铃设置，复制操作取消！"}, Ui.Said)
                   Assert.Equal("5", Ui.Value("select count(*) from schedule where project=1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickButtonsRefuseAMissingRingAndABlankCaption()
        Ui.Run(Sub()
                   Dim f As Form2 = SettingsWindowTests.Opened()
                   f.TabControl1.SelectedTab = f.TabPage3
                   ' With no ring chosen, the save is refused first. A caption of only spaces is
                   ' refused next.
                   f.Combo12.SelectedIndex = -1
                   Ui.Click(f.Command10)
                   f.Combo12.SelectedIndex = 0
                   f.Text8.Text = "  "
                   Ui.Click(f.Command10)
                   Assert.Equal({"铃声未定义！请选择一个铃声！", "按钮文字不能空白！"}, Ui.Said)
                   Assert.Equal("午休", Ui.Value("select caption from shortcut where id=6"))
               End Sub)
    End Sub

    <Fact>
    Public Sub WeatherFallsBackToGoodWeather()
        ' Without the service running, connecting fails and good weather is used along with the
        ' fallback message.
        Dim fallback() As String = {"手动调整模式", "0", "0", "联网不成功，启动良好天气模式！", "True", "False"}
        Assert.Equal(fallback, Ui.WeatherShown("北京", True))
        Dim service As Process = Ui.WeatherStandIn()
        Try
            ' An unknown city gets the same fallback as no service.
            Assert.Equal(fallback, Ui.WeatherShown("广州", True))
            ' With the second argument False, manual mode is reported without a message.
            Assert.Equal({"手动调整模式", "0", "0", "", "True", "False"}, Ui.WeatherShown("上海", False))
        Finally
            service.Kill()
        End Try
    End Sub
End Class

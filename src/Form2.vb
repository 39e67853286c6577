Imports ADODB

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands the link to the Windows shell's default URL handler through rundll32, so it opens in
    ''' whatever program is registered for the protocol; the form does not wait for it.
    ''' </summary>
    Private Sub Command18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command18.Click
        Shell("rundll32 url.dll FileProtocolHandler http://shop.example/item.htm?id=1000000000")
    End Sub

 
    ''' <summary>
    ''' Refills every choice list on the plan screen and then lists the chosen plan's rings for the
    ''' selected day; planIndex is the zero-based plan index to preselect in Combo1 (0 to 9, since
    ''' Combo1 gets exactly ten plans, or setting SelectedIndex throws).
    ''' </summary>
    Private Sub Resetring(ByVal planIndex As Short)
        ' LoadingBellSettings stays True while the combos are cleared and reselected and is reset
        ' only on the last line, so code that reads it can tell these selection changes come from
        ' this refill rather than from the user.
        LoadingBellSettings = True
        rs = New Recordset
        Sqlstr = "select * from ringfile order by id"
        Call OpenDataBase()
        ' The shared rs and conn are reused here and again for the schedule query, so each query
        ' is opened, read and closed before the next one starts.
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic)
        Combo3.Items.Clear()
        Do While rs.EOF = False
            ' Ring names are added in ringfile id order, so a Combo3 index is a position in that
            ' order, not necessarily the id itself.
            Combo3.Items.Add(rs.Fields("ringname").Value)
            rs.MoveNext()
            If rs.EOF Then Exit Do
        Loop
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        ' The connection is closed after each query and opened again by the next, so no query here
        ' relies on an earlier one keeping it open.
        Call CloseDataBase()

        ' Day lists put "every day" at index 0 and Monday to Sunday at 1 to 7; that index is the
        ' value compared with the dayoftheweek column below.
        Combo7.Items.Clear()
        Combo7.Items.Add("每天")
        Combo7.Items.Add("周一")
        Combo7.Items.Add("周二")
        Combo7.Items.Add("周三")
        Combo7.Items.Add("周四")
        Combo7.Items.Add("周五")
        Combo7.Items.Add("周六")
        Combo7.Items.Add("周日")
        Combo7.SelectedIndex = 0

        Combo8.Items.Clear()
        Combo8.Items.Add("方案一")
        Combo8.Items.Add("方案二")
        Combo8.Items.Add("方案三")
        Combo8.Items.Add("方案四")
        Combo8.Items.Add("方案五")
        Combo8.Items.Add("方案六")
        Combo8.Items.Add("方案七")
        Combo8.Items.Add("方案八")
        Combo8.Items.Add("方案九")
        Combo8.Items.Add("方案十")
        Combo8.SelectedIndex = 0


        Combo1.Items.Clear()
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
        ' Combo1 is the only plan list that takes the caller's plan; the other plan lists are
        ' reset to fixed defaults.
        Combo1.SelectedIndex = planIndex

        Combo2.Items.Clear()
        Combo2.Items.Add("每天")
        Combo2.Items.Add("周一")
        Combo2.Items.Add("周二")
        Combo2.Items.Add("周三")
        Combo2.Items.Add("周四")
        Combo2.Items.Add("周五")
        Combo2.Items.Add("周六")
        Combo2.Items.Add("周日")
        Combo2.SelectedIndex = 0

        ' The hour (0 to 23) and minute (0 to 59) lists get no SelectedIndex here, so both start
        ' with nothing selected after a refill.
        Combo4.Items.Clear()
        Combo4.Items.Add("00")
        Combo4.Items.Add("01")
        Combo4.Items.Add("02")
        Combo4.Items.Add("03")
        Combo4.Items.Add("04")
        Combo4.Items.Add("05")
        Combo4.Items.Add("06")
        Combo4.Items.Add("07")
        Combo4.Items.Add("08")
        Combo4.Items.Add("09")
        Combo4.Items.Add("10")
        Combo4.Items.Add("11")
        Combo4.Items.Add("12")
        Combo4.Items.Add("13")
        Combo4.Items.Add("14")
        Combo4.Items.Add("15")
        Combo4.Items.Add("16")
        Combo4.Items.Add("17")
        Combo4.Items.Add("18")
        Combo4.Items.Add("19")
        Combo4.Items.Add("20")
        Combo4.Items.Add("21")
        Combo4.Items.Add("22")
        Combo4.Items.Add("23")

        Combo5.Items.Clear()
        Combo5.Items.Add("00")
        Combo5.Items.Add("01")
        Combo5.Items.Add("02")
        Combo5.Items.Add("03")
        Combo5.Items.Add("04")
        Combo5.Items.Add("05")
        Combo5.Items.Add("06")
        Combo5.Items.Add("07")
        Combo5.Items.Add("08")
        Combo5.Items.Add("09")
        Combo5.Items.Add("10")
        Combo5.Items.Add("11")
        Combo5.Items.Add("12")
        Combo5.Items.Add("13")
        Combo5.Items.Add("14")
        Combo5.Items.Add("15")
        Combo5.Items.Add("16")
        Combo5.Items.Add("17")
        Combo5.Items.Add("18")
        Combo5.Items.Add("19")
        Combo5.Items.Add("20")
        Combo5.Items.Add("21")
        Combo5.Items.Add("22")
        Combo5.Items.Add("23")
        Combo5.Items.Add("24")
        Combo5.Items.Add("25")
        Combo5.Items.Add("26")
        Combo5.Items.Add("27")
        Combo5.Items.Add("28")
        Combo5.Items.Add("29")
        Combo5.Items.Add("30")
        Combo5.Items.Add("31")
        Combo5.Items.Add("32")
        Combo5.Items.Add("33")
        Combo5.Items.Add("34")
        Combo5.Items.Add("35")
        Combo5.Items.Add("36")
        Combo5.Items.Add("37")
        Combo5.Items.Add("38")
        Combo5.Items.Add("39")
        Combo5.Items.Add("40")
        Combo5.Items.Add("41")
        Combo5.Items.Add("42")
        Combo5.Items.Add("43")
        Combo5.Items.Add("44")
        Combo5.Items.Add("45")
        Combo5.Items.Add("46")
        Combo5.Items.Add("47")
        Combo5.Items.Add("48")
        Combo5.Items.Add("49")
        Combo5.Items.Add("50")
        Combo5.Items.Add("51")
        Combo5.Items.Add("52")
        Combo5.Items.Add("53")
        Combo5.Items.Add("54")
        Combo5.Items.Add("55")
        Combo5.Items.Add("56")
        Combo5.Items.Add("57")
        Combo5.Items.Add("58")
        Combo5.Items.Add("59")

        ' Repeat choices run from index 0 (no repeat) to 3 (repeat three times), so the index
        ' equals the number of repeats.
        Combo6.Items.Clear()
        Combo6.Items.Add("不重复")
        Combo6.Items.Add("重复1次")
        Combo6.Items.Add("重复2次")
        Combo6.Items.Add("重复3次")
        Combo6.SelectedIndex = 0

        ' Index 0 rings in all weather and index 1 skips the ring in bad weather.
        Combo9.Items.Clear()
        Combo9.Items.Add("全天候")
        Combo9.Items.Add("恶劣天气停播")
        Combo9.SelectedIndex = 0

        Combo31.Items.Clear()
        Combo31.Items.Add("方案一")
        Combo31.Items.Add("方案二")
        Combo31.Items.Add("方案三")
        Combo31.Items.Add("方案四")
        Combo31.Items.Add("方案五")
        Combo31.Items.Add("方案六")
        Combo31.Items.Add("方案七")
        Combo31.Items.Add("方案八")
        Combo31.Items.Add("方案九")
        Combo31.Items.Add("方案十")
        Combo31.SelectedIndex = 0

        Combo32.Items.Clear()
        Combo32.Items.Add("方案一")
        Combo32.Items.Add("方案二")
        Combo32.Items.Add("方案三")
        Combo32.Items.Add("方案四")
        Combo32.Items.Add("方案五")
        Combo32.Items.Add("方案六")
        Combo32.Items.Add("方案七")
        Combo32.Items.Add("方案八")
        Combo32.Items.Add("方案九")
        Combo32.Items.Add("方案十")
        ' Unlike the other plan lists, Combo32 starts on the second plan, so it does not begin on
        ' the same plan as Combo31.
        Combo32.SelectedIndex = 1

        rs = New Recordset
        ' Plans are stored as 1 to 10, hence SelectedIndex + 1: planIndex = 2 selects Combo1 index 2
        ' and queries project = 3. Rows for the chosen day and rows marked 0 (every day) are both
        ' returned. Because Combo2 was just reset to 0, this first listing shows only the every-day
        ' rows.
        Sqlstr = "select * from schedule where project=" & Combo1.SelectedIndex + 1 & " and (dayoftheweek=" & Combo2.SelectedIndex & " or dayoftheweek=0) order by starthour,startminute"
        Call OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic)
        List2.Items.Clear()
        Do While rs.EOF = False
            ' Each entry is the stored hour and minute joined by a colon, followed by the ring
            ' name that GetRingName returns for the row's ringfile value; the order comes from the
            ' query's sort on hour and then minute.
            List2.Items.Add(rs.Fields("starthour").Value & ":" & rs.Fields("startminute").Value & " " & GetRingName(rs.Fields("ringfile").Value))
            rs.MoveNext()
            If rs.EOF Then Exit Do
        Loop
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        Call CloseDataBase()
        LoadingBellSettings = False
    End Sub

    Private Sub Command16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command16.Click
        ' All three exit buttons dispose the form and make Form1 visible again; the FormClosed
        ' handler also makes Form1 visible, so closing the window from its title bar returns to
        ' Form1 too.
        Me.Dispose()
        Form1.Visible = True
    End Sub

    Private Sub Form2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.Visible = True
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The file list is loaded before the plan list, and Combo30 starts on the first plan.
        Call Loadfilelist()
        Combo30.Items.Clear()
        Combo30.Items.Add("方案一")
        Combo30.Items.Add("方案二")
        Combo30.Items.Add("方案三")
        Combo30.Items.Add("方案四")
        Combo30.Items.Add("方案五")
        Combo30.Items.Add("方案六")
        Combo30.Items.Add("方案七")
        Combo30.Items.Add("方案八")
        Combo30.Items.Add("方案九")
        Combo30.Items.Add("方案十")
        Combo30.SelectedIndex = 0

        ' The about text puts the version from Softver into fixed lines, with blank lines between
        ' them.
        Label45.Text = "软件名称：魔铃2012终极版" & vbLf & vbLf & _
               "软件版本：" & Softver & vbLf & vbLf & _
               "软件作者：示例学校 示例作者" & vbLf & vbLf & _
               "电子邮件：author@mail.example" & vbLf & vbLf & _
               "MSN：author@mail.example" & vbLf & vbLf & _
               "QQ：12345678" & vbLf & vbLf & vbLf & _
               "　　如您在使用过程中发现软件存在的BUG、漏洞，或想对本软件提出修改意见和建议，请通过上述方式联系作者！"

    End Sub

    Private Sub Command14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command14.Click
        Me.Dispose()
        Form1.Visible = True
    End Sub

    Private Sub Command15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command15.Click
        ' Register works as a two-click switch. At 1 the fields are locked and this click only
        ' unlocks them and relabels the button; at 0 the same click checks and saves the entered
        ' name and serial.
        If Register = 1 Then 'start to register 
            Text13.Enabled = True
            Text14.Enabled = True
            state.Enabled = True
            city.Enabled = True
            Command15.Text = "注　册"
            Register = 0
        Else
            ' The length test reads the box before it is trimmed, so leading and trailing spaces
            ' count toward the six characters.
            If Len(Text13.Text) < 6 Then
                MsgBox("注册名不得少于六个字符")
                Text13.Focus()
                Exit Sub
            End If
            Text13.Text = Trim(Text13.Text)
            Text14.Text = Trim(Text14.Text)
            ' CheckSerialNo's result picks the outcome: 0 rejects the serial and leaves without
            ' saving or changing anything, 1 saves it as a trial serial and 2 saves it as a full
            ' serial.
            Select Case CheckSerialNo(Text13.Text, Text14.Text)
                Case 0
                    MsgBox("您使用了错误的序列号！注册失败！")
                    Exit Sub
                Case 1
                    Call OpenDataBase()
                    Dim cmd1 As New ADODB.Command
                    cmd1.ActiveConnection = conn
                    ' The statement has no WHERE clause, so every row in sysinfo takes the new
                    ' name, serial, state and city. ADO fills the ? markers in the order the
                    ' parameters are appended, so that order must follow the column order in the
                    ' text.
                    cmd1.CommandText = "update sysinfo set schoolname=?,serialno=?,state=?,city=?"
                    cmd1.Parameters.Append(cmd1.CreateParameter("schoolname", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Text13.Text))
                    cmd1.Parameters.Append(cmd1.CreateParameter("serialno", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Text14.Text))
                    cmd1.Parameters.Append(cmd1.CreateParameter("state", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Trim(state.Text)))
                    cmd1.Parameters.Append(cmd1.CreateParameter("city", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Trim(city.Text)))
                    cmd1.Execute()
                    Call CloseDataBase()
                    ' The message asks for a restart before the registration takes effect; this
                    ' handler only saves the values and refreshes this screen.
                    MsgBox("您使用的是试用版序列号！注册成功！请重启本软件使注册生效！")
                Case 2
                    Call OpenDataBase()
                    Dim cmd2 As New ADODB.Command
                    cmd2.ActiveConnection = conn
                    cmd2.CommandText = "update sysinfo set schoolname=?,serialno=?,state=?,city=?"
                    cmd2.Parameters.Append(cmd2.CreateParameter("schoolname", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Text13.Text))
                    cmd2.Parameters.Append(cmd2.CreateParameter("serialno", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Text14.Text))
                    cmd2.Parameters.Append(cmd2.CreateParameter("state", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Trim(state.Text)))
                    cmd2.Parameters.Append(cmd2.CreateParameter("city", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Trim(city.Text)))
                    cmd2.Execute()
                    Call CloseDataBase()
                    MsgBox("您使用的是正式版序列号！注册成功！请重启本软件使注册生效！")
            End Select
            ' Every result except 0 reaches this point: the shared Schoolname and Serialno take
            ' the entered text, and LoadRegister relocks the fields and refreshes the status text
            ' from them.
            Schoolname = Text13.Text
            Serialno = Text14.Text
            Call LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Shows the saved registration and the status it earns, then locks the input fields and sets
    ''' Register to 1, so the next click on Command15 unlocks them for a new entry.
    ''' </summary>
    Private Sub LoadRegister()
        Register = 0
        Text13.Text = Schoolname
        Text14.Text = Serialno
        ' Only results 1 (trial) and 2 (full) change Label42; any other result leaves its earlier
        ' text in place. The trial text says automatic ringing stops after the program has run for
        ' two hours.
        Select Case CShort(CheckSerialNo(Schoolname, Serialno))
            Case 1
                Label42.Text = "　　您目前使用的是试用版，试用版可以使用软件的所有功能，但系统运行两小时后，将不再自动响铃。请注册成正式版本，支持正版！"
            Case 2
                Label42.Text = "　　您使用的是正式版本，感谢您对我们的支持！"
        End Select
        Text13.Enabled = False
        Text14.Enabled = False
        state.Enabled = False
        city.Enabled = False
        Command15.Text = "重新注册"
        Register = 1
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
        Form1.Visible = True
    End Sub

End Class

Imports ADODB

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves per-weekday automatic power-off times, saves the ten shortcut-button captions and
    ''' ringtones, and lists, loads and deletes scheduled bells for the chosen plan and weekday.
    ''' Each handler opens the shared connection with OpenDataBase, runs its statements through the
    ''' shared conn, Recordset rs and Sqlstr, and then calls CloseDataBase. Plan combos are
    ''' zero-based, while the project column is one-based, so code adds 1 when writing and subtracts
    ''' 1 when reading. List2 entries are turned back into schedule ids through GetScheduleId.
    ''' Command7's caption and EditingBell switch between adding a new bell and editing the one
    ''' selected in List2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any failing update jumps to the message below, and updates that already ran stay
        ' applied.
        On Error GoTo wrong
        ' Each weekday 1 to 7 has its own row for plan Combo30.SelectedIndex + 1. Doubling single
        ' quotes keeps typed text inside the SQL string literal, so 0'5 is sent as '0''5'. For
        ' days 1 to 5 the higher-numbered combo holds the hour. For days 6 and 7 the
        ' lower-numbered combo holds it, and Check7 and Check8 supply inuse.
        OpenDataBase()
        conn.Execute("update poweroff set offhour='" & Replace(Combo21.Text, "'", "''") & "',offminute='" & Replace(Combo20.Text, "'", "''") & "',inuse=" & TrueFalse(Check1.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 1")
        conn.Execute("update poweroff set offhour='" & Replace(Combo23.Text, "'", "''") & "',offminute='" & Replace(Combo22.Text, "'", "''") & "',inuse=" & TrueFalse(Check2.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 2")
        conn.Execute("update poweroff set offhour='" & Replace(Combo25.Text, "'", "''") & "',offminute='" & Replace(Combo24.Text, "'", "''") & "',inuse=" & TrueFalse(Check3.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 3")
        conn.Execute("update poweroff set offhour='" & Replace(Combo27.Text, "'", "''") & "',offminute='" & Replace(Combo26.Text, "'", "''") & "',inuse=" & TrueFalse(Check4.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 4")
        conn.Execute("update poweroff set offhour='" & Replace(Combo29.Text, "'", "''") & "',offminute='" & Replace(Combo28.Text, "'", "''") & "',inuse=" & TrueFalse(Check5.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 5")
        conn.Execute("update poweroff set offhour='" & Replace(Combo33.Text, "'", "''") & "',offminute='" & Replace(Combo34.Text, "'", "''") & "',inuse=" & TrueFalse(Check7.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 6")
        conn.Execute("update poweroff set offhour='" & Replace(Combo35.Text, "'", "''") & "',offminute='" & Replace(Combo36.Text, "'", "''") & "',inuse=" & TrueFalse(Check8.Checked) & " where project = " & Combo30.SelectedIndex + 1 & " and dayoftheweek= 7")
        MsgBox("自动关机时间设定成功！")
        CloseDataBase()
        ' ChangeSet is set only after all seven updates have succeeded.
        ChangeSet = 1
        Exit Sub
wrong:
        CloseDataBase()
        MsgBox("自动关机时间保存失败，请稍后再试！")
    End Sub
    ''' <summary>
    ''' Converts the check state into the 1 or 0 stored in the inuse column.
    ''' </summary>
    Private Function TrueFalse(ByVal checked As Boolean) As Int16
        If checked = True Then
            TrueFalse = 1
        Else
            TrueFalse = 0
        End If
    End Function
    ''' <summary>
    ''' Inverse of TrueFalse, where 1 gives True and any other value, including 0 or -1, gives
    ''' False.
    ''' </summary>
    Private Function FalseTrue(ByVal inuse As Int16) As Boolean
        If inuse = 1 Then
            FalseTrue = True
        Else
            FalseTrue = False
        End If
    End Function
    ''' <summary>
    ''' Disposes this settings window rather than hiding it, then shows Form1 again.
    ''' </summary>
    Private Sub Command11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command11.Click
        Me.Dispose()
        Form1.Visible = True
    End Sub

    Private Sub Command10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command10.Click

        ' Every ringtone combo must have a selection before any caption is checked. The first
        ' failing control gets the message and the focus, and nothing is saved.
        If Combo10.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo10.Focus()
            Exit Sub
        End If
        If Combo11.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo11.Focus()
            Exit Sub
        End If
        If Combo12.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo12.Focus()
            Exit Sub
        End If
        If Combo13.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo13.Focus()
            Exit Sub
        End If
        If Combo14.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo14.Focus()
            Exit Sub
        End If
        If Combo15.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo15.Focus()
            Exit Sub
        End If
        If Combo16.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo16.Focus()
            Exit Sub
        End If
        If Combo17.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo17.Focus()
            Exit Sub
        End If
        If Combo18.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo18.Focus()
            Exit Sub
        End If
        If Combo19.SelectedIndex = -1 Then
            MsgBox("铃声未定义！请选择一个铃声！")
            Combo19.Focus()
            Exit Sub
        End If
        ' Trim makes a caption made only of spaces count as blank. The saved caption itself is not
        ' trimmed.
        If Trim(Text3.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text3.Focus()
            Exit Sub
        End If
        If Trim(Text4.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text4.Focus()
            Exit Sub
        End If
        If Trim(Text5.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text5.Focus()
            Exit Sub
        End If
        If Trim(Text6.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text6.Focus()
            Exit Sub
        End If
        If Trim(Text7.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text7.Focus()
            Exit Sub
        End If
        If Trim(Text8.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text8.Focus()
            Exit Sub
        End If
        If Trim(Text9.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text9.Focus()
            Exit Sub
        End If
        If Trim(Text10.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text10.Focus()
            Exit Sub
        End If
        If Trim(Text11.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text11.Focus()
            Exit Sub
        End If
        If Trim(Text12.Text) = "" Then
            MsgBox("按钮文字不能空白！")
            Text12.Focus()
            Exit Sub
        End If
        ' The error handler covers only the database work, because validation has already returned
        ' early on any bad input.
        On Error GoTo wrong
        OpenDataBase()
        ' Rows 1 to 10 of shortcut pair Text3 to Text12 with Combo10 to Combo19 in order.
        ' GetRingId turns the ringtone name shown in the combo into the value stored in ringfile.
        conn.Execute("update shortcut set caption='" & Replace(Text3.Text, "'", "''") & "',ringfile=" & GetRingId(Combo10.Text) & " where id = 1")
        conn.Execute("update shortcut set caption='" & Replace(Text4.Text, "'", "''") & "',ringfile=" & GetRingId(Combo11.Text) & " where id = 2")
        conn.Execute("update shortcut set caption='" & Replace(Text5.Text, "'", "''") & "',ringfile=" & GetRingId(Combo12.Text) & " where id = 3")
        conn.Execute("update shortcut set caption='" & Replace(Text6.Text, "'", "''") & "',ringfile=" & GetRingId(Combo13.Text) & " where id = 4")
        conn.Execute("update shortcut set caption='" & Replace(Text7.Text, "'", "''") & "',ringfile=" & GetRingId(Combo14.Text) & " where id = 5")
        conn.Execute("update shortcut set caption='" & Replace(Text8.Text, "'", "''") & "',ringfile=" & GetRingId(Combo15.Text) & " where id = 6")
        conn.Execute("update shortcut set caption='" & Replace(Text9.Text, "'", "''") & "',ringfile=" & GetRingId(Combo16.Text) & " where id = 7")
        conn.Execute("update shortcut set caption='" & Replace(Text10.Text, "'", "''") & "',ringfile=" & GetRingId(Combo17.Text) & " where id = 8")
        conn.Execute("update shortcut set caption='" & Replace(Text11.Text, "'", "''") & "',ringfile=" & GetRingId(Combo18.Text) & " where id = 9")
        conn.Execute("update shortcut set caption='" & Replace(Text12.Text, "'", "''") & "',ringfile=" & GetRingId(Combo19.Text) & " where id = 10")
        CloseDataBase()
        MsgBox("快捷按钮修改成功！")
        ' Form1's labels are refreshed only after all ten updates succeed, so a failure leaves
        ' them unchanged.
        Form1.Label6.Text = Text3.Text
        Form1.Label7.Text = Text4.Text
        Form1.Label8.Text = Text5.Text
        Form1.Label9.Text = Text6.Text
        Form1.Label10.Text = Text7.Text
        Form1.Label11.Text = Text8.Text
        Form1.Label12.Text = Text9.Text
        Form1.Label13.Text = Text10.Text
        Form1.Label14.Text = Text11.Text
        Form1.Label15.Text = Text12.Text
        ' Called after the database has been updated, so it can pick up the newly saved ringtones.
        GetShortCutSong()
        Exit Sub
wrong:
        CloseDataBase()
        MsgBox("快捷按钮修改失败，请稍后再试！")
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' While LoadingBellSettings is set, selection changes do not query the database.
        If LoadingBellSettings Then
            Exit Sub
        End If
        On Error GoTo wrong
        rs = New Recordset
        ' Rows whose dayoftheweek is 0 belong to every weekday, so Combo2 index 3 lists rows with
        ' day 3 or day 0, sorted by hour and then minute. Combo2's index is used directly as the
        ' day number.
        Sqlstr = "select * from schedule where project=" & Combo1.SelectedIndex + 1 _
        & " and (dayoftheweek=" & Combo2.SelectedIndex & " or dayoftheweek=0) order by starthour,startminute"
        OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        List2.Items.Clear()
        Do While Not rs.EOF
            ' Each line reads hour:minute followed by the ring name, with no zero padding, for
            ' example 8:5 for 08:05. GetScheduleId depends on this text to find the row again.
            List2.Items.Add(rs.Fields("starthour").Value & ":" & rs.Fields("startminute").Value & " " & GetRingName(rs.Fields("ringfile").Value))
            rs.MoveNext()
            If rs.EOF Then
                Exit Do
            End If
        Loop
        If rs.State = ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If
        rs = Nothing
        CloseDataBase()

        ' Keeps the editor's plan combo in step with the plan being listed.
        Combo8.SelectedIndex = Combo1.SelectedIndex
        Exit Sub
wrong:
        CloseDataBase()
        MsgBox("出现异常错误，请稍后再试！")
    End Sub

    ''' <summary>
    ''' Repeats Combo1's listing logic so that changing either the plan or the weekday reloads
    ''' List2.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If LoadingBellSettings Then
            Exit Sub
        End If
        On Error GoTo wrong
        rs = New Recordset
        Sqlstr = "select * from schedule where project=" & Combo1.SelectedIndex + 1 _
        & " and (dayoftheweek=" & Combo2.SelectedIndex & " or dayoftheweek=0) order by starthour,startminute"
        OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        List2.Items.Clear()
        Do While Not rs.EOF
            List2.Items.Add(rs.Fields("starthour").Value & ":" & rs.Fields("startminute").Value & " " & GetRingName(rs.Fields("ringfile").Value))
            rs.MoveNext()
            If rs.EOF Then
                Exit Do
            End If
        Loop
        If rs.State = ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If
        rs = Nothing
        CloseDataBase()
        Combo8.SelectedIndex = Combo1.SelectedIndex
        ' The editor's weekday combo follows the listed weekday, as it does after a failure.
        Combo7.SelectedIndex = Combo2.SelectedIndex
        Exit Sub
wrong:
        CloseDataBase()
        MsgBox("出现异常错误，请稍后再试！")
        Combo7.SelectedIndex = Combo2.SelectedIndex
    End Sub

    ''' <summary>
    ''' Puts the editor into add mode. Clearing List2's selection fires its handler, which returns
    ''' at once for -1, so the fields cleared here stay cleared.
    ''' </summary>
    Private Sub Command8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command8.Click
        List2.SelectedIndex = -1
        Command7.Text = "应　用"
        Combo3.SelectedIndex = -1
        Combo4.SelectedIndex = -1
        Combo5.SelectedIndex = -1
        ' The repeat count returns to its first option rather than to no selection.
        Combo6.SelectedIndex = 0
        Combo7.SelectedIndex = Combo2.SelectedIndex
        Combo8.SelectedIndex = Combo1.SelectedIndex
        EditingBell = 0
    End Sub

    Private Sub Command9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
        ' Deletion works on the selected List2 text, so a bell must be selected.
        If List2.SelectedIndex = -1 Then
            MsgBox("请首先选择要删除的闹铃！")
            List2.Focus()
            Exit Sub
        End If
        If MsgBox("删除闹铃设置不可恢复，确定要删除吗？", vbQuestion + vbYesNo) = MsgBoxResult.No Then Exit Sub
        rs = New Recordset
        ' The id is looked up from the displayed hour:minute and ring text within the current
        ' one-based plan.
        Sqlstr = "delete from schedule where id=" & GetScheduleId(List2.Text, Combo1.SelectedIndex + 1)
        OpenDataBase()
        ' A delete returns no rows, so the recordset may not be open afterwards. The state check
        ' keeps Close from being called on a closed recordset.
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.State = ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If
        rs = Nothing
        CloseDataBase()
        ' Here the plan is passed zero-based, unlike the project values written to the table.
        Resetring(Combo1.SelectedIndex)
        Command7.Text = "应　用"
        EditingBell = 0
    End Sub

    ''' <summary>
    ''' This handler also runs when code clears the selection, and -1 has no row to load.
    ''' </summary>
    Private Sub List2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List2.SelectedIndexChanged
        If List2.SelectedIndex = -1 Then Exit Sub
        ' Switches Command7 and EditingBell to edit mode for the chosen bell.
        Command7.Text = "修　改"
        EditingBell = 1
        Dim id As Int16
        id = GetScheduleId(List2.Text, Combo1.SelectedIndex + 1)
        rs = New Recordset
        Sqlstr = "select * from schedule where id=" & id & " order by starthour,startminute"
        OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Combo3.SelectedIndex = Combo3.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        ' Hour and minute are matched by value against the combo items. A stored value that is not
        ' among them gives IndexOf -1, which leaves the combo empty.
        Combo4.SelectedIndex = Combo4.Items.IndexOf(rs.Fields("starthour").Value)
        Combo5.SelectedIndex = Combo5.Items.IndexOf(rs.Fields("startminute").Value)
        ' times, dayoftheweek and weather are used directly as list indexes, so they must fall
        ' within each combo's item range.
        Combo6.SelectedIndex = rs.Fields("times").Value
        Combo7.SelectedIndex = rs.Fields("dayoftheweek").Value
        Combo9.SelectedIndex = rs.Fields("weather").Value
        ' Converts the one-based project number back to the combo's zero-based index.
        Combo8.SelectedIndex = rs.Fields("project").Value - 1
        If rs.State = ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If
        rs = Nothing
        CloseDataBase()
    End Sub

End Class

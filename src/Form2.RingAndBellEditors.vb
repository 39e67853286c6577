Imports ADODB

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every schedule row of the plan chosen in Combo31 onto the plan chosen in Combo32.
    ''' Plan numbers are combo index + 1, so the first item maps to project=1. It rejects equal
    ''' selections and asks for confirmation before touching any data.
    ''' </summary>
    Private Sub Command17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command17.Click
        If Combo31.SelectedIndex = Combo32.SelectedIndex Then
            MsgBox("源方案和目标方案不能相同！")
            Exit Sub
        End If
        If MsgBox("复制方案将使目标方案原有设置被覆盖且不能恢复，确定要这样吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The error handler covers only the confirmed path. A failure while opening, deleting
            ' or inserting jumps to err1, which closes the connection and shows a message.
            On Error GoTo err1
            rs = New ADODB.Recordset
            ' Source rows are read sorted by start hour, then minute, so the target rows are
            ' inserted in that order.
            Sqlstr = "select * from schedule where project=" & Combo31.SelectedIndex + 1 & " order by starthour,startminute"
            Call OpenDataBase()
            rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            ' Checking for an empty source before the delete means an empty source plan never
            ' wipes the target plan.
            If rs.EOF Then
                MsgBox("源方案没有任何闹铃设置，复制操作取消！")
                Call CloseDataBase()
                Exit Sub
            End If
            ' All existing target rows go first. The delete and each insert are separate Execute
            ' calls with no transaction, so an error partway through leaves the target holding
            ' only the rows inserted before it.
            conn.Execute("delete from schedule where project=" & Combo32.SelectedIndex + 1)
            Do Until rs.EOF
                ' Each copied row keeps the source values except project, which becomes the target
                ' plan number. starthour and startminute are written as quoted text. ringfile,
                ' dayoftheweek, times and weather are written as bare numbers.
                conn.Execute("insert into schedule(ringfile,starthour,startminute,dayoftheweek,times,weather,project) " & _
                         "values(" & rs.Fields("ringfile").Value & ",'" & rs.Fields("starthour").Value & "','" & rs.Fields("startminute").Value & "'," & rs.Fields("dayoftheweek").Value & "," & rs.Fields("times").Value & "," & rs.Fields("weather").Value & "," & Combo32.SelectedIndex + 1 & ")")
                rs.MoveNext()
                If rs.EOF Then
                    Exit Do
                End If
            Loop
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
            Call CloseDataBase()
            MsgBox("方案复制成功！")
            Exit Sub
err1:       Call CloseDataBase()
            MsgBox("方案复制失败，请稍后再试！")
        End If
    End Sub

    ''' <summary>
    ''' Saves an alarm from the edit fields. Seven combos must each have a selection, and the first
    ''' empty one gets a message and the focus. EditingBell chooses the path: 0 inserts a new row,
    ''' and any other value updates the row picked in List2.
    ''' </summary>
    Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        If Combo3.SelectedIndex = -1 Then
            MsgBox("请选择一个铃声！")
            Combo3.Focus()

            Exit Sub
        End If
        If Combo4.SelectedIndex = -1 Then
            MsgBox("请正确设定闹铃时间！")
            Combo4.Focus()

            Exit Sub
        End If
        If Combo5.SelectedIndex = -1 Then
            MsgBox("请正确设定闹铃时间！")
            Combo5.Focus()

            Exit Sub
        End If
        If Combo6.SelectedIndex = -1 Then
            MsgBox("请设定闹铃重复的次数！")
            Combo6.Focus()

            Exit Sub
        End If
        If Combo7.SelectedIndex = -1 Then
            MsgBox("请设定闹铃方式！")
            Combo7.Focus()

            Exit Sub
        End If
        If Combo9.SelectedIndex = -1 Then
            MsgBox("请设定天气模式！")
            Combo9.Focus()

            Exit Sub
        End If
        If Combo8.SelectedIndex = -1 Then
            MsgBox("请选择要保存的方案！")
            Combo8.Focus()

            Exit Sub
        End If
        On Error GoTo err1
        ' The insert path first looks for a duplicate: same ring, hour, minute, dayoftheweek and
        ' plan. times and weather are not compared, so two alarms that differ only in those count
        ' as duplicates and the second is refused.
        If EditingBell = 0 Then
            rs = New ADODB.Recordset
            rs1 = New ADODB.Recordset
            ' dayoftheweek, times and weather store the raw combo indexes, while project stores
            ' index + 1. For example, the third item in Combo8 saves project=3, and the first item
            ' in Combo7 saves dayoftheweek=0.
            Sqlstr = "insert into schedule(ringfile,starthour,startminute,dayoftheweek,times,weather,project) values (" & GetRingId(Combo3.Text) & ",'" & Combo4.Text & "','" & Combo5.Text & "'," & Combo7.SelectedIndex & "," & Combo6.SelectedIndex & "," & Combo9.SelectedIndex & "," & Combo8.SelectedIndex + 1 & ")"
            Sqlstr1 = "select * from schedule where ringfile=" & GetRingId(Combo3.Text) & " and starthour='" & Combo4.Text & "' and startminute='" & Combo5.Text & "' and dayoftheweek= " & Combo7.SelectedIndex & " and project=" & Combo8.SelectedIndex + 1
            Call OpenDataBase()
            rs1.Open(Sqlstr1, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If Not rs1.EOF Then
                MsgBox("已经存在同样的闹铃，请使用修改功能！")
                List2.Focus()
                If rs1.State = ObjectStateEnum.adStateOpen Then rs1.Close()
                rs1 = Nothing

                Call CloseDataBase()
                Exit Sub
            End If
            If rs1.State = ObjectStateEnum.adStateOpen Then rs1.Close()
            ' The insert runs through Recordset.Open. An action query returns no open recordset,
            ' which is why State is tested before Close.
            rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            MsgBox("新增闹铃成功！")

            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
            Call CloseDataBase()
        Else
            rs = New ADODB.Recordset
            ' The row id comes from GetScheduleId, using List2's text and plan
            ' Combo1.SelectedIndex + 1, which is the plan being viewed. project is set from
            ' Combo8, so saving can move the alarm to another plan. weather is quoted here, unlike
            ' in the insert.
            Sqlstr = "update schedule set ringfile=" & GetRingId(Combo3.Text) & ",starthour='" & Combo4.Text & "',startminute='" & Combo5.Text & "',dayoftheweek=" & Combo7.SelectedIndex & ",times=" & Combo6.SelectedIndex & ",weather='" & Combo9.SelectedIndex & "',project=" & Combo8.SelectedIndex + 1 & " where id=" & GetScheduleId(List2.Text, Combo1.SelectedIndex + 1)
            Call OpenDataBase()
            rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            MsgBox("闹铃修改成功！")
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
            Call CloseDataBase()
            ' Returning to insert mode means the next save adds a new alarm unless another one is
            ' selected for editing.
            EditingBell = 0
        End If
        ' The alarm list is reloaded for the plan shown in Combo1, and ChangeSet is set to 1 only
        ' after a successful insert or update. The error path and the duplicate exit skip both
        ' steps.
        Call Resetring(Combo1.SelectedIndex)
        ChangeSet = 1
        Exit Sub
err1:   Call CloseDataBase()
        MsgBox("操作失败，请稍后再试！")
    End Sub

    ''' <summary>
    ''' Disposes this form and shows Form1 again. Command3 does the same.
    ''' </summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click

        Me.Dispose()
        Form1.Visible = True
    End Sub

    ''' <summary>
    ''' Returns the ring editor to add mode. EditingRing=0 makes Command2 insert a new ring rather
    ''' than update by Oldname.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        List1.SelectedIndex = -1
        Text1.Text = ""
        Text2.Text = ""
        Command2.Text = "应　用"
        EditingRing = 0

    End Sub

    ''' <summary>
    ''' Adds or renames a ring. Half-width and full-width spaces and colons are removed from the
    ''' name before any check, so "Bell 1: A" becomes "Bell1A". A name made only of those characters
    ''' ends up empty and is rejected.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Text1.Text = Replace(Text1.Text, " ", "")
        Text1.Text = Replace(Text1.Text, "　", "")
        Text1.Text = Replace(Text1.Text, ":", "")
        Text1.Text = Replace(Text1.Text, "：", "")

        If Text1.Text = "" Then
            MsgBox("请输入您要定义的铃声名称！")
            Text1.Focus()
            Exit Sub
        End If


        If Text2.Text = "" Then
            MsgBox("请输入文件路径或选择一个本软件支持的声音、视频文件！")
            Text2.Focus()
            Exit Sub
        End If
        On Error GoTo L1
        If EditingRing = 0 Then
            rs = New ADODB.Recordset
            rs1 = New ADODB.Recordset
            ' Single quotes are doubled so names and paths containing them stay valid SQL
            ' literals. Ring names are kept unique by this query, which runs before the insert.
            Sqlstr = "insert into ringfile(ringname,ringurl) values('" & Replace(Text1.Text, "'", "''") & "','" & Replace(Text2.Text, "'", "''") & "')" '添加到数据库中
            Sqlstr1 = "select * from ringfile where ringname='" & Replace(Text1.Text, "'", "''") & "'"                             '添加到数据库中前，首先需要来判断是否重复 

            Call OpenDataBase()
            rs1.Open(Sqlstr1, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If Not rs1.EOF Then
                MsgBox("存在同名铃声，请使用修改功能或改名！")
                Text1.Focus()

                If rs1.State = ObjectStateEnum.adStateOpen Then rs1.Close()
                rs1 = Nothing
                Call CloseDataBase()
                Exit Sub
            End If
            rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            MsgBox("新增铃声成功！")
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
            Call CloseDataBase()
        Else
            rs = New ADODB.Recordset
            ' The row is matched by Oldname, the name held when the item was selected, so a rename
            ' finds the old row. Oldname then takes the new name, so a second save in a row still
            ' matches.
            Sqlstr = "update ringfile set ringname='" & Replace(Text1.Text, "'", "''") & "',ringurl='" & Replace(Text2.Text, "'", "''") & "' where ringname='" & Replace(Oldname, "'", "''") & "'"
            Call OpenDataBase()
            rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            MsgBox("铃声修改成功！")
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
            Call CloseDataBase()
            Oldname = Text1.Text
        End If
        ' Runs after either successful path, so List1 shows the added or renamed ring.
        Call Loadfilelist()
        Exit Sub
L1:     Call CloseDataBase()
        MsgBox("铃声操作失败，请稍后再试！")
    End Sub

    ''' <summary>
    ''' Refills List1 with every ring name in id order. With On Error Resume Next, any failure is
    ''' skipped silently and the list can be left partial or empty.
    ''' </summary>
    Private Sub Loadfilelist()
        On Error Resume Next
        rs = New ADODB.Recordset
        Sqlstr = "select ringname,ringurl from ringfile order by id"
        Call OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        List1.Items.Clear()
        Do Until rs.EOF
            List1.Items.Add(rs.Fields("ringname").Value)
            rs.MoveNext()
            If rs.EOF Then
                Exit Do
            End If
        Loop
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        Call CloseDataBase()
    End Sub

    ''' <summary>
    ''' Selecting a ring switches the editor to edit mode. The current name is kept in Oldname as
    ''' the key for Command2's update, and the path is fetched from the database.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Command2.Text = "修　改"
        EditingRing = 1
        Text1.Text = List1.Text
        Oldname = Text1.Text
        Text2.Text = GetFileUrl(List1.Text)
    End Sub
    ''' <summary>
    ''' Returns the stored ringurl for a ring name, or an empty string when no row matches or any
    ''' error occurs. It works through its own rs2 and conn2 pair, leaving rs and conn untouched.
    ''' </summary>
    Private Function GetFileUrl(ByVal ringname As String)
        On Error GoTo err1
        rs2 = New ADODB.Recordset
        ' "top 1" takes only the first match. Duplicate names are prevented by Command2's insert
        ' check.
        Sqlstr = "select top 1 * from ringfile where ringname='" & Replace(ringname, "'", "''") & "'"
        Call OpenDataBase2()
        rs2.Open(Sqlstr, conn2, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If Not rs2.EOF Then
            GetFileUrl = rs2.Fields("ringurl").Value
        Else
            GetFileUrl = ""
        End If
        If rs2.State = ObjectStateEnum.adStateOpen Then rs2.Close()
        rs2 = Nothing
        Call CloseDataBase2()
        Exit Function
err1:   Call CloseDataBase2()
        GetFileUrl = ""
        Exit Function
    End Function

    ''' <summary>
    ''' Deletes the ring selected in List1 by name, after confirmation, then reloads the list and
    ''' resets the editor to add mode. Only the ringfile row is removed here. Schedule and shortcut
    ''' rows that refer to that ring id are not changed by this method.
    ''' </summary>
    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        If List1.SelectedIndex = -1 Then
            MsgBox("请首先选择要删除的铃声！")
            List1.Focus()
            Exit Sub
        End If
        If MsgBox("删除铃声不可恢复，确定要删除吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        rs = New ADODB.Recordset

        Sqlstr = "delete from ringfile where ringname='" & Replace(List1.Text, "'", "''") & "'"
        Call OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        Call CloseDataBase()
        Call Loadfilelist()
        List1.SelectedIndex = -1
        Text1.Text = ""
        Text2.Text = ""
        Command2.Text = "应　用"
        EditingRing = 0
    End Sub

    ''' <summary>
    ''' Lets the user pick a media file using the filter string Mediatype. Every occurrence of
    ''' Fullpath is removed from the chosen path, so with Fullpath "C:\Bell\" the file
    ''' "C:\Bell\music\a.mp3" is stored as "music\a.mp3". Files outside that folder keep their full
    ''' path. Errors are ignored.
    ''' </summary>
    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        On Error GoTo err1
        With OpenFileDialog1
            .Filter = Mediatype
            .FilterIndex = 1
            .Title = "选择一个文件"
            .FileName = ""
        End With
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Text2.Text = Replace(OpenFileDialog1.FileName, Fullpath, "")
        End If
        Exit Sub
err1:
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Me.Dispose()
        Form1.Visible = True
    End Sub

    ''' <summary>
    ''' Choosing the alarm tab always lists plan index 0, the same kind of index Command7 passes
    ''' from Combo1.SelectedIndex.
    ''' </summary>
    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab IsNot TabPage2 Then Exit Sub
        Call Resetring(0)
    End Sub

    Private Sub TabPage3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab IsNot TabPage3 Then Exit Sub

        Call LoadShortCut()
    End Sub

    ''' <summary>
    ''' Fills ten ring combos with every ring name in id order. It then reads the shortcut table in
    ''' id order and gives its first ten rows, one each, to the pairs Text3/Combo10 through
    ''' Text12/Combo19. There is no EOF check between rows.
    ''' </summary>
    Private Sub LoadShortCut()
        rs = New ADODB.Recordset
        Sqlstr = "select * from ringfile order by id"
        Call OpenDataBase()
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Combo10.Items.Clear()
        Combo11.Items.Clear()
        Combo12.Items.Clear()
        Combo13.Items.Clear()
        Combo14.Items.Clear()
        Combo15.Items.Clear()
        Combo16.Items.Clear()
        Combo17.Items.Clear()
        Combo18.Items.Clear()
        Combo19.Items.Clear()
        Do Until rs.EOF
            Combo10.Items.Add(rs.Fields("ringname").Value)
            Combo11.Items.Add(rs.Fields("ringname").Value)
            Combo12.Items.Add(rs.Fields("ringname").Value)
            Combo13.Items.Add(rs.Fields("ringname").Value)
            Combo14.Items.Add(rs.Fields("ringname").Value)
            Combo15.Items.Add(rs.Fields("ringname").Value)
            Combo16.Items.Add(rs.Fields("ringname").Value)
            Combo17.Items.Add(rs.Fields("ringname").Value)
            Combo18.Items.Add(rs.Fields("ringname").Value)
            Combo19.Items.Add(rs.Fields("ringname").Value)
            rs.MoveNext()
            If rs.EOF Then Exit Do
        Loop

        ' The same Recordset object is closed and reopened for the shortcut query on the
        ' still-open connection.
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
        Sqlstr = "select * from shortcut order by id"
        rs.Open(Sqlstr, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Text3.Text = rs.Fields("caption").Value
        ' GetRingName turns the stored ring id into a name, and IndexOf finds that name in the
        ' combo. An id whose name is not listed gives -1, which leaves the combo with no
        ' selection.
        Combo10.SelectedIndex = Combo10.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text4.Text = rs.Fields("caption").Value
        Combo11.SelectedIndex = Combo11.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text5.Text = rs.Fields("caption").Value
        Combo12.SelectedIndex = Combo12.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text6.Text = rs.Fields("caption").Value
        Combo13.SelectedIndex = Combo13.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text7.Text = rs.Fields("caption").Value
        Combo14.SelectedIndex = Combo14.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text8.Text = rs.Fields("caption").Value
        Combo15.SelectedIndex = Combo15.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text9.Text = rs.Fields("caption").Value
        Combo16.SelectedIndex = Combo16.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text10.Text = rs.Fields("caption").Value
        Combo17.SelectedIndex = Combo17.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text11.Text = rs.Fields("caption").Value
        Combo18.SelectedIndex = Combo18.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        rs.MoveNext()
        Text12.Text = rs.Fields("caption").Value
        Combo19.SelectedIndex = Combo19.Items.IndexOf(GetRingName(rs.Fields("ringfile").Value))
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        Call CloseDataBase()
    End Sub


    ''' <summary>
    ''' Choosing the power-off tab, or a plan in Combo30 on it, loads the plan Combo30 names.
    ''' </summary>
    Private Sub TabPage4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged, Combo30.SelectedIndexChanged
        If TabControl1.SelectedTab IsNot TabPage4 Then Exit Sub

        Call LoadPowerOff(Combo30.SelectedIndex + 1)
    End Sub



End Class

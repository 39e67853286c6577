Imports WMPLib
''' <summary>
''' Holds the program's shared state as public module fields, plus helpers that read and write the
''' Access file config.cfg through ADO. Each data helper opens a connection, runs its query and
''' closes the connection again. conn with rs serves the outer queries, and conn2 with rs2 serves
''' the ring-file lookups, so a lookup can run while an outer recordset is still being read. A
''' failed open sets ErrOpenBase, stops Form1.Timer1, shows a message once and ends the program.
''' Serial numbers are checked by deriving two digit strings from a code and comparing a stored
''' value with them.
''' </summary>
Module Module1


    Public mouse_offset As Point
    Public Softver, Fullpath, Nowtime, Schoolname, Serialno, Sqlstr, Sqlstr1, Sqlstr2, FileUrl, strFileName As String
    ''' <summary>
    ''' Bound once, when the module is first used, to the playlist that Form1's default instance
    ''' Player holds at that moment.
    ''' </summary>
    Public CurrentList As IWMPPlaylist = Form1.Player.currentPlaylist

    Public AutoRing, MoveEnable As Int16

    Public Media As IWMPMedia
    Public Mediatype As String
    ''' <summary>
    ''' Once a failed open sets ErrOpenBase to 1, every open and close helper skips its work.
    ''' </summary>
    Public ErrOpenBase, Syserror, Prodemo As Int16
    Public conn, conn2 As ADODB.Connection
    Public rs, rs1, rs2 As ADODB.Recordset
    Public project, MyDay, Weather As Int16
    Public Weather1, Weather2 As String
    Public Auto, NextRingId, NextHour, NextMinute, Xingqi, OpenRing, ChangeSet, RingTimes, RingTimes1 As Int16
    Public RunTimeRecord As Date
    Public PlayNow, IsLink, FormColor As Int16
    Public AutoChange As Boolean
    Public Register, EditingRing, EditingBell, Xiugai3, Xiugai4 As Int16
    Public Oldname As String
    Public LoadingBellSettings As Boolean
    ''' <summary>
    ''' Ten slots, indexes 0 to 9, which GetShortCutSong fills with one ring path per shortcut row.
    ''' </summary>
    Public Song(9)
    Public IsPowerOff, Offhour, Offminute, Balance As Short
    Public InitForm As Boolean
    Public MyCity As String

    Public Const FLAG_ICC_FORCE_CONNECTION = &H1

    ''' <summary>
    ''' Opens conn on config.cfg under Fullpath and returns 0. Any failure jumps to err1, which
    ''' reports once, disables the timer and ends the program with End.
    ''' </summary>
    Public Function OpenDataBase() As Int16
        On Error GoTo err1
        Dim connstr As String
        If ErrOpenBase = 0 Then

            conn = New ADODB.Connection
            '标准的Access 2000 数据库加密
            connstr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Fullpath + "config.cfg;Jet OLEDB:Database Password=;Persist Security Info=False;"
            conn.Open(connstr)


        End If
        Return 0
err1:
        OpenDataBase = 1
        If ErrOpenBase = 0 Then
            ErrOpenBase = 1
            Form1.Timer1.Enabled = False
            MsgBox("系统数据读取错误！请稍后重试！若问题仍然存在，请重启系统或重新安装本软件！")
        End If
        End

    End Function
    ''' <summary>
    ''' Closes and releases conn. Errors are ignored, so a call with no open connection has no
    ''' visible effect.
    ''' </summary>
    Public Function CloseDataBase()
        On Error Resume Next
        If ErrOpenBase = 0 Then
            conn.Close()
            conn = Nothing

        End If
    End Function

    ''' <summary>
    ''' Works like OpenDataBase but opens conn2, so ring lookups do not replace conn while a caller
    ''' is still reading rs.
    ''' </summary>
    Public Function OpenDataBase2() As Int16
        On Error GoTo err1
        Dim connstr As String
        If ErrOpenBase = 0 Then

            conn2 = New ADODB.Connection
            connstr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Fullpath + "config.cfg;Jet OLEDB:Database Password=;Persist Security Info=False;"
            '标准的Access 2000 数据库加密
            conn2.Open(connstr)


        End If
        Return 0
err1:
        OpenDataBase2 = 1
        If ErrOpenBase = 0 Then
            ErrOpenBase = 1
            Form1.Timer1.Enabled = False
            MsgBox("系统数据读取错误！请稍后重试！若问题仍然存在，请重启系统或重新安装本软件！")
        End If
        End

    End Function
    Public Function CloseDataBase2()
        On Error Resume Next
        If ErrOpenBase = 0 Then
            conn2.Close()
            conn2 = Nothing

        End If
    End Function

    ''' <summary>
    ''' Copies the single sysinfo row into the shared globals and returns 0. An empty table sets
    ''' Syserror to 1 and leaves the globals unchanged, and any error returns 1.
    ''' </summary>
    Public Function GetSysinfo() As Int16
        On Error GoTo err1
        OpenDataBase()
        Sqlstr = "Select top 1 * from sysinfo"
        rs = New ADODB.Recordset
        rs.Open(Sqlstr, conn, ADODB.CursorTypeEnum.adOpenStatic)
        If rs.BOF And rs.EOF Then
            Syserror = 1
        Else
            Schoolname = rs.Fields("schoolname").Value
            Serialno = rs.Fields("serialno").Value
            IsLink = rs.Fields("islink").Value
            FormColor = rs.Fields("backcolor").Value
            MyCity = rs.Fields("city").Value
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        CloseDataBase()
        Return 0
err1:
        Return 1   'error
    End Function

    ''' <summary>
    ''' Appends each playlist filestr to Form1.ListBox1 in id order. Existing items are kept, so a
    ''' second call adds the whole list again.
    ''' </summary>
    Public Sub GetPlayList()
        OpenDataBase()
        rs = New ADODB.Recordset
        rs.Open("select * from playlist order by id", conn, ADODB.CursorTypeEnum.adOpenStatic)
        If Not rs.EOF Then
            ' 维持 DO 循环。
            Do While Not rs.EOF
                Form1.ListBox1.Items.Add(rs.Fields("filestr").Value)
                rs.MoveNext()

                If rs.EOF Then
                    Exit Do
                End If
            Loop
        End If
        CloseDataBase()
    End Sub

    ''' <summary>
    ''' Runs the input through StringEnDeCodecn with key 75 and drops the first two characters when
    ''' the result has eight or more. It then joins, as text, Asc plus 7854 for each of the next six
    ''' characters.
    ''' </summary>
    Public Function Procode(ByVal code As String) As String

        Dim count, ff As Integer
        Dim Tempcode As String
        Tempcode = ""
        ff = 7854
        Dim str As String
        str = StringEnDeCodecn(code, 75)
        If Len(str) >= 8 Then str = Right(str, Len(str) - 2)
        count = 1
        Do While (count <= 6)
            ' Addition binds tighter than &, so each character appends one number; a character
            ' code of 65 appends 7919.
            Tempcode = Tempcode & Asc(Mid(str, count, 1)) + ff
            count = count + 1
        Loop
        ' Removes only one leading minus, which can come from the first appended number.
        If Left(Tempcode, 1) = "-" Then Tempcode = Right(Tempcode, Len(Tempcode) - 1)
        Procode = Tempcode
    End Function
    '验证序列号
    Public Function Democode(ByVal code As String) As String

        Dim count, ff As Integer
        Dim Tempcode As String
        Tempcode = ""
        ff = 7854
        Dim str As String
        str = StringEnDeCodecn(code, 75)
        ' Uses the same scheme as Procode but drops four leading characters and reads four, so the
        ' demo code holds four numbers.
        If Len(str) >= 8 Then str = Right(str, Len(str) - 4)

        count = 1
        Do While (count <= 4)
            Tempcode = Tempcode & Asc(Mid(str, count, 1)) + ff
            count = count + 1
        Loop
        If Left(Tempcode, 1) = "-" Then Tempcode = Right(Tempcode, Len(Tempcode) - 1)
        Democode = Tempcode
    End Function

    ''' <summary>
    ''' When Prodemo is 0, shows a message and ends the program; otherwise returns 0.
    ''' </summary>
    Public Function Checkpro() As Int16
        If Prodemo = 0 Then
            Checkpro = 1
            MsgBox("您使用的是盗版，请联系管理员购买序列号，按确定键退出")
            End
        Else
            Return 0
        End If

    End Function

    '取定时铃声
    Public Sub GetShortCutSong()
        Dim i As Int16
        rs = New ADODB.Recordset
        ' Reads exactly ten shortcut rows in id order, so the table needs at least ten rows.
        ' GetRingUrl resolves each ring id through conn2 and rs2, which leaves this recordset
        ' open.
        Sqlstr = "select ringfile from shortcut order by id"
        OpenDataBase()
        rs.Open(Sqlstr, conn, ADODB.CursorTypeEnum.adOpenStatic)
        For i = 1 To 10
            Song(i - 1) = GetRingUrl(Int(rs.Fields("ringfile").Value))
            ' A relative path such as ring\a.mp3 becomes Fullpath & "ring\a.mp3"; other paths are
            ' kept as stored.
            If Left(Song(i - 1), 5) = "ring\" Then Song(i - 1) = Fullpath & Song(i - 1)
            rs.MoveNext()
        Next i

        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        CloseDataBase()
    End Sub

    ''' <summary>
    ''' XOR cipher: running the output through again with the same MA gives back the input, for
    ''' characters whose codes stay below 128.
    ''' </summary>
    Public Function StringEnDeCodecn(ByVal strSource As String, ByVal MA As Int16) As String


        On Error GoTo Error_Convert

        Dim strTemp As String
        Dim strTarget As String
        Dim tempCode As Long
        Dim MaTemp As Integer
        strTarget = ""
        If MA < 0 Then MA = MA * (-1)
        ' Rnd with a negative argument reseeds the generator from that value, so every call with
        ' the same MA gets the same key sequence.
        Dim tempRnd = Rnd(-MA)
        Dim i As Integer


        For i = 1 To Len(strSource)
            strTemp = Mid$(strSource, i, 1)
            tempCode = Asc(strTemp)
            ' Draws again until the value lies between 30 and 100, so every key byte falls in that
            ' range.
            Do
                MaTemp = Int(127 * Rnd())
            Loop Until (MaTemp >= 30 And MaTemp <= 100)
            tempCode = tempCode Xor MaTemp
            strTarget = strTarget & Chr(tempCode)
        Next i
        Return strTarget
' On error, returns an empty string and shows the error number and description.
Error_Convert:
        StringEnDeCodecn = ""
        MsgBox(CStr(Err.Number) + "\" + Err.Description)
    End Function

    ''' <summary>
    ''' Returns the ringurl of the ringfile row with this id. Returns an empty string when no row
    ''' matches or the query fails.
    ''' </summary>
    Public Function GetRingUrl(ByVal id As Int16) As String
        On Error GoTo err1
        rs2 = New ADODB.Recordset
        Sqlstr = "select top 1 * from ringfile where id=" & id
        OpenDataBase2()
        rs2.Open(Sqlstr, conn2, ADODB.CursorTypeEnum.adOpenStatic)
        If Not rs2.EOF Then
            GetRingUrl = rs2.Fields("ringurl").Value
        Else
            GetRingUrl = ""
        End If
        If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
        rs2 = Nothing
        CloseDataBase2()
        Exit Function
err1:
        If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
        rs2 = Nothing
        CloseDataBase2()
        Return ""
    End Function

    ''' <summary>
    ''' Returns 2 when str2 equals Procode(str1), 1 when it equals Democode(str1) and 0 otherwise.
    ''' If both match, the demo test comes first, so the result is 1.
    ''' </summary>
    Public Function CheckSerialNo(ByVal str1 As String, ByVal str2 As String) As Integer

        If str2 <> Procode(str1) And str2 <> Democode(str1) Then
            Return 0
        ElseIf str2 = Democode(str1) Then
            Return 1
        Else
            Return 2
        End If

    End Function

    ''' <summary>
    ''' Writes islink to every sysinfo row, copies the value into IsLink and returns True. A failure
    ''' returns False.
    ''' </summary>
    Public Function ChangeLink(ByVal OnOff As Boolean) As Boolean
        On Error GoTo err1
        OpenDataBase()
        If OnOff = False Then
            conn.Execute("update sysinfo set islink=0")
            IsLink = 0
        ElseIf OnOff = True Then
            conn.Execute("update sysinfo set islink=1")
            IsLink = 1
        End If
        CloseDataBase()
        ChangeLink = True
        Exit Function
err1:
        CloseDataBase()
        ChangeLink = False
    End Function

    ''' <summary>
    ''' Saves Cno as backcolor and returns it, or returns 0 on failure, so a failure and a Cno of 0
    ''' give the same result.
    ''' </summary>
    Public Function ChangeColor(ByVal Cno As Int16) As Int16
        On Error GoTo err1
        OpenDataBase()
        conn.Execute("update sysinfo set backcolor=" & Cno)
        CloseDataBase()
        Return Cno
err1:
        CloseDataBase()
        Return 0
    End Function

    '增加播放列表
    Public Function Savelist(ByVal filestr As String) As Int16
        ' An empty filestr returns 0 and stores nothing. Otherwise adds one playlist row and
        ' returns 1, or returns 0 on error.
        On Error GoTo err2
        If filestr = "" Then
            Return 0
        End If
        OpenDataBase()

        ' Doubles single quotes for the SQL literal, so a's.mp3 is written as 'a''s.mp3'.
        conn.Execute("insert into playlist(filestr) values ('" & Replace(filestr, "'", "''") & "')")
        CloseDataBase()
        Return 1

err2:
        CloseDataBase()
        Return 0
    End Function

    ''' <summary>
    ''' Returns the id of the first ringfile row whose name matches exactly, or 0 when none does.
    ''' </summary>
    Function GetRingId(ByVal ringname As String)
        rs2 = New ADODB.Recordset
        Sqlstr2 = "select top 1 * from ringfile where ringname='" & Replace(ringname, "'", "''") & "'"
        OpenDataBase2()
        rs2.Open(Sqlstr2, conn2, ADODB.CursorTypeEnum.adOpenStatic)
        If Not rs2.EOF Then
            GetRingId = rs2.Fields("id").Value
        Else
            GetRingId = 0
        End If
        If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
        rs2 = Nothing
        CloseDataBase2()
    End Function

    Public Function GetRingName(ByVal id As Int16) As String
        rs2 = New ADODB.Recordset
        Sqlstr2 = "select top 1 * from ringfile where id=" & id
        OpenDataBase2()
        rs2.Open(Sqlstr2, conn2, ADODB.CursorTypeEnum.adOpenStatic)
        If Not rs2.EOF Then
            GetRingName = rs2.Fields("ringname").Value
        Else
            GetRingName = ""
        End If
        If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
        rs2 = Nothing
        CloseDataBase2()
    End Function

    ''' <summary>
    ''' Expects text like "08:30 bell": hour and minute come from before the first space, and the
    ''' ring name from the next word. Returns the id of the matching schedule row in project
    ''' plan, or 0.
    ''' </summary>
    Public Function GetScheduleId(ByVal listedText As String, ByVal plan As Int16) As Int16
        Dim parts
        Dim hourMinute
        Dim ringid As Int16
        ' Splitting at every space keeps only the first word of a ring name. Text with no space
        ' leaves parts(1) missing, which raises an error that nothing here handles.
        parts = Split(listedText, " ", -1, CompareMethod.Text)
        rs2 = New ADODB.Recordset
        Sqlstr2 = "select top 1 * from ringfile where ringname='" & Replace(parts(1), "'", "''") & "'"
        hourMinute = Split(parts(0), ":", -1, CompareMethod.Text)
        OpenDataBase2()
        rs2.Open(Sqlstr2, conn2, ADODB.CursorTypeEnum.adOpenStatic)
        If Not rs2.EOF Then
            ringid = rs2.Fields("id").Value
        End If
        If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
        ' Hour and minute are compared as text, so 8 and 08 do not match. The second query runs on
        ' the same conn2, which is closed once at the end.
        Sqlstr2 = "select top 1 * from schedule where ringfile=" & ringid & " and starthour='" & Replace(hourMinute(0), "'", "''") & "' and startminute='" & Replace(hourMinute(1), "'", "''") & "' and project=" & plan
        rs2.Open(Sqlstr2, conn2, ADODB.CursorTypeEnum.adOpenStatic)
        If Not rs2.EOF Then
            GetScheduleId = rs2.Fields("id").Value
        Else
            GetScheduleId = 0
        End If
        If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
        rs2 = Nothing
        CloseDataBase2()
    End Function

End Module

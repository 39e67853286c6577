Partial Class Form2
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label38 = New System.Windows.Forms.Label
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command5 = New System.Windows.Forms.Button
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Command6 = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.List1 = New System.Windows.Forms.ListBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Command4 = New System.Windows.Forms.Button
        Me.Command7 = New System.Windows.Forms.Button
        Me.Command17 = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.Combo32 = New System.Windows.Forms.ComboBox
        Me.Combo31 = New System.Windows.Forms.ComboBox
        Me.Combo8 = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Combo9 = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Combo7 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Combo6 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Combo5 = New System.Windows.Forms.ComboBox
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.List2 = New System.Windows.Forms.ListBox
        Me.Command9 = New System.Windows.Forms.Button
        Me.Command8 = New System.Windows.Forms.Button
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Text12 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Combo19 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Text11 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Combo18 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Text10 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Combo17 = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Combo16 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Combo15 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Combo14 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Text6 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Combo13 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Text5 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Combo12 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Combo11 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Combo10 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Command11 = New System.Windows.Forms.Button
        Me.Command10 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Check6 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Combo36 = New System.Windows.Forms.ComboBox
        Me.Combo35 = New System.Windows.Forms.ComboBox
        Me.Check8 = New System.Windows.Forms.CheckBox
        Me.Combo34 = New System.Windows.Forms.ComboBox
        Me.Combo33 = New System.Windows.Forms.ComboBox
        Me.Check7 = New System.Windows.Forms.CheckBox
        Me.Combo28 = New System.Windows.Forms.ComboBox
        Me.Combo29 = New System.Windows.Forms.ComboBox
        Me.Check5 = New System.Windows.Forms.CheckBox
        Me.Combo26 = New System.Windows.Forms.ComboBox
        Me.Combo27 = New System.Windows.Forms.ComboBox
        Me.Check4 = New System.Windows.Forms.CheckBox
        Me.Combo24 = New System.Windows.Forms.ComboBox
        Me.Combo25 = New System.Windows.Forms.ComboBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Combo22 = New System.Windows.Forms.ComboBox
        Me.Combo23 = New System.Windows.Forms.ComboBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Combo20 = New System.Windows.Forms.ComboBox
        Me.Combo21 = New System.Windows.Forms.ComboBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Combo30 = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label42 = New System.Windows.Forms.Label
        Me.Command14 = New System.Windows.Forms.Button
        Me.Command15 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text14 = New System.Windows.Forms.TextBox
        Me.Text13 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Command16 = New System.Windows.Forms.Button
        Me.Command18 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label39 = New System.Windows.Forms.Label
        Me.state = New System.Windows.Forms.ComboBox
        Me.city = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(5, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(624, 437)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Command3)
        Me.TabPage1.Controls.Add(Me.Command2)
        Me.TabPage1.Controls.Add(Me.Command5)
        Me.TabPage1.Controls.Add(Me.Text2)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Text1)
        Me.TabPage1.Controls.Add(Me.Command6)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Command1)
        Me.TabPage1.Controls.Add(Me.List1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(616, 412)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "铃声定义"
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.Location = New System.Drawing.Point(200, 362)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(405, 2)
        Me.Label38.TabIndex = 36
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(529, 374)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(74, 25)
        Me.Command3.TabIndex = 35
        Me.Command3.Text = "返　回"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(412, 374)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(112, 25)
        Me.Command2.TabIndex = 34
        Me.Command2.Text = "应　用"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(555, 120)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(48, 25)
        Me.Command5.TabIndex = 8
        Me.Command5.Text = "打开"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'Text2
        '
        Me.Text2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text2.Location = New System.Drawing.Point(288, 120)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(261, 26)
        Me.Text2.TabIndex = 7
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(199, 123)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(93, 16)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "文件位置："
        '
        'Text1
        '
        Me.Text1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.Location = New System.Drawing.Point(288, 74)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(316, 26)
        Me.Text1.TabIndex = 5
        '
        'Command6
        '
        Me.Command6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Command6.Location = New System.Drawing.Point(406, 13)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(198, 40)
        Me.Command6.TabIndex = 4
        Me.Command6.Text = "删除指定铃声"
        Me.Command6.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.Location = New System.Drawing.Point(199, 77)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(93, 16)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "铃声名称："
        '
        'Command1
        '
        Me.Command1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Command1.Location = New System.Drawing.Point(202, 13)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(198, 40)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "定义一个新的铃声"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.List1.FormattingEnabled = True
        Me.List1.ItemHeight = 16
        Me.List1.Location = New System.Drawing.Point(12, 13)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(178, 388)
        Me.List1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.Command4)
        Me.TabPage2.Controls.Add(Me.Command7)
        Me.TabPage2.Controls.Add(Me.Command17)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Combo32)
        Me.TabPage2.Controls.Add(Me.Combo31)
        Me.TabPage2.Controls.Add(Me.Combo8)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Combo9)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Combo7)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Combo6)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Combo5)
        Me.TabPage2.Controls.Add(Me.Combo4)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Combo3)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.List2)
        Me.TabPage2.Controls.Add(Me.Command9)
        Me.TabPage2.Controls.Add(Me.Command8)
        Me.TabPage2.Controls.Add(Me.Combo2)
        Me.TabPage2.Controls.Add(Me.Combo1)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(616, 412)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "闹铃设置"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(527, 373)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(74, 25)
        Me.Command4.TabIndex = 33
        Me.Command4.Text = "返　回"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(410, 373)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(112, 25)
        Me.Command7.TabIndex = 32
        Me.Command7.Text = "应　用"
        Me.Command7.UseVisualStyleBackColor = True
        '
        'Command17
        '
        Me.Command17.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Command17.Location = New System.Drawing.Point(410, 269)
        Me.Command17.Name = "Command17"
        Me.Command17.Size = New System.Drawing.Size(191, 33)
        Me.Command17.TabIndex = 22
        Me.Command17.Text = "复 制 方 案"
        Me.Command17.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label46.Location = New System.Drawing.Point(492, 244)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(25, 16)
        Me.Label46.TabIndex = 21
        Me.Label46.Text = "→"
        '
        'Combo32
        '
        Me.Combo32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo32.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo32.FormattingEnabled = True
        Me.Combo32.Location = New System.Drawing.Point(519, 239)
        Me.Combo32.Name = "Combo32"
        Me.Combo32.Size = New System.Drawing.Size(82, 24)
        Me.Combo32.TabIndex = 20
        '
        'Combo31
        '
        Me.Combo31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo31.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo31.FormattingEnabled = True
        Me.Combo31.Location = New System.Drawing.Point(410, 239)
        Me.Combo31.Name = "Combo31"
        Me.Combo31.Size = New System.Drawing.Size(82, 24)
        Me.Combo31.TabIndex = 19
        '
        'Combo8
        '
        Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo8.FormattingEnabled = True
        Me.Combo8.Location = New System.Drawing.Point(493, 202)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(108, 20)
        Me.Combo8.TabIndex = 18
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(407, 204)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(93, 16)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "所属方案："
        '
        'Combo9
        '
        Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo9.FormattingEnabled = True
        Me.Combo9.Location = New System.Drawing.Point(493, 170)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(108, 20)
        Me.Combo9.TabIndex = 16
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(407, 172)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(93, 16)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "天气模式："
        '
        'Combo7
        '
        Me.Combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7.FormattingEnabled = True
        Me.Combo7.Location = New System.Drawing.Point(493, 140)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(108, 20)
        Me.Combo7.TabIndex = 14
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label32.Location = New System.Drawing.Point(407, 142)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(93, 16)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "闹铃方式："
        '
        'Combo6
        '
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.FormattingEnabled = True
        Me.Combo6.Location = New System.Drawing.Point(493, 109)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(108, 20)
        Me.Combo6.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(407, 111)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 16)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "闹铃重复："
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Location = New System.Drawing.Point(557, 76)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(44, 20)
        Me.Combo5.TabIndex = 10
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Location = New System.Drawing.Point(493, 76)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(44, 20)
        Me.Combo4.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(407, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(161, 16)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "闹铃时间：　　　："
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(493, 44)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(108, 20)
        Me.Combo3.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(407, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(93, 16)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "选择铃声："
        '
        'List2
        '
        Me.List2.ColumnWidth = 190
        Me.List2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.List2.FormattingEnabled = True
        Me.List2.HorizontalScrollbar = True
        Me.List2.ItemHeight = 16
        Me.List2.Location = New System.Drawing.Point(9, 46)
        Me.List2.MultiColumn = True
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(392, 356)
        Me.List2.TabIndex = 5
        '
        'Command9
        '
        Me.Command9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Command9.Location = New System.Drawing.Point(459, 9)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(142, 24)
        Me.Command9.TabIndex = 4
        Me.Command9.Text = "删除选定闹铃"
        Me.Command9.UseVisualStyleBackColor = True
        '
        'Command8
        '
        Me.Command8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Command8.Location = New System.Drawing.Point(311, 10)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(142, 24)
        Me.Command8.TabIndex = 3
        Me.Command8.Text = "增加一个闹铃"
        Me.Command8.UseVisualStyleBackColor = True
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Location = New System.Drawing.Point(187, 10)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(94, 24)
        Me.Combo2.TabIndex = 2
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(87, 10)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(94, 24)
        Me.Combo1.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(93, 16)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "分类显示："
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.Text12)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Combo19)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.Text11)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Combo18)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Text10)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Combo17)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Text9)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Combo16)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Text8)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Combo15)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Text7)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Combo14)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Text6)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Combo13)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Text5)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Combo12)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Text4)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Combo11)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Text3)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Combo10)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Command11)
        Me.TabPage3.Controls.Add(Me.Command10)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(616, 412)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "快捷按钮"
        '
        'Text12
        '
        Me.Text12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text12.Location = New System.Drawing.Point(440, 328)
        Me.Text12.Name = "Text12"
        Me.Text12.Size = New System.Drawing.Size(139, 26)
        Me.Text12.TabIndex = 73
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(316, 333)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(127, 16)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "按钮显示文字："
        '
        'Combo19
        '
        Me.Combo19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo19.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo19.FormattingEnabled = True
        Me.Combo19.Location = New System.Drawing.Point(174, 330)
        Me.Combo19.Name = "Combo19"
        Me.Combo19.Size = New System.Drawing.Size(122, 24)
        Me.Combo19.TabIndex = 71
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.Location = New System.Drawing.Point(35, 333)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(144, 16)
        Me.Label27.TabIndex = 70
        Me.Label27.Text = "快捷按钮⑩铃声："
        '
        'Text11
        '
        Me.Text11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text11.Location = New System.Drawing.Point(440, 299)
        Me.Text11.Name = "Text11"
        Me.Text11.Size = New System.Drawing.Size(139, 26)
        Me.Text11.TabIndex = 69
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.Location = New System.Drawing.Point(316, 304)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(127, 16)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "按钮显示文字："
        '
        'Combo18
        '
        Me.Combo18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo18.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo18.FormattingEnabled = True
        Me.Combo18.Location = New System.Drawing.Point(174, 301)
        Me.Combo18.Name = "Combo18"
        Me.Combo18.Size = New System.Drawing.Size(122, 24)
        Me.Combo18.TabIndex = 67
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(35, 304)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(144, 16)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "快捷按钮⑨铃声："
        '
        'Text10
        '
        Me.Text10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text10.Location = New System.Drawing.Point(440, 269)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(139, 26)
        Me.Text10.TabIndex = 65
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(316, 274)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(127, 16)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "按钮显示文字："
        '
        'Combo17
        '
        Me.Combo17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo17.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo17.FormattingEnabled = True
        Me.Combo17.Location = New System.Drawing.Point(174, 271)
        Me.Combo17.Name = "Combo17"
        Me.Combo17.Size = New System.Drawing.Size(122, 24)
        Me.Combo17.TabIndex = 63
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(35, 274)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(144, 16)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "快捷按钮⑧铃声："
        '
        'Text9
        '
        Me.Text9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text9.Location = New System.Drawing.Point(440, 240)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(139, 26)
        Me.Text9.TabIndex = 61
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(316, 245)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(127, 16)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "按钮显示文字："
        '
        'Combo16
        '
        Me.Combo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo16.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo16.FormattingEnabled = True
        Me.Combo16.Location = New System.Drawing.Point(174, 242)
        Me.Combo16.Name = "Combo16"
        Me.Combo16.Size = New System.Drawing.Size(122, 24)
        Me.Combo16.TabIndex = 59
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(35, 245)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 16)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "快捷按钮⑦铃声："
        '
        'Text8
        '
        Me.Text8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text8.Location = New System.Drawing.Point(440, 211)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(139, 26)
        Me.Text8.TabIndex = 57
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(316, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(127, 16)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "按钮显示文字："
        '
        'Combo15
        '
        Me.Combo15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo15.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo15.FormattingEnabled = True
        Me.Combo15.Location = New System.Drawing.Point(174, 213)
        Me.Combo15.Name = "Combo15"
        Me.Combo15.Size = New System.Drawing.Size(122, 24)
        Me.Combo15.TabIndex = 55
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(35, 216)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 16)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "快捷按钮⑥铃声："
        '
        'Text7
        '
        Me.Text7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text7.Location = New System.Drawing.Point(440, 182)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(139, 26)
        Me.Text7.TabIndex = 53
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(316, 187)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(127, 16)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "按钮显示文字："
        '
        'Combo14
        '
        Me.Combo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo14.FormattingEnabled = True
        Me.Combo14.Location = New System.Drawing.Point(174, 184)
        Me.Combo14.Name = "Combo14"
        Me.Combo14.Size = New System.Drawing.Size(122, 24)
        Me.Combo14.TabIndex = 51
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(35, 187)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 16)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "快捷按钮⑤铃声："
        '
        'Text6
        '
        Me.Text6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text6.Location = New System.Drawing.Point(440, 153)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(139, 26)
        Me.Text6.TabIndex = 49
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(316, 158)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 16)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "按钮显示文字："
        '
        'Combo13
        '
        Me.Combo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo13.FormattingEnabled = True
        Me.Combo13.Location = New System.Drawing.Point(174, 155)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.Size = New System.Drawing.Size(122, 24)
        Me.Combo13.TabIndex = 47
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(35, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 16)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "快捷按钮④铃声："
        '
        'Text5
        '
        Me.Text5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text5.Location = New System.Drawing.Point(440, 124)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(139, 26)
        Me.Text5.TabIndex = 45
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(316, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 16)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "按钮显示文字："
        '
        'Combo12
        '
        Me.Combo12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo12.FormattingEnabled = True
        Me.Combo12.Location = New System.Drawing.Point(174, 126)
        Me.Combo12.Name = "Combo12"
        Me.Combo12.Size = New System.Drawing.Size(122, 24)
        Me.Combo12.TabIndex = 43
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(35, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 16)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "快捷按钮③铃声："
        '
        'Text4
        '
        Me.Text4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text4.Location = New System.Drawing.Point(440, 95)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(139, 26)
        Me.Text4.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(316, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 16)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "按钮显示文字："
        '
        'Combo11
        '
        Me.Combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo11.FormattingEnabled = True
        Me.Combo11.Location = New System.Drawing.Point(174, 97)
        Me.Combo11.Name = "Combo11"
        Me.Combo11.Size = New System.Drawing.Size(122, 24)
        Me.Combo11.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(35, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "快捷按钮②铃声："
        '
        'Text3
        '
        Me.Text3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text3.Location = New System.Drawing.Point(440, 66)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(139, 26)
        Me.Text3.TabIndex = 37
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(316, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 16)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "按钮显示文字："
        '
        'Combo10
        '
        Me.Combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo10.FormattingEnabled = True
        Me.Combo10.Location = New System.Drawing.Point(174, 68)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(122, 24)
        Me.Combo10.TabIndex = 35
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(35, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "快捷按钮①铃声："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(20, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(297, 16)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "注意：按钮显示文字不能超过四个汉字"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(23, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(570, 2)
        Me.Label6.TabIndex = 32
        '
        'Command11
        '
        Me.Command11.Location = New System.Drawing.Point(519, 373)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(74, 25)
        Me.Command11.TabIndex = 31
        Me.Command11.Text = "返　回"
        Me.Command11.UseVisualStyleBackColor = True
        '
        'Command10
        '
        Me.Command10.Location = New System.Drawing.Point(401, 373)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(112, 25)
        Me.Command10.TabIndex = 30
        Me.Command10.Text = "应　用"
        Me.Command10.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(23, 363)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(570, 2)
        Me.Label5.TabIndex = 29
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.Button2)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Check6)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Combo36)
        Me.TabPage4.Controls.Add(Me.Combo35)
        Me.TabPage4.Controls.Add(Me.Check8)
        Me.TabPage4.Controls.Add(Me.Combo34)
        Me.TabPage4.Controls.Add(Me.Combo33)
        Me.TabPage4.Controls.Add(Me.Check7)
        Me.TabPage4.Controls.Add(Me.Combo28)
        Me.TabPage4.Controls.Add(Me.Combo29)
        Me.TabPage4.Controls.Add(Me.Check5)
        Me.TabPage4.Controls.Add(Me.Combo26)
        Me.TabPage4.Controls.Add(Me.Combo27)
        Me.TabPage4.Controls.Add(Me.Check4)
        Me.TabPage4.Controls.Add(Me.Combo24)
        Me.TabPage4.Controls.Add(Me.Combo25)
        Me.TabPage4.Controls.Add(Me.Check3)
        Me.TabPage4.Controls.Add(Me.Combo22)
        Me.TabPage4.Controls.Add(Me.Combo23)
        Me.TabPage4.Controls.Add(Me.Check2)
        Me.TabPage4.Controls.Add(Me.Combo20)
        Me.TabPage4.Controls.Add(Me.Combo21)
        Me.TabPage4.Controls.Add(Me.Check1)
        Me.TabPage4.Controls.Add(Me.Combo30)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(616, 412)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "自动关机"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(519, 373)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 25)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "返　回"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(401, 373)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 25)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "应　用"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(23, 363)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(570, 2)
        Me.Label4.TabIndex = 26
        '
        'Check6
        '
        Me.Check6.AutoSize = True
        Me.Check6.Checked = True
        Me.Check6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check6.Location = New System.Drawing.Point(197, 303)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(15, 14)
        Me.Check6.TabIndex = 25
        Me.Check6.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(99, 304)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(280, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "注意：勾选　　，关机设定才有效！"
        '
        'Combo36
        '
        Me.Combo36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo36.FormattingEnabled = True
        Me.Combo36.Location = New System.Drawing.Point(293, 258)
        Me.Combo36.Name = "Combo36"
        Me.Combo36.Size = New System.Drawing.Size(46, 20)
        Me.Combo36.TabIndex = 23
        '
        'Combo35
        '
        Me.Combo35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo35.FormattingEnabled = True
        Me.Combo35.Location = New System.Drawing.Point(217, 258)
        Me.Combo35.Name = "Combo35"
        Me.Combo35.Size = New System.Drawing.Size(46, 20)
        Me.Combo35.TabIndex = 22
        '
        'Check8
        '
        Me.Check8.AutoSize = True
        Me.Check8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check8.Location = New System.Drawing.Point(100, 261)
        Me.Check8.Name = "Check8"
        Me.Check8.Size = New System.Drawing.Size(197, 20)
        Me.Check8.TabIndex = 21
        Me.Check8.Text = "星期日：　　　　　："
        Me.Check8.UseVisualStyleBackColor = True
        '
        'Combo34
        '
        Me.Combo34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo34.FormattingEnabled = True
        Me.Combo34.Location = New System.Drawing.Point(293, 232)
        Me.Combo34.Name = "Combo34"
        Me.Combo34.Size = New System.Drawing.Size(46, 20)
        Me.Combo34.TabIndex = 20
        '
        'Combo33
        '
        Me.Combo33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo33.FormattingEnabled = True
        Me.Combo33.Location = New System.Drawing.Point(217, 232)
        Me.Combo33.Name = "Combo33"
        Me.Combo33.Size = New System.Drawing.Size(46, 20)
        Me.Combo33.TabIndex = 19
        '
        'Check7
        '
        Me.Check7.AutoSize = True
        Me.Check7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check7.Location = New System.Drawing.Point(100, 235)
        Me.Check7.Name = "Check7"
        Me.Check7.Size = New System.Drawing.Size(197, 20)
        Me.Check7.TabIndex = 18
        Me.Check7.Text = "星期六：　　　　　："
        Me.Check7.UseVisualStyleBackColor = True
        '
        'Combo28
        '
        Me.Combo28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo28.FormattingEnabled = True
        Me.Combo28.Location = New System.Drawing.Point(293, 206)
        Me.Combo28.Name = "Combo28"
        Me.Combo28.Size = New System.Drawing.Size(46, 20)
        Me.Combo28.TabIndex = 17
        '
        'Combo29
        '
        Me.Combo29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo29.FormattingEnabled = True
        Me.Combo29.Location = New System.Drawing.Point(217, 206)
        Me.Combo29.Name = "Combo29"
        Me.Combo29.Size = New System.Drawing.Size(46, 20)
        Me.Combo29.TabIndex = 16
        '
        'Check5
        '
        Me.Check5.AutoSize = True
        Me.Check5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check5.Location = New System.Drawing.Point(100, 209)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(197, 20)
        Me.Check5.TabIndex = 15
        Me.Check5.Text = "星期五：　　　　　："
        Me.Check5.UseVisualStyleBackColor = True
        '
        'Combo26
        '
        Me.Combo26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo26.FormattingEnabled = True
        Me.Combo26.Location = New System.Drawing.Point(293, 180)
        Me.Combo26.Name = "Combo26"
        Me.Combo26.Size = New System.Drawing.Size(46, 20)
        Me.Combo26.TabIndex = 14
        '
        'Combo27
        '
        Me.Combo27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo27.FormattingEnabled = True
        Me.Combo27.Location = New System.Drawing.Point(217, 180)
        Me.Combo27.Name = "Combo27"
        Me.Combo27.Size = New System.Drawing.Size(46, 20)
        Me.Combo27.TabIndex = 13
        '
        'Check4
        '
        Me.Check4.AutoSize = True
        Me.Check4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check4.Location = New System.Drawing.Point(100, 183)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(197, 20)
        Me.Check4.TabIndex = 12
        Me.Check4.Text = "星期四：　　　　　："
        Me.Check4.UseVisualStyleBackColor = True
        '
        'Combo24
        '
        Me.Combo24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo24.FormattingEnabled = True
        Me.Combo24.Location = New System.Drawing.Point(293, 154)
        Me.Combo24.Name = "Combo24"
        Me.Combo24.Size = New System.Drawing.Size(46, 20)
        Me.Combo24.TabIndex = 11
        '
        'Combo25
        '
        Me.Combo25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo25.FormattingEnabled = True
        Me.Combo25.Location = New System.Drawing.Point(217, 154)
        Me.Combo25.Name = "Combo25"
        Me.Combo25.Size = New System.Drawing.Size(46, 20)
        Me.Combo25.TabIndex = 10
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check3.Location = New System.Drawing.Point(100, 157)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(197, 20)
        Me.Check3.TabIndex = 9
        Me.Check3.Text = "星期三：　　　　　："
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Combo22
        '
        Me.Combo22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo22.FormattingEnabled = True
        Me.Combo22.Location = New System.Drawing.Point(293, 128)
        Me.Combo22.Name = "Combo22"
        Me.Combo22.Size = New System.Drawing.Size(46, 20)
        Me.Combo22.TabIndex = 8
        '
        'Combo23
        '
        Me.Combo23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo23.FormattingEnabled = True
        Me.Combo23.Location = New System.Drawing.Point(217, 128)
        Me.Combo23.Name = "Combo23"
        Me.Combo23.Size = New System.Drawing.Size(46, 20)
        Me.Combo23.TabIndex = 7
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check2.Location = New System.Drawing.Point(100, 131)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(197, 20)
        Me.Check2.TabIndex = 6
        Me.Check2.Text = "星期二：　　　　　："
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Combo20
        '
        Me.Combo20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo20.FormattingEnabled = True
        Me.Combo20.Location = New System.Drawing.Point(293, 102)
        Me.Combo20.Name = "Combo20"
        Me.Combo20.Size = New System.Drawing.Size(46, 20)
        Me.Combo20.TabIndex = 5
        '
        'Combo21
        '
        Me.Combo21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo21.FormattingEnabled = True
        Me.Combo21.Location = New System.Drawing.Point(217, 102)
        Me.Combo21.Name = "Combo21"
        Me.Combo21.Size = New System.Drawing.Size(46, 20)
        Me.Combo21.TabIndex = 3
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check1.Location = New System.Drawing.Point(100, 105)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(197, 20)
        Me.Check1.TabIndex = 2
        Me.Check1.Text = "星期一：　　　　　："
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Combo30
        '
        Me.Combo30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo30.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo30.FormattingEnabled = True
        Me.Combo30.Location = New System.Drawing.Point(217, 59)
        Me.Combo30.Name = "Combo30"
        Me.Combo30.Size = New System.Drawing.Size(122, 24)
        Me.Combo30.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label35.Location = New System.Drawing.Point(227, 21)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(144, 16)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "设定自动关机时间"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.city)
        Me.TabPage5.Controls.Add(Me.state)
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.Command14)
        Me.TabPage5.Controls.Add(Me.Command15)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.Text14)
        Me.TabPage5.Controls.Add(Me.Text13)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(616, 412)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "软件注册"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label42.Location = New System.Drawing.Point(23, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(570, 88)
        Me.Label42.TabIndex = 7
        '
        'Command14
        '
        Me.Command14.Location = New System.Drawing.Point(519, 373)
        Me.Command14.Name = "Command14"
        Me.Command14.Size = New System.Drawing.Size(74, 25)
        Me.Command14.TabIndex = 6
        Me.Command14.Text = "返　回"
        Me.Command14.UseVisualStyleBackColor = True
        '
        'Command15
        '
        Me.Command15.Location = New System.Drawing.Point(401, 373)
        Me.Command15.Name = "Command15"
        Me.Command15.Size = New System.Drawing.Size(112, 25)
        Me.Command15.TabIndex = 5
        Me.Command15.Text = "注　册"
        Me.Command15.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(23, 363)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(570, 2)
        Me.Label1.TabIndex = 4
        '
        'Text14
        '
        Me.Text14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text14.Location = New System.Drawing.Point(167, 179)
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(347, 26)
        Me.Text14.TabIndex = 3
        '
        'Text13
        '
        Me.Text13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text13.Location = New System.Drawing.Point(167, 135)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(347, 26)
        Me.Text13.TabIndex = 2
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label44.Location = New System.Drawing.Point(85, 182)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(76, 16)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "序列号："
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label43.Location = New System.Drawing.Point(85, 138)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(76, 16)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "注册名："
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage6.Controls.Add(Me.Command16)
        Me.TabPage6.Controls.Add(Me.Command18)
        Me.TabPage6.Controls.Add(Me.Label2)
        Me.TabPage6.Controls.Add(Me.Label45)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(616, 412)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "联系作者"
        '
        'Command16
        '
        Me.Command16.Location = New System.Drawing.Point(519, 373)
        Me.Command16.Name = "Command16"
        Me.Command16.Size = New System.Drawing.Size(74, 25)
        Me.Command16.TabIndex = 3
        Me.Command16.Text = "返　回"
        Me.Command16.UseVisualStyleBackColor = True
        '
        'Command18
        '
        Me.Command18.Location = New System.Drawing.Point(401, 373)
        Me.Command18.Name = "Command18"
        Me.Command18.Size = New System.Drawing.Size(112, 25)
        Me.Command18.TabIndex = 2
        Me.Command18.Text = "在线购买序列号"
        Me.Command18.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(23, 363)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(570, 2)
        Me.Label2.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label45.Location = New System.Drawing.Point(23, 34)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(570, 315)
        Me.Label45.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label39.Location = New System.Drawing.Point(85, 227)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 16)
        Me.Label39.TabIndex = 8
        Me.Label39.Text = "所属地："
        '
        'state
        '
        Me.state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.state.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.state.FormattingEnabled = True
        Me.state.Location = New System.Drawing.Point(167, 224)
        Me.state.Name = "state"
        Me.state.Size = New System.Drawing.Size(123, 24)
        Me.state.TabIndex = 9
        '
        'city
        '
        Me.city.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.city.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.city.FormattingEnabled = True
        Me.city.Location = New System.Drawing.Point(296, 224)
        Me.city.Name = "city"
        Me.city.Size = New System.Drawing.Size(87, 24)
        Me.city.TabIndex = 10
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DimGray
        Me.Label40.Location = New System.Drawing.Point(399, 231)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(174, 12)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "仅影响实时天气数据的正确性"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(97, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 16)
        Me.Label41.TabIndex = 29
        Me.Label41.Text = "所属方案："
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(634, 448)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

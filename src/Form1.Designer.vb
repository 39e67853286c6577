<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Winmini = New System.Windows.Forms.Label()
        Me.winclose1 = New System.Windows.Forms.Label()
        Me.winclose2 = New System.Windows.Forms.Label()
        Me.aboutme = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Ring = New System.Windows.Forms.Timer(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.skin = New System.Windows.Forms.Label()
        Me.c1 = New System.Windows.Forms.Label()
        Me.c2 = New System.Windows.Forms.Label()
        Me.c3 = New System.Windows.Forms.Label()
        Me.c4 = New System.Windows.Forms.Label()
        Me.c5 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Movetime = New System.Windows.Forms.Timer(Me.components)
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.WeatherPic1 = New System.Windows.Forms.PictureBox()
        Me.WeatherPic2 = New System.Windows.Forms.PictureBox()
        Me.WeatherPic = New System.Windows.Forms.PictureBox()
        Me.WeatherTxt = New System.Windows.Forms.Label()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.WeatherPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WeatherPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WeatherPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "魔铃2012终极版 V3.0"
        '
        'Winmini
        '
        Me.Winmini.BackColor = System.Drawing.Color.Transparent
        Me.Winmini.Location = New System.Drawing.Point(590, 1)
        Me.Winmini.Name = "Winmini"
        Me.Winmini.Size = New System.Drawing.Size(24, 18)
        Me.Winmini.TabIndex = 0
        '
        'winclose1
        '
        Me.winclose1.BackColor = System.Drawing.Color.Transparent
        Me.winclose1.Location = New System.Drawing.Point(620, 1)
        Me.winclose1.Name = "winclose1"
        Me.winclose1.Size = New System.Drawing.Size(20, 18)
        Me.winclose1.TabIndex = 1
        '
        'winclose2
        '
        Me.winclose2.BackColor = System.Drawing.Color.Transparent
        Me.winclose2.Location = New System.Drawing.Point(511, 437)
        Me.winclose2.Name = "winclose2"
        Me.winclose2.Size = New System.Drawing.Size(117, 27)
        Me.winclose2.TabIndex = 2
        '
        'aboutme
        '
        Me.aboutme.BackColor = System.Drawing.Color.Transparent
        Me.aboutme.Location = New System.Drawing.Point(511, 398)
        Me.aboutme.Name = "aboutme"
        Me.aboutme.Size = New System.Drawing.Size(117, 27)
        Me.aboutme.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 27)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "快捷按钮"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 27)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "快捷按钮"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 27)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "快捷按钮"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 27)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "快捷按钮"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 27)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "快捷按钮"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 27)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "快捷按钮"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 318)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 27)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "快捷按钮"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 359)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 27)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "快捷按钮"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 397)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 27)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "快捷按钮"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 437)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 27)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "快捷按钮"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(513, 119)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(119, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'Ring
        '
        Me.Ring.Enabled = True
        Me.Ring.Interval = 900
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Yellow
        Me.Label17.Location = New System.Drawing.Point(147, 437)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(348, 27)
        Me.Label17.TabIndex = 15
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(508, 56)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(132, 60)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'skin
        '
        Me.skin.BackColor = System.Drawing.Color.Transparent
        Me.skin.Location = New System.Drawing.Point(590, 37)
        Me.skin.Name = "skin"
        Me.skin.Size = New System.Drawing.Size(43, 20)
        Me.skin.TabIndex = 17
        '
        'c1
        '
        Me.c1.BackColor = System.Drawing.Color.Blue
        Me.c1.Location = New System.Drawing.Point(516, 84)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(18, 18)
        Me.c1.TabIndex = 18
        Me.c1.Visible = False
        '
        'c2
        '
        Me.c2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.c2.Location = New System.Drawing.Point(539, 84)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(18, 18)
        Me.c2.TabIndex = 19
        Me.c2.Visible = False
        '
        'c3
        '
        Me.c3.BackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.c3.Location = New System.Drawing.Point(562, 84)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(18, 18)
        Me.c3.TabIndex = 20
        Me.c3.Visible = False
        '
        'c4
        '
        Me.c4.BackColor = System.Drawing.Color.Cyan
        Me.c4.Location = New System.Drawing.Point(585, 84)
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(18, 18)
        Me.c4.TabIndex = 21
        Me.c4.Visible = False
        '
        'c5
        '
        Me.c5.BackColor = System.Drawing.Color.Gray
        Me.c5.Location = New System.Drawing.Point(608, 84)
        Me.c5.Name = "c5"
        Me.c5.Size = New System.Drawing.Size(18, 18)
        Me.c5.TabIndex = 22
        Me.c5.Visible = False
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.White
        Me.Check1.Location = New System.Drawing.Point(486, 12)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(76, 16)
        Me.Check1.TabIndex = 23
        Me.Check1.Text = "窗口最前"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(147, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(348, 27)
        Me.Label16.TabIndex = 24
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Player
        '
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(149, 118)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(340, 241)
        Me.Player.TabIndex = 25
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(149, 365)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(65, 25)
        Me.btnOpen.TabIndex = 26
        Me.btnOpen.Text = "打开文件"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(220, 365)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 25)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "播放列表"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(291, 365)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(65, 25)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "编辑列表"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Location = New System.Drawing.Point(162, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(311, 212)
        Me.Panel1.TabIndex = 30
        Me.Panel1.Visible = False
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button8.Location = New System.Drawing.Point(294, -2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(18, 18)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "X"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(244, 175)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(52, 27)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "保存"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(132, 175)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(52, 27)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "添加"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(188, 175)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(52, 27)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "删除"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(75, 175)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 27)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "下移"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(18, 175)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 27)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "上移"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(18, 15)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(278, 158)
        Me.ListBox1.TabIndex = 0
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(362, 365)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(65, 25)
        Me.Button9.TabIndex = 31
        Me.Button9.Text = "清空列表"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Movetime
        '
        Me.Movetime.Interval = 1000
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(147, 406)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(348, 27)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "下次闹铃："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(517, 203)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(110, 24)
        Me.Combo1.TabIndex = 33
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Location = New System.Drawing.Point(517, 232)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(110, 24)
        Me.Combo2.TabIndex = 34
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(517, 261)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(110, 24)
        Me.Combo3.TabIndex = 35
        '
        'Timer2
        '
        Me.Timer2.Interval = 60000
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(627, 470)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(0, 0)
        Me.WebBrowser1.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(511, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 27)
        Me.Label2.TabIndex = 37
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(512, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 27)
        Me.Label20.TabIndex = 38
        '
        'WeatherPic1
        '
        Me.WeatherPic1.BackColor = System.Drawing.Color.Transparent
        Me.WeatherPic1.Location = New System.Drawing.Point(530, 313)
        Me.WeatherPic1.Name = "WeatherPic1"
        Me.WeatherPic1.Size = New System.Drawing.Size(50, 46)
        Me.WeatherPic1.TabIndex = 39
        Me.WeatherPic1.TabStop = False
        '
        'WeatherPic2
        '
        Me.WeatherPic2.BackColor = System.Drawing.Color.Transparent
        Me.WeatherPic2.Location = New System.Drawing.Point(591, 327)
        Me.WeatherPic2.Name = "WeatherPic2"
        Me.WeatherPic2.Size = New System.Drawing.Size(20, 20)
        Me.WeatherPic2.TabIndex = 40
        Me.WeatherPic2.TabStop = False
        '
        'WeatherPic
        '
        Me.WeatherPic.BackColor = System.Drawing.Color.Transparent
        Me.WeatherPic.Location = New System.Drawing.Point(536, 303)
        Me.WeatherPic.Name = "WeatherPic"
        Me.WeatherPic.Size = New System.Drawing.Size(70, 65)
        Me.WeatherPic.TabIndex = 41
        Me.WeatherPic.TabStop = False
        '
        'WeatherTxt
        '
        Me.WeatherTxt.BackColor = System.Drawing.Color.Transparent
        Me.WeatherTxt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.WeatherTxt.Location = New System.Drawing.Point(523, 368)
        Me.WeatherTxt.Name = "WeatherTxt"
        Me.WeatherTxt.Size = New System.Drawing.Size(97, 19)
        Me.WeatherTxt.TabIndex = 42
        Me.WeatherTxt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.Color.Transparent
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Check2.ForeColor = System.Drawing.Color.White
        Me.Check2.Location = New System.Drawing.Point(486, 34)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(76, 16)
        Me.Check2.TabIndex = 43
        Me.Check2.Text = "允许联网"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(430, 365)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(59, 25)
        Me.Button10.TabIndex = 44
        Me.Button10.Text = "立体声"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = ""
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me.c5)
        Me.Controls.Add(Me.c4)
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.c2)
        Me.Controls.Add(Me.c1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.WeatherTxt)
        Me.Controls.Add(Me.WeatherPic1)
        Me.Controls.Add(Me.WeatherPic2)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.skin)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.aboutme)
        Me.Controls.Add(Me.winclose2)
        Me.Controls.Add(Me.winclose1)
        Me.Controls.Add(Me.Winmini)
        Me.Controls.Add(Me.Player)
        Me.Controls.Add(Me.WeatherPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.HelpButton = True
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.WeatherPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WeatherPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WeatherPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Winmini As System.Windows.Forms.Label
    Friend WithEvents winclose1 As System.Windows.Forms.Label
    Friend WithEvents winclose2 As System.Windows.Forms.Label
    Friend WithEvents aboutme As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Ring As System.Windows.Forms.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents skin As System.Windows.Forms.Label
    Friend WithEvents c1 As System.Windows.Forms.Label
    Friend WithEvents c2 As System.Windows.Forms.Label
    Friend WithEvents c3 As System.Windows.Forms.Label
    Friend WithEvents c4 As System.Windows.Forms.Label
    Friend WithEvents c5 As System.Windows.Forms.Label
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Movetime As System.Windows.Forms.Timer
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents WeatherPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents WeatherPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents WeatherPic As System.Windows.Forms.PictureBox
    Friend WithEvents WeatherTxt As System.Windows.Forms.Label
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider

End Class

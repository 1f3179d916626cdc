<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DumpCapUI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DumpCapUI))
        Me.FilterBx = New System.Windows.Forms.TextBox()
        Me.StartBtn = New System.Windows.Forms.Button()
        Me.StopBtn = New System.Windows.Forms.Button()
        Me.IntBx = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CapFileBox = New System.Windows.Forms.GroupBox()
        Me.MFileChk = New System.Windows.Forms.CheckBox()
        Me.RBuffTimeChk = New System.Windows.Forms.CheckBox()
        Me.BrowseBtn = New System.Windows.Forms.Button()
        Me.DirPath = New System.Windows.Forms.Label()
        Me.RBuffTimeBx2 = New System.Windows.Forms.ComboBox()
        Me.RBuffSizeBx = New System.Windows.Forms.NumericUpDown()
        Me.RBuffSizeChk = New System.Windows.Forms.CheckBox()
        Me.RBuffFileBx = New System.Windows.Forms.NumericUpDown()
        Me.RBuffSizeBx2 = New System.Windows.Forms.ComboBox()
        Me.RBuffTimeBx = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RBuffFileChk = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.StopCapBx1 = New System.Windows.Forms.NumericUpDown()
        Me.StopCapChk1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IntBtn = New System.Windows.Forms.Button()
        Me.PromChk = New System.Windows.Forms.CheckBox()
        Me.NgChk = New System.Windows.Forms.CheckBox()
        Me.PktSizeChk = New System.Windows.Forms.CheckBox()
        Me.PktSizeBx = New System.Windows.Forms.NumericUpDown()
        Me.BytesLbl = New System.Windows.Forms.Label()
        Me.BufLbl = New System.Windows.Forms.Label()
        Me.BuffBx = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CapBox = New System.Windows.Forms.GroupBox()
        Me.DumpCapVerBtn = New System.Windows.Forms.Button()
        Me.StatBtn = New System.Windows.Forms.Button()
        Me.StopCapBox = New System.Windows.Forms.GroupBox()
        Me.StopCapTimeBx = New System.Windows.Forms.ComboBox()
        Me.StopCapSizeBx = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StopCapBx4 = New System.Windows.Forms.NumericUpDown()
        Me.StopCapBx3 = New System.Windows.Forms.NumericUpDown()
        Me.StopCapBx2 = New System.Windows.Forms.NumericUpDown()
        Me.StopCapChk4 = New System.Windows.Forms.CheckBox()
        Me.StopCapChk3 = New System.Windows.Forms.CheckBox()
        Me.StopCapChk2 = New System.Windows.Forms.CheckBox()
        Me.AboutBtn = New System.Windows.Forms.Button()
        Me.LoadBtn = New System.Windows.Forms.Button()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.SaveCapDialog = New System.Windows.Forms.SaveFileDialog()
        Me.LoadConfDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveConfDialog = New System.Windows.Forms.SaveFileDialog()
        Me.DCLocBtn = New System.Windows.Forms.Button()
        Me.DCLocLbl = New System.Windows.Forms.Label()
        Me.DCLocDialog = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DailyNum = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.SatChk = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FriChk = New System.Windows.Forms.CheckBox()
        Me.WeekNum = New System.Windows.Forms.NumericUpDown()
        Me.ThuChk = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.WedChk = New System.Windows.Forms.CheckBox()
        Me.MonChk = New System.Windows.Forms.CheckBox()
        Me.TueChk = New System.Windows.Forms.CheckBox()
        Me.SunChk = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.OnRadio = New System.Windows.Forms.RadioButton()
        Me.MonthlyMonth = New System.Windows.Forms.CheckedListBox()
        Me.DaysRadio = New System.Windows.Forms.RadioButton()
        Me.MonthlyDay = New System.Windows.Forms.CheckedListBox()
        Me.MonthlyWeek = New System.Windows.Forms.CheckedListBox()
        Me.MonthlyDays = New System.Windows.Forms.CheckedListBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SchedTime = New System.Windows.Forms.DateTimePicker()
        Me.SchedDate = New System.Windows.Forms.DateTimePicker()
        Me.MonthRadio = New System.Windows.Forms.RadioButton()
        Me.WeekRadio = New System.Windows.Forms.RadioButton()
        Me.DailyRadio = New System.Windows.Forms.RadioButton()
        Me.OnceRadio = New System.Windows.Forms.RadioButton()
        Me.QueryTaskBtn = New System.Windows.Forms.Button()
        Me.DelTaskBtn = New System.Windows.Forms.Button()
        Me.CreateTaskBtn = New System.Windows.Forms.Button()
        Me.TaskBx = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DumpCapUINotify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.UpdateBtn = New System.Windows.Forms.Button()
        Me.CapFileBox.SuspendLayout()
        CType(Me.RBuffSizeBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RBuffFileBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RBuffTimeBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopCapBx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PktSizeBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BuffBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CapBox.SuspendLayout()
        Me.StopCapBox.SuspendLayout()
        CType(Me.StopCapBx4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopCapBx3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopCapBx2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.DailyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.WeekNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'FilterBx
        '
        Me.FilterBx.BackColor = System.Drawing.Color.PowderBlue
        Me.FilterBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterBx.Location = New System.Drawing.Point(81, 368)
        Me.FilterBx.Multiline = True
        Me.FilterBx.Name = "FilterBx"
        Me.FilterBx.Size = New System.Drawing.Size(373, 66)
        Me.FilterBx.TabIndex = 1
        '
        'StartBtn
        '
        Me.StartBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StartBtn.Location = New System.Drawing.Point(221, 454)
        Me.StartBtn.Name = "StartBtn"
        Me.StartBtn.Size = New System.Drawing.Size(93, 23)
        Me.StartBtn.TabIndex = 2
        Me.StartBtn.Text = "Start Capture"
        Me.StartBtn.UseVisualStyleBackColor = False
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StopBtn.Location = New System.Drawing.Point(386, 454)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(93, 23)
        Me.StopBtn.TabIndex = 3
        Me.StopBtn.Text = "Stop Capture"
        Me.StopBtn.UseVisualStyleBackColor = False
        '
        'IntBx
        '
        Me.IntBx.Location = New System.Drawing.Point(10, 19)
        Me.IntBx.Name = "IntBx"
        Me.IntBx.Size = New System.Drawing.Size(35, 20)
        Me.IntBx.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(44, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "<Interface(s)> to capture from. ie. 1 or 1;2"
        '
        'CapFileBox
        '
        Me.CapFileBox.Controls.Add(Me.MFileChk)
        Me.CapFileBox.Controls.Add(Me.RBuffTimeChk)
        Me.CapFileBox.Controls.Add(Me.BrowseBtn)
        Me.CapFileBox.Controls.Add(Me.DirPath)
        Me.CapFileBox.Controls.Add(Me.RBuffTimeBx2)
        Me.CapFileBox.Controls.Add(Me.RBuffSizeBx)
        Me.CapFileBox.Controls.Add(Me.RBuffSizeChk)
        Me.CapFileBox.Controls.Add(Me.RBuffFileBx)
        Me.CapFileBox.Controls.Add(Me.RBuffSizeBx2)
        Me.CapFileBox.Controls.Add(Me.RBuffTimeBx)
        Me.CapFileBox.Controls.Add(Me.Label10)
        Me.CapFileBox.Controls.Add(Me.RBuffFileChk)
        Me.CapFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapFileBox.Location = New System.Drawing.Point(9, 149)
        Me.CapFileBox.Name = "CapFileBox"
        Me.CapFileBox.Size = New System.Drawing.Size(278, 161)
        Me.CapFileBox.TabIndex = 9
        Me.CapFileBox.TabStop = False
        Me.CapFileBox.Text = "Capture File(s)"
        '
        'MFileChk
        '
        Me.MFileChk.AutoSize = True
        Me.MFileChk.Location = New System.Drawing.Point(10, 62)
        Me.MFileChk.Name = "MFileChk"
        Me.MFileChk.Size = New System.Drawing.Size(104, 17)
        Me.MFileChk.TabIndex = 44
        Me.MFileChk.Text = "Use multiple files"
        Me.MFileChk.UseVisualStyleBackColor = True
        '
        'RBuffTimeChk
        '
        Me.RBuffTimeChk.AutoSize = True
        Me.RBuffTimeChk.Enabled = False
        Me.RBuffTimeChk.Location = New System.Drawing.Point(10, 108)
        Me.RBuffTimeChk.Name = "RBuffTimeChk"
        Me.RBuffTimeChk.Size = New System.Drawing.Size(93, 17)
        Me.RBuffTimeChk.TabIndex = 39
        Me.RBuffTimeChk.Text = "Next file every"
        Me.RBuffTimeChk.UseVisualStyleBackColor = True
        '
        'BrowseBtn
        '
        Me.BrowseBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BrowseBtn.Location = New System.Drawing.Point(10, 32)
        Me.BrowseBtn.Name = "BrowseBtn"
        Me.BrowseBtn.Size = New System.Drawing.Size(93, 23)
        Me.BrowseBtn.TabIndex = 10
        Me.BrowseBtn.Text = "Browse"
        Me.BrowseBtn.UseVisualStyleBackColor = False
        '
        'DirPath
        '
        Me.DirPath.AutoSize = True
        Me.DirPath.Location = New System.Drawing.Point(7, 16)
        Me.DirPath.Name = "DirPath"
        Me.DirPath.Size = New System.Drawing.Size(165, 13)
        Me.DirPath.TabIndex = 10
        Me.DirPath.Text = "Click browse to select capture file"
        '
        'RBuffTimeBx2
        '
        Me.RBuffTimeBx2.AutoCompleteCustomSource.AddRange(New String() {"t ", "g", "df"})
        Me.RBuffTimeBx2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.RBuffTimeBx2.Enabled = False
        Me.RBuffTimeBx2.FormattingEnabled = True
        Me.RBuffTimeBx2.Items.AddRange(New Object() {"second(s)", "minute(s)", "hour(s)", "day(s)"})
        Me.RBuffTimeBx2.Location = New System.Drawing.Point(172, 105)
        Me.RBuffTimeBx2.Name = "RBuffTimeBx2"
        Me.RBuffTimeBx2.Size = New System.Drawing.Size(85, 21)
        Me.RBuffTimeBx2.TabIndex = 37
        Me.RBuffTimeBx2.Text = "minute(s)"
        '
        'RBuffSizeBx
        '
        Me.RBuffSizeBx.Enabled = False
        Me.RBuffSizeBx.Location = New System.Drawing.Point(116, 82)
        Me.RBuffSizeBx.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RBuffSizeBx.Name = "RBuffSizeBx"
        Me.RBuffSizeBx.Size = New System.Drawing.Size(50, 20)
        Me.RBuffSizeBx.TabIndex = 34
        Me.RBuffSizeBx.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBuffSizeChk
        '
        Me.RBuffSizeChk.AutoSize = True
        Me.RBuffSizeChk.Enabled = False
        Me.RBuffSizeChk.Location = New System.Drawing.Point(10, 85)
        Me.RBuffSizeChk.Name = "RBuffSizeChk"
        Me.RBuffSizeChk.Size = New System.Drawing.Size(93, 17)
        Me.RBuffSizeChk.TabIndex = 38
        Me.RBuffSizeChk.Text = "Next file every"
        Me.RBuffSizeChk.UseVisualStyleBackColor = True
        '
        'RBuffFileBx
        '
        Me.RBuffFileBx.Enabled = False
        Me.RBuffFileBx.Location = New System.Drawing.Point(116, 128)
        Me.RBuffFileBx.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RBuffFileBx.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.RBuffFileBx.Name = "RBuffFileBx"
        Me.RBuffFileBx.Size = New System.Drawing.Size(50, 20)
        Me.RBuffFileBx.TabIndex = 27
        Me.RBuffFileBx.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'RBuffSizeBx2
        '
        Me.RBuffSizeBx2.AutoCompleteCustomSource.AddRange(New String() {"t ", "g", "df"})
        Me.RBuffSizeBx2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.RBuffSizeBx2.Enabled = False
        Me.RBuffSizeBx2.FormattingEnabled = True
        Me.RBuffSizeBx2.Items.AddRange(New Object() {"kilobyte(s)", "megabyte(s)", "gigabyte(s)"})
        Me.RBuffSizeBx2.Location = New System.Drawing.Point(172, 82)
        Me.RBuffSizeBx2.Name = "RBuffSizeBx2"
        Me.RBuffSizeBx2.Size = New System.Drawing.Size(85, 21)
        Me.RBuffSizeBx2.TabIndex = 35
        Me.RBuffSizeBx2.Text = "megabyte(s)"
        '
        'RBuffTimeBx
        '
        Me.RBuffTimeBx.Enabled = False
        Me.RBuffTimeBx.Location = New System.Drawing.Point(116, 105)
        Me.RBuffTimeBx.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RBuffTimeBx.Name = "RBuffTimeBx"
        Me.RBuffTimeBx.Size = New System.Drawing.Size(50, 20)
        Me.RBuffTimeBx.TabIndex = 36
        Me.RBuffTimeBx.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(172, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "files"
        '
        'RBuffFileChk
        '
        Me.RBuffFileChk.AutoSize = True
        Me.RBuffFileChk.Enabled = False
        Me.RBuffFileChk.Location = New System.Drawing.Point(10, 131)
        Me.RBuffFileChk.Name = "RBuffFileChk"
        Me.RBuffFileChk.Size = New System.Drawing.Size(100, 17)
        Me.RBuffFileChk.TabIndex = 25
        Me.RBuffFileChk.Text = "Ring buffer with"
        Me.RBuffFileChk.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(130, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "packets"
        '
        'StopCapBx1
        '
        Me.StopCapBx1.Enabled = False
        Me.StopCapBx1.Location = New System.Drawing.Point(62, 18)
        Me.StopCapBx1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.StopCapBx1.Name = "StopCapBx1"
        Me.StopCapBx1.Size = New System.Drawing.Size(62, 20)
        Me.StopCapBx1.TabIndex = 22
        Me.StopCapBx1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StopCapChk1
        '
        Me.StopCapChk1.AutoSize = True
        Me.StopCapChk1.Location = New System.Drawing.Point(6, 19)
        Me.StopCapChk1.Name = "StopCapChk1"
        Me.StopCapChk1.Size = New System.Drawing.Size(59, 17)
        Me.StopCapChk1.TabIndex = 26
        Me.StopCapChk1.Text = "... after"
        Me.StopCapChk1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 352)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "<Insert Any Capture Filter Below>"
        '
        'IntBtn
        '
        Me.IntBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.IntBtn.Location = New System.Drawing.Point(256, 16)
        Me.IntBtn.Name = "IntBtn"
        Me.IntBtn.Size = New System.Drawing.Size(90, 23)
        Me.IntBtn.TabIndex = 13
        Me.IntBtn.Text = "List Interfaces" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.IntBtn.UseVisualStyleBackColor = False
        '
        'PromChk
        '
        Me.PromChk.AutoSize = True
        Me.PromChk.Checked = True
        Me.PromChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PromChk.Location = New System.Drawing.Point(10, 41)
        Me.PromChk.Name = "PromChk"
        Me.PromChk.Size = New System.Drawing.Size(206, 17)
        Me.PromChk.TabIndex = 14
        Me.PromChk.Text = "Capture packets in promiscuous mode"
        Me.PromChk.UseVisualStyleBackColor = True
        '
        'NgChk
        '
        Me.NgChk.AutoSize = True
        Me.NgChk.Checked = True
        Me.NgChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NgChk.Location = New System.Drawing.Point(10, 64)
        Me.NgChk.Name = "NgChk"
        Me.NgChk.Size = New System.Drawing.Size(189, 17)
        Me.NgChk.TabIndex = 15
        Me.NgChk.Text = "Capture packets in pcap-ng format"
        Me.NgChk.UseVisualStyleBackColor = True
        '
        'PktSizeChk
        '
        Me.PktSizeChk.AutoSize = True
        Me.PktSizeChk.Location = New System.Drawing.Point(10, 87)
        Me.PktSizeChk.Name = "PktSizeChk"
        Me.PktSizeChk.Size = New System.Drawing.Size(122, 17)
        Me.PktSizeChk.TabIndex = 16
        Me.PktSizeChk.Text = "Limit each packet to"
        Me.PktSizeChk.UseVisualStyleBackColor = True
        '
        'PktSizeBx
        '
        Me.PktSizeBx.Enabled = False
        Me.PktSizeBx.Location = New System.Drawing.Point(130, 86)
        Me.PktSizeBx.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.PktSizeBx.Name = "PktSizeBx"
        Me.PktSizeBx.Size = New System.Drawing.Size(60, 20)
        Me.PktSizeBx.TabIndex = 17
        Me.PktSizeBx.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'BytesLbl
        '
        Me.BytesLbl.AutoSize = True
        Me.BytesLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BytesLbl.Location = New System.Drawing.Point(196, 91)
        Me.BytesLbl.Name = "BytesLbl"
        Me.BytesLbl.Size = New System.Drawing.Size(32, 13)
        Me.BytesLbl.TabIndex = 18
        Me.BytesLbl.Text = "bytes"
        '
        'BufLbl
        '
        Me.BufLbl.AutoSize = True
        Me.BufLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BufLbl.Location = New System.Drawing.Point(7, 107)
        Me.BufLbl.Name = "BufLbl"
        Me.BufLbl.Size = New System.Drawing.Size(56, 13)
        Me.BufLbl.TabIndex = 19
        Me.BufLbl.Text = "Buffer size"
        '
        'BuffBx
        '
        Me.BuffBx.Location = New System.Drawing.Point(62, 105)
        Me.BuffBx.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.BuffBx.Name = "BuffBx"
        Me.BuffBx.Size = New System.Drawing.Size(48, 20)
        Me.BuffBx.TabIndex = 20
        Me.BuffBx.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(115, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "megabyte(s)"
        '
        'CapBox
        '
        Me.CapBox.Controls.Add(Me.DumpCapVerBtn)
        Me.CapBox.Controls.Add(Me.StatBtn)
        Me.CapBox.Controls.Add(Me.Label2)
        Me.CapBox.Controls.Add(Me.Label8)
        Me.CapBox.Controls.Add(Me.IntBx)
        Me.CapBox.Controls.Add(Me.BuffBx)
        Me.CapBox.Controls.Add(Me.IntBtn)
        Me.CapBox.Controls.Add(Me.BufLbl)
        Me.CapBox.Controls.Add(Me.PromChk)
        Me.CapBox.Controls.Add(Me.BytesLbl)
        Me.CapBox.Controls.Add(Me.NgChk)
        Me.CapBox.Controls.Add(Me.PktSizeBx)
        Me.CapBox.Controls.Add(Me.PktSizeChk)
        Me.CapBox.Location = New System.Drawing.Point(9, 8)
        Me.CapBox.Name = "CapBox"
        Me.CapBox.Size = New System.Drawing.Size(356, 135)
        Me.CapBox.TabIndex = 22
        Me.CapBox.TabStop = False
        Me.CapBox.Text = "Capture"
        '
        'DumpCapVerBtn
        '
        Me.DumpCapVerBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DumpCapVerBtn.Location = New System.Drawing.Point(256, 74)
        Me.DumpCapVerBtn.Name = "DumpCapVerBtn"
        Me.DumpCapVerBtn.Size = New System.Drawing.Size(90, 23)
        Me.DumpCapVerBtn.TabIndex = 23
        Me.DumpCapVerBtn.Text = "Dumpcap Ver"
        Me.DumpCapVerBtn.UseVisualStyleBackColor = False
        '
        'StatBtn
        '
        Me.StatBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StatBtn.Location = New System.Drawing.Point(256, 45)
        Me.StatBtn.Name = "StatBtn"
        Me.StatBtn.Size = New System.Drawing.Size(90, 23)
        Me.StatBtn.TabIndex = 22
        Me.StatBtn.Text = "Show Int. Stats"
        Me.StatBtn.UseVisualStyleBackColor = False
        '
        'StopCapBox
        '
        Me.StopCapBox.Controls.Add(Me.StopCapTimeBx)
        Me.StopCapBox.Controls.Add(Me.StopCapSizeBx)
        Me.StopCapBox.Controls.Add(Me.Label1)
        Me.StopCapBox.Controls.Add(Me.Label9)
        Me.StopCapBox.Controls.Add(Me.StopCapBx4)
        Me.StopCapBox.Controls.Add(Me.StopCapBx3)
        Me.StopCapBox.Controls.Add(Me.StopCapBx2)
        Me.StopCapBox.Controls.Add(Me.StopCapChk4)
        Me.StopCapBox.Controls.Add(Me.StopCapBx1)
        Me.StopCapBox.Controls.Add(Me.StopCapChk3)
        Me.StopCapBox.Controls.Add(Me.StopCapChk1)
        Me.StopCapBox.Controls.Add(Me.StopCapChk2)
        Me.StopCapBox.Location = New System.Drawing.Point(293, 149)
        Me.StopCapBox.Name = "StopCapBox"
        Me.StopCapBox.Size = New System.Drawing.Size(230, 117)
        Me.StopCapBox.TabIndex = 23
        Me.StopCapBox.TabStop = False
        Me.StopCapBox.Text = "Stop Capture..."
        '
        'StopCapTimeBx
        '
        Me.StopCapTimeBx.AutoCompleteCustomSource.AddRange(New String() {"t ", "g", "df"})
        Me.StopCapTimeBx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StopCapTimeBx.Enabled = False
        Me.StopCapTimeBx.FormattingEnabled = True
        Me.StopCapTimeBx.Items.AddRange(New Object() {"second(s)", "minute(s)", "hour(s)", "day(s)"})
        Me.StopCapTimeBx.Location = New System.Drawing.Point(130, 87)
        Me.StopCapTimeBx.Name = "StopCapTimeBx"
        Me.StopCapTimeBx.Size = New System.Drawing.Size(85, 21)
        Me.StopCapTimeBx.TabIndex = 33
        Me.StopCapTimeBx.Text = "minute(s)"
        '
        'StopCapSizeBx
        '
        Me.StopCapSizeBx.AutoCompleteCustomSource.AddRange(New String() {"t ", "g", "df"})
        Me.StopCapSizeBx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StopCapSizeBx.Enabled = False
        Me.StopCapSizeBx.FormattingEnabled = True
        Me.StopCapSizeBx.Items.AddRange(New Object() {"kilobyte(s)", "megabyte(s)", "gigabyte(s)"})
        Me.StopCapSizeBx.Location = New System.Drawing.Point(130, 62)
        Me.StopCapSizeBx.Name = "StopCapSizeBx"
        Me.StopCapSizeBx.Size = New System.Drawing.Size(85, 21)
        Me.StopCapSizeBx.TabIndex = 33
        Me.StopCapSizeBx.Text = "megabyte(s)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(130, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "file(s)"
        '
        'StopCapBx4
        '
        Me.StopCapBx4.Enabled = False
        Me.StopCapBx4.Location = New System.Drawing.Point(62, 85)
        Me.StopCapBx4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.StopCapBx4.Name = "StopCapBx4"
        Me.StopCapBx4.Size = New System.Drawing.Size(62, 20)
        Me.StopCapBx4.TabIndex = 34
        Me.StopCapBx4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StopCapBx3
        '
        Me.StopCapBx3.Enabled = False
        Me.StopCapBx3.Location = New System.Drawing.Point(62, 62)
        Me.StopCapBx3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.StopCapBx3.Name = "StopCapBx3"
        Me.StopCapBx3.Size = New System.Drawing.Size(62, 20)
        Me.StopCapBx3.TabIndex = 36
        Me.StopCapBx3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StopCapBx2
        '
        Me.StopCapBx2.Enabled = False
        Me.StopCapBx2.Location = New System.Drawing.Point(62, 39)
        Me.StopCapBx2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.StopCapBx2.Name = "StopCapBx2"
        Me.StopCapBx2.Size = New System.Drawing.Size(62, 20)
        Me.StopCapBx2.TabIndex = 33
        Me.StopCapBx2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StopCapChk4
        '
        Me.StopCapChk4.AutoSize = True
        Me.StopCapChk4.Location = New System.Drawing.Point(6, 86)
        Me.StopCapChk4.Name = "StopCapChk4"
        Me.StopCapChk4.Size = New System.Drawing.Size(59, 17)
        Me.StopCapChk4.TabIndex = 35
        Me.StopCapChk4.Text = "... after"
        Me.StopCapChk4.UseVisualStyleBackColor = True
        '
        'StopCapChk3
        '
        Me.StopCapChk3.AutoSize = True
        Me.StopCapChk3.Location = New System.Drawing.Point(6, 63)
        Me.StopCapChk3.Name = "StopCapChk3"
        Me.StopCapChk3.Size = New System.Drawing.Size(59, 17)
        Me.StopCapChk3.TabIndex = 34
        Me.StopCapChk3.Text = "... after"
        Me.StopCapChk3.UseVisualStyleBackColor = True
        '
        'StopCapChk2
        '
        Me.StopCapChk2.AutoSize = True
        Me.StopCapChk2.Location = New System.Drawing.Point(6, 40)
        Me.StopCapChk2.Name = "StopCapChk2"
        Me.StopCapChk2.Size = New System.Drawing.Size(59, 17)
        Me.StopCapChk2.TabIndex = 33
        Me.StopCapChk2.Text = "... after"
        Me.StopCapChk2.UseVisualStyleBackColor = True
        '
        'AboutBtn
        '
        Me.AboutBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.AboutBtn.Location = New System.Drawing.Point(48, 454)
        Me.AboutBtn.Name = "AboutBtn"
        Me.AboutBtn.Size = New System.Drawing.Size(93, 23)
        Me.AboutBtn.TabIndex = 24
        Me.AboutBtn.Text = "About"
        Me.AboutBtn.UseVisualStyleBackColor = False
        '
        'LoadBtn
        '
        Me.LoadBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LoadBtn.Location = New System.Drawing.Point(34, 29)
        Me.LoadBtn.Name = "LoadBtn"
        Me.LoadBtn.Size = New System.Drawing.Size(93, 23)
        Me.LoadBtn.TabIndex = 25
        Me.LoadBtn.Text = "Load"
        Me.LoadBtn.UseVisualStyleBackColor = False
        '
        'SaveBtn
        '
        Me.SaveBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SaveBtn.Location = New System.Drawing.Point(34, 58)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(93, 23)
        Me.SaveBtn.TabIndex = 26
        Me.SaveBtn.Text = "Save"
        Me.SaveBtn.UseVisualStyleBackColor = False
        '
        'SaveCapDialog
        '
        Me.SaveCapDialog.DefaultExt = "pcap"
        '
        'LoadConfDialog
        '
        Me.LoadConfDialog.FileName = "OpenConf"
        '
        'SaveConfDialog
        '
        Me.SaveConfDialog.DefaultExt = "dad"
        '
        'DCLocBtn
        '
        Me.DCLocBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DCLocBtn.Location = New System.Drawing.Point(68, 41)
        Me.DCLocBtn.Name = "DCLocBtn"
        Me.DCLocBtn.Size = New System.Drawing.Size(93, 23)
        Me.DCLocBtn.TabIndex = 27
        Me.DCLocBtn.Text = "Browse"
        Me.DCLocBtn.UseVisualStyleBackColor = False
        '
        'DCLocLbl
        '
        Me.DCLocLbl.AutoEllipsis = True
        Me.DCLocLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCLocLbl.ForeColor = System.Drawing.Color.Red
        Me.DCLocLbl.Location = New System.Drawing.Point(6, 16)
        Me.DCLocLbl.Name = "DCLocLbl"
        Me.DCLocLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DCLocLbl.Size = New System.Drawing.Size(218, 22)
        Me.DCLocLbl.TabIndex = 40
        Me.DCLocLbl.Text = "Click browse to locate dumpcap"
        Me.DCLocLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DCLocDialog
        '
        Me.DCLocDialog.DefaultExt = "exe"
        Me.DCLocDialog.FileName = "dumpcap"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LoadBtn)
        Me.GroupBox1.Controls.Add(Me.SaveBtn)
        Me.GroupBox1.Location = New System.Drawing.Point(371, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(154, 104)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Layouts"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DCLocBtn)
        Me.GroupBox2.Controls.Add(Me.DCLocLbl)
        Me.GroupBox2.Location = New System.Drawing.Point(293, 272)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(230, 74)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "dumpcap location"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(542, 524)
        Me.TabControl1.TabIndex = 43
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.StopBtn)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.FilterBx)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.StartBtn)
        Me.TabPage1.Controls.Add(Me.AboutBtn)
        Me.TabPage1.Controls.Add(Me.CapFileBox)
        Me.TabPage1.Controls.Add(Me.StopCapBox)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.CapBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(534, 498)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Capture"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.QueryTaskBtn)
        Me.TabPage2.Controls.Add(Me.DelTaskBtn)
        Me.TabPage2.Controls.Add(Me.CreateTaskBtn)
        Me.TabPage2.Controls.Add(Me.TaskBx)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(534, 498)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Schedule"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(152, 384)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(230, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Spaces in Task Name are converted to dashes"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(157, 371)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(220, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Do NOT use special character in Task Name"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.TabControl2)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.SchedTime)
        Me.GroupBox3.Controls.Add(Me.SchedDate)
        Me.GroupBox3.Controls.Add(Me.MonthRadio)
        Me.GroupBox3.Controls.Add(Me.WeekRadio)
        Me.GroupBox3.Controls.Add(Me.DailyRadio)
        Me.GroupBox3.Controls.Add(Me.OnceRadio)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(516, 182)
        Me.GroupBox3.TabIndex = 44
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Settings"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(88, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 155)
        Me.Panel1.TabIndex = 48
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(106, 36)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(404, 146)
        Me.TabControl2.TabIndex = 50
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(396, 120)
        Me.TabPage3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.DailyNum)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Location = New System.Drawing.Point(4, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(396, 120)
        Me.TabPage4.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Recur every:"
        '
        'DailyNum
        '
        Me.DailyNum.Location = New System.Drawing.Point(89, 12)
        Me.DailyNum.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.DailyNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DailyNum.Name = "DailyNum"
        Me.DailyNum.Size = New System.Drawing.Size(38, 20)
        Me.DailyNum.TabIndex = 29
        Me.DailyNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(133, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "day(s)"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage5.Controls.Add(Me.SatChk)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.FriChk)
        Me.TabPage5.Controls.Add(Me.WeekNum)
        Me.TabPage5.Controls.Add(Me.ThuChk)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.WedChk)
        Me.TabPage5.Controls.Add(Me.MonChk)
        Me.TabPage5.Controls.Add(Me.TueChk)
        Me.TabPage5.Controls.Add(Me.SunChk)
        Me.TabPage5.Location = New System.Drawing.Point(4, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(396, 120)
        Me.TabPage5.TabIndex = 2
        '
        'SatChk
        '
        Me.SatChk.AutoSize = True
        Me.SatChk.Location = New System.Drawing.Point(180, 81)
        Me.SatChk.Name = "SatChk"
        Me.SatChk.Size = New System.Drawing.Size(68, 17)
        Me.SatChk.TabIndex = 46
        Me.SatChk.Text = "Saturday"
        Me.SatChk.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Recur every:"
        '
        'FriChk
        '
        Me.FriChk.AutoSize = True
        Me.FriChk.Location = New System.Drawing.Point(103, 81)
        Me.FriChk.Name = "FriChk"
        Me.FriChk.Size = New System.Drawing.Size(54, 17)
        Me.FriChk.TabIndex = 45
        Me.FriChk.Text = "Friday"
        Me.FriChk.UseVisualStyleBackColor = True
        '
        'WeekNum
        '
        Me.WeekNum.Location = New System.Drawing.Point(89, 12)
        Me.WeekNum.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.WeekNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.WeekNum.Name = "WeekNum"
        Me.WeekNum.Size = New System.Drawing.Size(38, 20)
        Me.WeekNum.TabIndex = 32
        Me.WeekNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ThuChk
        '
        Me.ThuChk.AutoSize = True
        Me.ThuChk.Location = New System.Drawing.Point(18, 81)
        Me.ThuChk.Name = "ThuChk"
        Me.ThuChk.Size = New System.Drawing.Size(70, 17)
        Me.ThuChk.TabIndex = 44
        Me.ThuChk.Text = "Thursday"
        Me.ThuChk.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(133, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "week(s) on:"
        '
        'WedChk
        '
        Me.WedChk.AutoSize = True
        Me.WedChk.Location = New System.Drawing.Point(263, 49)
        Me.WedChk.Name = "WedChk"
        Me.WedChk.Size = New System.Drawing.Size(83, 17)
        Me.WedChk.TabIndex = 43
        Me.WedChk.Text = "Wednesday"
        Me.WedChk.UseVisualStyleBackColor = True
        '
        'MonChk
        '
        Me.MonChk.AutoSize = True
        Me.MonChk.Location = New System.Drawing.Point(103, 49)
        Me.MonChk.Name = "MonChk"
        Me.MonChk.Size = New System.Drawing.Size(64, 17)
        Me.MonChk.TabIndex = 41
        Me.MonChk.Text = "Monday"
        Me.MonChk.UseVisualStyleBackColor = True
        '
        'TueChk
        '
        Me.TueChk.AutoSize = True
        Me.TueChk.Location = New System.Drawing.Point(180, 49)
        Me.TueChk.Name = "TueChk"
        Me.TueChk.Size = New System.Drawing.Size(67, 17)
        Me.TueChk.TabIndex = 42
        Me.TueChk.Text = "Tuesday"
        Me.TueChk.UseVisualStyleBackColor = True
        '
        'SunChk
        '
        Me.SunChk.AutoSize = True
        Me.SunChk.Location = New System.Drawing.Point(18, 49)
        Me.SunChk.Name = "SunChk"
        Me.SunChk.Size = New System.Drawing.Size(62, 17)
        Me.SunChk.TabIndex = 40
        Me.SunChk.Text = "Sunday"
        Me.SunChk.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage6.Controls.Add(Me.OnRadio)
        Me.TabPage6.Controls.Add(Me.MonthlyMonth)
        Me.TabPage6.Controls.Add(Me.DaysRadio)
        Me.TabPage6.Controls.Add(Me.MonthlyDay)
        Me.TabPage6.Controls.Add(Me.MonthlyWeek)
        Me.TabPage6.Controls.Add(Me.MonthlyDays)
        Me.TabPage6.Location = New System.Drawing.Point(4, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(396, 120)
        Me.TabPage6.TabIndex = 3
        '
        'OnRadio
        '
        Me.OnRadio.AutoSize = True
        Me.OnRadio.Location = New System.Drawing.Point(131, 82)
        Me.OnRadio.Name = "OnRadio"
        Me.OnRadio.Size = New System.Drawing.Size(42, 17)
        Me.OnRadio.TabIndex = 46
        Me.OnRadio.Text = "On:"
        Me.OnRadio.UseVisualStyleBackColor = True
        '
        'MonthlyMonth
        '
        Me.MonthlyMonth.CheckOnClick = True
        Me.MonthlyMonth.FormattingEnabled = True
        Me.MonthlyMonth.Items.AddRange(New Object() {"<check all>", "January", "Febuary", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.MonthlyMonth.Location = New System.Drawing.Point(14, 5)
        Me.MonthlyMonth.Name = "MonthlyMonth"
        Me.MonthlyMonth.ScrollAlwaysVisible = True
        Me.MonthlyMonth.Size = New System.Drawing.Size(99, 109)
        Me.MonthlyMonth.TabIndex = 45
        Me.MonthlyMonth.ThreeDCheckBoxes = True
        '
        'DaysRadio
        '
        Me.DaysRadio.AutoSize = True
        Me.DaysRadio.Checked = True
        Me.DaysRadio.Location = New System.Drawing.Point(131, 20)
        Me.DaysRadio.Name = "DaysRadio"
        Me.DaysRadio.Size = New System.Drawing.Size(58, 17)
        Me.DaysRadio.TabIndex = 45
        Me.DaysRadio.TabStop = True
        Me.DaysRadio.Text = "Day(s):"
        Me.DaysRadio.UseVisualStyleBackColor = True
        '
        'MonthlyDay
        '
        Me.MonthlyDay.CheckOnClick = True
        Me.MonthlyDay.Enabled = False
        Me.MonthlyDay.FormattingEnabled = True
        Me.MonthlyDay.Items.AddRange(New Object() {"<check all>", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.MonthlyDay.Location = New System.Drawing.Point(285, 65)
        Me.MonthlyDay.Name = "MonthlyDay"
        Me.MonthlyDay.ScrollAlwaysVisible = True
        Me.MonthlyDay.Size = New System.Drawing.Size(100, 49)
        Me.MonthlyDay.TabIndex = 28
        Me.MonthlyDay.ThreeDCheckBoxes = True
        '
        'MonthlyWeek
        '
        Me.MonthlyWeek.CheckOnClick = True
        Me.MonthlyWeek.Enabled = False
        Me.MonthlyWeek.FormattingEnabled = True
        Me.MonthlyWeek.Items.AddRange(New Object() {"First", "Second", "Third", "Fouth", "Last"})
        Me.MonthlyWeek.Location = New System.Drawing.Point(179, 65)
        Me.MonthlyWeek.Name = "MonthlyWeek"
        Me.MonthlyWeek.ScrollAlwaysVisible = True
        Me.MonthlyWeek.Size = New System.Drawing.Size(100, 49)
        Me.MonthlyWeek.TabIndex = 42
        Me.MonthlyWeek.ThreeDCheckBoxes = True
        '
        'MonthlyDays
        '
        Me.MonthlyDays.CheckOnClick = True
        Me.MonthlyDays.FormattingEnabled = True
        Me.MonthlyDays.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "Last"})
        Me.MonthlyDays.Location = New System.Drawing.Point(195, 6)
        Me.MonthlyDays.Name = "MonthlyDays"
        Me.MonthlyDays.ScrollAlwaysVisible = True
        Me.MonthlyDays.Size = New System.Drawing.Size(100, 49)
        Me.MonthlyDays.TabIndex = 40
        Me.MonthlyDays.ThreeDCheckBoxes = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(121, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Start:"
        '
        'SchedTime
        '
        Me.SchedTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.SchedTime.Location = New System.Drawing.Point(272, 10)
        Me.SchedTime.Name = "SchedTime"
        Me.SchedTime.ShowUpDown = True
        Me.SchedTime.Size = New System.Drawing.Size(96, 20)
        Me.SchedTime.TabIndex = 49
        Me.SchedTime.Value = New Date(2012, 1, 1, 0, 0, 0, 0)
        '
        'SchedDate
        '
        Me.SchedDate.CustomFormat = ""
        Me.SchedDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SchedDate.Location = New System.Drawing.Point(161, 10)
        Me.SchedDate.Name = "SchedDate"
        Me.SchedDate.Size = New System.Drawing.Size(103, 20)
        Me.SchedDate.TabIndex = 48
        Me.SchedDate.Value = New Date(2012, 1, 1, 0, 0, 0, 0)
        '
        'MonthRadio
        '
        Me.MonthRadio.AutoSize = True
        Me.MonthRadio.Location = New System.Drawing.Point(14, 98)
        Me.MonthRadio.Name = "MonthRadio"
        Me.MonthRadio.Size = New System.Drawing.Size(62, 17)
        Me.MonthRadio.TabIndex = 48
        Me.MonthRadio.TabStop = True
        Me.MonthRadio.Text = "Monthly"
        Me.MonthRadio.UseVisualStyleBackColor = True
        Me.MonthRadio.Visible = False
        '
        'WeekRadio
        '
        Me.WeekRadio.AutoSize = True
        Me.WeekRadio.Location = New System.Drawing.Point(15, 75)
        Me.WeekRadio.Name = "WeekRadio"
        Me.WeekRadio.Size = New System.Drawing.Size(61, 17)
        Me.WeekRadio.TabIndex = 48
        Me.WeekRadio.TabStop = True
        Me.WeekRadio.Text = "Weekly"
        Me.WeekRadio.UseVisualStyleBackColor = True
        '
        'DailyRadio
        '
        Me.DailyRadio.AutoSize = True
        Me.DailyRadio.Location = New System.Drawing.Point(15, 52)
        Me.DailyRadio.Name = "DailyRadio"
        Me.DailyRadio.Size = New System.Drawing.Size(48, 17)
        Me.DailyRadio.TabIndex = 40
        Me.DailyRadio.TabStop = True
        Me.DailyRadio.Text = "Daily"
        Me.DailyRadio.UseVisualStyleBackColor = True
        '
        'OnceRadio
        '
        Me.OnceRadio.AutoSize = True
        Me.OnceRadio.Checked = True
        Me.OnceRadio.Location = New System.Drawing.Point(15, 29)
        Me.OnceRadio.Name = "OnceRadio"
        Me.OnceRadio.Size = New System.Drawing.Size(67, 17)
        Me.OnceRadio.TabIndex = 39
        Me.OnceRadio.TabStop = True
        Me.OnceRadio.Text = "One time"
        Me.OnceRadio.UseVisualStyleBackColor = True
        '
        'QueryTaskBtn
        '
        Me.QueryTaskBtn.Location = New System.Drawing.Point(347, 439)
        Me.QueryTaskBtn.Name = "QueryTaskBtn"
        Me.QueryTaskBtn.Size = New System.Drawing.Size(75, 23)
        Me.QueryTaskBtn.TabIndex = 0
        Me.QueryTaskBtn.Text = "Query"
        Me.QueryTaskBtn.UseVisualStyleBackColor = True
        '
        'DelTaskBtn
        '
        Me.DelTaskBtn.Location = New System.Drawing.Point(225, 439)
        Me.DelTaskBtn.Name = "DelTaskBtn"
        Me.DelTaskBtn.Size = New System.Drawing.Size(75, 23)
        Me.DelTaskBtn.TabIndex = 1
        Me.DelTaskBtn.Text = "Delete"
        Me.DelTaskBtn.UseVisualStyleBackColor = True
        '
        'CreateTaskBtn
        '
        Me.CreateTaskBtn.Location = New System.Drawing.Point(105, 439)
        Me.CreateTaskBtn.Name = "CreateTaskBtn"
        Me.CreateTaskBtn.Size = New System.Drawing.Size(75, 23)
        Me.CreateTaskBtn.TabIndex = 7
        Me.CreateTaskBtn.Text = "Create"
        Me.CreateTaskBtn.UseVisualStyleBackColor = True
        '
        'TaskBx
        '
        Me.TaskBx.Location = New System.Drawing.Point(183, 413)
        Me.TaskBx.Name = "TaskBx"
        Me.TaskBx.Size = New System.Drawing.Size(168, 20)
        Me.TaskBx.TabIndex = 6
        Me.TaskBx.Text = "<Enter Task Name>"
        Me.TaskBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(144, 397)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(246, 13)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Task Name is automatically prepended with ""cap-"""
        '
        'DumpCapUINotify
        '
        Me.DumpCapUINotify.Icon = CType(resources.GetObject("DumpCapUINotify.Icon"), System.Drawing.Icon)
        Me.DumpCapUINotify.Text = "DumpCapUI"
        Me.DumpCapUINotify.Visible = True
        '
        'UpdateBtn
        '
        Me.UpdateBtn.BackColor = System.Drawing.SystemColors.Info
        Me.UpdateBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateBtn.Location = New System.Drawing.Point(445, 3)
        Me.UpdateBtn.Name = "UpdateBtn"
        Me.UpdateBtn.Size = New System.Drawing.Size(93, 25)
        Me.UpdateBtn.TabIndex = 27
        Me.UpdateBtn.Text = "Check for Updates"
        Me.UpdateBtn.UseVisualStyleBackColor = False
        '
        'DumpCapUI
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(540, 534)
        Me.Controls.Add(Me.UpdateBtn)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DumpCapUI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  DumpCapUI  v1.3   by Jordan P. Whitlow "
        Me.CapFileBox.ResumeLayout(False)
        Me.CapFileBox.PerformLayout()
        CType(Me.RBuffSizeBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RBuffFileBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RBuffTimeBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopCapBx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PktSizeBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BuffBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CapBox.ResumeLayout(False)
        Me.CapBox.PerformLayout()
        Me.StopCapBox.ResumeLayout(False)
        Me.StopCapBox.PerformLayout()
        CType(Me.StopCapBx4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopCapBx3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopCapBx2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DailyNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.WeekNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

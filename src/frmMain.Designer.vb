Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlTools = New System.Windows.Forms.FlowLayoutPanel
        Me.cmdb_Zero = New System.Windows.Forms.GroupBox
        Me.cmdb_Z18S = New System.Windows.Forms.Button
        Me.lbl_ZeroF = New System.Windows.Forms.Label
        Me.nupd_Zero = New System.Windows.Forms.NumericUpDown
        Me.cmdb_G0 = New System.Windows.Forms.CheckBox
        Me.ImgList16 = New System.Windows.Forms.PictureBox
        Me.ImgList32 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.listCommand = New System.Windows.Forms.ComboBox
        Me.cmdb_Recover = New System.Windows.Forms.Button
        Me.cmdb_Stop = New System.Windows.Forms.Button
        Me.cmdb_End = New System.Windows.Forms.Button
        Me.cmdb_Start = New System.Windows.Forms.Button
        Me.numEndY = New System.Windows.Forms.NumericUpDown
        Me.numEndX = New System.Windows.Forms.NumericUpDown
        Me.numStartY = New System.Windows.Forms.NumericUpDown
        Me.ckb_ChangeCavity = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LabelPower = New System.Windows.Forms.Label
        Me.numPower = New System.Windows.Forms.NumericUpDown
        Me.cmdb_PowerReset = New System.Windows.Forms.Button
        Me.cmd_PowerAdd = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkb_InitAngle = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.cmdb_PowerPause = New System.Windows.Forms.Button
        Me.cmdb_PowerStart = New System.Windows.Forms.Button
        Me.NumHight = New System.Windows.Forms.NumericUpDown
        Me.nup_Tec = New System.Windows.Forms.NumericUpDown
        Me.cmdb_PauseResume = New System.Windows.Forms.Button
        Me.NumWidth = New System.Windows.Forms.NumericUpDown
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdb_LaserON = New System.Windows.Forms.Button
        Me.cmdb_LaserOFF = New System.Windows.Forms.Button
        Me.CXLabel = New System.Windows.Forms.Button
        Me.CYTemp = New System.Windows.Forms.Button
        Me.CXTemp = New System.Windows.Forms.Button
        Me.CYLabel = New System.Windows.Forms.Button
        Me.cmdb_PulseResume = New System.Windows.Forms.Button
        Me.cmdb_PulsePause = New System.Windows.Forms.Button
        Me.cmdb_DotResume = New System.Windows.Forms.Button
        Me.cmdb_DotPause = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.BtnTray = New System.Windows.Forms.Button
        Me.GBundDots = New System.Windows.Forms.Button
        Me.cmdb_PulseEnd = New System.Windows.Forms.Button
        Me.cmdb_DotEnd = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.cmdb_Ball2End = New System.Windows.Forms.Button
        Me.cmdb_Ball2Pause = New System.Windows.Forms.Button
        Me.cmdb_Ball2Resume = New System.Windows.Forms.Button
        Me.cmdb_IOEnd = New System.Windows.Forms.Button
        Me.cmdb_IOResume = New System.Windows.Forms.Button
        Me.cmdb_IOPause = New System.Windows.Forms.Button
        Me.cmdb_MatrixRun = New System.Windows.Forms.Button
        Me.cmdb_Ball3Pause = New System.Windows.Forms.Button
        Me.cmdb_Ball3Resume = New System.Windows.Forms.Button
        Me.cmdb_Ball3End = New System.Windows.Forms.Button
        Me.cmdb_Matrix = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.cmdb_ParamPause = New System.Windows.Forms.Button
        Me.cmdb_ParamResume = New System.Windows.Forms.Button
        Me.cmdb_ParamEnd = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.chkb_Single = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.chkb_PowerOpen = New System.Windows.Forms.CheckBox
        Me.LabelDY_Task = New System.Windows.Forms.Label
        Me.lbl_LibSetpoint = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.cmdb_PulseStart = New System.Windows.Forms.Button
        Me.numPixel = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.OutPut1Pulse = New System.Windows.Forms.NumericUpDown
        Me.groupLaseroffatowing = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ckbDot_Mode = New System.Windows.Forms.CheckBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.OutPut2Pulse = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.nup_StepBall = New System.Windows.Forms.NumericUpDown
        Me.ckb_Pulseoff = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblPulseFrequence = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.cmdb_DotStart = New System.Windows.Forms.Button
        Me.NumDelay = New System.Windows.Forms.NumericUpDown
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.ckb_Ymirror = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.txb_LibPosition1 = New System.Windows.Forms.TextBox
        Me.txb_LibPosition2 = New System.Windows.Forms.TextBox
        Me.cmb_LibPosition = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lbl_LibSpeed = New System.Windows.Forms.Label
        Me.lbl_LibGroup = New System.Windows.Forms.Label
        Me.lbl_LibSerial = New System.Windows.Forms.Label
        Me.cmb_LibValue = New System.Windows.Forms.ComboBox
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_AddToPlot = New System.Windows.Forms.Button
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.Button3D = New System.Windows.Forms.Button
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.lblFrequency = New System.Windows.Forms.Label
        Me.ContextMenuStrip9 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip8 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ckb_LaserOff = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkb_isUseTable2 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.ckb_Xmirror = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.radAbs = New System.Windows.Forms.RadioButton
        Me.radIncrement = New System.Windows.Forms.RadioButton
        Me.LogoImage = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.LabelDX_Task = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.nupd_LaserFreq = New System.Windows.Forms.NumericUpDown
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmdb_Ball2Start = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.nupd_IOX = New System.Windows.Forms.NumericUpDown
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.nupd_IOY = New System.Windows.Forms.NumericUpDown
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.lbl_PowerAdjust = New System.Windows.Forms.Label
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cmdb_IOStart = New System.Windows.Forms.Button
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.rb_output2 = New System.Windows.Forms.RadioButton
        Me.rb_output1 = New System.Windows.Forms.RadioButton
        Me.rb_output0 = New System.Windows.Forms.RadioButton
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.cmdb_Ball3Start = New System.Windows.Forms.Button
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.NumLibY = New System.Windows.Forms.NumericUpDown
        Me.NumLibX = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.PictureBox35 = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cmb_LibGroup = New System.Windows.Forms.GroupBox
        Me.num_Spread = New System.Windows.Forms.NumericUpDown
        Me.num_Coder = New System.Windows.Forms.NumericUpDown
        Me.cmdb_ParamStart = New System.Windows.Forms.Button
        Me.PictureBox36 = New System.Windows.Forms.PictureBox
        Me.PictureBox37 = New System.Windows.Forms.PictureBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.lbl_Spread = New System.Windows.Forms.Label
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.lbl_Coder = New System.Windows.Forms.Label
        Me.rdoYrev = New System.Windows.Forms.CheckBox
        Me.rdoYLib = New System.Windows.Forms.CheckBox
        Me.cmdb_Zero.SuspendLayout()
        CType(Me.nupd_Zero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgList16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgList32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEndY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEndX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStartY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumHight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_Tec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPixel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutPut1Pulse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupLaseroffatowing.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.OutPut2Pulse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_StepBall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip9.SuspendLayout()
        Me.ContextMenuStrip8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupd_LaserFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nupd_IOX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupd_IOY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLibY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLibX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmb_LibGroup.SuspendLayout()
        CType(Me.num_Spread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_Coder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdb_Zero
        '
        Me.cmdb_Zero.Controls.Add(Me.cmdb_Z18S)
        Me.cmdb_Zero.Controls.Add(Me.lbl_ZeroF)
        Me.cmdb_Zero.Controls.Add(Me.nupd_Zero)
        Me.cmdb_Zero.Controls.Add(Me.cmdb_G0)
        Me.cmdb_Zero.Controls.Add(Me.ImgList16)
        Me.cmdb_Zero.Controls.Add(Me.ImgList32)
        Me.cmdb_Zero.Controls.Add(Me.Label1)
        Me.cmdb_Zero.Controls.Add(Me.Label8)
        Me.cmdb_Zero.Controls.Add(Me.Label7)
        Me.cmdb_Zero.Controls.Add(Me.PictureBox5)
        Me.cmdb_Zero.Controls.Add(Me.PictureBox7)
        Me.cmdb_Zero.Controls.Add(Me.PictureBox6)
        Me.cmdb_Zero.Controls.Add(Me.listCommand)
        Me.cmdb_Zero.Controls.Add(Me.cmdb_Recover)
        Me.cmdb_Zero.Controls.Add(Me.cmdb_Stop)
        Me.cmdb_Zero.Controls.Add(Me.cmdb_End)
        Me.cmdb_Zero.Controls.Add(Me.cmdb_Start)
        Me.cmdb_Zero.Controls.Add(Me.numEndY)
        Me.cmdb_Zero.Controls.Add(Me.numEndX)
        Me.cmdb_Zero.Controls.Add(Me.numStartY)
        Me.cmdb_Zero.Location = New System.Drawing.Point(3, 34)
        Me.cmdb_Zero.Name = "cmdb_Zero"
        Me.cmdb_Zero.Size = New System.Drawing.Size(176, 300)
        Me.cmdb_Zero.TabIndex = 3
        Me.cmdb_Zero.TabStop = False
        Me.cmdb_Zero.Text = "DOT"
        '
        'cmdb_Z18S
        '
        Me.cmdb_Z18S.FlatAppearance.BorderSize = 0
        Me.cmdb_Z18S.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Z18S.Image = CType(resources.GetObject("cmdb_Z18S.Image"), System.Drawing.Image)
        Me.cmdb_Z18S.Location = New System.Drawing.Point(62, 185)
        Me.cmdb_Z18S.Name = "cmdb_Z18S"
        Me.cmdb_Z18S.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Z18S.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmdb_Z18S, "初始化")
        Me.cmdb_Z18S.UseVisualStyleBackColor = True
        '
        'lbl_ZeroF
        '
        Me.lbl_ZeroF.AutoSize = True
        Me.lbl_ZeroF.Location = New System.Drawing.Point(13, 192)
        Me.lbl_ZeroF.Name = "lbl_ZeroF"
        Me.lbl_ZeroF.Size = New System.Drawing.Size(42, 13)
        Me.lbl_ZeroF.TabIndex = 9
        Me.lbl_ZeroF.Text = "Angle:"
        '
        'nupd_Zero
        '
        Me.nupd_Zero.DecimalPlaces = 2
        Me.nupd_Zero.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupd_Zero.Location = New System.Drawing.Point(95, 188)
        Me.nupd_Zero.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nupd_Zero.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.nupd_Zero.Name = "nupd_Zero"
        Me.nupd_Zero.Size = New System.Drawing.Size(69, 21)
        Me.nupd_Zero.TabIndex = 8
        Me.nupd_Zero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdb_G0
        '
        Me.cmdb_G0.AutoSize = True
        Me.cmdb_G0.Checked = True
        Me.cmdb_G0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmdb_G0.Location = New System.Drawing.Point(9, 140)
        Me.cmdb_G0.Name = "cmdb_G0"
        Me.cmdb_G0.Size = New System.Drawing.Size(74, 17)
        Me.cmdb_G0.TabIndex = 6
        Me.cmdb_G0.Text = "Init Angle"
        Me.cmdb_G0.UseVisualStyleBackColor = True
        '
        'ImgList16
        '
        Me.ImgList16.Image = CType(resources.GetObject("ImgList16.Image"), System.Drawing.Image)
        Me.ImgList16.Location = New System.Drawing.Point(9, 220)
        Me.ImgList16.Name = "ImgList16"
        Me.ImgList16.Size = New System.Drawing.Size(16, 16)
        Me.ImgList16.TabIndex = 5
        Me.ImgList16.TabStop = False
        '
        'ImgList32
        '
        Me.ImgList32.Image = CType(resources.GetObject("ImgList32.Image"), System.Drawing.Image)
        Me.ImgList32.Location = New System.Drawing.Point(9, 220)
        Me.ImgList32.Name = "ImgList32"
        Me.ImgList32.Size = New System.Drawing.Size(16, 16)
        Me.ImgList32.TabIndex = 5
        Me.ImgList32.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(147, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "um"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(147, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "um"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(147, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "um"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(9, 91)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 3
        Me.PictureBox5.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(9, 59)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(20, 24)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 3
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 3
        Me.PictureBox6.TabStop = False
        '
        'listCommand
        '
        Me.listCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.listCommand.FormattingEnabled = True
        Me.listCommand.Location = New System.Drawing.Point(45, 218)
        Me.listCommand.Name = "listCommand"
        Me.listCommand.Size = New System.Drawing.Size(125, 21)
        Me.listCommand.TabIndex = 2
        '
        'cmdb_Recover
        '
        Me.cmdb_Recover.FlatAppearance.BorderSize = 0
        Me.cmdb_Recover.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Recover.Image = CType(resources.GetObject("cmdb_Recover.Image"), System.Drawing.Image)
        Me.cmdb_Recover.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_Recover.Location = New System.Drawing.Point(33, 269)
        Me.cmdb_Recover.Name = "cmdb_Recover"
        Me.cmdb_Recover.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Recover.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_Recover, "歸零")
        Me.cmdb_Recover.UseVisualStyleBackColor = True
        '
        'cmdb_Stop
        '
        Me.cmdb_Stop.FlatAppearance.BorderSize = 0
        Me.cmdb_Stop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Stop.Image = CType(resources.GetObject("cmdb_Stop.Image"), System.Drawing.Image)
        Me.cmdb_Stop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_Stop.Location = New System.Drawing.Point(59, 269)
        Me.cmdb_Stop.Name = "cmdb_Stop"
        Me.cmdb_Stop.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Stop.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_Stop, "暫停")
        Me.cmdb_Stop.UseVisualStyleBackColor = True
        '
        'cmdb_End
        '
        Me.cmdb_End.FlatAppearance.BorderSize = 0
        Me.cmdb_End.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_End.Image = CType(resources.GetObject("cmdb_End.Image"), System.Drawing.Image)
        Me.cmdb_End.Location = New System.Drawing.Point(7, 269)
        Me.cmdb_End.Name = "cmdb_End"
        Me.cmdb_End.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_End.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_End, "中止")
        Me.cmdb_End.UseVisualStyleBackColor = True
        '
        'cmdb_Start
        '
        Me.cmdb_Start.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_Start.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Start.Image = CType(resources.GetObject("cmdb_Start.Image"), System.Drawing.Image)
        Me.cmdb_Start.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_Start.Location = New System.Drawing.Point(85, 269)
        Me.cmdb_Start.Name = "cmdb_Start"
        Me.cmdb_Start.Size = New System.Drawing.Size(83, 26)
        Me.cmdb_Start.TabIndex = 1
        Me.cmdb_Start.Text = "Test"
        Me.cmdb_Start.UseVisualStyleBackColor = True
        '
        'numEndY
        '
        Me.numEndY.DecimalPlaces = 3
        Me.numEndY.Enabled = False
        Me.numEndY.Location = New System.Drawing.Point(75, 96)
        Me.numEndY.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numEndY.Name = "numEndY"
        Me.numEndY.Size = New System.Drawing.Size(70, 21)
        Me.numEndY.TabIndex = 0
        Me.numEndY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numEndX
        '
        Me.numEndX.DecimalPlaces = 3
        Me.numEndX.Location = New System.Drawing.Point(75, 61)
        Me.numEndX.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numEndX.Name = "numEndX"
        Me.numEndX.Size = New System.Drawing.Size(70, 21)
        Me.numEndX.TabIndex = 0
        Me.numEndX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numStartY
        '
        Me.numStartY.DecimalPlaces = 3
        Me.numStartY.Location = New System.Drawing.Point(75, 26)
        Me.numStartY.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numStartY.Name = "numStartY"
        Me.numStartY.Size = New System.Drawing.Size(70, 21)
        Me.numStartY.TabIndex = 0
        Me.numStartY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckb_ChangeCavity
        '
        Me.ckb_ChangeCavity.AutoSize = True
        Me.ckb_ChangeCavity.Location = New System.Drawing.Point(194, 170)
        Me.ckb_ChangeCavity.Name = "ckb_ChangeCavity"
        Me.ckb_ChangeCavity.Size = New System.Drawing.Size(110, 17)
        Me.ckb_ChangeCavity.TabIndex = 4
        Me.ckb_ChangeCavity.Text = "ChangeCavity"
        Me.ckb_ChangeCavity.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelPower)
        Me.GroupBox4.Controls.Add(Me.numPower)
        Me.GroupBox4.Controls.Add(Me.cmdb_PowerReset)
        Me.GroupBox4.Controls.Add(Me.cmd_PowerAdd)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.chkb_InitAngle)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.PictureBox10)
        Me.GroupBox4.Controls.Add(Me.PictureBox11)
        Me.GroupBox4.Controls.Add(Me.PictureBox13)
        Me.GroupBox4.Controls.Add(Me.cmdb_PowerPause)
        Me.GroupBox4.Controls.Add(Me.cmdb_PowerStart)
        Me.GroupBox4.Controls.Add(Me.NumHight)
        Me.GroupBox4.Controls.Add(Me.nup_Tec)
        Me.GroupBox4.Controls.Add(Me.cmdb_PauseResume)
        Me.GroupBox4.Controls.Add(Me.NumWidth)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 34)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 300)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Shape"
        Me.GroupBox4.Visible = False
        '
        'LabelPower
        '
        Me.LabelPower.AutoSize = True
        Me.LabelPower.Location = New System.Drawing.Point(13, 196)
        Me.LabelPower.Name = "LabelPower"
        Me.LabelPower.Size = New System.Drawing.Size(42, 13)
        Me.LabelPower.TabIndex = 12
        Me.LabelPower.Text = "Angle:"
        '
        'numPower
        '
        Me.numPower.DecimalPlaces = 2
        Me.numPower.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numPower.Location = New System.Drawing.Point(95, 192)
        Me.numPower.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numPower.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numPower.Name = "numPower"
        Me.numPower.Size = New System.Drawing.Size(69, 21)
        Me.numPower.TabIndex = 10
        Me.numPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdb_PowerReset
        '
        Me.cmdb_PowerReset.FlatAppearance.BorderSize = 0
        Me.cmdb_PowerReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PowerReset.Image = CType(resources.GetObject("cmdb_PowerReset.Image"), System.Drawing.Image)
        Me.cmdb_PowerReset.Location = New System.Drawing.Point(63, 189)
        Me.cmdb_PowerReset.Name = "cmdb_PowerReset"
        Me.cmdb_PowerReset.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_PowerReset.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_PowerReset, "初始化")
        Me.cmdb_PowerReset.UseVisualStyleBackColor = True
        '
        'cmd_PowerAdd
        '
        Me.cmd_PowerAdd.FlatAppearance.BorderSize = 0
        Me.cmd_PowerAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmd_PowerAdd.Image = CType(resources.GetObject("cmd_PowerAdd.Image"), System.Drawing.Image)
        Me.cmd_PowerAdd.Location = New System.Drawing.Point(9, 269)
        Me.cmd_PowerAdd.Name = "cmd_PowerAdd"
        Me.cmd_PowerAdd.Size = New System.Drawing.Size(26, 26)
        Me.cmd_PowerAdd.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmd_PowerAdd, "中止")
        Me.cmd_PowerAdd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(50, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "%"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(50, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "%"
        '
        'chkb_InitAngle
        '
        Me.chkb_InitAngle.AutoSize = True
        Me.chkb_InitAngle.Checked = True
        Me.chkb_InitAngle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_InitAngle.Location = New System.Drawing.Point(9, 129)
        Me.chkb_InitAngle.Name = "chkb_InitAngle"
        Me.chkb_InitAngle.Size = New System.Drawing.Size(74, 17)
        Me.chkb_InitAngle.TabIndex = 6
        Me.chkb_InitAngle.Text = "Init Angle"
        Me.chkb_InitAngle.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(147, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "um"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(147, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "um"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(147, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "um"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(9, 89)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 3
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(9, 59)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(20, 24)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 3
        Me.PictureBox11.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 3
        Me.PictureBox13.TabStop = False
        '
        'cmdb_PowerPause
        '
        Me.cmdb_PowerPause.FlatAppearance.BorderSize = 0
        Me.cmdb_PowerPause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PowerPause.Image = CType(resources.GetObject("cmdb_PowerPause.Image"), System.Drawing.Image)
        Me.cmdb_PowerPause.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_PowerPause.Location = New System.Drawing.Point(61, 269)
        Me.cmdb_PowerPause.Name = "cmdb_PowerPause"
        Me.cmdb_PowerPause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_PowerPause.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_PowerPause, "暫停")
        Me.cmdb_PowerPause.UseVisualStyleBackColor = True
        '
        'cmdb_PowerStart
        '
        Me.cmdb_PowerStart.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_PowerStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PowerStart.Image = CType(resources.GetObject("cmdb_PowerStart.Image"), System.Drawing.Image)
        Me.cmdb_PowerStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_PowerStart.Location = New System.Drawing.Point(87, 269)
        Me.cmdb_PowerStart.Name = "cmdb_PowerStart"
        Me.cmdb_PowerStart.Size = New System.Drawing.Size(83, 26)
        Me.cmdb_PowerStart.TabIndex = 1
        Me.cmdb_PowerStart.Text = "Test"
        Me.cmdb_PowerStart.UseVisualStyleBackColor = True
        '
        'NumHight
        '
        Me.NumHight.DecimalPlaces = 3
        Me.NumHight.Enabled = False
        Me.NumHight.Location = New System.Drawing.Point(75, 94)
        Me.NumHight.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumHight.Name = "NumHight"
        Me.NumHight.Size = New System.Drawing.Size(70, 21)
        Me.NumHight.TabIndex = 0
        Me.NumHight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nup_Tec
        '
        Me.nup_Tec.DecimalPlaces = 3
        Me.nup_Tec.Location = New System.Drawing.Point(75, 60)
        Me.nup_Tec.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nup_Tec.Name = "nup_Tec"
        Me.nup_Tec.Size = New System.Drawing.Size(70, 21)
        Me.nup_Tec.TabIndex = 0
        Me.nup_Tec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdb_PauseResume
        '
        Me.cmdb_PauseResume.FlatAppearance.BorderSize = 0
        Me.cmdb_PauseResume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PauseResume.Image = CType(resources.GetObject("cmdb_PauseResume.Image"), System.Drawing.Image)
        Me.cmdb_PauseResume.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_PauseResume.Location = New System.Drawing.Point(35, 269)
        Me.cmdb_PauseResume.Name = "cmdb_PauseResume"
        Me.cmdb_PauseResume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_PauseResume.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_PauseResume, "歸零")
        Me.cmdb_PauseResume.UseVisualStyleBackColor = True
        '
        'NumWidth
        '
        Me.NumWidth.DecimalPlaces = 3
        Me.NumWidth.Location = New System.Drawing.Point(75, 26)
        Me.NumWidth.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumWidth.Name = "NumWidth"
        Me.NumWidth.Size = New System.Drawing.Size(70, 21)
        Me.NumWidth.TabIndex = 0
        Me.NumWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'cmdb_LaserON
        '
        Me.cmdb_LaserON.AutoSize = True
        Me.cmdb_LaserON.FlatAppearance.BorderSize = 0
        Me.cmdb_LaserON.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_LaserON.Image = CType(resources.GetObject("cmdb_LaserON.Image"), System.Drawing.Image)
        Me.cmdb_LaserON.Location = New System.Drawing.Point(365, 269)
        Me.cmdb_LaserON.Name = "cmdb_LaserON"
        Me.cmdb_LaserON.Size = New System.Drawing.Size(28, 28)
        Me.cmdb_LaserON.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdb_LaserON, "打開雷射")
        Me.cmdb_LaserON.UseVisualStyleBackColor = True
        '
        'cmdb_LaserOFF
        '
        Me.cmdb_LaserOFF.AutoSize = True
        Me.cmdb_LaserOFF.FlatAppearance.BorderSize = 0
        Me.cmdb_LaserOFF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_LaserOFF.Image = CType(resources.GetObject("cmdb_LaserOFF.Image"), System.Drawing.Image)
        Me.cmdb_LaserOFF.Location = New System.Drawing.Point(309, 302)
        Me.cmdb_LaserOFF.Name = "cmdb_LaserOFF"
        Me.cmdb_LaserOFF.Size = New System.Drawing.Size(30, 28)
        Me.cmdb_LaserOFF.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdb_LaserOFF, "關閉雷射")
        Me.cmdb_LaserOFF.UseVisualStyleBackColor = True
        '
        'CXLabel
        '
        Me.CXLabel.FlatAppearance.BorderSize = 0
        Me.CXLabel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.CXLabel.Image = CType(resources.GetObject("CXLabel.Image"), System.Drawing.Image)
        Me.CXLabel.Location = New System.Drawing.Point(87, 3)
        Me.CXLabel.Name = "CXLabel"
        Me.CXLabel.Size = New System.Drawing.Size(28, 28)
        Me.CXLabel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CXLabel, "Dot On")
        Me.CXLabel.UseVisualStyleBackColor = True
        '
        'CYTemp
        '
        Me.CYTemp.FlatAppearance.BorderSize = 0
        Me.CYTemp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.CYTemp.Image = CType(resources.GetObject("CYTemp.Image"), System.Drawing.Image)
        Me.CYTemp.Location = New System.Drawing.Point(59, 3)
        Me.CYTemp.Name = "CYTemp"
        Me.CYTemp.Size = New System.Drawing.Size(28, 28)
        Me.CYTemp.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CYTemp, "Pulse")
        Me.CYTemp.UseVisualStyleBackColor = True
        '
        'CXTemp
        '
        Me.CXTemp.BackColor = System.Drawing.Color.LightYellow
        Me.CXTemp.FlatAppearance.BorderSize = 0
        Me.CXTemp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.CXTemp.Image = CType(resources.GetObject("CXTemp.Image"), System.Drawing.Image)
        Me.CXTemp.Location = New System.Drawing.Point(31, 3)
        Me.CXTemp.Name = "CXTemp"
        Me.CXTemp.Size = New System.Drawing.Size(28, 28)
        Me.CXTemp.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CXTemp, "DOT")
        Me.CXTemp.UseVisualStyleBackColor = False
        '
        'CYLabel
        '
        Me.CYLabel.FlatAppearance.BorderSize = 0
        Me.CYLabel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.CYLabel.Image = CType(resources.GetObject("CYLabel.Image"), System.Drawing.Image)
        Me.CYLabel.Location = New System.Drawing.Point(3, 3)
        Me.CYLabel.Name = "CYLabel"
        Me.CYLabel.Size = New System.Drawing.Size(28, 28)
        Me.CYLabel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CYLabel, "Shape")
        Me.CYLabel.UseVisualStyleBackColor = True
        '
        'cmdb_PulseResume
        '
        Me.cmdb_PulseResume.FlatAppearance.BorderSize = 0
        Me.cmdb_PulseResume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PulseResume.Image = CType(resources.GetObject("cmdb_PulseResume.Image"), System.Drawing.Image)
        Me.cmdb_PulseResume.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_PulseResume.Location = New System.Drawing.Point(32, 268)
        Me.cmdb_PulseResume.Name = "cmdb_PulseResume"
        Me.cmdb_PulseResume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_PulseResume.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_PulseResume, "歸零")
        Me.cmdb_PulseResume.UseVisualStyleBackColor = True
        '
        'cmdb_PulsePause
        '
        Me.cmdb_PulsePause.FlatAppearance.BorderSize = 0
        Me.cmdb_PulsePause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PulsePause.Image = CType(resources.GetObject("cmdb_PulsePause.Image"), System.Drawing.Image)
        Me.cmdb_PulsePause.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_PulsePause.Location = New System.Drawing.Point(58, 268)
        Me.cmdb_PulsePause.Name = "cmdb_PulsePause"
        Me.cmdb_PulsePause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_PulsePause.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_PulsePause, "暫停")
        Me.cmdb_PulsePause.UseVisualStyleBackColor = True
        '
        'cmdb_DotResume
        '
        Me.cmdb_DotResume.FlatAppearance.BorderSize = 0
        Me.cmdb_DotResume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_DotResume.Image = CType(resources.GetObject("cmdb_DotResume.Image"), System.Drawing.Image)
        Me.cmdb_DotResume.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_DotResume.Location = New System.Drawing.Point(35, 269)
        Me.cmdb_DotResume.Name = "cmdb_DotResume"
        Me.cmdb_DotResume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_DotResume.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_DotResume, "單一刻度")
        Me.cmdb_DotResume.UseVisualStyleBackColor = True
        '
        'cmdb_DotPause
        '
        Me.cmdb_DotPause.FlatAppearance.BorderSize = 0
        Me.cmdb_DotPause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_DotPause.Image = CType(resources.GetObject("cmdb_DotPause.Image"), System.Drawing.Image)
        Me.cmdb_DotPause.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_DotPause.Location = New System.Drawing.Point(61, 269)
        Me.cmdb_DotPause.Name = "cmdb_DotPause"
        Me.cmdb_DotPause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_DotPause.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdb_DotPause, "暫停")
        Me.cmdb_DotPause.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.AutoSize = True
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.Button16.Image = CType(resources.GetObject("Button16.Image"), System.Drawing.Image)
        Me.Button16.Location = New System.Drawing.Point(189, 269)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(30, 28)
        Me.Button16.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Button16, "X 徑向")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.AutoSize = True
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.Location = New System.Drawing.Point(189, 302)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(30, 28)
        Me.Button17.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Button17, "Y 徑向")
        Me.Button17.UseVisualStyleBackColor = True
        '
        'BtnTray
        '
        Me.BtnTray.FlatAppearance.BorderSize = 0
        Me.BtnTray.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.BtnTray.Image = CType(resources.GetObject("BtnTray.Image"), System.Drawing.Image)
        Me.BtnTray.Location = New System.Drawing.Point(219, 269)
        Me.BtnTray.Name = "BtnTray"
        Me.BtnTray.Size = New System.Drawing.Size(30, 28)
        Me.BtnTray.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.BtnTray, "X 溫補")
        Me.BtnTray.UseVisualStyleBackColor = True
        '
        'GBundDots
        '
        Me.GBundDots.FlatAppearance.BorderSize = 0
        Me.GBundDots.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.GBundDots.Image = CType(resources.GetObject("GBundDots.Image"), System.Drawing.Image)
        Me.GBundDots.Location = New System.Drawing.Point(219, 302)
        Me.GBundDots.Name = "GBundDots"
        Me.GBundDots.Size = New System.Drawing.Size(30, 28)
        Me.GBundDots.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.GBundDots, "Y 溫補")
        Me.GBundDots.UseVisualStyleBackColor = True
        '
        'cmdb_PulseEnd
        '
        Me.cmdb_PulseEnd.FlatAppearance.BorderSize = 0
        Me.cmdb_PulseEnd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PulseEnd.Image = CType(resources.GetObject("cmdb_PulseEnd.Image"), System.Drawing.Image)
        Me.cmdb_PulseEnd.Location = New System.Drawing.Point(6, 268)
        Me.cmdb_PulseEnd.Name = "cmdb_PulseEnd"
        Me.cmdb_PulseEnd.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_PulseEnd.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_PulseEnd, "中止")
        Me.cmdb_PulseEnd.UseVisualStyleBackColor = True
        '
        'cmdb_DotEnd
        '
        Me.cmdb_DotEnd.FlatAppearance.BorderSize = 0
        Me.cmdb_DotEnd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_DotEnd.Image = CType(resources.GetObject("cmdb_DotEnd.Image"), System.Drawing.Image)
        Me.cmdb_DotEnd.Location = New System.Drawing.Point(9, 269)
        Me.cmdb_DotEnd.Name = "cmdb_DotEnd"
        Me.cmdb_DotEnd.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_DotEnd.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_DotEnd, "中止")
        Me.cmdb_DotEnd.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(279, 269)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(30, 28)
        Me.Button7.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.Button7, "返回")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(115, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 28)
        Me.Button11.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.Button11, "背景色")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'cmdb_Ball2End
        '
        Me.cmdb_Ball2End.FlatAppearance.BorderSize = 0
        Me.cmdb_Ball2End.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball2End.Image = CType(resources.GetObject("cmdb_Ball2End.Image"), System.Drawing.Image)
        Me.cmdb_Ball2End.Location = New System.Drawing.Point(6, 265)
        Me.cmdb_Ball2End.Name = "cmdb_Ball2End"
        Me.cmdb_Ball2End.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Ball2End.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_Ball2End, "中止")
        Me.cmdb_Ball2End.UseVisualStyleBackColor = True
        '
        'cmdb_Ball2Pause
        '
        Me.cmdb_Ball2Pause.FlatAppearance.BorderSize = 0
        Me.cmdb_Ball2Pause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball2Pause.Image = CType(resources.GetObject("cmdb_Ball2Pause.Image"), System.Drawing.Image)
        Me.cmdb_Ball2Pause.Location = New System.Drawing.Point(58, 265)
        Me.cmdb_Ball2Pause.Name = "cmdb_Ball2Pause"
        Me.cmdb_Ball2Pause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Ball2Pause.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_Ball2Pause, "暫停")
        Me.cmdb_Ball2Pause.UseVisualStyleBackColor = True
        '
        'cmdb_Ball2Resume
        '
        Me.cmdb_Ball2Resume.FlatAppearance.BorderSize = 0
        Me.cmdb_Ball2Resume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball2Resume.Image = CType(resources.GetObject("cmdb_Ball2Resume.Image"), System.Drawing.Image)
        Me.cmdb_Ball2Resume.Location = New System.Drawing.Point(32, 265)
        Me.cmdb_Ball2Resume.Name = "cmdb_Ball2Resume"
        Me.cmdb_Ball2Resume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Ball2Resume.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_Ball2Resume, "歸零")
        Me.cmdb_Ball2Resume.UseVisualStyleBackColor = True
        '
        'cmdb_IOEnd
        '
        Me.cmdb_IOEnd.FlatAppearance.BorderSize = 0
        Me.cmdb_IOEnd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_IOEnd.Image = CType(resources.GetObject("cmdb_IOEnd.Image"), System.Drawing.Image)
        Me.cmdb_IOEnd.Location = New System.Drawing.Point(6, 265)
        Me.cmdb_IOEnd.Name = "cmdb_IOEnd"
        Me.cmdb_IOEnd.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_IOEnd.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_IOEnd, "中止")
        Me.cmdb_IOEnd.UseVisualStyleBackColor = True
        '
        'cmdb_IOResume
        '
        Me.cmdb_IOResume.FlatAppearance.BorderSize = 0
        Me.cmdb_IOResume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_IOResume.Image = CType(resources.GetObject("cmdb_IOResume.Image"), System.Drawing.Image)
        Me.cmdb_IOResume.Location = New System.Drawing.Point(32, 265)
        Me.cmdb_IOResume.Name = "cmdb_IOResume"
        Me.cmdb_IOResume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_IOResume.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_IOResume, "歸零")
        Me.cmdb_IOResume.UseVisualStyleBackColor = True
        '
        'cmdb_IOPause
        '
        Me.cmdb_IOPause.FlatAppearance.BorderSize = 0
        Me.cmdb_IOPause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_IOPause.Image = CType(resources.GetObject("cmdb_IOPause.Image"), System.Drawing.Image)
        Me.cmdb_IOPause.Location = New System.Drawing.Point(58, 265)
        Me.cmdb_IOPause.Name = "cmdb_IOPause"
        Me.cmdb_IOPause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_IOPause.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdb_IOPause, "暫停")
        Me.cmdb_IOPause.UseVisualStyleBackColor = True
        '
        'cmdb_MatrixRun
        '
        Me.cmdb_MatrixRun.FlatAppearance.BorderSize = 0
        Me.cmdb_MatrixRun.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_MatrixRun.Image = CType(resources.GetObject("cmdb_MatrixRun.Image"), System.Drawing.Image)
        Me.cmdb_MatrixRun.Location = New System.Drawing.Point(249, 269)
        Me.cmdb_MatrixRun.Name = "cmdb_MatrixRun"
        Me.cmdb_MatrixRun.Size = New System.Drawing.Size(30, 28)
        Me.cmdb_MatrixRun.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.cmdb_MatrixRun, "降頻率")
        Me.cmdb_MatrixRun.UseVisualStyleBackColor = True
        '
        'cmdb_Ball3Pause
        '
        Me.cmdb_Ball3Pause.FlatAppearance.BorderSize = 0
        Me.cmdb_Ball3Pause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball3Pause.Image = CType(resources.GetObject("cmdb_Ball3Pause.Image"), System.Drawing.Image)
        Me.cmdb_Ball3Pause.Location = New System.Drawing.Point(58, 265)
        Me.cmdb_Ball3Pause.Name = "cmdb_Ball3Pause"
        Me.cmdb_Ball3Pause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Ball3Pause.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.cmdb_Ball3Pause, "暫停")
        Me.cmdb_Ball3Pause.UseVisualStyleBackColor = True
        '
        'cmdb_Ball3Resume
        '
        Me.cmdb_Ball3Resume.FlatAppearance.BorderSize = 0
        Me.cmdb_Ball3Resume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball3Resume.Image = CType(resources.GetObject("cmdb_Ball3Resume.Image"), System.Drawing.Image)
        Me.cmdb_Ball3Resume.Location = New System.Drawing.Point(32, 265)
        Me.cmdb_Ball3Resume.Name = "cmdb_Ball3Resume"
        Me.cmdb_Ball3Resume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Ball3Resume.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.cmdb_Ball3Resume, "單一刻度")
        Me.cmdb_Ball3Resume.UseVisualStyleBackColor = True
        '
        'cmdb_Ball3End
        '
        Me.cmdb_Ball3End.FlatAppearance.BorderSize = 0
        Me.cmdb_Ball3End.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball3End.Image = CType(resources.GetObject("cmdb_Ball3End.Image"), System.Drawing.Image)
        Me.cmdb_Ball3End.Location = New System.Drawing.Point(6, 265)
        Me.cmdb_Ball3End.Name = "cmdb_Ball3End"
        Me.cmdb_Ball3End.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_Ball3End.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.cmdb_Ball3End, "中止")
        Me.cmdb_Ball3End.UseVisualStyleBackColor = True
        '
        'cmdb_Matrix
        '
        Me.cmdb_Matrix.FlatAppearance.BorderSize = 0
        Me.cmdb_Matrix.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Matrix.Image = CType(resources.GetObject("cmdb_Matrix.Image"), System.Drawing.Image)
        Me.cmdb_Matrix.Location = New System.Drawing.Point(249, 302)
        Me.cmdb_Matrix.Name = "cmdb_Matrix"
        Me.cmdb_Matrix.Size = New System.Drawing.Size(30, 28)
        Me.cmdb_Matrix.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdb_Matrix, "增頻率")
        Me.cmdb_Matrix.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(309, 269)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(30, 28)
        Me.Button8.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.Button8, "Solidify")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(279, 302)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(30, 28)
        Me.Button18.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.Button18, "開啟文件")
        Me.Button18.UseVisualStyleBackColor = True
        '
        'cmdb_ParamPause
        '
        Me.cmdb_ParamPause.FlatAppearance.BorderSize = 0
        Me.cmdb_ParamPause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_ParamPause.Image = CType(resources.GetObject("cmdb_ParamPause.Image"), System.Drawing.Image)
        Me.cmdb_ParamPause.Location = New System.Drawing.Point(60, 265)
        Me.cmdb_ParamPause.Name = "cmdb_ParamPause"
        Me.cmdb_ParamPause.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_ParamPause.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.cmdb_ParamPause, "暫停")
        Me.cmdb_ParamPause.UseVisualStyleBackColor = True
        '
        'cmdb_ParamResume
        '
        Me.cmdb_ParamResume.FlatAppearance.BorderSize = 0
        Me.cmdb_ParamResume.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_ParamResume.Image = CType(resources.GetObject("cmdb_ParamResume.Image"), System.Drawing.Image)
        Me.cmdb_ParamResume.Location = New System.Drawing.Point(34, 265)
        Me.cmdb_ParamResume.Name = "cmdb_ParamResume"
        Me.cmdb_ParamResume.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_ParamResume.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.cmdb_ParamResume, "歸零")
        Me.cmdb_ParamResume.UseVisualStyleBackColor = True
        '
        'cmdb_ParamEnd
        '
        Me.cmdb_ParamEnd.FlatAppearance.BorderSize = 0
        Me.cmdb_ParamEnd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_ParamEnd.Image = CType(resources.GetObject("cmdb_ParamEnd.Image"), System.Drawing.Image)
        Me.cmdb_ParamEnd.Location = New System.Drawing.Point(8, 265)
        Me.cmdb_ParamEnd.Name = "cmdb_ParamEnd"
        Me.cmdb_ParamEnd.Size = New System.Drawing.Size(26, 26)
        Me.cmdb_ParamEnd.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.cmdb_ParamEnd, "中止")
        Me.cmdb_ParamEnd.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.chkb_Single)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CheckBox5)
        Me.GroupBox1.Controls.Add(Me.chkb_PowerOpen)
        Me.GroupBox1.Controls.Add(Me.LabelDY_Task)
        Me.GroupBox1.Controls.Add(Me.lbl_LibSetpoint)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.cmdb_PulseEnd)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.cmdb_PulseResume)
        Me.GroupBox1.Controls.Add(Me.cmdb_PulsePause)
        Me.GroupBox1.Controls.Add(Me.cmdb_PulseStart)
        Me.GroupBox1.Controls.Add(Me.numPixel)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox1.Controls.Add(Me.OutPut1Pulse)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 300)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pulse"
        Me.GroupBox1.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(9, 242)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox3.TabIndex = 28
        Me.CheckBox3.Text = "values from Library"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'chkb_Single
        '
        Me.chkb_Single.AutoSize = True
        Me.chkb_Single.Checked = True
        Me.chkb_Single.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_Single.Location = New System.Drawing.Point(9, 222)
        Me.chkb_Single.Name = "chkb_Single"
        Me.chkb_Single.Size = New System.Drawing.Size(129, 17)
        Me.chkb_Single.TabIndex = 14
        Me.chkb_Single.Text = "Single step"
        Me.chkb_Single.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(50, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "%"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(9, 202)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox5.TabIndex = 6
        Me.CheckBox5.Text = "Y Reversing"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'chkb_PowerOpen
        '
        Me.chkb_PowerOpen.AutoSize = True
        Me.chkb_PowerOpen.Checked = True
        Me.chkb_PowerOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_PowerOpen.Location = New System.Drawing.Point(9, 182)
        Me.chkb_PowerOpen.Name = "chkb_PowerOpen"
        Me.chkb_PowerOpen.Size = New System.Drawing.Size(106, 17)
        Me.chkb_PowerOpen.TabIndex = 6
        Me.chkb_PowerOpen.Text = "Power Open"
        Me.chkb_PowerOpen.UseVisualStyleBackColor = True
        '
        'LabelDY_Task
        '
        Me.LabelDY_Task.AutoSize = True
        Me.LabelDY_Task.Location = New System.Drawing.Point(49, 156)
        Me.LabelDY_Task.Name = "LabelDY_Task"
        Me.LabelDY_Task.Size = New System.Drawing.Size(38, 13)
        Me.LabelDY_Task.TabIndex = 5
        Me.LabelDY_Task.Text = "Pulses"
        '
        'lbl_LibSetpoint
        '
        Me.lbl_LibSetpoint.AutoSize = True
        Me.lbl_LibSetpoint.Location = New System.Drawing.Point(6, 128)
        Me.lbl_LibSetpoint.Name = "lbl_LibSetpoint"
        Me.lbl_LibSetpoint.Size = New System.Drawing.Size(49, 13)
        Me.lbl_LibSetpoint.TabIndex = 5
        Me.lbl_LibSetpoint.Text = "Setpoint"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(147, 95)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(23, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "um"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(147, 61)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(23, 13)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "um"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(147, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 13)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "um"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(9, 83)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 36)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(9, 53)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 28)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(57, 124)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(113, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'cmdb_PulseStart
        '
        Me.cmdb_PulseStart.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_PulseStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_PulseStart.Image = CType(resources.GetObject("cmdb_PulseStart.Image"), System.Drawing.Image)
        Me.cmdb_PulseStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_PulseStart.Location = New System.Drawing.Point(84, 268)
        Me.cmdb_PulseStart.Name = "cmdb_PulseStart"
        Me.cmdb_PulseStart.Size = New System.Drawing.Size(86, 26)
        Me.cmdb_PulseStart.TabIndex = 1
        Me.cmdb_PulseStart.Text = "Test"
        Me.cmdb_PulseStart.UseVisualStyleBackColor = True
        '
        'numPixel
        '
        Me.numPixel.Enabled = False
        Me.numPixel.Location = New System.Drawing.Point(100, 152)
        Me.numPixel.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numPixel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPixel.Name = "numPixel"
        Me.numPixel.Size = New System.Drawing.Size(70, 21)
        Me.numPixel.TabIndex = 0
        Me.numPixel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numPixel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 3
        Me.NumericUpDown1.Location = New System.Drawing.Point(75, 90)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(70, 21)
        Me.NumericUpDown1.TabIndex = 0
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 3
        Me.NumericUpDown2.Location = New System.Drawing.Point(75, 58)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(70, 21)
        Me.NumericUpDown2.TabIndex = 0
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OutPut1Pulse
        '
        Me.OutPut1Pulse.DecimalPlaces = 3
        Me.OutPut1Pulse.Location = New System.Drawing.Point(75, 26)
        Me.OutPut1Pulse.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.OutPut1Pulse.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.OutPut1Pulse.Name = "OutPut1Pulse"
        Me.OutPut1Pulse.Size = New System.Drawing.Size(70, 21)
        Me.OutPut1Pulse.TabIndex = 0
        Me.OutPut1Pulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'groupLaseroffatowing
        '
        Me.groupLaseroffatowing.Controls.Add(Me.GroupBox3)
        Me.groupLaseroffatowing.Controls.Add(Me.ckb_Pulseoff)
        Me.groupLaseroffatowing.Controls.Add(Me.CheckBox21)
        Me.groupLaseroffatowing.Controls.Add(Me.CheckBox7)
        Me.groupLaseroffatowing.Controls.Add(Me.Label13)
        Me.groupLaseroffatowing.Controls.Add(Me.lblPulseFrequence)
        Me.groupLaseroffatowing.Controls.Add(Me.PictureBox15)
        Me.groupLaseroffatowing.Controls.Add(Me.cmdb_DotResume)
        Me.groupLaseroffatowing.Controls.Add(Me.cmdb_DotPause)
        Me.groupLaseroffatowing.Controls.Add(Me.cmdb_DotStart)
        Me.groupLaseroffatowing.Controls.Add(Me.NumDelay)
        Me.groupLaseroffatowing.Controls.Add(Me.cmdb_DotEnd)
        Me.groupLaseroffatowing.Location = New System.Drawing.Point(3, 34)
        Me.groupLaseroffatowing.Name = "groupLaseroffatowing"
        Me.groupLaseroffatowing.Size = New System.Drawing.Size(176, 300)
        Me.groupLaseroffatowing.TabIndex = 3
        Me.groupLaseroffatowing.TabStop = False
        Me.groupLaseroffatowing.Text = "Dot On"
        Me.groupLaseroffatowing.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ckbDot_Mode)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.OutPut2Pulse)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.nup_StepBall)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 61)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(159, 96)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'ckbDot_Mode
        '
        Me.ckbDot_Mode.AutoSize = True
        Me.ckbDot_Mode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbDot_Mode.Checked = True
        Me.ckbDot_Mode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbDot_Mode.Location = New System.Drawing.Point(19, 46)
        Me.ckbDot_Mode.Name = "ckbDot_Mode"
        Me.ckbDot_Mode.Size = New System.Drawing.Size(120, 17)
        Me.ckbDot_Mode.TabIndex = 1
        Me.ckbDot_Mode.Text = "Laser DIR"
        Me.ckbDot_Mode.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 17)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(61, 13)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "PULSE PERIOD "
        '
        'OutPut2Pulse
        '
        Me.OutPut2Pulse.DecimalPlaces = 3
        Me.OutPut2Pulse.Location = New System.Drawing.Point(69, 15)
        Me.OutPut2Pulse.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.OutPut2Pulse.Name = "OutPut2Pulse"
        Me.OutPut2Pulse.Size = New System.Drawing.Size(70, 21)
        Me.OutPut2Pulse.TabIndex = 0
        Me.OutPut2Pulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Time SLP:"
        '
        'nup_StepBall
        '
        Me.nup_StepBall.Location = New System.Drawing.Point(69, 68)
        Me.nup_StepBall.Name = "nup_StepBall"
        Me.nup_StepBall.Size = New System.Drawing.Size(70, 21)
        Me.nup_StepBall.TabIndex = 0
        Me.nup_StepBall.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckb_Pulseoff
        '
        Me.ckb_Pulseoff.AutoSize = True
        Me.ckb_Pulseoff.Location = New System.Drawing.Point(9, 163)
        Me.ckb_Pulseoff.Name = "ckb_Pulseoff"
        Me.ckb_Pulseoff.Size = New System.Drawing.Size(108, 17)
        Me.ckb_Pulseoff.TabIndex = 6
        Me.ckb_Pulseoff.Text = "PulseOff"
        Me.ckb_Pulseoff.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(9, 201)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox21.TabIndex = 6
        Me.CheckBox21.Text = "Y Reversing"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(9, 182)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "Needle act"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(46, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 20)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "%"
        '
        'lblPulseFrequence
        '
        Me.lblPulseFrequence.AutoSize = True
        Me.lblPulseFrequence.Location = New System.Drawing.Point(147, 31)
        Me.lblPulseFrequence.Name = "lblPulseFrequence"
        Me.lblPulseFrequence.Size = New System.Drawing.Size(23, 13)
        Me.lblPulseFrequence.TabIndex = 4
        Me.lblPulseFrequence.Text = "um"
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(21, 29)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 3
        Me.PictureBox15.TabStop = False
        '
        'cmdb_DotStart
        '
        Me.cmdb_DotStart.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_DotStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_DotStart.Image = CType(resources.GetObject("cmdb_DotStart.Image"), System.Drawing.Image)
        Me.cmdb_DotStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_DotStart.Location = New System.Drawing.Point(87, 269)
        Me.cmdb_DotStart.Name = "cmdb_DotStart"
        Me.cmdb_DotStart.Size = New System.Drawing.Size(83, 26)
        Me.cmdb_DotStart.TabIndex = 1
        Me.cmdb_DotStart.Text = "Test"
        Me.cmdb_DotStart.UseVisualStyleBackColor = True
        '
        'NumDelay
        '
        Me.NumDelay.DecimalPlaces = 3
        Me.NumDelay.Location = New System.Drawing.Point(75, 27)
        Me.NumDelay.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumDelay.Name = "NumDelay"
        Me.NumDelay.Size = New System.Drawing.Size(70, 21)
        Me.NumDelay.TabIndex = 0
        Me.NumDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBox3
        '
        Me.ComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.ItemHeight = 18
        Me.ComboBox3.Location = New System.Drawing.Point(106, 39)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox3.TabIndex = 6
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(194, 246)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Connected"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(194, 227)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Laser act"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'ckb_Ymirror
        '
        Me.ckb_Ymirror.AutoSize = True
        Me.ckb_Ymirror.Location = New System.Drawing.Point(194, 208)
        Me.ckb_Ymirror.Name = "ckb_Ymirror"
        Me.ckb_Ymirror.Size = New System.Drawing.Size(85, 17)
        Me.ckb_Ymirror.TabIndex = 3
        Me.ckb_Ymirror.Text = "Y  Mirror"
        Me.ckb_Ymirror.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txb_LibPosition1)
        Me.GroupBox11.Controls.Add(Me.txb_LibPosition2)
        Me.GroupBox11.Controls.Add(Me.cmb_LibPosition)
        Me.GroupBox11.Controls.Add(Me.Label44)
        Me.GroupBox11.Controls.Add(Me.Label46)
        Me.GroupBox11.Controls.Add(Me.lbl_LibSpeed)
        Me.GroupBox11.Controls.Add(Me.lbl_LibGroup)
        Me.GroupBox11.Controls.Add(Me.lbl_LibSerial)
        Me.GroupBox11.Controls.Add(Me.ComboBox3)
        Me.GroupBox11.Location = New System.Drawing.Point(194, 34)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(202, 124)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "GroupBox11"
        '
        'txb_LibPosition1
        '
        Me.txb_LibPosition1.Location = New System.Drawing.Point(57, 70)
        Me.txb_LibPosition1.Name = "txb_LibPosition1"
        Me.txb_LibPosition1.Size = New System.Drawing.Size(58, 21)
        Me.txb_LibPosition1.TabIndex = 0
        Me.txb_LibPosition1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txb_LibPosition2
        '
        Me.txb_LibPosition2.Location = New System.Drawing.Point(57, 97)
        Me.txb_LibPosition2.Name = "txb_LibPosition2"
        Me.txb_LibPosition2.Size = New System.Drawing.Size(58, 21)
        Me.txb_LibPosition2.TabIndex = 4
        Me.txb_LibPosition2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmb_LibPosition
        '
        Me.cmb_LibPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LibPosition.FormattingEnabled = True
        Me.cmb_LibPosition.Location = New System.Drawing.Point(6, 40)
        Me.cmb_LibPosition.Name = "cmb_LibPosition"
        Me.cmb_LibPosition.Size = New System.Drawing.Size(100, 21)
        Me.cmb_LibPosition.TabIndex = 3
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(121, 101)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "--"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(121, 74)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(17, 13)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "--"
        '
        'lbl_LibSpeed
        '
        Me.lbl_LibSpeed.AutoSize = True
        Me.lbl_LibSpeed.Location = New System.Drawing.Point(6, 101)
        Me.lbl_LibSpeed.Name = "lbl_LibSpeed"
        Me.lbl_LibSpeed.Size = New System.Drawing.Size(46, 13)
        Me.lbl_LibSpeed.TabIndex = 1
        Me.lbl_LibSpeed.Text = "Speed:"
        '
        'lbl_LibGroup
        '
        Me.lbl_LibGroup.AutoSize = True
        Me.lbl_LibGroup.Location = New System.Drawing.Point(6, 74)
        Me.lbl_LibGroup.Name = "lbl_LibGroup"
        Me.lbl_LibGroup.Size = New System.Drawing.Size(45, 13)
        Me.lbl_LibGroup.TabIndex = 1
        Me.lbl_LibGroup.Text = "Group:"
        '
        'lbl_LibSerial
        '
        Me.lbl_LibSerial.AutoSize = True
        Me.lbl_LibSerial.Location = New System.Drawing.Point(6, 16)
        Me.lbl_LibSerial.Name = "lbl_LibSerial"
        Me.lbl_LibSerial.Size = New System.Drawing.Size(79, 13)
        Me.lbl_LibSerial.TabIndex = 1
        Me.lbl_LibSerial.Text = "Library serial:"
        '
        'cmb_LibValue
        '
        Me.cmb_LibValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LibValue.FormattingEnabled = True
        Me.cmb_LibValue.Location = New System.Drawing.Point(259, 8)
        Me.cmb_LibValue.Name = "cmb_LibValue"
        Me.cmb_LibValue.Size = New System.Drawing.Size(137, 21)
        Me.cmb_LibValue.TabIndex = 0
        '
        'PictureBox31
        '
        Me.PictureBox31.Location = New System.Drawing.Point(379, 163)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox31.TabIndex = 7
        Me.PictureBox31.TabStop = False
        Me.PictureBox31.Visible = False
        '
        'ContextMenuStrip7
        '
        Me.ContextMenuStrip7.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip7"
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(176, 76)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(175, 24)
        Me.ToolStripMenuItem1.Text = "Restore original path"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(175, 24)
        Me.ToolStripMenuItem2.Text = "Reverse save path"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(175, 24)
        Me.ToolStripMenuItem3.Text = "Show"
        '
        'btn_AddToPlot
        '
        Me.btn_AddToPlot.AutoSize = True
        Me.btn_AddToPlot.FlatAppearance.BorderSize = 0
        Me.btn_AddToPlot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.btn_AddToPlot.Image = CType(resources.GetObject("btn_AddToPlot.Image"), System.Drawing.Image)
        Me.btn_AddToPlot.Location = New System.Drawing.Point(365, 302)
        Me.btn_AddToPlot.Name = "btn_AddToPlot"
        Me.btn_AddToPlot.Size = New System.Drawing.Size(28, 28)
        Me.btn_AddToPlot.TabIndex = 2
        Me.btn_AddToPlot.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(134, 82)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(133, 26)
        Me.ToolStripMenuItem8.Text = "Grid link"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(133, 26)
        Me.ToolStripMenuItem9.Text = "Show"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(133, 26)
        Me.ToolStripMenuItem10.Text = "Setting"
        '
        'Button3D
        '
        Me.Button3D.FlatAppearance.BorderSize = 0
        Me.Button3D.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3D.Location = New System.Drawing.Point(159, 5)
        Me.Button3D.Name = "Button3D"
        Me.Button3D.Size = New System.Drawing.Size(18, 18)
        Me.Button3D.TabIndex = 6
        Me.Button3D.Text = "0"
        Me.Button3D.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.ToolStripMenuItem19})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(178, 48)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = CType(resources.GetObject("ToolStripMenuItem18.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem18.Text = "DOT"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = CType(resources.GetObject("ToolStripMenuItem19.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem19.Text = "TIF"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripMenuItem6})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(240, 56)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = CType(resources.GetObject("ToolStripMenuItem13.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(239, 26)
        Me.ToolStripMenuItem13.Text = "Full screen display"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(239, 26)
        Me.ToolStripMenuItem6.Text = "Filter from the list"
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Location = New System.Drawing.Point(191, 10)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(54, 13)
        Me.lblFrequency.TabIndex = 9
        Me.lblFrequency.Text = "On"
        '
        'ContextMenuStrip9
        '
        Me.ContextMenuStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem7, Me.ToolStripMenuItem11})
        Me.ContextMenuStrip9.Name = "ContextMenuStrip9"
        Me.ContextMenuStrip9.Size = New System.Drawing.Size(280, 88)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(279, 28)
        Me.ToolStripMenuItem4.Text = "Positioning"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(279, 28)
        Me.ToolStripMenuItem7.Text = "Show"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(279, 28)
        Me.ToolStripMenuItem11.Text = "Add"
        '
        'ContextMenuStrip8
        '
        Me.ContextMenuStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem21, Me.ToolStripMenuItem22})
        Me.ContextMenuStrip8.Name = "ContextMenuStrip8"
        Me.ContextMenuStrip8.Size = New System.Drawing.Size(202, 52)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = CType(resources.GetObject("ToolStripMenuItem21.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(201, 24)
        Me.ToolStripMenuItem21.Text = "TEXT"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Image = CType(resources.GetObject("ToolStripMenuItem22.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem22.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(201, 24)
        Me.ToolStripMenuItem22.Text = "SVG Graphics"
        '
        'ckb_LaserOff
        '
        Me.ckb_LaserOff.AutoSize = True
        Me.ckb_LaserOff.Enabled = False
        Me.ckb_LaserOff.Location = New System.Drawing.Point(194, 189)
        Me.ckb_LaserOff.Name = "ckb_LaserOff"
        Me.ckb_LaserOff.Size = New System.Drawing.Size(178, 17)
        Me.ckb_LaserOff.TabIndex = 27
        Me.ckb_LaserOff.Text = "Laser off while moving galvo"
        Me.ckb_LaserOff.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkb_isUseTable2)
        Me.GroupBox2.Controls.Add(Me.CheckBox8)
        Me.GroupBox2.Controls.Add(Me.ckb_Xmirror)
        Me.GroupBox2.Controls.Add(Me.CheckBox9)
        Me.GroupBox2.Controls.Add(Me.radAbs)
        Me.GroupBox2.Controls.Add(Me.radIncrement)
        Me.GroupBox2.Controls.Add(Me.LogoImage)
        Me.GroupBox2.Controls.Add(Me.PictureBox23)
        Me.GroupBox2.Controls.Add(Me.LabelDX_Task)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox2.Controls.Add(Me.nupd_LaserFreq)
        Me.GroupBox2.Controls.Add(Me.PictureBox16)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.cmdb_Ball2Start)
        Me.GroupBox2.Controls.Add(Me.cmdb_Ball2Pause)
        Me.GroupBox2.Controls.Add(Me.cmdb_Ball2Resume)
        Me.GroupBox2.Controls.Add(Me.cmdb_Ball2End)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 300)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Start Set"
        Me.GroupBox2.Visible = False
        '
        'chkb_isUseTable2
        '
        Me.chkb_isUseTable2.AutoSize = True
        Me.chkb_isUseTable2.Checked = True
        Me.chkb_isUseTable2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_isUseTable2.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.chkb_isUseTable2.Location = New System.Drawing.Point(6, 229)
        Me.chkb_isUseTable2.Name = "chkb_isUseTable2"
        Me.chkb_isUseTable2.Size = New System.Drawing.Size(135, 17)
        Me.chkb_isUseTable2.TabIndex = 9
        Me.chkb_isUseTable2.Text = "values from Table2"
        Me.chkb_isUseTable2.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(6, 209)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox8.TabIndex = 9
        Me.CheckBox8.Text = "Y Reversing"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'ckb_Xmirror
        '
        Me.ckb_Xmirror.AutoSize = True
        Me.ckb_Xmirror.Location = New System.Drawing.Point(6, 189)
        Me.ckb_Xmirror.Name = "ckb_Xmirror"
        Me.ckb_Xmirror.Size = New System.Drawing.Size(128, 17)
        Me.ckb_Xmirror.TabIndex = 9
        Me.ckb_Xmirror.Text = "X"
        Me.ckb_Xmirror.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(6, 169)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox9.TabIndex = 9
        Me.CheckBox9.Text = "values from Library"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'radAbs
        '
        Me.radAbs.AutoSize = True
        Me.radAbs.Location = New System.Drawing.Point(45, 133)
        Me.radAbs.Name = "radAbs"
        Me.radAbs.Size = New System.Drawing.Size(57, 17)
        Me.radAbs.TabIndex = 8
        Me.radAbs.Text = "Timing"
        Me.radAbs.UseVisualStyleBackColor = True
        '
        'radIncrement
        '
        Me.radIncrement.AutoSize = True
        Me.radIncrement.Checked = True
        Me.radIncrement.Location = New System.Drawing.Point(45, 102)
        Me.radIncrement.Name = "radIncrement"
        Me.radIncrement.Size = New System.Drawing.Size(57, 17)
        Me.radIncrement.TabIndex = 8
        Me.radIncrement.TabStop = True
        Me.radIncrement.Text = "Period"
        Me.radIncrement.UseVisualStyleBackColor = True
        '
        'LogoImage
        '
        Me.LogoImage.Image = CType(resources.GetObject("LogoImage.Image"), System.Drawing.Image)
        Me.LogoImage.Location = New System.Drawing.Point(6, 129)
        Me.LogoImage.Name = "LogoImage"
        Me.LogoImage.Size = New System.Drawing.Size(26, 26)
        Me.LogoImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoImage.TabIndex = 7
        Me.LogoImage.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(6, 98)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox23.TabIndex = 7
        Me.PictureBox23.TabStop = False
        '
        'LabelDX_Task
        '
        Me.LabelDX_Task.AutoSize = True
        Me.LabelDX_Task.Location = New System.Drawing.Point(24, 68)
        Me.LabelDX_Task.Name = "LabelDX_Task"
        Me.LabelDX_Task.Size = New System.Drawing.Size(38, 13)
        Me.LabelDX_Task.TabIndex = 6
        Me.LabelDX_Task.Text = "Pulses"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(84, 63)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(54, 21)
        Me.NumericUpDown3.TabIndex = 5
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupd_LaserFreq
        '
        Me.nupd_LaserFreq.DecimalPlaces = 3
        Me.nupd_LaserFreq.Location = New System.Drawing.Point(68, 26)
        Me.nupd_LaserFreq.Name = "nupd_LaserFreq"
        Me.nupd_LaserFreq.Size = New System.Drawing.Size(70, 21)
        Me.nupd_LaserFreq.TabIndex = 5
        Me.nupd_LaserFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(21, 29)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox16.TabIndex = 3
        Me.PictureBox16.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(43, 30)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 20)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(141, 29)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "um"
        '
        'cmdb_Ball2Start
        '
        Me.cmdb_Ball2Start.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_Ball2Start.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball2Start.Image = CType(resources.GetObject("cmdb_Ball2Start.Image"), System.Drawing.Image)
        Me.cmdb_Ball2Start.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_Ball2Start.Location = New System.Drawing.Point(84, 265)
        Me.cmdb_Ball2Start.Name = "cmdb_Ball2Start"
        Me.cmdb_Ball2Start.Size = New System.Drawing.Size(83, 26)
        Me.cmdb_Ball2Start.TabIndex = 13
        Me.cmdb_Ball2Start.Text = "Test"
        Me.cmdb_Ball2Start.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CheckBox6)
        Me.GroupBox9.Controls.Add(Me.CheckBox2)
        Me.GroupBox9.Controls.Add(Me.CheckBox10)
        Me.GroupBox9.Controls.Add(Me.nupd_IOX)
        Me.GroupBox9.Controls.Add(Me.CheckBox11)
        Me.GroupBox9.Controls.Add(Me.PictureBox20)
        Me.GroupBox9.Controls.Add(Me.nupd_IOY)
        Me.GroupBox9.Controls.Add(Me.CheckBox12)
        Me.GroupBox9.Controls.Add(Me.lbl_PowerAdjust)
        Me.GroupBox9.Controls.Add(Me.PictureBox21)
        Me.GroupBox9.Controls.Add(Me.Label47)
        Me.GroupBox9.Controls.Add(Me.cmdb_IOStart)
        Me.GroupBox9.Controls.Add(Me.cmdb_IOEnd)
        Me.GroupBox9.Controls.Add(Me.cmdb_IOResume)
        Me.GroupBox9.Controls.Add(Me.cmdb_IOPause)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 34)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(176, 300)
        Me.GroupBox9.TabIndex = 29
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Input Out Put"
        Me.GroupBox9.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(6, 232)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox6.TabIndex = 14
        Me.CheckBox6.Text = "Connect to North Line"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(6, 213)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(138, 17)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "Connect to South Line"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Location = New System.Drawing.Point(6, 194)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(135, 17)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Text = "values from Table2"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'nupd_IOX
        '
        Me.nupd_IOX.DecimalPlaces = 3
        Me.nupd_IOX.Location = New System.Drawing.Point(52, 57)
        Me.nupd_IOX.Name = "nupd_IOX"
        Me.nupd_IOX.Size = New System.Drawing.Size(79, 21)
        Me.nupd_IOX.TabIndex = 4
        Me.nupd_IOX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Location = New System.Drawing.Point(6, 175)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox11.TabIndex = 9
        Me.CheckBox11.Text = "Y Reversing"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(6, 55)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(34, 36)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox20.TabIndex = 3
        Me.PictureBox20.TabStop = False
        '
        'nupd_IOY
        '
        Me.nupd_IOY.DecimalPlaces = 3
        Me.nupd_IOY.Location = New System.Drawing.Point(52, 23)
        Me.nupd_IOY.Name = "nupd_IOY"
        Me.nupd_IOY.Size = New System.Drawing.Size(79, 21)
        Me.nupd_IOY.TabIndex = 4
        Me.nupd_IOY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(6, 156)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox12.TabIndex = 9
        Me.CheckBox12.Text = "values from Library"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'lbl_PowerAdjust
        '
        Me.lbl_PowerAdjust.AutoSize = True
        Me.lbl_PowerAdjust.Location = New System.Drawing.Point(137, 61)
        Me.lbl_PowerAdjust.Name = "lbl_PowerAdjust"
        Me.lbl_PowerAdjust.Size = New System.Drawing.Size(23, 13)
        Me.lbl_PowerAdjust.TabIndex = 4
        Me.lbl_PowerAdjust.Text = "um"
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(21, 29)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox21.TabIndex = 3
        Me.PictureBox21.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(137, 27)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 13)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "um"
        '
        'cmdb_IOStart
        '
        Me.cmdb_IOStart.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_IOStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_IOStart.Image = CType(resources.GetObject("cmdb_IOStart.Image"), System.Drawing.Image)
        Me.cmdb_IOStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_IOStart.Location = New System.Drawing.Point(84, 265)
        Me.cmdb_IOStart.Name = "cmdb_IOStart"
        Me.cmdb_IOStart.Size = New System.Drawing.Size(83, 26)
        Me.cmdb_IOStart.TabIndex = 13
        Me.cmdb_IOStart.Text = "Test"
        Me.cmdb_IOStart.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.ImageScalingSize = New System.Drawing.Size(18, 18)
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(155, 98)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(154, 24)
        Me.ToolStripMenuItem12.Text = "Start bag"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(154, 24)
        Me.ToolStripMenuItem14.Text = "Show"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = CType(resources.GetObject("ToolStripMenuItem15.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(154, 24)
        Me.ToolStripMenuItem15.Text = "Setting"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rb_output2)
        Me.GroupBox10.Controls.Add(Me.rb_output1)
        Me.GroupBox10.Controls.Add(Me.rb_output0)
        Me.GroupBox10.Controls.Add(Me.CheckBox13)
        Me.GroupBox10.Controls.Add(Me.cmdb_Ball3Start)
        Me.GroupBox10.Controls.Add(Me.cmdb_Ball3Pause)
        Me.GroupBox10.Controls.Add(Me.cmdb_Ball3Resume)
        Me.GroupBox10.Controls.Add(Me.cmdb_Ball3End)
        Me.GroupBox10.Controls.Add(Me.CheckBox14)
        Me.GroupBox10.Controls.Add(Me.CheckBox15)
        Me.GroupBox10.Controls.Add(Me.CheckBox16)
        Me.GroupBox10.Controls.Add(Me.CheckBox17)
        Me.GroupBox10.Controls.Add(Me.PictureBox29)
        Me.GroupBox10.Controls.Add(Me.NumLibY)
        Me.GroupBox10.Controls.Add(Me.NumLibX)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.PictureBox35)
        Me.GroupBox10.Controls.Add(Me.Label43)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 34)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(176, 300)
        Me.GroupBox10.TabIndex = 42
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Setting"
        Me.GroupBox10.Visible = False
        '
        'rb_output2
        '
        Me.rb_output2.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rb_output2.Image = CType(resources.GetObject("rb_output2.Image"), System.Drawing.Image)
        Me.rb_output2.Location = New System.Drawing.Point(66, 102)
        Me.rb_output2.Name = "rb_output2"
        Me.rb_output2.Size = New System.Drawing.Size(24, 43)
        Me.rb_output2.TabIndex = 48
        Me.rb_output2.UseVisualStyleBackColor = True
        '
        'rb_output1
        '
        Me.rb_output1.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rb_output1.Image = CType(resources.GetObject("rb_output1.Image"), System.Drawing.Image)
        Me.rb_output1.Location = New System.Drawing.Point(40, 102)
        Me.rb_output1.Name = "rb_output1"
        Me.rb_output1.Size = New System.Drawing.Size(24, 43)
        Me.rb_output1.TabIndex = 48
        Me.rb_output1.UseVisualStyleBackColor = True
        '
        'rb_output0
        '
        Me.rb_output0.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rb_output0.Checked = True
        Me.rb_output0.Image = CType(resources.GetObject("rb_output0.Image"), System.Drawing.Image)
        Me.rb_output0.Location = New System.Drawing.Point(12, 102)
        Me.rb_output0.Name = "rb_output0"
        Me.rb_output0.Size = New System.Drawing.Size(26, 43)
        Me.rb_output0.TabIndex = 48
        Me.rb_output0.TabStop = True
        Me.rb_output0.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(12, 213)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(138, 17)
        Me.CheckBox13.TabIndex = 47
        Me.CheckBox13.Text = "value from Library2"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'cmdb_Ball3Start
        '
        Me.cmdb_Ball3Start.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_Ball3Start.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_Ball3Start.Image = CType(resources.GetObject("cmdb_Ball3Start.Image"), System.Drawing.Image)
        Me.cmdb_Ball3Start.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_Ball3Start.Location = New System.Drawing.Point(84, 265)
        Me.cmdb_Ball3Start.Name = "cmdb_Ball3Start"
        Me.cmdb_Ball3Start.Size = New System.Drawing.Size(88, 26)
        Me.cmdb_Ball3Start.TabIndex = 22
        Me.cmdb_Ball3Start.Text = "Test"
        Me.cmdb_Ball3Start.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdb_Ball3Start.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.Location = New System.Drawing.Point(12, 232)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox14.TabIndex = 21
        Me.CheckBox14.Text = "Connect to North Line"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Checked = True
        Me.CheckBox15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox15.Location = New System.Drawing.Point(12, 194)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(135, 17)
        Me.CheckBox15.TabIndex = 21
        Me.CheckBox15.Text = "values from Table2"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Checked = True
        Me.CheckBox16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox16.Location = New System.Drawing.Point(12, 175)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox16.TabIndex = 21
        Me.CheckBox16.Text = "Y Reversing"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Checked = True
        Me.CheckBox17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox17.Location = New System.Drawing.Point(12, 156)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox17.TabIndex = 21
        Me.CheckBox17.Text = "values from Library"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'PictureBox29
        '
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(12, 57)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(28, 35)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox29.TabIndex = 2
        Me.PictureBox29.TabStop = False
        '
        'NumLibY
        '
        Me.NumLibY.DecimalPlaces = 3
        Me.NumLibY.Location = New System.Drawing.Point(49, 66)
        Me.NumLibY.Name = "NumLibY"
        Me.NumLibY.Size = New System.Drawing.Size(94, 21)
        Me.NumLibY.TabIndex = 0
        Me.NumLibY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumLibX
        '
        Me.NumLibX.DecimalPlaces = 3
        Me.NumLibX.Location = New System.Drawing.Point(49, 23)
        Me.NumLibX.Name = "NumLibX"
        Me.NumLibX.Size = New System.Drawing.Size(94, 21)
        Me.NumLibX.TabIndex = 0
        Me.NumLibX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(149, 70)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "um"
        '
        'PictureBox35
        '
        Me.PictureBox35.Image = CType(resources.GetObject("PictureBox35.Image"), System.Drawing.Image)
        Me.PictureBox35.Location = New System.Drawing.Point(12, 21)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(21, 29)
        Me.PictureBox35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox35.TabIndex = 20
        Me.PictureBox35.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(149, 27)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(23, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "um"
        '
        'cmb_LibGroup
        '
        Me.cmb_LibGroup.Controls.Add(Me.num_Spread)
        Me.cmb_LibGroup.Controls.Add(Me.num_Coder)
        Me.cmb_LibGroup.Controls.Add(Me.cmdb_ParamStart)
        Me.cmb_LibGroup.Controls.Add(Me.cmdb_ParamPause)
        Me.cmb_LibGroup.Controls.Add(Me.cmdb_ParamResume)
        Me.cmb_LibGroup.Controls.Add(Me.cmdb_ParamEnd)
        Me.cmb_LibGroup.Controls.Add(Me.PictureBox36)
        Me.cmb_LibGroup.Controls.Add(Me.PictureBox37)
        Me.cmb_LibGroup.Controls.Add(Me.CheckBox18)
        Me.cmb_LibGroup.Controls.Add(Me.lbl_Spread)
        Me.cmb_LibGroup.Controls.Add(Me.CheckBox19)
        Me.cmb_LibGroup.Controls.Add(Me.lbl_Coder)
        Me.cmb_LibGroup.Controls.Add(Me.rdoYrev)
        Me.cmb_LibGroup.Controls.Add(Me.rdoYLib)
        Me.cmb_LibGroup.Location = New System.Drawing.Point(3, 34)
        Me.cmb_LibGroup.Name = "cmb_LibGroup"
        Me.cmb_LibGroup.Size = New System.Drawing.Size(176, 300)
        Me.cmb_LibGroup.TabIndex = 44
        Me.cmb_LibGroup.TabStop = False
        Me.cmb_LibGroup.Text = "Parameters"
        Me.cmb_LibGroup.Visible = False
        '
        'num_Spread
        '
        Me.num_Spread.DecimalPlaces = 3
        Me.num_Spread.Location = New System.Drawing.Point(52, 57)
        Me.num_Spread.Name = "num_Spread"
        Me.num_Spread.Size = New System.Drawing.Size(79, 21)
        Me.num_Spread.TabIndex = 29
        Me.num_Spread.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'num_Coder
        '
        Me.num_Coder.DecimalPlaces = 3
        Me.num_Coder.Location = New System.Drawing.Point(52, 23)
        Me.num_Coder.Name = "num_Coder"
        Me.num_Coder.Size = New System.Drawing.Size(79, 21)
        Me.num_Coder.TabIndex = 28
        Me.num_Coder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdb_ParamStart
        '
        Me.cmdb_ParamStart.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdb_ParamStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightYellow
        Me.cmdb_ParamStart.Image = CType(resources.GetObject("cmdb_ParamStart.Image"), System.Drawing.Image)
        Me.cmdb_ParamStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdb_ParamStart.Location = New System.Drawing.Point(86, 265)
        Me.cmdb_ParamStart.Name = "cmdb_ParamStart"
        Me.cmdb_ParamStart.Size = New System.Drawing.Size(83, 26)
        Me.cmdb_ParamStart.TabIndex = 24
        Me.cmdb_ParamStart.Text = "Test"
        Me.cmdb_ParamStart.UseVisualStyleBackColor = True
        '
        'PictureBox36
        '
        Me.PictureBox36.Image = CType(resources.GetObject("PictureBox36.Image"), System.Drawing.Image)
        Me.PictureBox36.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(21, 29)
        Me.PictureBox36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox36.TabIndex = 31
        Me.PictureBox36.TabStop = False
        '
        'PictureBox37
        '
        Me.PictureBox37.Image = CType(resources.GetObject("PictureBox37.Image"), System.Drawing.Image)
        Me.PictureBox37.Location = New System.Drawing.Point(6, 55)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(34, 36)
        Me.PictureBox37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox37.TabIndex = 30
        Me.PictureBox37.TabStop = False
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(19, 225)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox18.TabIndex = 35
        Me.CheckBox18.Text = "+24V"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'lbl_Spread
        '
        Me.lbl_Spread.AutoSize = True
        Me.lbl_Spread.Location = New System.Drawing.Point(137, 61)
        Me.lbl_Spread.Name = "lbl_Spread"
        Me.lbl_Spread.Size = New System.Drawing.Size(23, 13)
        Me.lbl_Spread.TabIndex = 26
        Me.lbl_Spread.Text = "um"
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Checked = True
        Me.CheckBox19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox19.Location = New System.Drawing.Point(19, 206)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(135, 17)
        Me.CheckBox19.TabIndex = 34
        Me.CheckBox19.Text = "values from Table2"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'lbl_Coder
        '
        Me.lbl_Coder.AutoSize = True
        Me.lbl_Coder.Location = New System.Drawing.Point(137, 27)
        Me.lbl_Coder.Name = "lbl_Coder"
        Me.lbl_Coder.Size = New System.Drawing.Size(23, 13)
        Me.lbl_Coder.TabIndex = 27
        Me.lbl_Coder.Text = "um"
        '
        'rdoYrev
        '
        Me.rdoYrev.AutoSize = True
        Me.rdoYrev.Checked = True
        Me.rdoYrev.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rdoYrev.Location = New System.Drawing.Point(19, 187)
        Me.rdoYrev.Name = "rdoYrev"
        Me.rdoYrev.Size = New System.Drawing.Size(118, 17)
        Me.rdoYrev.TabIndex = 32
        Me.rdoYrev.Text = "Y Reversing"
        Me.rdoYrev.UseVisualStyleBackColor = True
        '
        'rdoYLib
        '
        Me.rdoYLib.AutoSize = True
        Me.rdoYLib.Checked = True
        Me.rdoYLib.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rdoYLib.Location = New System.Drawing.Point(19, 168)
        Me.rdoYLib.Name = "rdoYLib"
        Me.rdoYLib.Size = New System.Drawing.Size(137, 17)
        Me.rdoYLib.TabIndex = 33
        Me.rdoYLib.Text = "values from Library"
        Me.rdoYLib.UseVisualStyleBackColor = True
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.grbMenus = New System.Windows.Forms.GroupBox
        Me.btnMatrix = New System.Windows.Forms.Button
        Me.btnUnder = New System.Windows.Forms.Button
        Me.btnSpacing = New System.Windows.Forms.Button
        Me.grbMenus.SuspendLayout()
        '
        'grbMenus
        '
        Me.grbMenus.Controls.Add(Me.btnMatrix)
        Me.grbMenus.Controls.Add(Me.btnUnder)
        Me.grbMenus.Controls.Add(Me.btnSpacing)
        Me.grbMenus.Name = "grbMenus"
        Me.grbMenus.Size = New System.Drawing.Size(270, 55)
        Me.grbMenus.TabStop = False
        Me.grbMenus.Text = "Tools"
        '
        'btnMatrix
        '
        Me.btnMatrix.Location = New System.Drawing.Point(6, 19)
        Me.btnMatrix.Name = "btnMatrix"
        Me.btnMatrix.Size = New System.Drawing.Size(60, 25)
        Me.btnMatrix.Text = "Matrix"
        Me.btnMatrix.UseVisualStyleBackColor = True
        '
        'btnUnder
        '
        Me.btnUnder.Location = New System.Drawing.Point(70, 19)
        Me.btnUnder.Name = "btnUnder"
        Me.btnUnder.Size = New System.Drawing.Size(60, 25)
        Me.btnUnder.Text = "Under"
        Me.btnUnder.UseVisualStyleBackColor = True
        '
        'btnSpacing
        '
        Me.btnSpacing.Location = New System.Drawing.Point(134, 19)
        Me.btnSpacing.Name = "btnSpacing"
        Me.btnSpacing.Size = New System.Drawing.Size(60, 25)
        Me.btnSpacing.Text = "Spacing"
        Me.btnSpacing.UseVisualStyleBackColor = True
        Me.pnlTools.Controls.Add(Me.grbMenus)
        Me.grbMenus.ResumeLayout(False)
        Me.grbMenus.PerformLayout()
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(61, 4)

        Me.grbModule = New System.Windows.Forms.GroupBox
        Me.lblShape = New System.Windows.Forms.Label
        Me.cmbShape = New System.Windows.Forms.ComboBox
        Me.lblStdL = New System.Windows.Forms.Label
        Me.txtStdL = New System.Windows.Forms.TextBox
        Me.btnColor = New System.Windows.Forms.Button
        Me.chkDots = New System.Windows.Forms.CheckBox
        Me.chkTurn90 = New System.Windows.Forms.CheckBox
        Me.cmbThk = New System.Windows.Forms.ComboBox
        Me.cmbPosition = New System.Windows.Forms.ComboBox
        Me.txtRepeat = New System.Windows.Forms.TextBox
        Me.grbModule.SuspendLayout()
        '
        'grbModule
        '
        Me.grbModule.Controls.Add(Me.lblShape)
        Me.grbModule.Controls.Add(Me.cmbShape)
        Me.grbModule.Controls.Add(Me.lblStdL)
        Me.grbModule.Controls.Add(Me.txtStdL)
        Me.grbModule.Controls.Add(Me.btnColor)
        Me.grbModule.Controls.Add(Me.chkDots)
        Me.grbModule.Controls.Add(Me.chkTurn90)
        Me.grbModule.Controls.Add(Me.cmbThk)
        Me.grbModule.Controls.Add(Me.cmbPosition)
        Me.grbModule.Controls.Add(Me.txtRepeat)
        Me.grbModule.Name = "grbModule"
        Me.grbModule.Size = New System.Drawing.Size(270, 150)
        Me.grbModule.TabStop = False
        Me.grbModule.Text = "LED module"
        '
        'lblShape
        '
        Me.lblShape.Location = New System.Drawing.Point(6, 19)
        Me.lblShape.Name = "lblShape"
        Me.lblShape.Size = New System.Drawing.Size(50, 13)
        Me.lblShape.Text = "Module"
        '
        'cmbShape
        '
        Me.cmbShape.Location = New System.Drawing.Point(60, 16)
        Me.cmbShape.Name = "cmbShape"
        Me.cmbShape.Size = New System.Drawing.Size(200, 21)
        Me.cmbShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cmbShape
        '
        Me.cmbShape.Items.AddRange(New Object() {"Round", "1 LED", "2 LED", "3 LED", "4 LED", "5 LED", "6 LED row", "RGB round"})
        '
        'lblStdL
        '
        Me.lblStdL.Location = New System.Drawing.Point(6, 46)
        Me.lblStdL.Name = "lblStdL"
        Me.lblStdL.Size = New System.Drawing.Size(50, 13)
        Me.lblStdL.Text = "Size"
        '
        'txtStdL
        '
        Me.txtStdL.Location = New System.Drawing.Point(60, 43)
        Me.txtStdL.Name = "txtStdL"
        Me.txtStdL.Size = New System.Drawing.Size(110, 20)
        Me.txtStdL.Text = "120 x 40"
        '
        'btnColor
        '
        Me.btnColor.Location = New System.Drawing.Point(176, 41)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(84, 23)
        Me.btnColor.BackColor = System.Drawing.Color.Red
        '
        'chkDots
        '
        Me.chkDots.Location = New System.Drawing.Point(6, 70)
        Me.chkDots.Name = "chkDots"
        Me.chkDots.Size = New System.Drawing.Size(80, 17)
        Me.chkDots.Text = "Dots"
        Me.chkDots.Checked = True
        Me.chkDots.UseVisualStyleBackColor = True
        '
        'chkTurn90
        '
        Me.chkTurn90.Location = New System.Drawing.Point(90, 70)
        Me.chkTurn90.Name = "chkTurn90"
        Me.chkTurn90.Size = New System.Drawing.Size(90, 17)
        Me.chkTurn90.Text = "Turn 90°"
        Me.chkTurn90.UseVisualStyleBackColor = True
        '
        'cmbThk
        '
        Me.cmbThk.Location = New System.Drawing.Point(6, 94)
        Me.cmbThk.Name = "cmbThk"
        Me.cmbThk.Size = New System.Drawing.Size(80, 21)
        Me.cmbThk.Text = "3:thin"
        '
        'cmbThk
        '
        Me.cmbThk.Items.AddRange(New Object() {"3:thin", "5:thick"})
        '
        'cmbPosition
        '
        Me.cmbPosition.Location = New System.Drawing.Point(92, 94)
        Me.cmbPosition.Name = "cmbPosition"
        Me.cmbPosition.Size = New System.Drawing.Size(80, 21)
        Me.cmbPosition.Text = "Top"
        '
        'cmbPosition
        '
        Me.cmbPosition.Items.AddRange(New Object() {"Top", "Bottom"})
        '
        'txtRepeat
        '
        Me.txtRepeat.Location = New System.Drawing.Point(178, 94)
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.Size = New System.Drawing.Size(82, 20)
        Me.txtRepeat.Text = "1"
        Me.pnlTools.Controls.Add(Me.grbModule)
        Me.grbModule.ResumeLayout(False)
        Me.grbModule.PerformLayout()
        Me.cmbShape.SelectedIndex = 0
        Me.grbGenObj = New System.Windows.Forms.GroupBox
        Me.txCross = New System.Windows.Forms.CheckBox
        Me.txCrossClr = New System.Windows.Forms.CheckBox
        Me.UsePath = New System.Windows.Forms.CheckBox
        Me.GroupModeBox = New System.Windows.Forms.CheckBox
        Me.chkDocker = New System.Windows.Forms.CheckBox
        Me.rot90Right = New System.Windows.Forms.CheckBox
        Me.rot90Left = New System.Windows.Forms.CheckBox
        Me.rot90Top = New System.Windows.Forms.CheckBox
        Me.rot90Bottom = New System.Windows.Forms.CheckBox
        Me.lblObjRotation = New System.Windows.Forms.Label
        Me.ObjRotation = New System.Windows.Forms.NumericUpDown
        Me.lblObjWidth = New System.Windows.Forms.Label
        Me.ObjWidth = New System.Windows.Forms.NumericUpDown
        Me.lblObjSpace = New System.Windows.Forms.Label
        Me.ObjSpaceBetween = New System.Windows.Forms.NumericUpDown
        Me.lblObjOffset = New System.Windows.Forms.Label
        Me.ObjOffset = New System.Windows.Forms.NumericUpDown
        Me.GenObj = New System.Windows.Forms.Button
        Me.UndoGen = New System.Windows.Forms.Button
        CType(Me.ObjRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjSpaceBetween, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbGenObj.SuspendLayout()
        '
        'grbGenObj
        '
        Me.grbGenObj.Controls.Add(Me.txCross)
        Me.grbGenObj.Controls.Add(Me.txCrossClr)
        Me.grbGenObj.Controls.Add(Me.UsePath)
        Me.grbGenObj.Controls.Add(Me.GroupModeBox)
        Me.grbGenObj.Controls.Add(Me.chkDocker)
        Me.grbGenObj.Controls.Add(Me.rot90Right)
        Me.grbGenObj.Controls.Add(Me.rot90Left)
        Me.grbGenObj.Controls.Add(Me.rot90Top)
        Me.grbGenObj.Controls.Add(Me.rot90Bottom)
        Me.grbGenObj.Controls.Add(Me.lblObjRotation)
        Me.grbGenObj.Controls.Add(Me.ObjRotation)
        Me.grbGenObj.Controls.Add(Me.lblObjWidth)
        Me.grbGenObj.Controls.Add(Me.ObjWidth)
        Me.grbGenObj.Controls.Add(Me.lblObjSpace)
        Me.grbGenObj.Controls.Add(Me.ObjSpaceBetween)
        Me.grbGenObj.Controls.Add(Me.lblObjOffset)
        Me.grbGenObj.Controls.Add(Me.ObjOffset)
        Me.grbGenObj.Controls.Add(Me.GenObj)
        Me.grbGenObj.Controls.Add(Me.UndoGen)
        Me.grbGenObj.Name = "grbGenObj"
        Me.grbGenObj.Size = New System.Drawing.Size(270, 200)
        Me.grbGenObj.TabStop = False
        Me.grbGenObj.Text = "Rows of an element"
        '
        'txCross
        '
        Me.txCross.Location = New System.Drawing.Point(6, 19)
        Me.txCross.Name = "txCross"
        Me.txCross.Size = New System.Drawing.Size(125, 17)
        Me.txCross.Text = "Pick the element"
        Me.txCross.UseVisualStyleBackColor = True
        '
        'txCrossClr
        '
        Me.txCrossClr.Location = New System.Drawing.Point(135, 19)
        Me.txCrossClr.Name = "txCrossClr"
        Me.txCrossClr.Size = New System.Drawing.Size(130, 17)
        Me.txCrossClr.Text = "Colour from target"
        Me.txCrossClr.UseVisualStyleBackColor = True
        '
        'UsePath
        '
        Me.UsePath.Location = New System.Drawing.Point(6, 40)
        Me.UsePath.Name = "UsePath"
        Me.UsePath.Size = New System.Drawing.Size(125, 17)
        Me.UsePath.Text = "Rows by height"
        Me.UsePath.UseVisualStyleBackColor = True
        '
        'GroupModeBox
        '
        Me.GroupModeBox.Location = New System.Drawing.Point(135, 40)
        Me.GroupModeBox.Name = "GroupModeBox"
        Me.GroupModeBox.Size = New System.Drawing.Size(130, 17)
        Me.GroupModeBox.Text = "Check overlaps"
        Me.GroupModeBox.UseVisualStyleBackColor = True
        '
        'chkDocker
        '
        Me.chkDocker.Location = New System.Drawing.Point(6, 61)
        Me.chkDocker.Name = "chkDocker"
        Me.chkDocker.Size = New System.Drawing.Size(125, 17)
        Me.chkDocker.Text = "Docker"
        Me.chkDocker.UseVisualStyleBackColor = True
        '
        'rot90Right
        '
        Me.rot90Right.Location = New System.Drawing.Point(6, 82)
        Me.rot90Right.Name = "rot90Right"
        Me.rot90Right.Size = New System.Drawing.Size(60, 17)
        Me.rot90Right.Text = "Right"
        Me.rot90Right.UseVisualStyleBackColor = True
        '
        'rot90Left
        '
        Me.rot90Left.Location = New System.Drawing.Point(70, 82)
        Me.rot90Left.Name = "rot90Left"
        Me.rot90Left.Size = New System.Drawing.Size(60, 17)
        Me.rot90Left.Text = "Left"
        Me.rot90Left.UseVisualStyleBackColor = True
        '
        'rot90Top
        '
        Me.rot90Top.Location = New System.Drawing.Point(134, 82)
        Me.rot90Top.Name = "rot90Top"
        Me.rot90Top.Size = New System.Drawing.Size(60, 17)
        Me.rot90Top.Text = "Top"
        Me.rot90Top.UseVisualStyleBackColor = True
        '
        'rot90Bottom
        '
        Me.rot90Bottom.Location = New System.Drawing.Point(198, 82)
        Me.rot90Bottom.Name = "rot90Bottom"
        Me.rot90Bottom.Size = New System.Drawing.Size(66, 17)
        Me.rot90Bottom.Text = "Bottom"
        Me.rot90Bottom.UseVisualStyleBackColor = True
        '
        'lblObjRotation
        '
        Me.lblObjRotation.Location = New System.Drawing.Point(6, 106)
        Me.lblObjRotation.Name = "lblObjRotation"
        Me.lblObjRotation.Size = New System.Drawing.Size(60, 13)
        Me.lblObjRotation.Text = "Angle"
        '
        'ObjRotation
        '
        Me.ObjRotation.Location = New System.Drawing.Point(70, 103)
        Me.ObjRotation.Name = "ObjRotation"
        Me.ObjRotation.Size = New System.Drawing.Size(60, 20)
        Me.ObjRotation.DecimalPlaces = 2
        Me.ObjRotation.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.ObjRotation.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        '
        'lblObjWidth
        '
        Me.lblObjWidth.Location = New System.Drawing.Point(136, 106)
        Me.lblObjWidth.Name = "lblObjWidth"
        Me.lblObjWidth.Size = New System.Drawing.Size(60, 13)
        Me.lblObjWidth.Text = "Inset"
        '
        'ObjWidth
        '
        Me.ObjWidth.Location = New System.Drawing.Point(200, 103)
        Me.ObjWidth.Name = "ObjWidth"
        Me.ObjWidth.Size = New System.Drawing.Size(60, 20)
        Me.ObjWidth.DecimalPlaces = 2
        Me.ObjWidth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblObjSpace
        '
        Me.lblObjSpace.Location = New System.Drawing.Point(6, 132)
        Me.lblObjSpace.Name = "lblObjSpace"
        Me.lblObjSpace.Size = New System.Drawing.Size(60, 13)
        Me.lblObjSpace.Text = "Row gap"
        '
        'ObjSpaceBetween
        '
        Me.ObjSpaceBetween.Location = New System.Drawing.Point(70, 129)
        Me.ObjSpaceBetween.Name = "ObjSpaceBetween"
        Me.ObjSpaceBetween.Size = New System.Drawing.Size(60, 20)
        Me.ObjSpaceBetween.DecimalPlaces = 2
        Me.ObjSpaceBetween.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblObjOffset
        '
        Me.lblObjOffset.Location = New System.Drawing.Point(136, 132)
        Me.lblObjOffset.Name = "lblObjOffset"
        Me.lblObjOffset.Size = New System.Drawing.Size(60, 13)
        Me.lblObjOffset.Text = "Spacing"
        '
        'ObjOffset
        '
        Me.ObjOffset.Location = New System.Drawing.Point(200, 129)
        Me.ObjOffset.Name = "ObjOffset"
        Me.ObjOffset.Size = New System.Drawing.Size(60, 20)
        Me.ObjOffset.DecimalPlaces = 2
        Me.ObjOffset.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'GenObj
        '
        Me.GenObj.Location = New System.Drawing.Point(6, 160)
        Me.GenObj.Name = "GenObj"
        Me.GenObj.Size = New System.Drawing.Size(125, 25)
        Me.GenObj.Text = "Fill"
        Me.GenObj.UseVisualStyleBackColor = True
        '
        'UndoGen
        '
        Me.UndoGen.Location = New System.Drawing.Point(135, 160)
        Me.UndoGen.Name = "UndoGen"
        Me.UndoGen.Size = New System.Drawing.Size(125, 25)
        Me.UndoGen.Text = "Undo"
        Me.UndoGen.UseVisualStyleBackColor = True
        Me.pnlTools.Controls.Add(Me.grbGenObj)
        CType(Me.ObjRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjSpaceBetween, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbGenObj.ResumeLayout(False)
        Me.grbGenObj.PerformLayout()

        Me.grbHoles = New System.Windows.Forms.GroupBox
        Me.lblhole = New System.Windows.Forms.Label
        Me.cmbHoleShape = New System.Windows.Forms.ComboBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.cmbHoleSize = New System.Windows.Forms.ComboBox
        Me.cmbHoleClr = New System.Windows.Forms.ComboBox
        Me.pnlHoleColour = New System.Windows.Forms.Panel
        Me.lblCutout = New System.Windows.Forms.Label
        Me.txtCutoutX = New System.Windows.Forms.NumericUpDown
        Me.txtCutoutY = New System.Windows.Forms.NumericUpDown
        '
        'grbHoles
        '
        Me.grbHoles.Controls.Add(Me.txtCutoutY)
        Me.grbHoles.Controls.Add(Me.txtCutoutX)
        Me.grbHoles.Controls.Add(Me.lblCutout)
        Me.grbHoles.Controls.Add(Me.pnlHoleColour)
        Me.grbHoles.Controls.Add(Me.cmbHoleClr)
        Me.grbHoles.Controls.Add(Me.cmbHoleSize)
        Me.grbHoles.Controls.Add(Me.btnEdit)
        Me.grbHoles.Controls.Add(Me.cmbHoleShape)
        Me.grbHoles.Controls.Add(Me.lblhole)
        Me.grbHoles.Name = "grbHoles"
        Me.grbHoles.Size = New System.Drawing.Size(270, 148)
        Me.grbHoles.TabStop = False
        Me.grbHoles.Text = "Holes"
        '
        'lblhole
        '
        Me.lblhole.AutoSize = True
        Me.lblhole.Location = New System.Drawing.Point(8, 18)
        Me.lblhole.Name = "lblhole"
        Me.lblhole.Size = New System.Drawing.Size(56, 13)
        Me.lblhole.Text = "Shape"
        '
        'cmbHoleShape
        '
        Me.cmbHoleShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoleShape.Location = New System.Drawing.Point(70, 15)
        Me.cmbHoleShape.Name = "cmbHoleShape"
        Me.cmbHoleShape.Size = New System.Drawing.Size(120, 21)
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(196, 14)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(66, 23)
        Me.btnEdit.Text = "Edit..."
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'cmbHoleSize
        '
        Me.cmbHoleSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoleSize.Location = New System.Drawing.Point(70, 42)
        Me.cmbHoleSize.Name = "cmbHoleSize"
        Me.cmbHoleSize.Size = New System.Drawing.Size(120, 21)
        '
        'cmbHoleClr
        '
        Me.cmbHoleClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoleClr.Location = New System.Drawing.Point(70, 69)
        Me.cmbHoleClr.Name = "cmbHoleClr"
        Me.cmbHoleClr.Size = New System.Drawing.Size(120, 21)
        '
        'pnlHoleColour
        '
        Me.pnlHoleColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHoleColour.Location = New System.Drawing.Point(196, 69)
        Me.pnlHoleColour.Name = "pnlHoleColour"
        Me.pnlHoleColour.Size = New System.Drawing.Size(21, 21)
        '
        'lblCutout
        '
        Me.lblCutout.AutoSize = True
        Me.lblCutout.Location = New System.Drawing.Point(8, 98)
        Me.lblCutout.Name = "lblCutout"
        Me.lblCutout.Size = New System.Drawing.Size(62, 13)
        Me.lblCutout.Text = "Cutout size"
        '
        'txtCutoutX
        '
        Me.txtCutoutX.DecimalPlaces = 3
        Me.txtCutoutX.Location = New System.Drawing.Point(8, 116)
        Me.txtCutoutX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtCutoutX.Name = "txtCutoutX"
        Me.txtCutoutX.Size = New System.Drawing.Size(70, 21)
        '
        'txtCutoutY
        '
        Me.txtCutoutY.DecimalPlaces = 3
        Me.txtCutoutY.Location = New System.Drawing.Point(84, 116)
        Me.txtCutoutY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtCutoutY.Name = "txtCutoutY"
        Me.txtCutoutY.Size = New System.Drawing.Size(70, 21)
        Me.pnlTools.Controls.Add(Me.grbHoles)
        Me.grbDrillLacing = New System.Windows.Forms.GroupBox
        Me.cmbDrillLacing = New System.Windows.Forms.ComboBox
        Me.lblRoundTo = New System.Windows.Forms.Label
        Me.chkNoHDistance = New System.Windows.Forms.CheckBox
        Me.chkNoVertDistance = New System.Windows.Forms.CheckBox
        Me.pnlDrillLacing1 = New System.Windows.Forms.Panel
        Me.txtXDistance = New System.Windows.Forms.NumericUpDown
        Me.lblUnits1 = New System.Windows.Forms.Label
        Me.txtYDistance = New System.Windows.Forms.NumericUpDown
        Me.lblUnits2 = New System.Windows.Forms.Label
        Me.txtHTimes = New System.Windows.Forms.NumericUpDown
        Me.txtXHorzBorder = New System.Windows.Forms.NumericUpDown
        Me.lblUnits4 = New System.Windows.Forms.Label
        Me.txtEpsH = New System.Windows.Forms.NumericUpDown
        Me.txtEpsV = New System.Windows.Forms.NumericUpDown
        Me.lblDrillLacing = New System.Windows.Forms.Label
        Me.pnlDrillLacing2 = New System.Windows.Forms.Panel
        Me.txtXDistance2 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits5 = New System.Windows.Forms.Label
        Me.txtXDistance3 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits7 = New System.Windows.Forms.Label
        Me.txtXDistance4 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits8 = New System.Windows.Forms.Label
        Me.txtYDistance2 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits9 = New System.Windows.Forms.Label
        Me.txtYDistance3 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits10 = New System.Windows.Forms.Label
        Me.txtBorder2 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits13 = New System.Windows.Forms.Label
        Me.txtBorder3 = New System.Windows.Forms.NumericUpDown
        Me.lblUnits14 = New System.Windows.Forms.Label
        Me.txtBorder4 = New System.Windows.Forms.NumericUpDown
        Me.txtBorder5 = New System.Windows.Forms.NumericUpDown
        Me.txtBorder6 = New System.Windows.Forms.NumericUpDown
        '
        'grbDrillLacing
        '
        Me.grbDrillLacing.Controls.Add(Me.pnlDrillLacing2)
        Me.grbDrillLacing.Controls.Add(Me.pnlDrillLacing1)
        Me.grbDrillLacing.Controls.Add(Me.chkNoVertDistance)
        Me.grbDrillLacing.Controls.Add(Me.chkNoHDistance)
        Me.grbDrillLacing.Controls.Add(Me.lblRoundTo)
        Me.grbDrillLacing.Controls.Add(Me.cmbDrillLacing)
        Me.grbDrillLacing.Name = "grbDrillLacing"
        Me.grbDrillLacing.Size = New System.Drawing.Size(270, 246)
        Me.grbDrillLacing.TabStop = False
        Me.grbDrillLacing.Text = "Drill lacing"
        '
        'cmbDrillLacing
        '
        Me.cmbDrillLacing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDrillLacing.Location = New System.Drawing.Point(8, 15)
        Me.cmbDrillLacing.Name = "cmbDrillLacing"
        Me.cmbDrillLacing.Size = New System.Drawing.Size(100, 21)
        '
        'lblRoundTo
        '
        Me.lblRoundTo.AutoSize = True
        Me.lblRoundTo.Location = New System.Drawing.Point(116, 18)
        Me.lblRoundTo.Name = "lblRoundTo"
        Me.lblRoundTo.Size = New System.Drawing.Size(23, 13)
        Me.lblRoundTo.Text = "mm"
        '
        'chkNoHDistance
        '
        Me.chkNoHDistance.AutoSize = True
        Me.chkNoHDistance.Location = New System.Drawing.Point(8, 44)
        Me.chkNoHDistance.Name = "chkNoHDistance"
        Me.chkNoHDistance.Size = New System.Drawing.Size(120, 17)
        Me.chkNoHDistance.Text = "No horiz. distance"
        Me.chkNoHDistance.UseVisualStyleBackColor = True
        '
        'chkNoVertDistance
        '
        Me.chkNoVertDistance.AutoSize = True
        Me.chkNoVertDistance.Location = New System.Drawing.Point(136, 44)
        Me.chkNoVertDistance.Name = "chkNoVertDistance"
        Me.chkNoVertDistance.Size = New System.Drawing.Size(120, 17)
        Me.chkNoVertDistance.Text = "Y same as X"
        Me.chkNoVertDistance.UseVisualStyleBackColor = True
        '
        'pnlDrillLacing1
        '
        Me.pnlDrillLacing1.Controls.Add(Me.lblDrillLacing)
        Me.pnlDrillLacing1.Controls.Add(Me.txtEpsV)
        Me.pnlDrillLacing1.Controls.Add(Me.txtEpsH)
        Me.pnlDrillLacing1.Controls.Add(Me.lblUnits4)
        Me.pnlDrillLacing1.Controls.Add(Me.txtXHorzBorder)
        Me.pnlDrillLacing1.Controls.Add(Me.txtHTimes)
        Me.pnlDrillLacing1.Controls.Add(Me.lblUnits2)
        Me.pnlDrillLacing1.Controls.Add(Me.txtYDistance)
        Me.pnlDrillLacing1.Controls.Add(Me.lblUnits1)
        Me.pnlDrillLacing1.Controls.Add(Me.txtXDistance)
        Me.pnlDrillLacing1.Location = New System.Drawing.Point(3, 66)
        Me.pnlDrillLacing1.Name = "pnlDrillLacing1"
        Me.pnlDrillLacing1.Size = New System.Drawing.Size(264, 84)
        '
        'txtXDistance
        '
        Me.txtXDistance.DecimalPlaces = 3
        Me.txtXDistance.Location = New System.Drawing.Point(5, 3)
        Me.txtXDistance.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtXDistance.Name = "txtXDistance"
        Me.txtXDistance.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits1
        '
        Me.lblUnits1.AutoSize = True
        Me.lblUnits1.Location = New System.Drawing.Point(80, 5)
        Me.lblUnits1.Name = "lblUnits1"
        Me.lblUnits1.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits1.Text = "mm"
        '
        'txtYDistance
        '
        Me.txtYDistance.DecimalPlaces = 3
        Me.txtYDistance.Location = New System.Drawing.Point(130, 3)
        Me.txtYDistance.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtYDistance.Name = "txtYDistance"
        Me.txtYDistance.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits2
        '
        Me.lblUnits2.AutoSize = True
        Me.lblUnits2.Location = New System.Drawing.Point(205, 5)
        Me.lblUnits2.Name = "lblUnits2"
        Me.lblUnits2.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits2.Text = "mm"
        '
        'txtHTimes
        '
        Me.txtHTimes.DecimalPlaces = 0
        Me.txtHTimes.Location = New System.Drawing.Point(5, 30)
        Me.txtHTimes.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtHTimes.Name = "txtHTimes"
        Me.txtHTimes.Size = New System.Drawing.Size(70, 21)
        '
        'txtXHorzBorder
        '
        Me.txtXHorzBorder.DecimalPlaces = 3
        Me.txtXHorzBorder.Location = New System.Drawing.Point(130, 30)
        Me.txtXHorzBorder.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtXHorzBorder.Name = "txtXHorzBorder"
        Me.txtXHorzBorder.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits4
        '
        Me.lblUnits4.AutoSize = True
        Me.lblUnits4.Location = New System.Drawing.Point(205, 32)
        Me.lblUnits4.Name = "lblUnits4"
        Me.lblUnits4.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits4.Text = "mm"
        '
        'txtEpsH
        '
        Me.txtEpsH.DecimalPlaces = 3
        Me.txtEpsH.Location = New System.Drawing.Point(5, 57)
        Me.txtEpsH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtEpsH.Name = "txtEpsH"
        Me.txtEpsH.Size = New System.Drawing.Size(70, 21)
        '
        'txtEpsV
        '
        Me.txtEpsV.DecimalPlaces = 3
        Me.txtEpsV.Location = New System.Drawing.Point(130, 57)
        Me.txtEpsV.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtEpsV.Name = "txtEpsV"
        Me.txtEpsV.Size = New System.Drawing.Size(70, 21)
        '
        'lblDrillLacing
        '
        Me.lblDrillLacing.AutoSize = True
        Me.lblDrillLacing.Location = New System.Drawing.Point(205, 59)
        Me.lblDrillLacing.Name = "lblDrillLacing"
        Me.lblDrillLacing.Size = New System.Drawing.Size(23, 13)
        Me.lblDrillLacing.Text = "mm"
        '
        'pnlDrillLacing2
        '
        Me.pnlDrillLacing2.Controls.Add(Me.txtBorder6)
        Me.pnlDrillLacing2.Controls.Add(Me.txtBorder5)
        Me.pnlDrillLacing2.Controls.Add(Me.txtBorder4)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits14)
        Me.pnlDrillLacing2.Controls.Add(Me.txtBorder3)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits13)
        Me.pnlDrillLacing2.Controls.Add(Me.txtBorder2)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits10)
        Me.pnlDrillLacing2.Controls.Add(Me.txtYDistance3)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits9)
        Me.pnlDrillLacing2.Controls.Add(Me.txtYDistance2)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits8)
        Me.pnlDrillLacing2.Controls.Add(Me.txtXDistance4)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits7)
        Me.pnlDrillLacing2.Controls.Add(Me.txtXDistance3)
        Me.pnlDrillLacing2.Controls.Add(Me.lblUnits5)
        Me.pnlDrillLacing2.Controls.Add(Me.txtXDistance2)
        Me.pnlDrillLacing2.Location = New System.Drawing.Point(3, 66)
        Me.pnlDrillLacing2.Name = "pnlDrillLacing2"
        Me.pnlDrillLacing2.Size = New System.Drawing.Size(264, 165)
        Me.pnlDrillLacing2.Visible = False
        '
        'txtXDistance2
        '
        Me.txtXDistance2.DecimalPlaces = 3
        Me.txtXDistance2.Location = New System.Drawing.Point(5, 3)
        Me.txtXDistance2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtXDistance2.Name = "txtXDistance2"
        Me.txtXDistance2.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits5
        '
        Me.lblUnits5.AutoSize = True
        Me.lblUnits5.Location = New System.Drawing.Point(80, 5)
        Me.lblUnits5.Name = "lblUnits5"
        Me.lblUnits5.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits5.Text = "mm"
        '
        'txtXDistance3
        '
        Me.txtXDistance3.DecimalPlaces = 3
        Me.txtXDistance3.Location = New System.Drawing.Point(130, 3)
        Me.txtXDistance3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtXDistance3.Name = "txtXDistance3"
        Me.txtXDistance3.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits7
        '
        Me.lblUnits7.AutoSize = True
        Me.lblUnits7.Location = New System.Drawing.Point(205, 5)
        Me.lblUnits7.Name = "lblUnits7"
        Me.lblUnits7.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits7.Text = "mm"
        '
        'txtXDistance4
        '
        Me.txtXDistance4.DecimalPlaces = 3
        Me.txtXDistance4.Location = New System.Drawing.Point(5, 30)
        Me.txtXDistance4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtXDistance4.Name = "txtXDistance4"
        Me.txtXDistance4.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits8
        '
        Me.lblUnits8.AutoSize = True
        Me.lblUnits8.Location = New System.Drawing.Point(80, 32)
        Me.lblUnits8.Name = "lblUnits8"
        Me.lblUnits8.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits8.Text = "mm"
        '
        'txtYDistance2
        '
        Me.txtYDistance2.DecimalPlaces = 3
        Me.txtYDistance2.Location = New System.Drawing.Point(130, 30)
        Me.txtYDistance2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtYDistance2.Name = "txtYDistance2"
        Me.txtYDistance2.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits9
        '
        Me.lblUnits9.AutoSize = True
        Me.lblUnits9.Location = New System.Drawing.Point(205, 32)
        Me.lblUnits9.Name = "lblUnits9"
        Me.lblUnits9.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits9.Text = "mm"
        '
        'txtYDistance3
        '
        Me.txtYDistance3.DecimalPlaces = 3
        Me.txtYDistance3.Location = New System.Drawing.Point(5, 57)
        Me.txtYDistance3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtYDistance3.Name = "txtYDistance3"
        Me.txtYDistance3.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits10
        '
        Me.lblUnits10.AutoSize = True
        Me.lblUnits10.Location = New System.Drawing.Point(80, 59)
        Me.lblUnits10.Name = "lblUnits10"
        Me.lblUnits10.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits10.Text = "mm"
        '
        'txtBorder2
        '
        Me.txtBorder2.DecimalPlaces = 3
        Me.txtBorder2.Location = New System.Drawing.Point(130, 57)
        Me.txtBorder2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtBorder2.Name = "txtBorder2"
        Me.txtBorder2.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits13
        '
        Me.lblUnits13.AutoSize = True
        Me.lblUnits13.Location = New System.Drawing.Point(205, 59)
        Me.lblUnits13.Name = "lblUnits13"
        Me.lblUnits13.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits13.Text = "mm"
        '
        'txtBorder3
        '
        Me.txtBorder3.DecimalPlaces = 3
        Me.txtBorder3.Location = New System.Drawing.Point(5, 84)
        Me.txtBorder3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtBorder3.Name = "txtBorder3"
        Me.txtBorder3.Size = New System.Drawing.Size(70, 21)
        '
        'lblUnits14
        '
        Me.lblUnits14.AutoSize = True
        Me.lblUnits14.Location = New System.Drawing.Point(80, 86)
        Me.lblUnits14.Name = "lblUnits14"
        Me.lblUnits14.Size = New System.Drawing.Size(23, 13)
        Me.lblUnits14.Text = "mm"
        '
        'txtBorder4
        '
        Me.txtBorder4.DecimalPlaces = 3
        Me.txtBorder4.Location = New System.Drawing.Point(130, 84)
        Me.txtBorder4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtBorder4.Name = "txtBorder4"
        Me.txtBorder4.Size = New System.Drawing.Size(70, 21)
        '
        'txtBorder5
        '
        Me.txtBorder5.DecimalPlaces = 3
        Me.txtBorder5.Location = New System.Drawing.Point(5, 111)
        Me.txtBorder5.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtBorder5.Name = "txtBorder5"
        Me.txtBorder5.Size = New System.Drawing.Size(70, 21)
        '
        'txtBorder6
        '
        Me.txtBorder6.DecimalPlaces = 3
        Me.txtBorder6.Location = New System.Drawing.Point(130, 111)
        Me.txtBorder6.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtBorder6.Name = "txtBorder6"
        Me.txtBorder6.Size = New System.Drawing.Size(70, 21)
        Me.pnlTools.Controls.Add(Me.grbDrillLacing)
        Me.grbVCut = New System.Windows.Forms.GroupBox
        Me.cmbVCut = New System.Windows.Forms.ComboBox
        Me.btnVCut = New System.Windows.Forms.Button
        Me.btnManual = New System.Windows.Forms.Button
        Me.btnEllipseTaper = New System.Windows.Forms.Button
        Me.btnEntryExitCutter = New System.Windows.Forms.Button
        Me.btnEntryCut = New System.Windows.Forms.Button
        Me.pnlVCutOptions = New System.Windows.Forms.Panel
        Me.txtVCut = New System.Windows.Forms.NumericUpDown
        Me.lblVCuts = New System.Windows.Forms.Label
        Me.chkHoleCenter = New System.Windows.Forms.CheckBox
        Me.txtHoleCenter = New System.Windows.Forms.NumericUpDown
        Me.lblHoleCenters = New System.Windows.Forms.Label
        Me.pnlManualOptions = New System.Windows.Forms.Panel
        Me.pnlEllipseTaper = New System.Windows.Forms.Panel
        Me.txtobjheight = New System.Windows.Forms.NumericUpDown
        Me.lblObjectHeight = New System.Windows.Forms.Label
        Me.lblEllipseTaperLabel = New System.Windows.Forms.Label
        Me.pnlEntryExitCutter = New System.Windows.Forms.Panel
        Me.txtEntryCutWidth = New System.Windows.Forms.TextBox
        Me.txtEntryCutHeight = New System.Windows.Forms.TextBox
        Me.pnlEntryCut = New System.Windows.Forms.Panel
        Me.pnlExitCut = New System.Windows.Forms.Panel
        Me.pnlLeadIn = New System.Windows.Forms.Panel
        Me.pnlLeadOut = New System.Windows.Forms.Panel
        '
        'grbVCut
        '
        Me.grbVCut.Controls.Add(Me.pnlLeadOut)
        Me.grbVCut.Controls.Add(Me.pnlLeadIn)
        Me.grbVCut.Controls.Add(Me.pnlExitCut)
        Me.grbVCut.Controls.Add(Me.pnlEntryCut)
        Me.grbVCut.Controls.Add(Me.pnlEntryExitCutter)
        Me.grbVCut.Controls.Add(Me.pnlEllipseTaper)
        Me.grbVCut.Controls.Add(Me.pnlManualOptions)
        Me.grbVCut.Controls.Add(Me.pnlVCutOptions)
        Me.grbVCut.Controls.Add(Me.btnEntryCut)
        Me.grbVCut.Controls.Add(Me.btnEntryExitCutter)
        Me.grbVCut.Controls.Add(Me.btnEllipseTaper)
        Me.grbVCut.Controls.Add(Me.btnManual)
        Me.grbVCut.Controls.Add(Me.btnVCut)
        Me.grbVCut.Controls.Add(Me.cmbVCut)
        Me.grbVCut.Name = "grbVCut"
        Me.grbVCut.Size = New System.Drawing.Size(270, 172)
        Me.grbVCut.TabStop = False
        Me.grbVCut.Text = "Entry/exit cuts"
        '
        'cmbVCut
        '
        Me.cmbVCut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVCut.Location = New System.Drawing.Point(8, 15)
        Me.cmbVCut.Name = "cmbVCut"
        Me.cmbVCut.Size = New System.Drawing.Size(100, 21)
        '
        'btnVCut
        '
        Me.btnVCut.Location = New System.Drawing.Point(8, 42)
        Me.btnVCut.Name = "btnVCut"
        Me.btnVCut.Size = New System.Drawing.Size(50, 23)
        Me.btnVCut.Text = "V-cut"
        Me.btnVCut.UseVisualStyleBackColor = True
        '
        'btnManual
        '
        Me.btnManual.Location = New System.Drawing.Point(59, 42)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(50, 23)
        Me.btnManual.Text = "Manual"
        Me.btnManual.UseVisualStyleBackColor = True
        '
        'btnEllipseTaper
        '
        Me.btnEllipseTaper.Location = New System.Drawing.Point(110, 42)
        Me.btnEllipseTaper.Name = "btnEllipseTaper"
        Me.btnEllipseTaper.Size = New System.Drawing.Size(50, 23)
        Me.btnEllipseTaper.Text = "Ellipse"
        Me.btnEllipseTaper.UseVisualStyleBackColor = True
        '
        'btnEntryExitCutter
        '
        Me.btnEntryExitCutter.Location = New System.Drawing.Point(161, 42)
        Me.btnEntryExitCutter.Name = "btnEntryExitCutter"
        Me.btnEntryExitCutter.Size = New System.Drawing.Size(50, 23)
        Me.btnEntryExitCutter.Text = "Cutter"
        Me.btnEntryExitCutter.UseVisualStyleBackColor = True
        '
        'btnEntryCut
        '
        Me.btnEntryCut.Location = New System.Drawing.Point(212, 42)
        Me.btnEntryCut.Name = "btnEntryCut"
        Me.btnEntryCut.Size = New System.Drawing.Size(50, 23)
        Me.btnEntryCut.Text = "Entry"
        Me.btnEntryCut.UseVisualStyleBackColor = True
        '
        'pnlVCutOptions
        '
        Me.pnlVCutOptions.Controls.Add(Me.lblHoleCenters)
        Me.pnlVCutOptions.Controls.Add(Me.txtHoleCenter)
        Me.pnlVCutOptions.Controls.Add(Me.chkHoleCenter)
        Me.pnlVCutOptions.Controls.Add(Me.lblVCuts)
        Me.pnlVCutOptions.Controls.Add(Me.txtVCut)
        Me.pnlVCutOptions.Location = New System.Drawing.Point(3, 70)
        Me.pnlVCutOptions.Name = "pnlVCutOptions"
        Me.pnlVCutOptions.Size = New System.Drawing.Size(264, 95)
        '
        'txtVCut
        '
        Me.txtVCut.DecimalPlaces = 3
        Me.txtVCut.Location = New System.Drawing.Point(5, 3)
        Me.txtVCut.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtVCut.Name = "txtVCut"
        Me.txtVCut.Size = New System.Drawing.Size(70, 21)
        '
        'lblVCuts
        '
        Me.lblVCuts.AutoSize = True
        Me.lblVCuts.Location = New System.Drawing.Point(80, 5)
        Me.lblVCuts.Name = "lblVCuts"
        Me.lblVCuts.Size = New System.Drawing.Size(23, 13)
        Me.lblVCuts.Text = "mm"
        '
        'chkHoleCenter
        '
        Me.chkHoleCenter.AutoSize = True
        Me.chkHoleCenter.Location = New System.Drawing.Point(5, 32)
        Me.chkHoleCenter.Name = "chkHoleCenter"
        Me.chkHoleCenter.Size = New System.Drawing.Size(120, 17)
        Me.chkHoleCenter.Text = "Hole centre = V-cut"
        Me.chkHoleCenter.UseVisualStyleBackColor = True
        '
        'txtHoleCenter
        '
        Me.txtHoleCenter.DecimalPlaces = 3
        Me.txtHoleCenter.Location = New System.Drawing.Point(130, 30)
        Me.txtHoleCenter.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtHoleCenter.Name = "txtHoleCenter"
        Me.txtHoleCenter.Size = New System.Drawing.Size(70, 21)
        '
        'lblHoleCenters
        '
        Me.lblHoleCenters.AutoSize = True
        Me.lblHoleCenters.Location = New System.Drawing.Point(205, 32)
        Me.lblHoleCenters.Name = "lblHoleCenters"
        Me.lblHoleCenters.Size = New System.Drawing.Size(23, 13)
        Me.lblHoleCenters.Text = "mm"
        '
        'pnlManualOptions
        '
        Me.pnlManualOptions.Location = New System.Drawing.Point(3, 70)
        Me.pnlManualOptions.Name = "pnlManualOptions"
        Me.pnlManualOptions.Size = New System.Drawing.Size(264, 95)
        Me.pnlManualOptions.Visible = False
        '
        'pnlEllipseTaper
        '
        Me.pnlEllipseTaper.Controls.Add(Me.lblEllipseTaperLabel)
        Me.pnlEllipseTaper.Controls.Add(Me.lblObjectHeight)
        Me.pnlEllipseTaper.Controls.Add(Me.txtobjheight)
        Me.pnlEllipseTaper.Location = New System.Drawing.Point(3, 70)
        Me.pnlEllipseTaper.Name = "pnlEllipseTaper"
        Me.pnlEllipseTaper.Size = New System.Drawing.Size(264, 95)
        Me.pnlEllipseTaper.Visible = False
        '
        'txtobjheight
        '
        Me.txtobjheight.DecimalPlaces = 3
        Me.txtobjheight.Location = New System.Drawing.Point(5, 3)
        Me.txtobjheight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtobjheight.Name = "txtobjheight"
        Me.txtobjheight.Size = New System.Drawing.Size(70, 21)
        '
        'lblObjectHeight
        '
        Me.lblObjectHeight.AutoSize = True
        Me.lblObjectHeight.Location = New System.Drawing.Point(80, 5)
        Me.lblObjectHeight.Name = "lblObjectHeight"
        Me.lblObjectHeight.Size = New System.Drawing.Size(23, 13)
        Me.lblObjectHeight.Text = "mm"
        '
        'lblEllipseTaperLabel
        '
        Me.lblEllipseTaperLabel.AutoSize = True
        Me.lblEllipseTaperLabel.Location = New System.Drawing.Point(130, 5)
        Me.lblEllipseTaperLabel.Name = "lblEllipseTaperLabel"
        Me.lblEllipseTaperLabel.Size = New System.Drawing.Size(23, 13)
        Me.lblEllipseTaperLabel.Text = "mm"
        '
        'pnlEntryExitCutter
        '
        Me.pnlEntryExitCutter.Controls.Add(Me.txtEntryCutHeight)
        Me.pnlEntryExitCutter.Controls.Add(Me.txtEntryCutWidth)
        Me.pnlEntryExitCutter.Location = New System.Drawing.Point(3, 70)
        Me.pnlEntryExitCutter.Name = "pnlEntryExitCutter"
        Me.pnlEntryExitCutter.Size = New System.Drawing.Size(264, 95)
        Me.pnlEntryExitCutter.Visible = False
        '
        'txtEntryCutWidth
        '
        Me.txtEntryCutWidth.Location = New System.Drawing.Point(5, 3)
        Me.txtEntryCutWidth.Name = "txtEntryCutWidth"
        Me.txtEntryCutWidth.Size = New System.Drawing.Size(70, 21)
        '
        'txtEntryCutHeight
        '
        Me.txtEntryCutHeight.Location = New System.Drawing.Point(80, 3)
        Me.txtEntryCutHeight.Name = "txtEntryCutHeight"
        Me.txtEntryCutHeight.Size = New System.Drawing.Size(70, 21)
        '
        'pnlEntryCut
        '
        Me.pnlEntryCut.Location = New System.Drawing.Point(3, 70)
        Me.pnlEntryCut.Name = "pnlEntryCut"
        Me.pnlEntryCut.Size = New System.Drawing.Size(264, 95)
        Me.pnlEntryCut.Visible = False
        '
        'pnlExitCut
        '
        Me.pnlExitCut.Location = New System.Drawing.Point(3, 70)
        Me.pnlExitCut.Name = "pnlExitCut"
        Me.pnlExitCut.Size = New System.Drawing.Size(264, 95)
        Me.pnlExitCut.Visible = False
        '
        'pnlLeadIn
        '
        Me.pnlLeadIn.Location = New System.Drawing.Point(3, 70)
        Me.pnlLeadIn.Name = "pnlLeadIn"
        Me.pnlLeadIn.Size = New System.Drawing.Size(264, 95)
        Me.pnlLeadIn.Visible = False
        '
        'pnlLeadOut
        '
        Me.pnlLeadOut.Location = New System.Drawing.Point(3, 70)
        Me.pnlLeadOut.Name = "pnlLeadOut"
        Me.pnlLeadOut.Size = New System.Drawing.Size(264, 95)
        Me.pnlLeadOut.Visible = False
        Me.pnlTools.Controls.Add(Me.grbVCut)
        Me.grbMatrix = New System.Windows.Forms.GroupBox
        Me.chkCustomLed = New System.Windows.Forms.CheckBox
        Me.chkKeepColor = New System.Windows.Forms.CheckBox
        Me.chkSampleColor = New System.Windows.Forms.CheckBox
        Me.chkOptimization = New System.Windows.Forms.CheckBox
        Me.lblMatrixAngle = New System.Windows.Forms.Label
        Me.nudAngle = New System.Windows.Forms.NumericUpDown
        Me.lblMatrixContour = New System.Windows.Forms.Label
        Me.nudContour = New System.Windows.Forms.NumericUpDown
        Me.lblRowSpacing = New System.Windows.Forms.Label
        Me.nudRowSpacing = New System.Windows.Forms.NumericUpDown
        Me.lblColumnSpacing = New System.Windows.Forms.Label
        Me.nudColumnSpacing = New System.Windows.Forms.NumericUpDown
        Me.lblLayout = New System.Windows.Forms.Label
        Me.cboLayout = New System.Windows.Forms.ComboBox
        Me.btnUndoMatrix = New System.Windows.Forms.Button
        Me.MatrixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.nudAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudContour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRowSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColumnSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbMatrix.SuspendLayout()
        '
        'grbMatrix
        '
        Me.grbMatrix.Controls.Add(Me.chkCustomLed)
        Me.grbMatrix.Controls.Add(Me.chkKeepColor)
        Me.grbMatrix.Controls.Add(Me.chkSampleColor)
        Me.grbMatrix.Controls.Add(Me.chkOptimization)
        Me.grbMatrix.Controls.Add(Me.lblMatrixAngle)
        Me.grbMatrix.Controls.Add(Me.nudAngle)
        Me.grbMatrix.Controls.Add(Me.lblMatrixContour)
        Me.grbMatrix.Controls.Add(Me.nudContour)
        Me.grbMatrix.Controls.Add(Me.lblRowSpacing)
        Me.grbMatrix.Controls.Add(Me.nudRowSpacing)
        Me.grbMatrix.Controls.Add(Me.lblColumnSpacing)
        Me.grbMatrix.Controls.Add(Me.nudColumnSpacing)
        Me.grbMatrix.Controls.Add(Me.lblLayout)
        Me.grbMatrix.Controls.Add(Me.cboLayout)
        Me.grbMatrix.Controls.Add(Me.btnUndoMatrix)
        Me.grbMatrix.Name = "grbMatrix"
        Me.grbMatrix.Size = New System.Drawing.Size(270, 185)
        Me.grbMatrix.TabStop = False
        Me.grbMatrix.Text = "LED matrix"
        '
        'chkCustomLed
        '
        Me.chkCustomLed.Location = New System.Drawing.Point(6, 19)
        Me.chkCustomLed.Name = "chkCustomLed"
        Me.chkCustomLed.Size = New System.Drawing.Size(125, 17)
        Me.chkCustomLed.Text = "Pick the LED"
        Me.chkCustomLed.UseVisualStyleBackColor = True
        '
        'chkKeepColor
        '
        Me.chkKeepColor.Location = New System.Drawing.Point(135, 19)
        Me.chkKeepColor.Name = "chkKeepColor"
        Me.chkKeepColor.Size = New System.Drawing.Size(130, 17)
        Me.chkKeepColor.Text = "Colour from target"
        Me.chkKeepColor.UseVisualStyleBackColor = True
        '
        'chkSampleColor
        '
        Me.chkSampleColor.Location = New System.Drawing.Point(6, 40)
        Me.chkSampleColor.Name = "chkSampleColor"
        Me.chkSampleColor.Size = New System.Drawing.Size(125, 17)
        Me.chkSampleColor.Text = "Colour from drawing"
        Me.chkSampleColor.UseVisualStyleBackColor = True
        '
        'chkOptimization
        '
        Me.chkOptimization.Location = New System.Drawing.Point(135, 40)
        Me.chkOptimization.Name = "chkOptimization"
        Me.chkOptimization.Size = New System.Drawing.Size(130, 17)
        Me.chkOptimization.Text = "Optimization"
        Me.chkOptimization.UseVisualStyleBackColor = True
        '
        'lblMatrixAngle
        '
        Me.lblMatrixAngle.Location = New System.Drawing.Point(6, 66)
        Me.lblMatrixAngle.Name = "lblMatrixAngle"
        Me.lblMatrixAngle.Size = New System.Drawing.Size(60, 13)
        Me.lblMatrixAngle.Text = "Angle"
        '
        'nudAngle
        '
        Me.nudAngle.Location = New System.Drawing.Point(70, 63)
        Me.nudAngle.Name = "nudAngle"
        Me.nudAngle.Size = New System.Drawing.Size(60, 20)
        Me.nudAngle.DecimalPlaces = 2
        Me.nudAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudAngle.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        '
        'lblMatrixContour
        '
        Me.lblMatrixContour.Location = New System.Drawing.Point(136, 66)
        Me.lblMatrixContour.Name = "lblMatrixContour"
        Me.lblMatrixContour.Size = New System.Drawing.Size(60, 13)
        Me.lblMatrixContour.Text = "Inset"
        '
        'nudContour
        '
        Me.nudContour.Location = New System.Drawing.Point(200, 63)
        Me.nudContour.Name = "nudContour"
        Me.nudContour.Size = New System.Drawing.Size(60, 20)
        Me.nudContour.DecimalPlaces = 2
        Me.nudContour.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblRowSpacing
        '
        Me.lblRowSpacing.Location = New System.Drawing.Point(6, 92)
        Me.lblRowSpacing.Name = "lblRowSpacing"
        Me.lblRowSpacing.Size = New System.Drawing.Size(60, 13)
        Me.lblRowSpacing.Text = "Row gap"
        '
        'nudRowSpacing
        '
        Me.nudRowSpacing.Location = New System.Drawing.Point(70, 89)
        Me.nudRowSpacing.Name = "nudRowSpacing"
        Me.nudRowSpacing.Size = New System.Drawing.Size(60, 20)
        Me.nudRowSpacing.DecimalPlaces = 2
        Me.nudRowSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblColumnSpacing
        '
        Me.lblColumnSpacing.Location = New System.Drawing.Point(136, 92)
        Me.lblColumnSpacing.Name = "lblColumnSpacing"
        Me.lblColumnSpacing.Size = New System.Drawing.Size(60, 13)
        Me.lblColumnSpacing.Text = "Column gap"
        '
        'nudColumnSpacing
        '
        Me.nudColumnSpacing.Location = New System.Drawing.Point(200, 89)
        Me.nudColumnSpacing.Name = "nudColumnSpacing"
        Me.nudColumnSpacing.Size = New System.Drawing.Size(60, 20)
        Me.nudColumnSpacing.DecimalPlaces = 2
        Me.nudColumnSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblLayout
        '
        Me.lblLayout.Location = New System.Drawing.Point(6, 118)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.Size = New System.Drawing.Size(60, 13)
        Me.lblLayout.Text = "Layout"
        '
        'cboLayout
        '
        Me.cboLayout.Location = New System.Drawing.Point(70, 115)
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.Size = New System.Drawing.Size(190, 21)
        Me.cboLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cboLayout
        '
        Me.cboLayout.Items.AddRange(New Object() {"Square", "Staggered"})
        '
        'btnUndoMatrix
        '
        Me.btnUndoMatrix.Location = New System.Drawing.Point(6, 145)
        Me.btnUndoMatrix.Name = "btnUndoMatrix"
        Me.btnUndoMatrix.Size = New System.Drawing.Size(254, 25)
        Me.btnUndoMatrix.Text = "Undo"
        Me.btnUndoMatrix.UseVisualStyleBackColor = True
        '
        'MatrixToolStripMenuItem
        '
        Me.ContextMenuStrip3.Items.Add(Me.MatrixToolStripMenuItem)
        Me.MatrixToolStripMenuItem.Name = "MatrixToolStripMenuItem"
        Me.MatrixToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MatrixToolStripMenuItem.Text = "Matrix"
        Me.pnlTools.Controls.Add(Me.grbMatrix)
        CType(Me.nudAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudContour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRowSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColumnSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbMatrix.ResumeLayout(False)
        Me.grbMatrix.PerformLayout()
        Me.cboLayout.SelectedIndex = 0
        Me.grbLaser = New System.Windows.Forms.GroupBox
        Me.ContextMenuStripLaser = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnLaserSpeed = New System.Windows.Forms.Button
        Me.cBoxChangeRemoveDifference = New System.Windows.Forms.ComboBox
        Me.lblLaser1 = New System.Windows.Forms.Label
        Me.LaserspeedTextBox10 = New System.Windows.Forms.NumericUpDown
        Me.LaserspeedTextBox11 = New System.Windows.Forms.NumericUpDown
        Me.DecimalLineDistanceTextBox1 = New System.Windows.Forms.NumericUpDown
        Me.lblLaser2 = New System.Windows.Forms.Label
        Me.GraviergeschwindigkeitNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.SchnittgeschwindigkeitNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.ZeilenabstandNumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.lblLaser3 = New System.Windows.Forms.Label
        Me.LaserspeedTextBox102 = New System.Windows.Forms.NumericUpDown
        Me.LaserspeedTextBox112 = New System.Windows.Forms.NumericUpDown
        Me.DecimalLineDistanceTextBox11 = New System.Windows.Forms.NumericUpDown
        Me.lblLaser4 = New System.Windows.Forms.Label
        Me.LaserspeedTextBox0111 = New System.Windows.Forms.NumericUpDown
        Me.LaserpowerNumericUpDown6 = New System.Windows.Forms.NumericUpDown
        Me.lblLaser5 = New System.Windows.Forms.Label
        Me.LaserspeedTextBox2 = New System.Windows.Forms.NumericUpDown
        Me.LaserpowerNumericUpDown7 = New System.Windows.Forms.NumericUpDown
        Me.lblLaser6 = New System.Windows.Forms.Label
        Me.LaserAngleNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.AllschriftWinkelCorelNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.SetAllSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetAllSpeedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetAllSpeedToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetAllSpeedToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.setAllSpeedToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSubPathSearchSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetTextAngleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectUnderTheShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.LaserspeedTextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserspeedTextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DecimalLineDistanceTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraviergeschwindigkeitNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchnittgeschwindigkeitNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZeilenabstandNumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserspeedTextBox102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserspeedTextBox112, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DecimalLineDistanceTextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserspeedTextBox0111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserpowerNumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserspeedTextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserpowerNumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaserAngleNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllschriftWinkelCorelNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbLaser.SuspendLayout()
        '
        'grbLaser
        '
        Me.grbLaser.Controls.Add(Me.btnLaserSpeed)
        Me.grbLaser.Controls.Add(Me.lblLaser1)
        Me.grbLaser.Controls.Add(Me.LaserspeedTextBox10)
        Me.grbLaser.Controls.Add(Me.LaserspeedTextBox11)
        Me.grbLaser.Controls.Add(Me.DecimalLineDistanceTextBox1)
        Me.grbLaser.Controls.Add(Me.lblLaser2)
        Me.grbLaser.Controls.Add(Me.GraviergeschwindigkeitNumericUpDown)
        Me.grbLaser.Controls.Add(Me.SchnittgeschwindigkeitNumericUpDown)
        Me.grbLaser.Controls.Add(Me.ZeilenabstandNumericUpDown2)
        Me.grbLaser.Controls.Add(Me.lblLaser3)
        Me.grbLaser.Controls.Add(Me.LaserspeedTextBox102)
        Me.grbLaser.Controls.Add(Me.LaserspeedTextBox112)
        Me.grbLaser.Controls.Add(Me.DecimalLineDistanceTextBox11)
        Me.grbLaser.Controls.Add(Me.lblLaser4)
        Me.grbLaser.Controls.Add(Me.LaserspeedTextBox0111)
        Me.grbLaser.Controls.Add(Me.LaserpowerNumericUpDown6)
        Me.grbLaser.Controls.Add(Me.lblLaser5)
        Me.grbLaser.Controls.Add(Me.LaserspeedTextBox2)
        Me.grbLaser.Controls.Add(Me.LaserpowerNumericUpDown7)
        Me.grbLaser.Controls.Add(Me.lblLaser6)
        Me.grbLaser.Controls.Add(Me.LaserAngleNumericUpDown)
        Me.grbLaser.Controls.Add(Me.AllschriftWinkelCorelNumericUpDown)
        Me.grbLaser.Name = "grbLaser"
        Me.grbLaser.Size = New System.Drawing.Size(270, 210)
        Me.grbLaser.TabStop = False
        Me.grbLaser.Text = "Laser speeds and angles"
        '
        'btnLaserSpeed
        '
        Me.btnLaserSpeed.Location = New System.Drawing.Point(6, 19)
        Me.btnLaserSpeed.Name = "btnLaserSpeed"
        Me.btnLaserSpeed.Size = New System.Drawing.Size(80, 23)
        Me.btnLaserSpeed.Text = "Settings"
        Me.btnLaserSpeed.UseVisualStyleBackColor = True
        '
        'cBoxChangeRemoveDifference
        '
        Me.cBoxChangeRemoveDifference.Location = New System.Drawing.Point(8, 440)
        Me.cBoxChangeRemoveDifference.Name = "cBoxChangeRemoveDifference"
        Me.cBoxChangeRemoveDifference.Size = New System.Drawing.Size(168, 21)
        '
        'lblLaser1
        '
        Me.lblLaser1.Location = New System.Drawing.Point(6, 52)
        Me.lblLaser1.Name = "lblLaser1"
        Me.lblLaser1.Size = New System.Drawing.Size(42, 13)
        Me.lblLaser1.Text = "Set 1"
        '
        'LaserspeedTextBox10
        '
        Me.LaserspeedTextBox10.Location = New System.Drawing.Point(50, 50)
        Me.LaserspeedTextBox10.Name = "LaserspeedTextBox10"
        Me.LaserspeedTextBox10.Size = New System.Drawing.Size(68, 20)
        Me.LaserspeedTextBox10.DecimalPlaces = 3
        Me.LaserspeedTextBox10.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'LaserspeedTextBox11
        '
        Me.LaserspeedTextBox11.Location = New System.Drawing.Point(122, 50)
        Me.LaserspeedTextBox11.Name = "LaserspeedTextBox11"
        Me.LaserspeedTextBox11.Size = New System.Drawing.Size(68, 20)
        Me.LaserspeedTextBox11.DecimalPlaces = 3
        Me.LaserspeedTextBox11.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'DecimalLineDistanceTextBox1
        '
        Me.DecimalLineDistanceTextBox1.Location = New System.Drawing.Point(194, 50)
        Me.DecimalLineDistanceTextBox1.Name = "DecimalLineDistanceTextBox1"
        Me.DecimalLineDistanceTextBox1.Size = New System.Drawing.Size(68, 20)
        Me.DecimalLineDistanceTextBox1.DecimalPlaces = 3
        Me.DecimalLineDistanceTextBox1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'lblLaser2
        '
        Me.lblLaser2.Location = New System.Drawing.Point(6, 78)
        Me.lblLaser2.Name = "lblLaser2"
        Me.lblLaser2.Size = New System.Drawing.Size(42, 13)
        Me.lblLaser2.Text = "Set 2"
        '
        'GraviergeschwindigkeitNumericUpDown
        '
        Me.GraviergeschwindigkeitNumericUpDown.Location = New System.Drawing.Point(50, 76)
        Me.GraviergeschwindigkeitNumericUpDown.Name = "GraviergeschwindigkeitNumericUpDown"
        Me.GraviergeschwindigkeitNumericUpDown.Size = New System.Drawing.Size(68, 20)
        Me.GraviergeschwindigkeitNumericUpDown.DecimalPlaces = 3
        Me.GraviergeschwindigkeitNumericUpDown.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'SchnittgeschwindigkeitNumericUpDown
        '
        Me.SchnittgeschwindigkeitNumericUpDown.Location = New System.Drawing.Point(122, 76)
        Me.SchnittgeschwindigkeitNumericUpDown.Name = "SchnittgeschwindigkeitNumericUpDown"
        Me.SchnittgeschwindigkeitNumericUpDown.Size = New System.Drawing.Size(68, 20)
        Me.SchnittgeschwindigkeitNumericUpDown.DecimalPlaces = 3
        Me.SchnittgeschwindigkeitNumericUpDown.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'ZeilenabstandNumericUpDown2
        '
        Me.ZeilenabstandNumericUpDown2.Location = New System.Drawing.Point(194, 76)
        Me.ZeilenabstandNumericUpDown2.Name = "ZeilenabstandNumericUpDown2"
        Me.ZeilenabstandNumericUpDown2.Size = New System.Drawing.Size(68, 20)
        Me.ZeilenabstandNumericUpDown2.DecimalPlaces = 3
        Me.ZeilenabstandNumericUpDown2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'lblLaser3
        '
        Me.lblLaser3.Location = New System.Drawing.Point(6, 104)
        Me.lblLaser3.Name = "lblLaser3"
        Me.lblLaser3.Size = New System.Drawing.Size(42, 13)
        Me.lblLaser3.Text = "Set 3"
        '
        'LaserspeedTextBox102
        '
        Me.LaserspeedTextBox102.Location = New System.Drawing.Point(50, 102)
        Me.LaserspeedTextBox102.Name = "LaserspeedTextBox102"
        Me.LaserspeedTextBox102.Size = New System.Drawing.Size(68, 20)
        Me.LaserspeedTextBox102.DecimalPlaces = 3
        Me.LaserspeedTextBox102.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'LaserspeedTextBox112
        '
        Me.LaserspeedTextBox112.Location = New System.Drawing.Point(122, 102)
        Me.LaserspeedTextBox112.Name = "LaserspeedTextBox112"
        Me.LaserspeedTextBox112.Size = New System.Drawing.Size(68, 20)
        Me.LaserspeedTextBox112.DecimalPlaces = 3
        Me.LaserspeedTextBox112.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'DecimalLineDistanceTextBox11
        '
        Me.DecimalLineDistanceTextBox11.Location = New System.Drawing.Point(194, 102)
        Me.DecimalLineDistanceTextBox11.Name = "DecimalLineDistanceTextBox11"
        Me.DecimalLineDistanceTextBox11.Size = New System.Drawing.Size(68, 20)
        Me.DecimalLineDistanceTextBox11.DecimalPlaces = 3
        Me.DecimalLineDistanceTextBox11.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'lblLaser4
        '
        Me.lblLaser4.Location = New System.Drawing.Point(6, 130)
        Me.lblLaser4.Name = "lblLaser4"
        Me.lblLaser4.Size = New System.Drawing.Size(42, 13)
        Me.lblLaser4.Text = "Set 4"
        '
        'LaserspeedTextBox0111
        '
        Me.LaserspeedTextBox0111.Location = New System.Drawing.Point(50, 128)
        Me.LaserspeedTextBox0111.Name = "LaserspeedTextBox0111"
        Me.LaserspeedTextBox0111.Size = New System.Drawing.Size(68, 20)
        Me.LaserspeedTextBox0111.DecimalPlaces = 3
        Me.LaserspeedTextBox0111.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'LaserpowerNumericUpDown6
        '
        Me.LaserpowerNumericUpDown6.Location = New System.Drawing.Point(122, 128)
        Me.LaserpowerNumericUpDown6.Name = "LaserpowerNumericUpDown6"
        Me.LaserpowerNumericUpDown6.Size = New System.Drawing.Size(68, 20)
        '
        'lblLaser5
        '
        Me.lblLaser5.Location = New System.Drawing.Point(6, 156)
        Me.lblLaser5.Name = "lblLaser5"
        Me.lblLaser5.Size = New System.Drawing.Size(42, 13)
        Me.lblLaser5.Text = "Carve"
        '
        'LaserspeedTextBox2
        '
        Me.LaserspeedTextBox2.Location = New System.Drawing.Point(50, 154)
        Me.LaserspeedTextBox2.Name = "LaserspeedTextBox2"
        Me.LaserspeedTextBox2.Size = New System.Drawing.Size(68, 20)
        Me.LaserspeedTextBox2.DecimalPlaces = 3
        Me.LaserspeedTextBox2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'LaserpowerNumericUpDown7
        '
        Me.LaserpowerNumericUpDown7.Location = New System.Drawing.Point(122, 154)
        Me.LaserpowerNumericUpDown7.Name = "LaserpowerNumericUpDown7"
        Me.LaserpowerNumericUpDown7.Size = New System.Drawing.Size(68, 20)
        '
        'lblLaser6
        '
        Me.lblLaser6.Location = New System.Drawing.Point(6, 182)
        Me.lblLaser6.Name = "lblLaser6"
        Me.lblLaser6.Size = New System.Drawing.Size(42, 13)
        Me.lblLaser6.Text = "Angle"
        '
        'LaserAngleNumericUpDown
        '
        Me.LaserAngleNumericUpDown.Location = New System.Drawing.Point(50, 180)
        Me.LaserAngleNumericUpDown.Name = "LaserAngleNumericUpDown"
        Me.LaserAngleNumericUpDown.Size = New System.Drawing.Size(68, 20)
        Me.LaserAngleNumericUpDown.DecimalPlaces = 2
        Me.LaserAngleNumericUpDown.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.LaserAngleNumericUpDown.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'AllschriftWinkelCorelNumericUpDown
        '
        Me.AllschriftWinkelCorelNumericUpDown.Location = New System.Drawing.Point(122, 180)
        Me.AllschriftWinkelCorelNumericUpDown.Name = "AllschriftWinkelCorelNumericUpDown"
        Me.AllschriftWinkelCorelNumericUpDown.Size = New System.Drawing.Size(68, 20)
        Me.AllschriftWinkelCorelNumericUpDown.DecimalPlaces = 2
        Me.AllschriftWinkelCorelNumericUpDown.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.AllschriftWinkelCorelNumericUpDown.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'ContextMenuStripLaser
        '
        Me.ContextMenuStripLaser.Name = "ContextMenuStripLaser"
        Me.ContextMenuStripLaser.Size = New System.Drawing.Size(221, 158)
        '
        'SetAllSpeedToolStripMenuItem
        '
        Me.ContextMenuStripLaser.Items.Add(Me.SetAllSpeedToolStripMenuItem)
        Me.SetAllSpeedToolStripMenuItem.Name = "SetAllSpeedToolStripMenuItem"
        Me.SetAllSpeedToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SetAllSpeedToolStripMenuItem.Text = "Speeds into set 1"
        '
        'SetAllSpeedToolStripMenuItem1
        '
        Me.ContextMenuStripLaser.Items.Add(Me.SetAllSpeedToolStripMenuItem1)
        Me.SetAllSpeedToolStripMenuItem1.Name = "SetAllSpeedToolStripMenuItem1"
        Me.SetAllSpeedToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.SetAllSpeedToolStripMenuItem1.Text = "Speeds into set 2"
        '
        'SetAllSpeedToolStripMenuItem2
        '
        Me.ContextMenuStripLaser.Items.Add(Me.SetAllSpeedToolStripMenuItem2)
        Me.SetAllSpeedToolStripMenuItem2.Name = "SetAllSpeedToolStripMenuItem2"
        Me.SetAllSpeedToolStripMenuItem2.Size = New System.Drawing.Size(220, 22)
        Me.SetAllSpeedToolStripMenuItem2.Text = "Speeds into set 3"
        '
        'SetAllSpeedToolStripMenuItem3
        '
        Me.ContextMenuStripLaser.Items.Add(Me.SetAllSpeedToolStripMenuItem3)
        Me.SetAllSpeedToolStripMenuItem3.Name = "SetAllSpeedToolStripMenuItem3"
        Me.SetAllSpeedToolStripMenuItem3.Size = New System.Drawing.Size(220, 22)
        Me.SetAllSpeedToolStripMenuItem3.Text = "Speed and power into set 4"
        '
        'setAllSpeedToolStripMenuItem4
        '
        Me.ContextMenuStripLaser.Items.Add(Me.setAllSpeedToolStripMenuItem4)
        Me.setAllSpeedToolStripMenuItem4.Name = "setAllSpeedToolStripMenuItem4"
        Me.setAllSpeedToolStripMenuItem4.Size = New System.Drawing.Size(220, 22)
        Me.setAllSpeedToolStripMenuItem4.Text = "Carve speed and power"
        '
        'GetSubPathSearchSpeedToolStripMenuItem
        '
        Me.ContextMenuStripLaser.Items.Add(Me.GetSubPathSearchSpeedToolStripMenuItem)
        Me.GetSubPathSearchSpeedToolStripMenuItem.Name = "GetSubPathSearchSpeedToolStripMenuItem"
        Me.GetSubPathSearchSpeedToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.GetSubPathSearchSpeedToolStripMenuItem.Text = "Angle from a line"
        '
        'GetTextAngleToolStripMenuItem
        '
        Me.ContextMenuStripLaser.Items.Add(Me.GetTextAngleToolStripMenuItem)
        Me.GetTextAngleToolStripMenuItem.Name = "GetTextAngleToolStripMenuItem"
        Me.GetTextAngleToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.GetTextAngleToolStripMenuItem.Text = "Text angle from a line"
        '
        'SelectUnderTheShapeToolStripMenuItem
        '
        Me.ContextMenuStrip6.Items.Add(Me.SelectUnderTheShapeToolStripMenuItem)
        Me.SelectUnderTheShapeToolStripMenuItem.Name = "SelectUnderTheShapeToolStripMenuItem"
        Me.SelectUnderTheShapeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SelectUnderTheShapeToolStripMenuItem.Text = "Select under the shape"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.ContextMenuStrip1.Items.Add(Me.CheckForUpdatesToolStripMenuItem)
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        '
        'VersionToolStripMenuItem
        '
        Me.ContextMenuStrip1.Items.Add(Me.VersionToolStripMenuItem)
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.VersionToolStripMenuItem.Text = "1.0.0.0"
        Me.pnlTools.Controls.Add(Me.grbLaser)
        CType(Me.LaserspeedTextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserspeedTextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DecimalLineDistanceTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraviergeschwindigkeitNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchnittgeschwindigkeitNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZeilenabstandNumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserspeedTextBox102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserspeedTextBox112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DecimalLineDistanceTextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserspeedTextBox0111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserpowerNumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserspeedTextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserpowerNumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaserAngleNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllschriftWinkelCorelNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbLaser.ResumeLayout(False)
        Me.grbLaser.PerformLayout()

        Me.EqualSpacingAlongTheCurveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EqualSpacingAlongASingleSegmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EqualSpacingAlongEachSegmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        '
        'EqualSpacingAlongTheCurveToolStripMenuItem
        '
        Me.ContextMenuStrip5.Items.Add(Me.EqualSpacingAlongTheCurveToolStripMenuItem)
        Me.EqualSpacingAlongTheCurveToolStripMenuItem.Name = "EqualSpacingAlongTheCurveToolStripMenuItem"
        Me.EqualSpacingAlongTheCurveToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.EqualSpacingAlongTheCurveToolStripMenuItem.Text = "Equal spacing along the curve"
        '
        'EqualSpacingAlongASingleSegmentToolStripMenuItem
        '
        Me.ContextMenuStrip5.Items.Add(Me.EqualSpacingAlongASingleSegmentToolStripMenuItem)
        Me.EqualSpacingAlongASingleSegmentToolStripMenuItem.Name = "EqualSpacingAlongASingleSegmentToolStripMenuItem"
        Me.EqualSpacingAlongASingleSegmentToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.EqualSpacingAlongASingleSegmentToolStripMenuItem.Text = "Equal spacing along a single segment"
        '
        'EqualSpacingAlongEachSegmentsToolStripMenuItem
        '
        Me.ContextMenuStrip5.Items.Add(Me.EqualSpacingAlongEachSegmentsToolStripMenuItem)
        Me.EqualSpacingAlongEachSegmentsToolStripMenuItem.Name = "EqualSpacingAlongEachSegmentsToolStripMenuItem"
        Me.EqualSpacingAlongEachSegmentsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.EqualSpacingAlongEachSegmentsToolStripMenuItem.Text = "Equal spacing along each segment"
        Me.grbContour = New System.Windows.Forms.GroupBox
        Me.lblOffset = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.NumericUpDown
        Me.lblSpacing = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.NumericUpDown
        Me.lblRingGap = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.NumericUpDown
        Me.lblRings = New System.Windows.Forms.Label
        Me.SpinButton1 = New System.Windows.Forms.NumericUpDown
        Me.combobox = New System.Windows.Forms.ComboBox
        Me.modFinal = New System.Windows.Forms.CheckBox
        Me.modOut = New System.Windows.Forms.CheckBox
        Me.modClosed = New System.Windows.Forms.CheckBox
        Me.modSelPoint = New System.Windows.Forms.CheckBox
        Me.modRoute = New System.Windows.Forms.CheckBox
        Me.btnGenerar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbContour.SuspendLayout()
        '
        'grbContour
        '
        Me.grbContour.Controls.Add(Me.lblOffset)
        Me.grbContour.Controls.Add(Me.TextBox1)
        Me.grbContour.Controls.Add(Me.lblSpacing)
        Me.grbContour.Controls.Add(Me.TextBox2)
        Me.grbContour.Controls.Add(Me.lblRingGap)
        Me.grbContour.Controls.Add(Me.TextBox3)
        Me.grbContour.Controls.Add(Me.lblRings)
        Me.grbContour.Controls.Add(Me.SpinButton1)
        Me.grbContour.Controls.Add(Me.combobox)
        Me.grbContour.Controls.Add(Me.modFinal)
        Me.grbContour.Controls.Add(Me.modOut)
        Me.grbContour.Controls.Add(Me.modClosed)
        Me.grbContour.Controls.Add(Me.modSelPoint)
        Me.grbContour.Controls.Add(Me.modRoute)
        Me.grbContour.Controls.Add(Me.btnGenerar)
        Me.grbContour.Controls.Add(Me.btnCancelar)
        Me.grbContour.Name = "grbContour"
        Me.grbContour.Size = New System.Drawing.Size(270, 180)
        Me.grbContour.TabStop = False
        Me.grbContour.Text = "LEDs along an outline"
        '
        'lblOffset
        '
        Me.lblOffset.Location = New System.Drawing.Point(6, 22)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(60, 13)
        Me.lblOffset.Text = "Offset"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(70, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.DecimalPlaces = 2
        Me.TextBox1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TextBox1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        '
        'lblSpacing
        '
        Me.lblSpacing.Location = New System.Drawing.Point(136, 22)
        Me.lblSpacing.Name = "lblSpacing"
        Me.lblSpacing.Size = New System.Drawing.Size(60, 13)
        Me.lblSpacing.Text = "Spacing"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(200, 19)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2.DecimalPlaces = 2
        Me.TextBox2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblRingGap
        '
        Me.lblRingGap.Location = New System.Drawing.Point(6, 48)
        Me.lblRingGap.Name = "lblRingGap"
        Me.lblRingGap.Size = New System.Drawing.Size(60, 13)
        Me.lblRingGap.Text = "Ring gap"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(70, 45)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(60, 20)
        Me.TextBox3.DecimalPlaces = 2
        Me.TextBox3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblRings
        '
        Me.lblRings.Location = New System.Drawing.Point(136, 48)
        Me.lblRings.Name = "lblRings"
        Me.lblRings.Size = New System.Drawing.Size(60, 13)
        Me.lblRings.Text = "Rings"
        '
        'SpinButton1
        '
        Me.SpinButton1.Location = New System.Drawing.Point(200, 45)
        Me.SpinButton1.Name = "SpinButton1"
        Me.SpinButton1.Size = New System.Drawing.Size(60, 20)
        Me.SpinButton1.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.SpinButton1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'combobox
        '
        Me.combobox.Location = New System.Drawing.Point(6, 71)
        Me.combobox.Name = "combobox"
        Me.combobox.Size = New System.Drawing.Size(125, 21)
        Me.combobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combobox.Items.AddRange(New Object() {"Mitered", "Round", "Bevel", "Mitered bevel"})
        '
        'modFinal
        '
        Me.modFinal.Location = New System.Drawing.Point(135, 73)
        Me.modFinal.Name = "modFinal"
        Me.modFinal.Size = New System.Drawing.Size(130, 17)
        Me.modFinal.Text = "Pick the LED"
        Me.modFinal.UseVisualStyleBackColor = True
        '
        'modOut
        '
        Me.modOut.Location = New System.Drawing.Point(6, 96)
        Me.modOut.Name = "modOut"
        Me.modOut.Size = New System.Drawing.Size(125, 17)
        Me.modOut.Text = "Colour from shape"
        Me.modOut.UseVisualStyleBackColor = True
        '
        'modClosed
        '
        Me.modClosed.Location = New System.Drawing.Point(135, 96)
        Me.modClosed.Name = "modClosed"
        Me.modClosed.Size = New System.Drawing.Size(130, 17)
        Me.modClosed.Text = "On the outline"
        Me.modClosed.UseVisualStyleBackColor = True
        '
        'modSelPoint
        '
        Me.modSelPoint.Location = New System.Drawing.Point(6, 117)
        Me.modSelPoint.Name = "modSelPoint"
        Me.modSelPoint.Size = New System.Drawing.Size(125, 17)
        Me.modSelPoint.Text = "Split at corners"
        Me.modSelPoint.UseVisualStyleBackColor = True
        '
        'modRoute
        '
        Me.modRoute.Location = New System.Drawing.Point(135, 117)
        Me.modRoute.Name = "modRoute"
        Me.modRoute.Size = New System.Drawing.Size(130, 17)
        Me.modRoute.Text = "Keep ring guides"
        Me.modRoute.UseVisualStyleBackColor = True
        '
        'btnGenerar
        '
        Me.btnGenerar.Location = New System.Drawing.Point(6, 142)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(125, 25)
        Me.btnGenerar.Text = "Lay LEDs"
        Me.btnGenerar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(135, 142)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(125, 25)
        Me.btnCancelar.Text = "Undo"
        Me.btnCancelar.UseVisualStyleBackColor = True
        Me.pnlTools.Controls.Add(Me.grbContour)
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbContour.ResumeLayout(False)
        Me.grbContour.PerformLayout()

        Me.grbBlend = New System.Windows.Forms.GroupBox
        Me.lblBlendStep = New System.Windows.Forms.Label
        Me.toNumStep = New System.Windows.Forms.NumericUpDown
        Me.lblBlendRange = New System.Windows.Forms.Label
        Me.toNumRange = New System.Windows.Forms.NumericUpDown
        Me.chk_Medien = New System.Windows.Forms.CheckBox
        Me.chk_Langer = New System.Windows.Forms.CheckBox
        Me.chk_Farbe = New System.Windows.Forms.CheckBox
        Me.chk_split = New System.Windows.Forms.CheckBox
        Me.chk_del = New System.Windows.Forms.CheckBox
        Me.rbMulti = New System.Windows.Forms.RadioButton
        Me.rbSel = New System.Windows.Forms.RadioButton
        Me.btnStopen = New System.Windows.Forms.Button
        Me.btnIni = New System.Windows.Forms.Button
        Me.BlendFillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.toNumStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.toNumRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBlend.SuspendLayout()
        '
        'grbBlend
        '
        Me.grbBlend.Controls.Add(Me.lblBlendStep)
        Me.grbBlend.Controls.Add(Me.toNumStep)
        Me.grbBlend.Controls.Add(Me.lblBlendRange)
        Me.grbBlend.Controls.Add(Me.toNumRange)
        Me.grbBlend.Controls.Add(Me.chk_Medien)
        Me.grbBlend.Controls.Add(Me.chk_Langer)
        Me.grbBlend.Controls.Add(Me.chk_Farbe)
        Me.grbBlend.Controls.Add(Me.chk_split)
        Me.grbBlend.Controls.Add(Me.chk_del)
        Me.grbBlend.Controls.Add(Me.rbMulti)
        Me.grbBlend.Controls.Add(Me.rbSel)
        Me.grbBlend.Controls.Add(Me.btnStopen)
        Me.grbBlend.Controls.Add(Me.btnIni)
        Me.grbBlend.Name = "grbBlend"
        Me.grbBlend.Size = New System.Drawing.Size(270, 170)
        Me.grbBlend.TabStop = False
        Me.grbBlend.Text = "Blend fill"
        '
        'lblBlendStep
        '
        Me.lblBlendStep.Location = New System.Drawing.Point(6, 22)
        Me.lblBlendStep.Name = "lblBlendStep"
        Me.lblBlendStep.Size = New System.Drawing.Size(60, 13)
        Me.lblBlendStep.Text = "Steps"
        '
        'toNumStep
        '
        Me.toNumStep.Location = New System.Drawing.Point(70, 19)
        Me.toNumStep.Name = "toNumStep"
        Me.toNumStep.Size = New System.Drawing.Size(60, 20)
        Me.toNumStep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.toNumStep.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.toNumStep.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblBlendRange
        '
        Me.lblBlendRange.Location = New System.Drawing.Point(136, 22)
        Me.lblBlendRange.Name = "lblBlendRange"
        Me.lblBlendRange.Size = New System.Drawing.Size(60, 13)
        Me.lblBlendRange.Text = "Spacing"
        '
        'toNumRange
        '
        Me.toNumRange.Location = New System.Drawing.Point(200, 19)
        Me.toNumRange.Name = "toNumRange"
        Me.toNumRange.Size = New System.Drawing.Size(60, 20)
        Me.toNumRange.DecimalPlaces = 3
        Me.toNumRange.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.toNumRange.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chk_Medien
        '
        Me.chk_Medien.Location = New System.Drawing.Point(6, 45)
        Me.chk_Medien.Name = "chk_Medien"
        Me.chk_Medien.Size = New System.Drawing.Size(160, 17)
        Me.chk_Medien.Text = "Towards start-end line"
        Me.chk_Medien.UseVisualStyleBackColor = True
        '
        'chk_Langer
        '
        Me.chk_Langer.Location = New System.Drawing.Point(170, 45)
        Me.chk_Langer.Name = "chk_Langer"
        Me.chk_Langer.Size = New System.Drawing.Size(95, 17)
        Me.chk_Langer.Text = "Lines only"
        Me.chk_Langer.UseVisualStyleBackColor = True
        '
        'chk_Farbe
        '
        Me.chk_Farbe.Location = New System.Drawing.Point(6, 66)
        Me.chk_Farbe.Name = "chk_Farbe"
        Me.chk_Farbe.Size = New System.Drawing.Size(160, 17)
        Me.chk_Farbe.Text = "Colour from piece"
        Me.chk_Farbe.UseVisualStyleBackColor = True
        '
        'chk_split
        '
        Me.chk_split.Location = New System.Drawing.Point(170, 66)
        Me.chk_split.Name = "chk_split"
        Me.chk_split.Size = New System.Drawing.Size(95, 17)
        Me.chk_split.Text = "Split at cusps"
        Me.chk_split.UseVisualStyleBackColor = True
        '
        'chk_del
        '
        Me.chk_del.Location = New System.Drawing.Point(6, 87)
        Me.chk_del.Name = "chk_del"
        Me.chk_del.Size = New System.Drawing.Size(160, 17)
        Me.chk_del.Text = "Keep cut pieces"
        Me.chk_del.UseVisualStyleBackColor = True
        '
        'rbMulti
        '
        Me.rbMulti.Location = New System.Drawing.Point(6, 110)
        Me.rbMulti.Name = "rbMulti"
        Me.rbMulti.Size = New System.Drawing.Size(120, 17)
        Me.rbMulti.Text = "Module template"
        Me.rbMulti.Checked = True
        Me.rbMulti.UseVisualStyleBackColor = True
        '
        'rbSel
        '
        Me.rbSel.Location = New System.Drawing.Point(136, 110)
        Me.rbSel.Name = "rbSel"
        Me.rbSel.Size = New System.Drawing.Size(120, 17)
        Me.rbSel.Text = "Clicked shape"
        Me.rbSel.UseVisualStyleBackColor = True
        '
        'btnStopen
        '
        Me.btnStopen.Location = New System.Drawing.Point(6, 135)
        Me.btnStopen.Name = "btnStopen"
        Me.btnStopen.Size = New System.Drawing.Size(125, 25)
        Me.btnStopen.Text = "Undo"
        Me.btnStopen.UseVisualStyleBackColor = True
        '
        'btnIni
        '
        Me.btnIni.Location = New System.Drawing.Point(135, 135)
        Me.btnIni.Name = "btnIni"
        Me.btnIni.Size = New System.Drawing.Size(125, 25)
        Me.btnIni.Text = "Load settings"
        Me.btnIni.UseVisualStyleBackColor = True
        '
        'BlendFillToolStripMenuItem
        '
        Me.ContextMenuStrip7.Items.Add(Me.BlendFillToolStripMenuItem)
        Me.BlendFillToolStripMenuItem.Name = "BlendFillToolStripMenuItem"
        Me.BlendFillToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.BlendFillToolStripMenuItem.Text = "Blend fill"
        Me.pnlTools.Controls.Add(Me.grbBlend)
        CType(Me.toNumStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.toNumRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBlend.ResumeLayout(False)
        Me.grbBlend.PerformLayout()
        Me.grbGroups = New System.Windows.Forms.GroupBox
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.grbGroups.SuspendLayout()
        '
        'grbGroups
        '
        Me.grbGroups.Controls.Add(Me.Button19)
        Me.grbGroups.Controls.Add(Me.Button20)
        Me.grbGroups.Name = "grbGroups"
        Me.grbGroups.Size = New System.Drawing.Size(270, 55)
        Me.grbGroups.TabStop = False
        Me.grbGroups.Text = "Groups"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(6, 19)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(125, 25)
        Me.Button19.Text = "Delete overlapping"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(135, 19)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(125, 25)
        Me.Button20.Text = "Keep only groups"
        Me.Button20.UseVisualStyleBackColor = True
        Me.pnlTools.Controls.Add(Me.grbGroups)
        Me.grbGroups.ResumeLayout(False)
        Me.grbGroups.PerformLayout()
        Me.grbShapes = New System.Windows.Forms.GroupBox
        Me.btnUserS = New System.Windows.Forms.Button
        Me.btnCarrS = New System.Windows.Forms.Button
        Me.btnLOKS = New System.Windows.Forms.Button
        Me.btnLEDS = New System.Windows.Forms.Button
        Me.btnBitmS = New System.Windows.Forms.Button
        Me.btnexp = New System.Windows.Forms.Button
        Me.gbMainUnits = New System.Windows.Forms.GroupBox
        Me.btnPDMain = New System.Windows.Forms.Button
        Me.btnBitM = New System.Windows.Forms.Button
        Me.btnSpliceID = New System.Windows.Forms.Button
        Me.gbShape1 = New System.Windows.Forms.GroupBox
        Me.nud1(0) = New System.Windows.Forms.NumericUpDown
        Me.nud1(1) = New System.Windows.Forms.NumericUpDown
        Me.nud1(2) = New System.Windows.Forms.NumericUpDown
        Me.nud1(3) = New System.Windows.Forms.NumericUpDown
        Me.nud1(4) = New System.Windows.Forms.NumericUpDown
        Me.nud1(5) = New System.Windows.Forms.NumericUpDown
        Me.nud1(6) = New System.Windows.Forms.NumericUpDown
        Me.nud1(7) = New System.Windows.Forms.NumericUpDown
        Me.nud1(8) = New System.Windows.Forms.NumericUpDown
        Me.nud1(9) = New System.Windows.Forms.NumericUpDown
        Me.nud1(10) = New System.Windows.Forms.NumericUpDown
        Me.nud1(11) = New System.Windows.Forms.NumericUpDown
        Me.nud1(12) = New System.Windows.Forms.NumericUpDown
        Me.nud1(13) = New System.Windows.Forms.NumericUpDown
        Me.udUnit(0) = New System.Windows.Forms.NumericUpDown
        Me.udUnit(1) = New System.Windows.Forms.NumericUpDown
        Me.udUnit(2) = New System.Windows.Forms.NumericUpDown
        Me.udUnit(3) = New System.Windows.Forms.NumericUpDown
        Me.udShape(0) = New System.Windows.Forms.NumericUpDown
        Me.udShape(1) = New System.Windows.Forms.NumericUpDown
        Me.udSimp = New System.Windows.Forms.NumericUpDown
        Me.chlSh = New System.Windows.Forms.CheckBox
        Me.mR2 = New System.Windows.Forms.CheckBox
        Me.gbLOK = New System.Windows.Forms.GroupBox
        Me.gbLED = New System.Windows.Forms.GroupBox
        Me.gbBitmap = New System.Windows.Forms.GroupBox
        Me.gbOther = New System.Windows.Forms.GroupBox
        Me.ShpD120520ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SameNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SameSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeHorizontalSpacingEqualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeVerticalSpacingEqualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.nud1(0), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(1), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(2), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(3), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(4), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(5), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(6), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(7), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(8), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(9), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(10), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(11), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(12), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1(13), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udUnit(0), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udUnit(1), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udUnit(2), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udUnit(3), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udShape(0), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udShape(1), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSimp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbShapes.SuspendLayout()
        Me.gbMainUnits.SuspendLayout()
        Me.gbShape1.SuspendLayout()
        Me.gbLOK.SuspendLayout()
        Me.gbLED.SuspendLayout()
        Me.gbBitmap.SuspendLayout()
        Me.gbOther.SuspendLayout()
        '
        'grbShapes
        '
        Me.grbShapes.Controls.Add(Me.btnUserS)
        Me.grbShapes.Controls.Add(Me.btnCarrS)
        Me.grbShapes.Controls.Add(Me.btnLOKS)
        Me.grbShapes.Controls.Add(Me.btnLEDS)
        Me.grbShapes.Controls.Add(Me.btnBitmS)
        Me.grbShapes.Controls.Add(Me.gbMainUnits)
        Me.grbShapes.Controls.Add(Me.gbShape1)
        Me.grbShapes.Controls.Add(Me.gbLOK)
        Me.grbShapes.Controls.Add(Me.gbLED)
        Me.grbShapes.Controls.Add(Me.gbBitmap)
        Me.grbShapes.Controls.Add(Me.gbOther)
        Me.grbShapes.Name = "grbShapes"
        Me.grbShapes.Size = New System.Drawing.Size(270, 322)
        Me.grbShapes.TabStop = False
        Me.grbShapes.Text = "Shape panel"
        '
        'btnUserS
        '
        Me.btnUserS.Location = New System.Drawing.Point(6, 16)
        Me.btnUserS.Name = "btnUserS"
        Me.btnUserS.Size = New System.Drawing.Size(40, 23)
        Me.btnUserS.Text = "User"
        Me.btnUserS.UseVisualStyleBackColor = True
        '
        'btnCarrS
        '
        Me.btnCarrS.Location = New System.Drawing.Point(49, 16)
        Me.btnCarrS.Name = "btnCarrS"
        Me.btnCarrS.Size = New System.Drawing.Size(40, 23)
        Me.btnCarrS.Text = "Carr"
        Me.btnCarrS.UseVisualStyleBackColor = True
        '
        'btnLOKS
        '
        Me.btnLOKS.Location = New System.Drawing.Point(92, 16)
        Me.btnLOKS.Name = "btnLOKS"
        Me.btnLOKS.Size = New System.Drawing.Size(40, 23)
        Me.btnLOKS.Text = "LOK"
        Me.btnLOKS.UseVisualStyleBackColor = True
        '
        'btnLEDS
        '
        Me.btnLEDS.Location = New System.Drawing.Point(135, 16)
        Me.btnLEDS.Name = "btnLEDS"
        Me.btnLEDS.Size = New System.Drawing.Size(40, 23)
        Me.btnLEDS.Text = "LED"
        Me.btnLEDS.UseVisualStyleBackColor = True
        '
        'btnBitmS
        '
        Me.btnBitmS.Location = New System.Drawing.Point(178, 16)
        Me.btnBitmS.Name = "btnBitmS"
        Me.btnBitmS.Size = New System.Drawing.Size(40, 23)
        Me.btnBitmS.Text = "Bitm"
        Me.btnBitmS.UseVisualStyleBackColor = True
        '
        'btnexp
        '
        Me.btnexp.Location = New System.Drawing.Point(190, 439)
        Me.btnexp.Name = "btnexp"
        Me.btnexp.Size = New System.Drawing.Size(40, 23)
        Me.btnexp.Text = "<>"
        Me.btnexp.UseVisualStyleBackColor = True
        '
        'gbMainUnits
        '
        Me.gbMainUnits.Controls.Add(Me.btnPDMain)
        Me.gbMainUnits.Controls.Add(Me.btnBitM)
        Me.gbMainUnits.Controls.Add(Me.btnSpliceID)
        Me.gbMainUnits.Location = New System.Drawing.Point(6, 42)
        Me.gbMainUnits.Name = "gbMainUnits"
        Me.gbMainUnits.Size = New System.Drawing.Size(258, 48)
        Me.gbMainUnits.TabStop = False
        Me.gbMainUnits.Text = "Units"
        '
        'btnPDMain
        '
        Me.btnPDMain.Location = New System.Drawing.Point(6, 16)
        Me.btnPDMain.Name = "btnPDMain"
        Me.btnPDMain.Size = New System.Drawing.Size(80, 23)
        Me.btnPDMain.Text = "Spacing"
        Me.btnPDMain.UseVisualStyleBackColor = True
        '
        'btnBitM
        '
        Me.btnBitM.Location = New System.Drawing.Point(88, 16)
        Me.btnBitM.Name = "btnBitM"
        Me.btnBitM.Size = New System.Drawing.Size(80, 23)
        Me.btnBitM.Text = "Select"
        Me.btnBitM.UseVisualStyleBackColor = True
        '
        'btnSpliceID
        '
        Me.btnSpliceID.Location = New System.Drawing.Point(170, 16)
        Me.btnSpliceID.Name = "btnSpliceID"
        Me.btnSpliceID.Size = New System.Drawing.Size(82, 23)
        Me.btnSpliceID.Text = "Replace"
        Me.btnSpliceID.UseVisualStyleBackColor = True
        '
        'gbShape1
        '
        Me.gbShape1.Controls.Add(Me.nud1(0))
        Me.gbShape1.Controls.Add(Me.nud1(1))
        Me.gbShape1.Controls.Add(Me.nud1(2))
        Me.gbShape1.Controls.Add(Me.nud1(3))
        Me.gbShape1.Controls.Add(Me.nud1(4))
        Me.gbShape1.Controls.Add(Me.nud1(5))
        Me.gbShape1.Controls.Add(Me.nud1(6))
        Me.gbShape1.Controls.Add(Me.nud1(7))
        Me.gbShape1.Controls.Add(Me.nud1(8))
        Me.gbShape1.Controls.Add(Me.nud1(9))
        Me.gbShape1.Controls.Add(Me.nud1(10))
        Me.gbShape1.Controls.Add(Me.nud1(11))
        Me.gbShape1.Controls.Add(Me.nud1(12))
        Me.gbShape1.Controls.Add(Me.nud1(13))
        Me.gbShape1.Controls.Add(Me.udUnit(0))
        Me.gbShape1.Controls.Add(Me.udUnit(1))
        Me.gbShape1.Controls.Add(Me.udUnit(2))
        Me.gbShape1.Controls.Add(Me.udUnit(3))
        Me.gbShape1.Controls.Add(Me.udShape(0))
        Me.gbShape1.Controls.Add(Me.udShape(1))
        Me.gbShape1.Controls.Add(Me.udSimp)
        Me.gbShape1.Controls.Add(Me.chlSh)
        Me.gbShape1.Controls.Add(Me.mR2)
        Me.gbShape1.Location = New System.Drawing.Point(6, 92)
        Me.gbShape1.Name = "gbShape1"
        Me.gbShape1.Size = New System.Drawing.Size(258, 190)
        Me.gbShape1.TabStop = False
        Me.gbShape1.Text = "Shape"
        '
        'nud1(0)
        '
        Me.nud1(0).Location = New System.Drawing.Point(6, 16)
        Me.nud1(0).DecimalPlaces = 2
        Me.nud1(0).Name = "nud10"
        Me.nud1(0).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(1)
        '
        Me.nud1(1).Location = New System.Drawing.Point(68, 16)
        Me.nud1(1).DecimalPlaces = 2
        Me.nud1(1).Name = "nud11"
        Me.nud1(1).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(2)
        '
        Me.nud1(2).Location = New System.Drawing.Point(130, 16)
        Me.nud1(2).DecimalPlaces = 2
        Me.nud1(2).Name = "nud12"
        Me.nud1(2).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(3)
        '
        Me.nud1(3).Location = New System.Drawing.Point(192, 16)
        Me.nud1(3).DecimalPlaces = 2
        Me.nud1(3).Name = "nud13"
        Me.nud1(3).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(4)
        '
        Me.nud1(4).Location = New System.Drawing.Point(6, 40)
        Me.nud1(4).DecimalPlaces = 2
        Me.nud1(4).Name = "nud14"
        Me.nud1(4).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(5)
        '
        Me.nud1(5).Location = New System.Drawing.Point(68, 40)
        Me.nud1(5).DecimalPlaces = 2
        Me.nud1(5).Name = "nud15"
        Me.nud1(5).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(6)
        '
        Me.nud1(6).Location = New System.Drawing.Point(130, 40)
        Me.nud1(6).DecimalPlaces = 2
        Me.nud1(6).Name = "nud16"
        Me.nud1(6).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(7)
        '
        Me.nud1(7).Location = New System.Drawing.Point(192, 40)
        Me.nud1(7).DecimalPlaces = 2
        Me.nud1(7).Name = "nud17"
        Me.nud1(7).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(8)
        '
        Me.nud1(8).Location = New System.Drawing.Point(6, 64)
        Me.nud1(8).DecimalPlaces = 2
        Me.nud1(8).Name = "nud18"
        Me.nud1(8).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(9)
        '
        Me.nud1(9).Location = New System.Drawing.Point(68, 64)
        Me.nud1(9).DecimalPlaces = 2
        Me.nud1(9).Name = "nud19"
        Me.nud1(9).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(10)
        '
        Me.nud1(10).Location = New System.Drawing.Point(130, 64)
        Me.nud1(10).DecimalPlaces = 2
        Me.nud1(10).Name = "nud110"
        Me.nud1(10).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(11)
        '
        Me.nud1(11).Location = New System.Drawing.Point(192, 64)
        Me.nud1(11).DecimalPlaces = 2
        Me.nud1(11).Name = "nud111"
        Me.nud1(11).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(12)
        '
        Me.nud1(12).Location = New System.Drawing.Point(6, 88)
        Me.nud1(12).DecimalPlaces = 2
        Me.nud1(12).Name = "nud112"
        Me.nud1(12).Size = New System.Drawing.Size(58, 20)
        '
        'nud1(13)
        '
        Me.nud1(13).Location = New System.Drawing.Point(68, 88)
        Me.nud1(13).DecimalPlaces = 2
        Me.nud1(13).Name = "nud113"
        Me.nud1(13).Size = New System.Drawing.Size(58, 20)
        '
        'udUnit(0)
        '
        Me.udUnit(0).Location = New System.Drawing.Point(6, 112)
        Me.udUnit(0).Name = "udUnit0"
        Me.udUnit(0).Size = New System.Drawing.Size(58, 20)
        '
        'udUnit(1)
        '
        Me.udUnit(1).Location = New System.Drawing.Point(68, 112)
        Me.udUnit(1).Name = "udUnit1"
        Me.udUnit(1).Size = New System.Drawing.Size(58, 20)
        '
        'udUnit(2)
        '
        Me.udUnit(2).Location = New System.Drawing.Point(130, 112)
        Me.udUnit(2).Name = "udUnit2"
        Me.udUnit(2).Size = New System.Drawing.Size(58, 20)
        '
        'udUnit(3)
        '
        Me.udUnit(3).Location = New System.Drawing.Point(192, 112)
        Me.udUnit(3).Name = "udUnit3"
        Me.udUnit(3).Size = New System.Drawing.Size(58, 20)
        '
        'udShape(0)
        '
        Me.udShape(0).Location = New System.Drawing.Point(6, 136)
        Me.udShape(0).Name = "udShape0"
        Me.udShape(0).Size = New System.Drawing.Size(58, 20)
        '
        'udShape(1)
        '
        Me.udShape(1).Location = New System.Drawing.Point(68, 136)
        Me.udShape(1).Name = "udShape1"
        Me.udShape(1).Size = New System.Drawing.Size(58, 20)
        '
        'udSimp
        '
        Me.udSimp.Location = New System.Drawing.Point(130, 136)
        Me.udSimp.Name = "udSimp"
        Me.udSimp.Size = New System.Drawing.Size(58, 20)
        '
        'chlSh
        '
        Me.chlSh.Location = New System.Drawing.Point(192, 136)
        Me.chlSh.Name = "chlSh"
        Me.chlSh.Size = New System.Drawing.Size(60, 20)
        Me.chlSh.Text = "Shape"
        Me.chlSh.UseVisualStyleBackColor = True
        '
        'mR2
        '
        Me.mR2.Location = New System.Drawing.Point(6, 160)
        Me.mR2.Name = "mR2"
        Me.mR2.Size = New System.Drawing.Size(60, 20)
        Me.mR2.Text = "R2"
        Me.mR2.UseVisualStyleBackColor = True
        '
        'gbLOK
        '
        Me.gbLOK.Location = New System.Drawing.Point(6, 286)
        Me.gbLOK.Name = "gbLOK"
        Me.gbLOK.Size = New System.Drawing.Size(60, 30)
        Me.gbLOK.TabStop = False
        Me.gbLOK.Text = "LOK"
        '
        'gbLED
        '
        Me.gbLED.Location = New System.Drawing.Point(70, 286)
        Me.gbLED.Name = "gbLED"
        Me.gbLED.Size = New System.Drawing.Size(60, 30)
        Me.gbLED.TabStop = False
        Me.gbLED.Text = "LED"
        '
        'gbBitmap
        '
        Me.gbBitmap.Location = New System.Drawing.Point(134, 286)
        Me.gbBitmap.Name = "gbBitmap"
        Me.gbBitmap.Size = New System.Drawing.Size(60, 30)
        Me.gbBitmap.TabStop = False
        Me.gbBitmap.Text = "Bitmap"
        '
        'gbOther
        '
        Me.gbOther.Location = New System.Drawing.Point(198, 286)
        Me.gbOther.Name = "gbOther"
        Me.gbOther.Size = New System.Drawing.Size(60, 30)
        Me.gbOther.TabStop = False
        Me.gbOther.Text = "Other"
        '
        'ShpD120520ToolStripMenuItem
        '
        Me.ShpD120520ToolStripMenuItem.Checked = True
        Me.ShpD120520ToolStripMenuItem.CheckOnClick = True
        Me.ShpD120520ToolStripMenuItem.Name = "ShpD120520ToolStripMenuItem"
        Me.ShpD120520ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ShpD120520ToolStripMenuItem.Text = "Shp D120520"
        Me.ContextMenuStrip1.Items.Add(Me.ShpD120520ToolStripMenuItem)
        '
        'ActivationToolStripMenuItem
        '
        Me.ActivationToolStripMenuItem.Name = "ActivationToolStripMenuItem"
        Me.ActivationToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ActivationToolStripMenuItem.Text = "Activation"
        Me.ContextMenuStrip1.Items.Add(Me.ActivationToolStripMenuItem)
        '
        'SameNameToolStripMenuItem
        '
        Me.SameNameToolStripMenuItem.Name = "SameNameToolStripMenuItem"
        Me.SameNameToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SameNameToolStripMenuItem.Text = "Same name"
        Me.ContextMenuStrip2.Items.Add(Me.SameNameToolStripMenuItem)
        '
        'SameSizeToolStripMenuItem
        '
        Me.SameSizeToolStripMenuItem.Name = "SameSizeToolStripMenuItem"
        Me.SameSizeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SameSizeToolStripMenuItem.Text = "Same size"
        Me.ContextMenuStrip2.Items.Add(Me.SameSizeToolStripMenuItem)
        '
        'MakeHorizontalSpacingEqualToolStripMenuItem
        '
        Me.MakeHorizontalSpacingEqualToolStripMenuItem.Name = "MakeHorizontalSpacingEqualToolStripMenuItem"
        Me.MakeHorizontalSpacingEqualToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MakeHorizontalSpacingEqualToolStripMenuItem.Text = "Make horizontal spacing equal"
        Me.ContextMenuStrip4.Items.Add(Me.MakeHorizontalSpacingEqualToolStripMenuItem)
        '
        'MakeVerticalSpacingEqualToolStripMenuItem
        '
        Me.MakeVerticalSpacingEqualToolStripMenuItem.Name = "MakeVerticalSpacingEqualToolStripMenuItem"
        Me.MakeVerticalSpacingEqualToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MakeVerticalSpacingEqualToolStripMenuItem.Text = "Make vertical spacing equal"
        Me.ContextMenuStrip4.Items.Add(Me.MakeVerticalSpacingEqualToolStripMenuItem)
        Me.btnPrintSet = Me.ContextMenuStrip4
        Me.btnBitmUnits = Me.ContextMenuStrip2
        AddHandler Me.nud1(1).ValueChanged, AddressOf Me.chShape1
        AddHandler Me.udUnit(3).ValueChanged, AddressOf Me.chShape1
        AddHandler Me.nud1(3).ValueChanged, AddressOf Me.chShape2
        AddHandler Me.nud1(5).ValueChanged, AddressOf Me.chShape2
        AddHandler Me.nud1(0).ValueChanged, AddressOf Me.chShape2
        AddHandler Me.nud1(7).ValueChanged, AddressOf Me.chShape3
        AddHandler Me.nud1(9).ValueChanged, AddressOf Me.chShape3
        AddHandler Me.nud1(2).ValueChanged, AddressOf Me.chShape3
        AddHandler Me.nud1(11).ValueChanged, AddressOf Me.chShape4
        AddHandler Me.nud1(13).ValueChanged, AddressOf Me.chShape4
        AddHandler Me.nud1(4).ValueChanged, AddressOf Me.chShape4
        Me.pnlTools.Controls.Add(Me.grbShapes)
        CType(Me.nud1(0), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(1), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(2), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(3), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(4), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(5), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(6), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(7), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(8), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(9), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(10), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(11), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(12), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1(13), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udUnit(0), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udUnit(1), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udUnit(2), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udUnit(3), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udShape(0), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udShape(1), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSimp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOther.ResumeLayout(False)
        Me.gbOther.PerformLayout()
        Me.gbBitmap.ResumeLayout(False)
        Me.gbBitmap.PerformLayout()
        Me.gbLED.ResumeLayout(False)
        Me.gbLED.PerformLayout()
        Me.gbLOK.ResumeLayout(False)
        Me.gbLOK.PerformLayout()
        Me.gbShape1.ResumeLayout(False)
        Me.gbShape1.PerformLayout()
        Me.gbMainUnits.ResumeLayout(False)
        Me.gbMainUnits.PerformLayout()
        Me.grbShapes.ResumeLayout(False)
        Me.grbShapes.PerformLayout()
        Me.MatrixFillFromBitmapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        '
        'MatrixFillFromBitmapToolStripMenuItem
        '
        Me.MatrixFillFromBitmapToolStripMenuItem.Name = "MatrixFillFromBitmapToolStripMenuItem"
        Me.MatrixFillFromBitmapToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MatrixFillFromBitmapToolStripMenuItem.Text = "Matrix fill from bitmap"
        Me.ContextMenuStrip3.Items.Add(Me.MatrixFillFromBitmapToolStripMenuItem)
        Me.grbCenterline = New System.Windows.Forms.GroupBox
        Me.chkAutoOffset = New System.Windows.Forms.CheckBox
        Me.lblCntrOffset = New System.Windows.Forms.Label
        Me.txtCntrOffset = New System.Windows.Forms.NumericUpDown
        Me.lblOutline = New System.Windows.Forms.Label
        Me.txtOutline = New System.Windows.Forms.NumericUpDown
        Me.lblConv = New System.Windows.Forms.Label
        Me.numConv = New System.Windows.Forms.NumericUpDown
        Me.chkOuterSolid = New System.Windows.Forms.CheckBox
        Me.chkOutlineSize = New System.Windows.Forms.CheckBox
        Me.chkOuterOff = New System.Windows.Forms.CheckBox
        Me.chkShpDiscard = New System.Windows.Forms.CheckBox
        Me.radFillOpt = New System.Windows.Forms.RadioButton
        Me.radInnerOpt = New System.Windows.Forms.RadioButton
        Me.btnCenterline = New System.Windows.Forms.Button
        Me.btnCntrUndo = New System.Windows.Forms.Button
        Me.btnReport = New System.Windows.Forms.Button
        Me.SameColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.txtCntrOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOutline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numConv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbCenterline.SuspendLayout()
        '
        'grbCenterline
        '
        Me.grbCenterline.Controls.Add(Me.chkAutoOffset)
        Me.grbCenterline.Controls.Add(Me.lblCntrOffset)
        Me.grbCenterline.Controls.Add(Me.txtCntrOffset)
        Me.grbCenterline.Controls.Add(Me.lblOutline)
        Me.grbCenterline.Controls.Add(Me.txtOutline)
        Me.grbCenterline.Controls.Add(Me.lblConv)
        Me.grbCenterline.Controls.Add(Me.numConv)
        Me.grbCenterline.Controls.Add(Me.chkOuterSolid)
        Me.grbCenterline.Controls.Add(Me.chkOutlineSize)
        Me.grbCenterline.Controls.Add(Me.chkOuterOff)
        Me.grbCenterline.Controls.Add(Me.chkShpDiscard)
        Me.grbCenterline.Controls.Add(Me.radFillOpt)
        Me.grbCenterline.Controls.Add(Me.radInnerOpt)
        Me.grbCenterline.Controls.Add(Me.btnCenterline)
        Me.grbCenterline.Controls.Add(Me.btnCntrUndo)
        Me.grbCenterline.Controls.Add(Me.btnReport)
        Me.grbCenterline.Name = "grbCenterline"
        Me.grbCenterline.Size = New System.Drawing.Size(270, 170)
        Me.grbCenterline.TabStop = False
        Me.grbCenterline.Text = "Centre line"
        '
        'chkAutoOffset
        '
        Me.chkAutoOffset.Location = New System.Drawing.Point(6, 19)
        Me.chkAutoOffset.Name = "chkAutoOffset"
        Me.chkAutoOffset.Size = New System.Drawing.Size(125, 17)
        Me.chkAutoOffset.Text = "Auto offset"
        Me.chkAutoOffset.UseVisualStyleBackColor = True
        '
        'lblCntrOffset
        '
        Me.lblCntrOffset.Location = New System.Drawing.Point(136, 21)
        Me.lblCntrOffset.Name = "lblCntrOffset"
        Me.lblCntrOffset.Size = New System.Drawing.Size(60, 13)
        Me.lblCntrOffset.Text = "Offset"
        '
        'txtCntrOffset
        '
        Me.txtCntrOffset.Location = New System.Drawing.Point(200, 18)
        Me.txtCntrOffset.Name = "txtCntrOffset"
        Me.txtCntrOffset.Size = New System.Drawing.Size(60, 20)
        Me.txtCntrOffset.DecimalPlaces = 2
        Me.txtCntrOffset.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblOutline
        '
        Me.lblOutline.Location = New System.Drawing.Point(6, 47)
        Me.lblOutline.Name = "lblOutline"
        Me.lblOutline.Size = New System.Drawing.Size(60, 13)
        Me.lblOutline.Text = "Spacing"
        '
        'txtOutline
        '
        Me.txtOutline.Location = New System.Drawing.Point(70, 44)
        Me.txtOutline.Name = "txtOutline"
        Me.txtOutline.Size = New System.Drawing.Size(60, 20)
        Me.txtOutline.DecimalPlaces = 2
        Me.txtOutline.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblConv
        '
        Me.lblConv.Location = New System.Drawing.Point(136, 47)
        Me.lblConv.Name = "lblConv"
        Me.lblConv.Size = New System.Drawing.Size(60, 13)
        Me.lblConv.Text = "Smooth"
        '
        'numConv
        '
        Me.numConv.Location = New System.Drawing.Point(200, 44)
        Me.numConv.Name = "numConv"
        Me.numConv.Size = New System.Drawing.Size(60, 20)
        '
        'chkOuterSolid
        '
        Me.chkOuterSolid.Location = New System.Drawing.Point(6, 70)
        Me.chkOuterSolid.Name = "chkOuterSolid"
        Me.chkOuterSolid.Size = New System.Drawing.Size(125, 17)
        Me.chkOuterSolid.Text = "Pick the LED"
        Me.chkOuterSolid.UseVisualStyleBackColor = True
        '
        'chkOutlineSize
        '
        Me.chkOutlineSize.Location = New System.Drawing.Point(135, 70)
        Me.chkOutlineSize.Name = "chkOutlineSize"
        Me.chkOutlineSize.Size = New System.Drawing.Size(130, 17)
        Me.chkOutlineSize.Text = "Colour from shape"
        Me.chkOutlineSize.UseVisualStyleBackColor = True
        '
        'chkOuterOff
        '
        Me.chkOuterOff.Location = New System.Drawing.Point(6, 91)
        Me.chkOuterOff.Name = "chkOuterOff"
        Me.chkOuterOff.Size = New System.Drawing.Size(125, 17)
        Me.chkOuterOff.Text = "Split at cusps"
        Me.chkOuterOff.UseVisualStyleBackColor = True
        '
        'chkShpDiscard
        '
        Me.chkShpDiscard.Location = New System.Drawing.Point(135, 91)
        Me.chkShpDiscard.Name = "chkShpDiscard"
        Me.chkShpDiscard.Size = New System.Drawing.Size(130, 17)
        Me.chkShpDiscard.Text = "Keep the line"
        Me.chkShpDiscard.UseVisualStyleBackColor = True
        '
        'radFillOpt
        '
        Me.radFillOpt.Location = New System.Drawing.Point(6, 112)
        Me.radFillOpt.Name = "radFillOpt"
        Me.radFillOpt.Size = New System.Drawing.Size(125, 17)
        Me.radFillOpt.Text = "LEDs"
        Me.radFillOpt.Checked = True
        Me.radFillOpt.UseVisualStyleBackColor = True
        '
        'radInnerOpt
        '
        Me.radInnerOpt.Location = New System.Drawing.Point(135, 112)
        Me.radInnerOpt.Name = "radInnerOpt"
        Me.radInnerOpt.Size = New System.Drawing.Size(130, 17)
        Me.radInnerOpt.Text = "Trace only"
        Me.radInnerOpt.UseVisualStyleBackColor = True
        '
        'btnCenterline
        '
        Me.btnCenterline.Location = New System.Drawing.Point(6, 135)
        Me.btnCenterline.Name = "btnCenterline"
        Me.btnCenterline.Size = New System.Drawing.Size(80, 25)
        Me.btnCenterline.Text = "Centre line"
        Me.btnCenterline.UseVisualStyleBackColor = True
        '
        'btnCntrUndo
        '
        Me.btnCntrUndo.Location = New System.Drawing.Point(92, 135)
        Me.btnCntrUndo.Name = "btnCntrUndo"
        Me.btnCntrUndo.Size = New System.Drawing.Size(80, 25)
        Me.btnCntrUndo.Text = "Undo"
        Me.btnCntrUndo.UseVisualStyleBackColor = True
        '
        'btnReport
        '
        Me.btnReport.Location = New System.Drawing.Point(178, 135)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(82, 25)
        Me.btnReport.Text = "Report"
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'SameColorToolStripMenuItem
        '
        Me.ContextMenuStrip2.Items.Add(Me.SameColorToolStripMenuItem)
        Me.SameColorToolStripMenuItem.Name = "SameColorToolStripMenuItem"
        Me.SameColorToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SameColorToolStripMenuItem.Text = "Same colour"
        '
        'AboutToolStripMenuItem
        '
        Me.ContextMenuStrip1.Items.Add(Me.AboutToolStripMenuItem)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.pnlTools.Controls.Add(Me.grbCenterline)
        CType(Me.txtCntrOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numConv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbCenterline.ResumeLayout(False)
        Me.grbCenterline.PerformLayout()
        Me.grbMain = New System.Windows.Forms.GroupBox
        Me.grbLogoCntrl = New System.Windows.Forms.GroupBox
        Me.btnOperator = New System.Windows.Forms.Button
        Me.grbBottom = New System.Windows.Forms.GroupBox
        Me.btnTechno = New System.Windows.Forms.Button
        Me.grbTools = New System.Windows.Forms.GroupBox
        Me.btnTools = New System.Windows.Forms.Button
        Me.grbMain.SuspendLayout()
        Me.grbLogoCntrl.SuspendLayout()
        Me.grbBottom.SuspendLayout()
        Me.grbTools.SuspendLayout()
        '
        'grbMain
        '
        Me.grbMain.Controls.Add(Me.grbLogoCntrl)
        Me.grbMain.Controls.Add(Me.grbBottom)
        Me.grbMain.Controls.Add(Me.grbTools)
        Me.grbMain.Name = "grbMain"
        Me.grbMain.Size = New System.Drawing.Size(270, 80)
        Me.grbMain.TabStop = False
        Me.grbMain.Text = "Windows"
        '
        'grbLogoCntrl
        '
        Me.grbLogoCntrl.Controls.Add(Me.btnOperator)
        Me.grbLogoCntrl.Location = New System.Drawing.Point(6, 15)
        Me.grbLogoCntrl.Name = "grbLogoCntrl"
        Me.grbLogoCntrl.Size = New System.Drawing.Size(82, 55)
        Me.grbLogoCntrl.TabStop = False
        Me.grbLogoCntrl.Text = "Logo"
        '
        'btnOperator
        '
        Me.btnOperator.Location = New System.Drawing.Point(6, 19)
        Me.btnOperator.Name = "btnOperator"
        Me.btnOperator.Size = New System.Drawing.Size(70, 25)
        Me.btnOperator.Text = "Operator"
        Me.btnOperator.UseVisualStyleBackColor = True
        '
        'grbBottom
        '
        Me.grbBottom.Controls.Add(Me.btnTechno)
        Me.grbBottom.Location = New System.Drawing.Point(94, 15)
        Me.grbBottom.Name = "grbBottom"
        Me.grbBottom.Size = New System.Drawing.Size(82, 55)
        Me.grbBottom.TabStop = False
        Me.grbBottom.Text = "Bottom"
        '
        'btnTechno
        '
        Me.btnTechno.Location = New System.Drawing.Point(6, 19)
        Me.btnTechno.Name = "btnTechno"
        Me.btnTechno.Size = New System.Drawing.Size(70, 25)
        Me.btnTechno.Text = "Technology"
        Me.btnTechno.UseVisualStyleBackColor = True
        '
        'grbTools
        '
        Me.grbTools.Controls.Add(Me.btnTools)
        Me.grbTools.Location = New System.Drawing.Point(182, 15)
        Me.grbTools.Name = "grbTools"
        Me.grbTools.Size = New System.Drawing.Size(82, 55)
        Me.grbTools.TabStop = False
        Me.grbTools.Text = "Tools"
        '
        'btnTools
        '
        Me.btnTools.Location = New System.Drawing.Point(6, 19)
        Me.btnTools.Name = "btnTools"
        Me.btnTools.Size = New System.Drawing.Size(70, 25)
        Me.btnTools.Text = "Tools"
        Me.btnTools.UseVisualStyleBackColor = True
        Me.grbMain.Location = New System.Drawing.Point(3, 345)
        Me.grbTools.ResumeLayout(False)
        Me.grbBottom.ResumeLayout(False)
        Me.grbLogoCntrl.ResumeLayout(False)
        Me.grbMain.ResumeLayout(False)
        Me.grbSpiral = New System.Windows.Forms.GroupBox
        Me.lblSpiralLed = New System.Windows.Forms.Label
        Me.nudLedSize = New System.Windows.Forms.NumericUpDown
        Me.lblSpiralGap = New System.Windows.Forms.Label
        Me.nudSpacing = New System.Windows.Forms.NumericUpDown
        Me.chkUseRotationCenter = New System.Windows.Forms.CheckBox
        Me.chkIntersectObject = New System.Windows.Forms.CheckBox
        Me.chkCopyFill = New System.Windows.Forms.CheckBox
        Me.chkCurveSpiral = New System.Windows.Forms.CheckBox
        Me.chkRotateSpiral = New System.Windows.Forms.CheckBox
        Me.chkSkipSource = New System.Windows.Forms.CheckBox
        Me.chkSubPaths = New System.Windows.Forms.CheckBox
        Me.chkKeepIntersection = New System.Windows.Forms.CheckBox
        Me.ConvertEllipses = New System.Windows.Forms.Button
        Me.Undo = New System.Windows.Forms.Button
        Me.LoadSettings = New System.Windows.Forms.Button
        Me.SaveSettings = New System.Windows.Forms.Button
        Me.ObjetMultiples = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.SpirographeShapeCtl = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.SpiralStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.nudLedSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbSpiral.SuspendLayout()
        '
        'grbSpiral
        '
        Me.grbSpiral.Controls.Add(Me.lblSpiralLed)
        Me.grbSpiral.Controls.Add(Me.nudLedSize)
        Me.grbSpiral.Controls.Add(Me.lblSpiralGap)
        Me.grbSpiral.Controls.Add(Me.nudSpacing)
        Me.grbSpiral.Controls.Add(Me.chkUseRotationCenter)
        Me.grbSpiral.Controls.Add(Me.chkIntersectObject)
        Me.grbSpiral.Controls.Add(Me.chkCopyFill)
        Me.grbSpiral.Controls.Add(Me.chkCurveSpiral)
        Me.grbSpiral.Controls.Add(Me.chkRotateSpiral)
        Me.grbSpiral.Controls.Add(Me.chkSkipSource)
        Me.grbSpiral.Controls.Add(Me.chkSubPaths)
        Me.grbSpiral.Controls.Add(Me.chkKeepIntersection)
        Me.grbSpiral.Controls.Add(Me.ConvertEllipses)
        Me.grbSpiral.Controls.Add(Me.Undo)
        Me.grbSpiral.Controls.Add(Me.LoadSettings)
        Me.grbSpiral.Controls.Add(Me.SaveSettings)
        Me.grbSpiral.Controls.Add(Me.ObjetMultiples)
        Me.grbSpiral.Controls.Add(Me.Button14)
        Me.grbSpiral.Controls.Add(Me.SpirographeShapeCtl)
        Me.grbSpiral.Controls.Add(Me.Button6)
        Me.grbSpiral.Controls.Add(Me.Button15)
        Me.grbSpiral.Controls.Add(Me.Button3)
        Me.grbSpiral.Controls.Add(Me.Button5)
        Me.grbSpiral.Controls.Add(Me.Button1)
        Me.grbSpiral.Controls.Add(Me.Button13)
        Me.grbSpiral.Controls.Add(Me.Button9)
        Me.grbSpiral.Controls.Add(Me.Button10)
        Me.grbSpiral.Controls.Add(Me.Button12)
        Me.grbSpiral.Name = "grbSpiral"
        Me.grbSpiral.Size = New System.Drawing.Size(270, 285)
        Me.grbSpiral.TabStop = False
        Me.grbSpiral.Text = "Spiral fill"
        '
        'lblSpiralLed
        '
        Me.lblSpiralLed.Location = New System.Drawing.Point(6, 22)
        Me.lblSpiralLed.Name = "lblSpiralLed"
        Me.lblSpiralLed.Size = New System.Drawing.Size(60, 13)
        Me.lblSpiralLed.Text = "Spacing"
        '
        'nudLedSize
        '
        Me.nudLedSize.Location = New System.Drawing.Point(70, 19)
        Me.nudLedSize.Name = "nudLedSize"
        Me.nudLedSize.Size = New System.Drawing.Size(60, 20)
        Me.nudLedSize.DecimalPlaces = 3
        Me.nudLedSize.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudLedSize.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblSpiralGap
        '
        Me.lblSpiralGap.Location = New System.Drawing.Point(136, 22)
        Me.lblSpiralGap.Name = "lblSpiralGap"
        Me.lblSpiralGap.Size = New System.Drawing.Size(60, 13)
        Me.lblSpiralGap.Text = "Turn gap"
        '
        'nudSpacing
        '
        Me.nudSpacing.Location = New System.Drawing.Point(200, 19)
        Me.nudSpacing.Name = "nudSpacing"
        Me.nudSpacing.Size = New System.Drawing.Size(60, 20)
        Me.nudSpacing.DecimalPlaces = 3
        Me.nudSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudSpacing.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkUseRotationCenter
        '
        Me.chkUseRotationCenter.Location = New System.Drawing.Point(6, 45)
        Me.chkUseRotationCenter.Name = "chkUseRotationCenter"
        Me.chkUseRotationCenter.Size = New System.Drawing.Size(130, 17)
        Me.chkUseRotationCenter.Text = "Rotation centre"
        Me.chkUseRotationCenter.UseVisualStyleBackColor = True
        '
        'chkIntersectObject
        '
        Me.chkIntersectObject.Location = New System.Drawing.Point(140, 45)
        Me.chkIntersectObject.Name = "chkIntersectObject"
        Me.chkIntersectObject.Size = New System.Drawing.Size(125, 17)
        Me.chkIntersectObject.Text = "Clicked shape"
        Me.chkIntersectObject.UseVisualStyleBackColor = True
        '
        'chkCopyFill
        '
        Me.chkCopyFill.Location = New System.Drawing.Point(6, 66)
        Me.chkCopyFill.Name = "chkCopyFill"
        Me.chkCopyFill.Size = New System.Drawing.Size(130, 17)
        Me.chkCopyFill.Text = "Copy fill"
        Me.chkCopyFill.UseVisualStyleBackColor = True
        '
        'chkCurveSpiral
        '
        Me.chkCurveSpiral.Location = New System.Drawing.Point(140, 66)
        Me.chkCurveSpiral.Name = "chkCurveSpiral"
        Me.chkCurveSpiral.Size = New System.Drawing.Size(125, 17)
        Me.chkCurveSpiral.Text = "Straight segments"
        Me.chkCurveSpiral.UseVisualStyleBackColor = True
        '
        'chkRotateSpiral
        '
        Me.chkRotateSpiral.Location = New System.Drawing.Point(6, 87)
        Me.chkRotateSpiral.Name = "chkRotateSpiral"
        Me.chkRotateSpiral.Size = New System.Drawing.Size(130, 17)
        Me.chkRotateSpiral.Text = "Rotate 45"
        Me.chkRotateSpiral.UseVisualStyleBackColor = True
        '
        'chkSkipSource
        '
        Me.chkSkipSource.Location = New System.Drawing.Point(140, 87)
        Me.chkSkipSource.Name = "chkSkipSource"
        Me.chkSkipSource.Size = New System.Drawing.Size(125, 17)
        Me.chkSkipSource.Text = "Skip the outline"
        Me.chkSkipSource.UseVisualStyleBackColor = True
        '
        'chkSubPaths
        '
        Me.chkSubPaths.Location = New System.Drawing.Point(6, 108)
        Me.chkSubPaths.Name = "chkSubPaths"
        Me.chkSubPaths.Size = New System.Drawing.Size(130, 17)
        Me.chkSubPaths.Text = "Split subpaths"
        Me.chkSubPaths.UseVisualStyleBackColor = True
        '
        'chkKeepIntersection
        '
        Me.chkKeepIntersection.Location = New System.Drawing.Point(140, 108)
        Me.chkKeepIntersection.Name = "chkKeepIntersection"
        Me.chkKeepIntersection.Size = New System.Drawing.Size(125, 17)
        Me.chkKeepIntersection.Text = "Keep the spiral"
        Me.chkKeepIntersection.UseVisualStyleBackColor = True
        '
        'ConvertEllipses
        '
        Me.ConvertEllipses.Location = New System.Drawing.Point(6, 131)
        Me.ConvertEllipses.Name = "ConvertEllipses"
        Me.ConvertEllipses.Size = New System.Drawing.Size(62, 25)
        Me.ConvertEllipses.Text = "To circles"
        Me.ConvertEllipses.UseVisualStyleBackColor = True
        '
        'Undo
        '
        Me.Undo.Location = New System.Drawing.Point(72, 131)
        Me.Undo.Name = "Undo"
        Me.Undo.Size = New System.Drawing.Size(62, 25)
        Me.Undo.Text = "Undo"
        Me.Undo.UseVisualStyleBackColor = True
        '
        'LoadSettings
        '
        Me.LoadSettings.Location = New System.Drawing.Point(138, 131)
        Me.LoadSettings.Name = "LoadSettings"
        Me.LoadSettings.Size = New System.Drawing.Size(62, 25)
        Me.LoadSettings.Text = "Load"
        Me.LoadSettings.UseVisualStyleBackColor = True
        '
        'SaveSettings
        '
        Me.SaveSettings.Location = New System.Drawing.Point(204, 131)
        Me.SaveSettings.Name = "SaveSettings"
        Me.SaveSettings.Size = New System.Drawing.Size(62, 25)
        Me.SaveSettings.Text = "Save"
        Me.SaveSettings.UseVisualStyleBackColor = True
        '
        'ObjetMultiples
        '
        Me.ObjetMultiples.Location = New System.Drawing.Point(6, 162)
        Me.ObjetMultiples.Name = "ObjetMultiples"
        Me.ObjetMultiples.Size = New System.Drawing.Size(84, 25)
        Me.ObjetMultiples.Text = "Multiple"
        Me.ObjetMultiples.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(94, 162)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(84, 25)
        Me.Button14.Text = "Button14"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'SpirographeShapeCtl
        '
        Me.SpirographeShapeCtl.Location = New System.Drawing.Point(182, 162)
        Me.SpirographeShapeCtl.Name = "SpirographeShapeCtl"
        Me.SpirographeShapeCtl.Size = New System.Drawing.Size(84, 25)
        Me.SpirographeShapeCtl.Text = "Spirograph"
        Me.SpirographeShapeCtl.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 191)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(62, 25)
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(72, 191)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(62, 25)
        Me.Button15.Text = "Button15"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(138, 191)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 25)
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(204, 191)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(62, 25)
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 220)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 25)
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(72, 220)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(62, 25)
        Me.Button13.Text = "Button13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(138, 220)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(62, 25)
        Me.Button9.Text = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(204, 220)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(62, 25)
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(6, 250)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(62, 25)
        Me.Button12.Text = "Button12"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'SpiralStyleToolStripMenuItem
        '
        Me.ContextMenuStrip7.Items.Add(Me.SpiralStyleToolStripMenuItem)
        Me.SpiralStyleToolStripMenuItem.Name = "SpiralStyleToolStripMenuItem"
        Me.SpiralStyleToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SpiralStyleToolStripMenuItem.Text = "Spiral style"
        Me.pnlTools.Controls.Add(Me.grbSpiral)
        CType(Me.nudLedSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbSpiral.ResumeLayout(False)
        Me.grbSpiral.PerformLayout()
        Me.grbArcs = New System.Windows.Forms.GroupBox
        Me.lblArcSpacing = New System.Windows.Forms.Label
        Me.nudArcSpacing = New System.Windows.Forms.NumericUpDown
        Me.lblArcGap = New System.Windows.Forms.Label
        Me.nudArcGap = New System.Windows.Forms.NumericUpDown
        Me.chkRotationCenter = New System.Windows.Forms.CheckBox
        Me.chkClickedModule = New System.Windows.Forms.CheckBox
        Me.chkColourFromOutline = New System.Windows.Forms.CheckBox
        Me.chkSplitAtCusps = New System.Windows.Forms.CheckBox
        Me.chkNoOutline = New System.Windows.Forms.CheckBox
        Me.chkKeepArcs = New System.Windows.Forms.CheckBox
        Me.btnArcsUndo = New System.Windows.Forms.Button
        Me.ArcsStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectUnderTheOutlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.nudArcSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudArcGap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbArcs.SuspendLayout()
        '
        'grbArcs
        '
        Me.grbArcs.Controls.Add(Me.lblArcSpacing)
        Me.grbArcs.Controls.Add(Me.nudArcSpacing)
        Me.grbArcs.Controls.Add(Me.lblArcGap)
        Me.grbArcs.Controls.Add(Me.nudArcGap)
        Me.grbArcs.Controls.Add(Me.chkRotationCenter)
        Me.grbArcs.Controls.Add(Me.chkClickedModule)
        Me.grbArcs.Controls.Add(Me.chkColourFromOutline)
        Me.grbArcs.Controls.Add(Me.chkSplitAtCusps)
        Me.grbArcs.Controls.Add(Me.chkNoOutline)
        Me.grbArcs.Controls.Add(Me.chkKeepArcs)
        Me.grbArcs.Controls.Add(Me.btnArcsUndo)
        Me.grbArcs.Name = "grbArcs"
        Me.grbArcs.Size = New System.Drawing.Size(270, 145)
        Me.grbArcs.TabStop = False
        Me.grbArcs.Text = "Arcs fill"
        '
        'lblArcSpacing
        '
        Me.lblArcSpacing.Location = New System.Drawing.Point(6, 22)
        Me.lblArcSpacing.Name = "lblArcSpacing"
        Me.lblArcSpacing.Size = New System.Drawing.Size(60, 13)
        Me.lblArcSpacing.Text = "Spacing"
        '
        'nudArcSpacing
        '
        Me.nudArcSpacing.Location = New System.Drawing.Point(70, 19)
        Me.nudArcSpacing.Name = "nudArcSpacing"
        Me.nudArcSpacing.Size = New System.Drawing.Size(60, 20)
        Me.nudArcSpacing.DecimalPlaces = 3
        Me.nudArcSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblArcGap
        '
        Me.lblArcGap.Location = New System.Drawing.Point(136, 22)
        Me.lblArcGap.Name = "lblArcGap"
        Me.lblArcGap.Size = New System.Drawing.Size(60, 13)
        Me.lblArcGap.Text = "Arc gap"
        '
        'nudArcGap
        '
        Me.nudArcGap.Location = New System.Drawing.Point(200, 19)
        Me.nudArcGap.Name = "nudArcGap"
        Me.nudArcGap.Size = New System.Drawing.Size(60, 20)
        Me.nudArcGap.DecimalPlaces = 3
        Me.nudArcGap.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'chkRotationCenter
        '
        Me.chkRotationCenter.Location = New System.Drawing.Point(6, 45)
        Me.chkRotationCenter.Name = "chkRotationCenter"
        Me.chkRotationCenter.Size = New System.Drawing.Size(125, 17)
        Me.chkRotationCenter.Text = "Rotation centre"
        Me.chkRotationCenter.UseVisualStyleBackColor = True
        '
        'chkClickedModule
        '
        Me.chkClickedModule.Location = New System.Drawing.Point(136, 45)
        Me.chkClickedModule.Name = "chkClickedModule"
        Me.chkClickedModule.Size = New System.Drawing.Size(125, 17)
        Me.chkClickedModule.Text = "Clicked module"
        Me.chkClickedModule.UseVisualStyleBackColor = True
        '
        'chkColourFromOutline
        '
        Me.chkColourFromOutline.Location = New System.Drawing.Point(6, 66)
        Me.chkColourFromOutline.Name = "chkColourFromOutline"
        Me.chkColourFromOutline.Size = New System.Drawing.Size(125, 17)
        Me.chkColourFromOutline.Text = "Colour from outline"
        Me.chkColourFromOutline.UseVisualStyleBackColor = True
        '
        'chkSplitAtCusps
        '
        Me.chkSplitAtCusps.Location = New System.Drawing.Point(136, 66)
        Me.chkSplitAtCusps.Name = "chkSplitAtCusps"
        Me.chkSplitAtCusps.Size = New System.Drawing.Size(125, 17)
        Me.chkSplitAtCusps.Text = "Split at cusps"
        Me.chkSplitAtCusps.UseVisualStyleBackColor = True
        '
        'chkNoOutline
        '
        Me.chkNoOutline.Location = New System.Drawing.Point(6, 87)
        Me.chkNoOutline.Name = "chkNoOutline"
        Me.chkNoOutline.Size = New System.Drawing.Size(125, 17)
        Me.chkNoOutline.Text = "Leave outline out"
        Me.chkNoOutline.UseVisualStyleBackColor = True
        '
        'chkKeepArcs
        '
        Me.chkKeepArcs.Location = New System.Drawing.Point(136, 87)
        Me.chkKeepArcs.Name = "chkKeepArcs"
        Me.chkKeepArcs.Size = New System.Drawing.Size(125, 17)
        Me.chkKeepArcs.Text = "Keep arcs"
        Me.chkKeepArcs.UseVisualStyleBackColor = True
        '
        'btnArcsUndo
        '
        Me.btnArcsUndo.Location = New System.Drawing.Point(6, 112)
        Me.btnArcsUndo.Name = "btnArcsUndo"
        Me.btnArcsUndo.Size = New System.Drawing.Size(125, 25)
        Me.btnArcsUndo.Text = "Undo"
        Me.btnArcsUndo.UseVisualStyleBackColor = True
        '
        'ArcsStyleToolStripMenuItem
        '
        Me.ContextMenuStrip7.Items.Add(Me.ArcsStyleToolStripMenuItem)
        Me.ArcsStyleToolStripMenuItem.Name = "ArcsStyleToolStripMenuItem"
        Me.ArcsStyleToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ArcsStyleToolStripMenuItem.Text = "Arcs style"
        '
        'SelectUnderTheOutlineToolStripMenuItem
        '
        Me.ContextMenuStrip6.Items.Add(Me.SelectUnderTheOutlineToolStripMenuItem)
        Me.SelectUnderTheOutlineToolStripMenuItem.Name = "SelectUnderTheOutlineToolStripMenuItem"
        Me.SelectUnderTheOutlineToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SelectUnderTheOutlineToolStripMenuItem.Text = "Select under the outline"
        Me.pnlTools.Controls.Add(Me.grbArcs)
        CType(Me.nudArcSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudArcGap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbArcs.ResumeLayout(False)
        Me.grbArcs.PerformLayout()
        '
        'pnlTools
        '
        Me.pnlTools.AutoScroll = True
        Me.pnlTools.Location = New System.Drawing.Point(405, 0)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(575, 700)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(980, 700)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.pnlTools)
        Me.Controls.Add(Me.grbMain)
        Me.Controls.Add(Me.cBoxChangeRemoveDifference)
        Me.Controls.Add(Me.btnexp)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.ckb_LaserOff)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button3D)
        Me.Controls.Add(Me.PictureBox31)
        Me.Controls.Add(Me.cmdb_Matrix)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.lblFrequency)
        Me.Controls.Add(Me.CXTemp)
        Me.Controls.Add(Me.CYLabel)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CXLabel)
        Me.Controls.Add(Me.cmdb_MatrixRun)
        Me.Controls.Add(Me.CYTemp)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ckb_Ymirror)
        Me.Controls.Add(Me.cmdb_LaserON)
        Me.Controls.Add(Me.ckb_ChangeCavity)
        Me.Controls.Add(Me.cmb_LibValue)
        Me.Controls.Add(Me.btn_AddToPlot)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.cmdb_LaserOFF)
        Me.Controls.Add(Me.GBundDots)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.BtnTray)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.cmb_LibGroup)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.groupLaseroffatowing)
        Me.Controls.Add(Me.cmdb_Zero)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox10)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UV LASER TOOL -SIMPLE"
        Me.TopMost = True
        Me.cmdb_Zero.ResumeLayout(False)
        Me.cmdb_Zero.PerformLayout()
        CType(Me.nupd_Zero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgList16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgList32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEndY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEndX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStartY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.numPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumHight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_Tec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPixel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutPut1Pulse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupLaseroffatowing.ResumeLayout(False)
        Me.groupLaseroffatowing.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.OutPut2Pulse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_StepBall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip9.ResumeLayout(False)
        Me.ContextMenuStrip8.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupd_LaserFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nupd_IOX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupd_IOY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLibY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLibX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmb_LibGroup.ResumeLayout(False)
        Me.cmb_LibGroup.PerformLayout()
        CType(Me.num_Spread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_Coder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

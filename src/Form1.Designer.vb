Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControlEX1 = New Dotnetrix.Controls.TabControlEX()
        Me.TabPageEX1 = New Dotnetrix.Controls.TabPageEX()
        Me.lblStat = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.btnToggle = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSkySumm = New System.Windows.Forms.Label()
        Me.lblClarity = New System.Windows.Forms.Label()
        Me.lblSummTemp = New System.Windows.Forms.Label()
        Me.lblRain4 = New System.Windows.Forms.Label()
        Me.lblRain3 = New System.Windows.Forms.Label()
        Me.lblRain2 = New System.Windows.Forms.Label()
        Me.lblRain1 = New System.Windows.Forms.Label()
        Me.clrgraph = New ZedGraph.ZedGraphControl()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.trkRange = New System.Windows.Forms.TrackBar()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.trkHeat = New System.Windows.Forms.TrackBar()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.cmbComm = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.PicMoon = New System.Windows.Forms.PictureBox()
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        Me.TabPageEX2 = New Dotnetrix.Controls.TabPageEX()
        Me.chkSim = New System.Windows.Forms.CheckBox()
        Me.AmbGraph = New ZedGraph.ZedGraphControl()
        Me.skygraph = New ZedGraph.ZedGraphControl()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Rain = New Dotnetrix.Controls.TabPageEX()
        Me.lblRainVal = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.lblRain42 = New System.Windows.Forms.Label()
        Me.lblRain32 = New System.Windows.Forms.Label()
        Me.lblRain22 = New System.Windows.Forms.Label()
        Me.lblRain12 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHeavyLevel = New System.Windows.Forms.TextBox()
        Me.txtModLevel = New System.Windows.Forms.TextBox()
        Me.txtLightLevel = New System.Windows.Forms.TextBox()
        Me.txtDryLevel = New System.Windows.Forms.TextBox()
        Me.btn_Calibrate = New System.Windows.Forms.Button()
        Me.raingraph = New ZedGraph.ZedGraphControl()
        Me.TabPageAstro = New Dotnetrix.Controls.TabPageEX()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnDay = New System.Windows.Forms.Button()
        Me.picPlanner = New System.Windows.Forms.PictureBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblSunState = New System.Windows.Forms.Label()
        Me.lblSunAlt = New System.Windows.Forms.Label()
        Me.lblSS3 = New System.Windows.Forms.Label()
        Me.lblST3 = New System.Windows.Forms.Label()
        Me.lblSR3 = New System.Windows.Forms.Label()
        Me.lblSS2 = New System.Windows.Forms.Label()
        Me.lblST2 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblSR2 = New System.Windows.Forms.Label()
        Me.lblSS1 = New System.Windows.Forms.Label()
        Me.lblST1 = New System.Windows.Forms.Label()
        Me.lblSR1 = New System.Windows.Forms.Label()
        Me.lblSDate3 = New System.Windows.Forms.Label()
        Me.lblSDate2 = New System.Windows.Forms.Label()
        Me.lblSDate1 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblMoonState = New System.Windows.Forms.Label()
        Me.lblMoonPhase = New System.Windows.Forms.Label()
        Me.lblMoonAlt = New System.Windows.Forms.Label()
        Me.PicMoonP = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblD3S = New System.Windows.Forms.Label()
        Me.lblD3T = New System.Windows.Forms.Label()
        Me.lblD3R = New System.Windows.Forms.Label()
        Me.lblD2S = New System.Windows.Forms.Label()
        Me.lblD2T = New System.Windows.Forms.Label()
        Me.lblD2R = New System.Windows.Forms.Label()
        Me.lblD1S = New System.Windows.Forms.Label()
        Me.lblD1T = New System.Windows.Forms.Label()
        Me.lblD1R = New System.Windows.Forms.Label()
        Me.lblDate3 = New System.Windows.Forms.Label()
        Me.lblDate2 = New System.Windows.Forms.Label()
        Me.lblDate1 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lblSideGW = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblSide = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblLocal = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPageEX4 = New Dotnetrix.Controls.TabPageEX()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLogSkip = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.chkFile = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdoF = New System.Windows.Forms.RadioButton()
        Me.rdoC = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkRegion = New System.Windows.Forms.CheckBox()
        Me.txtLongS = New System.Windows.Forms.TextBox()
        Me.txtLongM = New System.Windows.Forms.TextBox()
        Me.txtLongD = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtLatS = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtLatM = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtLatD = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbEW = New System.Windows.Forms.ComboBox()
        Me.cmbNS = New System.Windows.Forms.ComboBox()
        Me.chkDST = New System.Windows.Forms.CheckBox()
        Me.numTimeZone = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.txtAuthPass = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAuthUser = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkAuth = New System.Windows.Forms.CheckBox()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSMTP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.btn_TestEmail = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtRainVer = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.chkRelay = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_alert_temp = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmb_alert_temp = New System.Windows.Forms.ComboBox()
        Me.chk_alert_temp = New System.Windows.Forms.CheckBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txt_alert_time = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chk_alert_snow = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chk_alert_email = New System.Windows.Forms.CheckBox()
        Me.chk_alert_cloud = New System.Windows.Forms.CheckBox()
        Me.chk_alert_clear = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoNight = New System.Windows.Forms.RadioButton()
        Me.rdoDay = New System.Windows.Forms.RadioButton()
        Me.txtDesc6 = New System.Windows.Forms.TextBox()
        Me.txtDesc5 = New System.Windows.Forms.TextBox()
        Me.txtDesc4 = New System.Windows.Forms.TextBox()
        Me.txtDesc3 = New System.Windows.Forms.TextBox()
        Me.txtDesc2 = New System.Windows.Forms.TextBox()
        Me.txtDesc1 = New System.Windows.Forms.TextBox()
        Me.txtP6 = New System.Windows.Forms.TextBox()
        Me.txtP5 = New System.Windows.Forms.TextBox()
        Me.txtP4 = New System.Windows.Forms.TextBox()
        Me.txtP3 = New System.Windows.Forms.TextBox()
        Me.txtP2 = New System.Windows.Forms.TextBox()
        Me.txtP1 = New System.Windows.Forms.TextBox()
        Me.TabPageEX3 = New Dotnetrix.Controls.TabPageEX()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.lblSMState = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.chkSMRelay = New System.Windows.Forms.CheckBox()
        Me.btnSMSave = New System.Windows.Forms.Button()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cmbSMRain = New System.Windows.Forms.ComboBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.cmbSMSky = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.chkSMEnable = New System.Windows.Forms.CheckBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.sfdSave = New System.Windows.Forms.SaveFileDialog()
        Me.ofdLoad = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus2 = New System.Windows.Forms.Label()
        Me.lblCOM1 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmr_alert = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_temp = New System.Windows.Forms.Timer(Me.components)
        Me.TabControlEX1.SuspendLayout()
        Me.TabPageEX1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.trkRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.trkHeat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PicMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageEX2.SuspendLayout()
        Me.Rain.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPageAstro.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.picPlanner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PicMoonP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.TabPageEX4.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numTimeZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageEX3.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'TabControlEX1
        '
        Me.TabControlEX1.Appearance = Dotnetrix.Controls.TabAppearanceEX.FlatTab
        Me.TabControlEX1.BackColor = System.Drawing.Color.Black
        Me.TabControlEX1.Controls.Add(Me.TabPageEX1)
        Me.TabControlEX1.Controls.Add(Me.TabPageEX2)
        Me.TabControlEX1.Controls.Add(Me.Rain)
        Me.TabControlEX1.Controls.Add(Me.TabPageAstro)
        Me.TabControlEX1.Controls.Add(Me.TabPageEX4)
        Me.TabControlEX1.Controls.Add(Me.TabPageEX3)
        Me.TabControlEX1.FlatBorderColor = System.Drawing.Color.Maroon
        Me.TabControlEX1.ForeColor = System.Drawing.Color.Maroon
        Me.TabControlEX1.HotColor = System.Drawing.Color.White
        Me.TabControlEX1.Location = New System.Drawing.Point(2, 12)
        Me.TabControlEX1.Name = "TabControlEX1"
        Me.TabControlEX1.SelectedIndex = 4
        Me.TabControlEX1.SelectedTabColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TabControlEX1.Size = New System.Drawing.Size(812, 534)
        Me.TabControlEX1.TabIndex = 18
        Me.TabControlEX1.UseVisualStyles = False
        '
        'TabPageEX1
        '
        Me.TabPageEX1.Controls.Add(Me.lblStat)
        Me.TabPageEX1.Controls.Add(Me.GroupBox15)
        Me.TabPageEX1.Controls.Add(Me.Label8)
        Me.TabPageEX1.Controls.Add(Me.Label7)
        Me.TabPageEX1.Controls.Add(Me.Label4)
        Me.TabPageEX1.Controls.Add(Me.lblSkySumm)
        Me.TabPageEX1.Controls.Add(Me.lblClarity)
        Me.TabPageEX1.Controls.Add(Me.lblSummTemp)
        Me.TabPageEX1.Controls.Add(Me.lblRain4)
        Me.TabPageEX1.Controls.Add(Me.lblRain3)
        Me.TabPageEX1.Controls.Add(Me.lblRain2)
        Me.TabPageEX1.Controls.Add(Me.lblRain1)
        Me.TabPageEX1.Controls.Add(Me.clrgraph)
        Me.TabPageEX1.Controls.Add(Me.GroupBox12)
        Me.TabPageEX1.Controls.Add(Me.GroupBox11)
        Me.TabPageEX1.Controls.Add(Me.GroupBox10)
        Me.TabPageEX1.Controls.Add(Me.Label71)
        Me.TabPageEX1.Controls.Add(Me.Label70)
        Me.TabPageEX1.Controls.Add(Me.Label69)
        Me.TabPageEX1.Controls.Add(Me.Label68)
        Me.TabPageEX1.Controls.Add(Me.PicMoon)
        Me.TabPageEX1.Controls.Add(Me.Pic1)
        Me.TabPageEX1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageEX1.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEX1.Name = "TabPageEX1"
        Me.TabPageEX1.Size = New System.Drawing.Size(804, 505)
        Me.TabPageEX1.TabIndex = 0
        Me.TabPageEX1.Text = "Summary"
        '
        'lblStat
        '
        Me.lblStat.BackColor = System.Drawing.Color.Transparent
        Me.lblStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStat.Location = New System.Drawing.Point(6, 402)
        Me.lblStat.Name = "lblStat"
        Me.lblStat.Size = New System.Drawing.Size(171, 50)
        Me.lblStat.TabIndex = 139
        Me.lblStat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.btnToggle)
        Me.GroupBox15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(704, 307)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(78, 80)
        Me.GroupBox15.TabIndex = 127
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Relay"
        '
        'btnToggle
        '
        Me.btnToggle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnToggle.ForeColor = System.Drawing.Color.Black
        Me.btnToggle.Location = New System.Drawing.Point(9, 19)
        Me.btnToggle.Name = "btnToggle"
        Me.btnToggle.Size = New System.Drawing.Size(61, 54)
        Me.btnToggle.TabIndex = 121
        Me.btnToggle.Text = "Toggle"
        Me.ToolTip1.SetToolTip(Me.btnToggle, "Manually toggles relay on/off")
        Me.btnToggle.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(347, 453)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "CLR"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(177, 452)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 137
        Me.Label7.Text = "SKY"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 452)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "AMB"
        '
        'lblSkySumm
        '
        Me.lblSkySumm.BackColor = System.Drawing.Color.Transparent
        Me.lblSkySumm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSkySumm.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkySumm.Location = New System.Drawing.Point(176, 451)
        Me.lblSkySumm.Name = "lblSkySumm"
        Me.lblSkySumm.Size = New System.Drawing.Size(171, 50)
        Me.lblSkySumm.TabIndex = 135
        Me.lblSkySumm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClarity
        '
        Me.lblClarity.BackColor = System.Drawing.Color.Transparent
        Me.lblClarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClarity.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClarity.Location = New System.Drawing.Point(346, 451)
        Me.lblClarity.Name = "lblClarity"
        Me.lblClarity.Size = New System.Drawing.Size(171, 50)
        Me.lblClarity.TabIndex = 134
        Me.lblClarity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSummTemp
        '
        Me.lblSummTemp.BackColor = System.Drawing.Color.Transparent
        Me.lblSummTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSummTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummTemp.Location = New System.Drawing.Point(6, 451)
        Me.lblSummTemp.Name = "lblSummTemp"
        Me.lblSummTemp.Size = New System.Drawing.Size(171, 50)
        Me.lblSummTemp.TabIndex = 133
        Me.lblSummTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRain4
        '
        Me.lblRain4.BackColor = System.Drawing.Color.Red
        Me.lblRain4.Location = New System.Drawing.Point(601, 235)
        Me.lblRain4.Name = "lblRain4"
        Me.lblRain4.Size = New System.Drawing.Size(137, 43)
        Me.lblRain4.TabIndex = 132
        '
        'lblRain3
        '
        Me.lblRain3.BackColor = System.Drawing.Color.Red
        Me.lblRain3.Location = New System.Drawing.Point(464, 235)
        Me.lblRain3.Name = "lblRain3"
        Me.lblRain3.Size = New System.Drawing.Size(137, 43)
        Me.lblRain3.TabIndex = 131
        '
        'lblRain2
        '
        Me.lblRain2.BackColor = System.Drawing.Color.Red
        Me.lblRain2.Location = New System.Drawing.Point(327, 235)
        Me.lblRain2.Name = "lblRain2"
        Me.lblRain2.Size = New System.Drawing.Size(137, 43)
        Me.lblRain2.TabIndex = 130
        '
        'lblRain1
        '
        Me.lblRain1.BackColor = System.Drawing.Color.Green
        Me.lblRain1.Location = New System.Drawing.Point(190, 235)
        Me.lblRain1.Name = "lblRain1"
        Me.lblRain1.Size = New System.Drawing.Size(137, 43)
        Me.lblRain1.TabIndex = 129
        '
        'clrgraph
        '
        Me.clrgraph.Location = New System.Drawing.Point(189, 12)
        Me.clrgraph.Name = "clrgraph"
        Me.clrgraph.ScrollGrace = 0R
        Me.clrgraph.ScrollMaxX = 0R
        Me.clrgraph.ScrollMaxY = 0R
        Me.clrgraph.ScrollMaxY2 = 0R
        Me.clrgraph.ScrollMinX = 0R
        Me.clrgraph.ScrollMinY = 0R
        Me.clrgraph.ScrollMinY2 = 0R
        Me.clrgraph.Size = New System.Drawing.Size(585, 206)
        Me.clrgraph.TabIndex = 128
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label67)
        Me.GroupBox12.Controls.Add(Me.Label53)
        Me.GroupBox12.Controls.Add(Me.Label54)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Controls.Add(Me.Label56)
        Me.GroupBox12.Controls.Add(Me.Label61)
        Me.GroupBox12.Controls.Add(Me.Label62)
        Me.GroupBox12.Controls.Add(Me.Label63)
        Me.GroupBox12.Controls.Add(Me.Label64)
        Me.GroupBox12.Controls.Add(Me.Label65)
        Me.GroupBox12.Controls.Add(Me.Label66)
        Me.GroupBox12.Controls.Add(Me.Label51)
        Me.GroupBox12.Controls.Add(Me.Label52)
        Me.GroupBox12.Controls.Add(Me.Label49)
        Me.GroupBox12.Controls.Add(Me.Label50)
        Me.GroupBox12.Controls.Add(Me.Label35)
        Me.GroupBox12.Controls.Add(Me.Label48)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.Label31)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Controls.Add(Me.Label9)
        Me.GroupBox12.Controls.Add(Me.trkRange)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(187, 307)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(508, 80)
        Me.GroupBox12.TabIndex = 126
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Sky Graph Range"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(473, 56)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(21, 13)
        Me.Label67.TabIndex = 140
        Me.Label67.Text = "hrs"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(446, 56)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(28, 13)
        Me.Label53.TabIndex = 139
        Me.Label53.Text = "10.0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(427, 56)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(22, 13)
        Me.Label54.TabIndex = 138
        Me.Label54.Text = "9.5"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(404, 56)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(22, 13)
        Me.Label55.TabIndex = 137
        Me.Label55.Text = "9.0"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(380, 56)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(22, 13)
        Me.Label56.TabIndex = 136
        Me.Label56.Text = "8.5"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(357, 56)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(22, 13)
        Me.Label61.TabIndex = 135
        Me.Label61.Text = "8.0"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(334, 56)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(22, 13)
        Me.Label62.TabIndex = 134
        Me.Label62.Text = "7.5"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(311, 56)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(22, 13)
        Me.Label63.TabIndex = 133
        Me.Label63.Text = "7.0"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(288, 56)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(22, 13)
        Me.Label64.TabIndex = 132
        Me.Label64.Text = "6.5"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(264, 56)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(22, 13)
        Me.Label65.TabIndex = 131
        Me.Label65.Text = "6.0"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(241, 56)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(22, 13)
        Me.Label66.TabIndex = 130
        Me.Label66.Text = "5.5"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(218, 56)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(22, 13)
        Me.Label51.TabIndex = 129
        Me.Label51.Text = "5.0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(195, 56)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(22, 13)
        Me.Label52.TabIndex = 128
        Me.Label52.Text = "4.5"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(171, 56)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(22, 13)
        Me.Label49.TabIndex = 127
        Me.Label49.Text = "4.0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(148, 56)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 13)
        Me.Label50.TabIndex = 126
        Me.Label50.Text = "3.5"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(125, 56)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 13)
        Me.Label35.TabIndex = 125
        Me.Label35.Text = "3.0"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(102, 56)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(22, 13)
        Me.Label48.TabIndex = 124
        Me.Label48.Text = "2.5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(78, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "2.0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(54, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 13)
        Me.Label31.TabIndex = 122
        Me.Label31.Text = "1.5"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(31, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 121
        Me.Label10.Text = "1.0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "0.5"
        '
        'trkRange
        '
        Me.trkRange.Location = New System.Drawing.Point(6, 24)
        Me.trkRange.Maximum = 20
        Me.trkRange.Minimum = 1
        Me.trkRange.Name = "trkRange"
        Me.trkRange.Size = New System.Drawing.Size(468, 45)
        Me.trkRange.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.trkRange, "Time range (hrs) to be displayed on the graph.")
        Me.trkRange.Value = 1
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label76)
        Me.GroupBox11.Controls.Add(Me.Label75)
        Me.GroupBox11.Controls.Add(Me.Label74)
        Me.GroupBox11.Controls.Add(Me.Label73)
        Me.GroupBox11.Controls.Add(Me.Label72)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.trkHeat)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(570, 401)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(202, 80)
        Me.GroupBox11.TabIndex = 126
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Heater Power"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(177, 56)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 116
        Me.Label76.Text = "5"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(143, 56)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(13, 13)
        Me.Label75.TabIndex = 115
        Me.Label75.Text = "4"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(112, 56)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(13, 13)
        Me.Label74.TabIndex = 114
        Me.Label74.Text = "3"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(78, 56)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(13, 13)
        Me.Label73.TabIndex = 113
        Me.Label73.Text = "2"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(46, 56)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(13, 13)
        Me.Label72.TabIndex = 112
        Me.Label72.Text = "1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(12, 56)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 13)
        Me.Label29.TabIndex = 111
        Me.Label29.Text = "0"
        '
        'trkHeat
        '
        Me.trkHeat.Location = New System.Drawing.Point(6, 21)
        Me.trkHeat.Maximum = 5
        Me.trkHeat.Name = "trkHeat"
        Me.trkHeat.Size = New System.Drawing.Size(190, 45)
        Me.trkHeat.TabIndex = 110
        Me.ToolTip1.SetToolTip(Me.trkHeat, "Set Heater Power (Use minimal setting)")
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnConnect)
        Me.GroupBox10.Controls.Add(Me.cmbComm)
        Me.GroupBox10.Controls.Add(Me.Label24)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox10.Location = New System.Drawing.Point(187, 395)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(368, 50)
        Me.GroupBox10.TabIndex = 125
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Connection"
        '
        'btnConnect
        '
        Me.btnConnect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnConnect.ForeColor = System.Drawing.Color.Black
        Me.btnConnect.Location = New System.Drawing.Point(271, 18)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(88, 22)
        Me.btnConnect.TabIndex = 120
        Me.btnConnect.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.btnConnect, "Connects to the device")
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'cmbComm
        '
        Me.cmbComm.BackColor = System.Drawing.Color.Black
        Me.cmbComm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbComm.ForeColor = System.Drawing.Color.Maroon
        Me.cmbComm.FormattingEnabled = True
        Me.cmbComm.Location = New System.Drawing.Point(130, 16)
        Me.cmbComm.Name = "cmbComm"
        Me.cmbComm.Size = New System.Drawing.Size(121, 24)
        Me.cmbComm.TabIndex = 120
        Me.ToolTip1.SetToolTip(Me.cmbComm, "Comm port for PelmeNo.")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(18, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(106, 13)
        Me.Label24.TabIndex = 109
        Me.Label24.Text = "Communications Port"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(701, 289)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(38, 13)
        Me.Label71.TabIndex = 124
        Me.Label71.Text = "Heavy"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(550, 289)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(52, 13)
        Me.Label70.TabIndex = 123
        Me.Label70.Text = "Moderate"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(424, 289)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(30, 13)
        Me.Label69.TabIndex = 122
        Me.Label69.Text = "Light"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(294, 289)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 13)
        Me.Label68.TabIndex = 121
        Me.Label68.Text = "Dry"
        '
        'PicMoon
        '
        Me.PicMoon.BackColor = System.Drawing.Color.Black
        Me.PicMoon.Location = New System.Drawing.Point(100, 28)
        Me.PicMoon.Name = "PicMoon"
        Me.PicMoon.Size = New System.Drawing.Size(50, 50)
        Me.PicMoon.TabIndex = 3
        Me.PicMoon.TabStop = False
        '
        'Pic1
        '
        Me.Pic1.BackColor = System.Drawing.Color.Black
        Me.Pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic1.Location = New System.Drawing.Point(6, 12)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(171, 440)
        Me.Pic1.TabIndex = 2
        Me.Pic1.TabStop = False
        '
        'TabPageEX2
        '
        Me.TabPageEX2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageEX2.Controls.Add(Me.chkSim)
        Me.TabPageEX2.Controls.Add(Me.AmbGraph)
        Me.TabPageEX2.Controls.Add(Me.skygraph)
        Me.TabPageEX2.Controls.Add(Me.lblStatus)
        Me.TabPageEX2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageEX2.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEX2.Name = "TabPageEX2"
        Me.TabPageEX2.Size = New System.Drawing.Size(804, 505)
        Me.TabPageEX2.TabIndex = 1
        Me.TabPageEX2.Text = "Monitor"
        '
        'chkSim
        '
        Me.chkSim.AutoSize = True
        Me.chkSim.ForeColor = System.Drawing.Color.DarkRed
        Me.chkSim.Location = New System.Drawing.Point(721, 477)
        Me.chkSim.Name = "chkSim"
        Me.chkSim.Size = New System.Drawing.Size(66, 17)
        Me.chkSim.TabIndex = 51
        Me.chkSim.Text = "Simulate"
        Me.chkSim.UseVisualStyleBackColor = True
        '
        'AmbGraph
        '
        Me.AmbGraph.Location = New System.Drawing.Point(5, 240)
        Me.AmbGraph.Name = "AmbGraph"
        Me.AmbGraph.ScrollGrace = 0R
        Me.AmbGraph.ScrollMaxX = 0R
        Me.AmbGraph.ScrollMaxY = 0R
        Me.AmbGraph.ScrollMaxY2 = 0R
        Me.AmbGraph.ScrollMinX = 0R
        Me.AmbGraph.ScrollMinY = 0R
        Me.AmbGraph.ScrollMinY2 = 0R
        Me.AmbGraph.Size = New System.Drawing.Size(782, 224)
        Me.AmbGraph.TabIndex = 50
        '
        'skygraph
        '
        Me.skygraph.Location = New System.Drawing.Point(5, 7)
        Me.skygraph.Name = "skygraph"
        Me.skygraph.ScrollGrace = 0R
        Me.skygraph.ScrollMaxX = 0R
        Me.skygraph.ScrollMaxY = 0R
        Me.skygraph.ScrollMaxY2 = 0R
        Me.skygraph.ScrollMinX = 0R
        Me.skygraph.ScrollMinY = 0R
        Me.skygraph.ScrollMinY2 = 0R
        Me.skygraph.Size = New System.Drawing.Size(782, 227)
        Me.skygraph.TabIndex = 49
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(471, 7)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(87, 31)
        Me.lblStatus.TabIndex = 30
        Me.lblStatus.Text = "Status"
        '
        'Rain
        '
        Me.Rain.Controls.Add(Me.lblRainVal)
        Me.Rain.Controls.Add(Me.Label85)
        Me.Rain.Controls.Add(Me.lblRain42)
        Me.Rain.Controls.Add(Me.lblRain32)
        Me.Rain.Controls.Add(Me.lblRain22)
        Me.Rain.Controls.Add(Me.lblRain12)
        Me.Rain.Controls.Add(Me.Label81)
        Me.Rain.Controls.Add(Me.Label82)
        Me.Rain.Controls.Add(Me.Label83)
        Me.Rain.Controls.Add(Me.Label84)
        Me.Rain.Controls.Add(Me.GroupBox13)
        Me.Rain.Controls.Add(Me.btn_Calibrate)
        Me.Rain.Controls.Add(Me.raingraph)
        Me.Rain.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Rain.Location = New System.Drawing.Point(4, 25)
        Me.Rain.Name = "Rain"
        Me.Rain.Size = New System.Drawing.Size(804, 505)
        Me.Rain.TabIndex = 4
        Me.Rain.Text = "Rain"
        '
        'lblRainVal
        '
        Me.lblRainVal.AutoSize = True
        Me.lblRainVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRainVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRainVal.Location = New System.Drawing.Point(632, 135)
        Me.lblRainVal.Name = "lblRainVal"
        Me.lblRainVal.Size = New System.Drawing.Size(34, 13)
        Me.lblRainVal.TabIndex = 142
        Me.lblRainVal.Text = "Value"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(632, 118)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(134, 13)
        Me.Label85.TabIndex = 141
        Me.Label85.Text = "Last Sensor Raw Reading:"
        '
        'lblRain42
        '
        Me.lblRain42.BackColor = System.Drawing.Color.Red
        Me.lblRain42.Location = New System.Drawing.Point(459, 117)
        Me.lblRain42.Name = "lblRain42"
        Me.lblRain42.Size = New System.Drawing.Size(137, 43)
        Me.lblRain42.TabIndex = 140
        '
        'lblRain32
        '
        Me.lblRain32.BackColor = System.Drawing.Color.Red
        Me.lblRain32.Location = New System.Drawing.Point(322, 117)
        Me.lblRain32.Name = "lblRain32"
        Me.lblRain32.Size = New System.Drawing.Size(137, 43)
        Me.lblRain32.TabIndex = 139
        '
        'lblRain22
        '
        Me.lblRain22.BackColor = System.Drawing.Color.Red
        Me.lblRain22.Location = New System.Drawing.Point(185, 117)
        Me.lblRain22.Name = "lblRain22"
        Me.lblRain22.Size = New System.Drawing.Size(137, 43)
        Me.lblRain22.TabIndex = 138
        '
        'lblRain12
        '
        Me.lblRain12.BackColor = System.Drawing.Color.Green
        Me.lblRain12.Location = New System.Drawing.Point(48, 117)
        Me.lblRain12.Name = "lblRain12"
        Me.lblRain12.Size = New System.Drawing.Size(137, 43)
        Me.lblRain12.TabIndex = 137
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(559, 171)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(38, 13)
        Me.Label81.TabIndex = 136
        Me.Label81.Text = "Heavy"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(408, 171)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(52, 13)
        Me.Label82.TabIndex = 135
        Me.Label82.Text = "Moderate"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(282, 171)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(30, 13)
        Me.Label83.TabIndex = 134
        Me.Label83.Text = "Light"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(152, 171)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(23, 13)
        Me.Label84.TabIndex = 133
        Me.Label84.Text = "Dry"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label6)
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.txtHeavyLevel)
        Me.GroupBox13.Controls.Add(Me.txtModLevel)
        Me.GroupBox13.Controls.Add(Me.txtLightLevel)
        Me.GroupBox13.Controls.Add(Me.txtDryLevel)
        Me.GroupBox13.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(660, 92)
        Me.GroupBox13.TabIndex = 126
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Rain Levels"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(275, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "Heavy <"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(194, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "Moderate <"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(112, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Light <"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(34, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = "Dry <"
        '
        'txtHeavyLevel
        '
        Me.txtHeavyLevel.BackColor = System.Drawing.Color.Black
        Me.txtHeavyLevel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeavyLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtHeavyLevel.Location = New System.Drawing.Point(274, 37)
        Me.txtHeavyLevel.Name = "txtHeavyLevel"
        Me.txtHeavyLevel.Size = New System.Drawing.Size(60, 29)
        Me.txtHeavyLevel.TabIndex = 92
        Me.txtHeavyLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHeavyLevel, "Define Sky/Ambient difference for 'Mostly Cloudy'")
        '
        'txtModLevel
        '
        Me.txtModLevel.BackColor = System.Drawing.Color.Black
        Me.txtModLevel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtModLevel.Location = New System.Drawing.Point(194, 37)
        Me.txtModLevel.Name = "txtModLevel"
        Me.txtModLevel.Size = New System.Drawing.Size(60, 29)
        Me.txtModLevel.TabIndex = 91
        Me.txtModLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtModLevel, "Define Sky/Ambient difference for 'Mostly Cloudy'")
        '
        'txtLightLevel
        '
        Me.txtLightLevel.BackColor = System.Drawing.Color.Black
        Me.txtLightLevel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLightLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLightLevel.Location = New System.Drawing.Point(111, 37)
        Me.txtLightLevel.Name = "txtLightLevel"
        Me.txtLightLevel.Size = New System.Drawing.Size(60, 29)
        Me.txtLightLevel.TabIndex = 90
        Me.txtLightLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLightLevel, "Define Sky/Ambient difference for 'Mostly Cloudy'")
        '
        'txtDryLevel
        '
        Me.txtDryLevel.BackColor = System.Drawing.Color.Black
        Me.txtDryLevel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDryLevel.Location = New System.Drawing.Point(33, 37)
        Me.txtDryLevel.Name = "txtDryLevel"
        Me.txtDryLevel.Size = New System.Drawing.Size(60, 29)
        Me.txtDryLevel.TabIndex = 89
        Me.txtDryLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDryLevel, "Define Sky/Ambient difference for 'Mostly Cloudy'")
        '
        'btn_Calibrate
        '
        Me.btn_Calibrate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Calibrate.ForeColor = System.Drawing.Color.Black
        Me.btn_Calibrate.Location = New System.Drawing.Point(683, 15)
        Me.btn_Calibrate.Name = "btn_Calibrate"
        Me.btn_Calibrate.Size = New System.Drawing.Size(105, 54)
        Me.btn_Calibrate.TabIndex = 121
        Me.btn_Calibrate.Text = "Calibrate Sensor"
        Me.ToolTip1.SetToolTip(Me.btn_Calibrate, "Sends a test E-Mail")
        Me.btn_Calibrate.UseVisualStyleBackColor = True
        '
        'raingraph
        '
        Me.raingraph.Location = New System.Drawing.Point(6, 195)
        Me.raingraph.Name = "raingraph"
        Me.raingraph.ScrollGrace = 0R
        Me.raingraph.ScrollMaxX = 0R
        Me.raingraph.ScrollMaxY = 0R
        Me.raingraph.ScrollMaxY2 = 0R
        Me.raingraph.ScrollMinX = 0R
        Me.raingraph.ScrollMinY = 0R
        Me.raingraph.ScrollMinY2 = 0R
        Me.raingraph.Size = New System.Drawing.Size(760, 292)
        Me.raingraph.TabIndex = 50
        '
        'TabPageAstro
        '
        Me.TabPageAstro.Controls.Add(Me.GroupBox9)
        Me.TabPageAstro.Controls.Add(Me.GroupBox8)
        Me.TabPageAstro.Controls.Add(Me.GroupBox7)
        Me.TabPageAstro.Controls.Add(Me.GroupBox6)
        Me.TabPageAstro.Controls.Add(Me.Label60)
        Me.TabPageAstro.Controls.Add(Me.lblSideGW)
        Me.TabPageAstro.Controls.Add(Me.Label33)
        Me.TabPageAstro.Controls.Add(Me.lblSide)
        Me.TabPageAstro.Controls.Add(Me.Label34)
        Me.TabPageAstro.Controls.Add(Me.lblLocal)
        Me.TabPageAstro.Controls.Add(Me.Label30)
        Me.TabPageAstro.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAstro.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAstro.Name = "TabPageAstro"
        Me.TabPageAstro.Size = New System.Drawing.Size(804, 505)
        Me.TabPageAstro.TabIndex = 2
        Me.TabPageAstro.Text = "Astro"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnUpdate)
        Me.GroupBox9.Controls.Add(Me.Button1)
        Me.GroupBox9.Controls.Add(Me.btnDay)
        Me.GroupBox9.Controls.Add(Me.picPlanner)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(23, 359)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(747, 134)
        Me.GroupBox9.TabIndex = 155
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Planner"
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.Location = New System.Drawing.Point(644, 24)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(88, 25)
        Me.btnUpdate.TabIndex = 156
        Me.btnUpdate.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.btnUpdate, "Update")
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.save
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(682, 106)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 22)
        Me.Button1.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.Button1, "Save to JPG")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnDay
        '
        Me.btnDay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnDay.ForeColor = System.Drawing.Color.Black
        Me.btnDay.Location = New System.Drawing.Point(644, 106)
        Me.btnDay.Name = "btnDay"
        Me.btnDay.Size = New System.Drawing.Size(32, 22)
        Me.btnDay.TabIndex = 20
        Me.btnDay.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.btnDay, "Today/Tomorrow")
        Me.btnDay.UseVisualStyleBackColor = True
        '
        'picPlanner
        '
        Me.picPlanner.Location = New System.Drawing.Point(9, 21)
        Me.picPlanner.Name = "picPlanner"
        Me.picPlanner.Size = New System.Drawing.Size(629, 107)
        Me.picPlanner.TabIndex = 0
        Me.picPlanner.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblSunState)
        Me.GroupBox8.Controls.Add(Me.lblSunAlt)
        Me.GroupBox8.Controls.Add(Me.lblSS3)
        Me.GroupBox8.Controls.Add(Me.lblST3)
        Me.GroupBox8.Controls.Add(Me.lblSR3)
        Me.GroupBox8.Controls.Add(Me.lblSS2)
        Me.GroupBox8.Controls.Add(Me.lblST2)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.lblSR2)
        Me.GroupBox8.Controls.Add(Me.lblSS1)
        Me.GroupBox8.Controls.Add(Me.lblST1)
        Me.GroupBox8.Controls.Add(Me.lblSR1)
        Me.GroupBox8.Controls.Add(Me.lblSDate3)
        Me.GroupBox8.Controls.Add(Me.lblSDate2)
        Me.GroupBox8.Controls.Add(Me.lblSDate1)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Controls.Add(Me.Label58)
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(23, 213)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(747, 140)
        Me.GroupBox8.TabIndex = 148
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Sun Rise/Set"
        '
        'lblSunState
        '
        Me.lblSunState.AutoSize = True
        Me.lblSunState.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblSunState.ForeColor = System.Drawing.Color.Gray
        Me.lblSunState.Location = New System.Drawing.Point(522, 30)
        Me.lblSunState.Name = "lblSunState"
        Me.lblSunState.Size = New System.Drawing.Size(77, 18)
        Me.lblSunState.TabIndex = 154
        Me.lblSunState.Text = "Sun State"
        '
        'lblSunAlt
        '
        Me.lblSunAlt.AutoSize = True
        Me.lblSunAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSunAlt.ForeColor = System.Drawing.Color.Gray
        Me.lblSunAlt.Location = New System.Drawing.Point(449, 30)
        Me.lblSunAlt.Name = "lblSunAlt"
        Me.lblSunAlt.Size = New System.Drawing.Size(54, 25)
        Me.lblSunAlt.TabIndex = 153
        Me.lblSunAlt.Text = "XX °"
        '
        'lblSS3
        '
        Me.lblSS3.AutoSize = True
        Me.lblSS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSS3.ForeColor = System.Drawing.Color.Gray
        Me.lblSS3.Location = New System.Drawing.Point(278, 107)
        Me.lblSS3.Name = "lblSS3"
        Me.lblSS3.Size = New System.Drawing.Size(22, 13)
        Me.lblSS3.TabIndex = 152
        Me.lblSS3.Text = "--:--"
        '
        'lblST3
        '
        Me.lblST3.AutoSize = True
        Me.lblST3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblST3.ForeColor = System.Drawing.Color.Gray
        Me.lblST3.Location = New System.Drawing.Point(223, 107)
        Me.lblST3.Name = "lblST3"
        Me.lblST3.Size = New System.Drawing.Size(22, 13)
        Me.lblST3.TabIndex = 151
        Me.lblST3.Text = "--:--"
        '
        'lblSR3
        '
        Me.lblSR3.AutoSize = True
        Me.lblSR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSR3.ForeColor = System.Drawing.Color.Gray
        Me.lblSR3.Location = New System.Drawing.Point(173, 107)
        Me.lblSR3.Name = "lblSR3"
        Me.lblSR3.Size = New System.Drawing.Size(22, 13)
        Me.lblSR3.TabIndex = 150
        Me.lblSR3.Text = "--:--"
        '
        'lblSS2
        '
        Me.lblSS2.AutoSize = True
        Me.lblSS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSS2.ForeColor = System.Drawing.Color.Gray
        Me.lblSS2.Location = New System.Drawing.Point(275, 82)
        Me.lblSS2.Name = "lblSS2"
        Me.lblSS2.Size = New System.Drawing.Size(27, 13)
        Me.lblSS2.TabIndex = 149
        Me.lblSS2.Text = "--:--"
        '
        'lblST2
        '
        Me.lblST2.AutoSize = True
        Me.lblST2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblST2.ForeColor = System.Drawing.Color.Gray
        Me.lblST2.Location = New System.Drawing.Point(220, 82)
        Me.lblST2.Name = "lblST2"
        Me.lblST2.Size = New System.Drawing.Size(27, 13)
        Me.lblST2.TabIndex = 148
        Me.lblST2.Text = "--:--"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(356, 30)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(87, 25)
        Me.Label46.TabIndex = 143
        Me.Label46.Text = "Sun Alt:"
        '
        'lblSR2
        '
        Me.lblSR2.AutoSize = True
        Me.lblSR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSR2.ForeColor = System.Drawing.Color.Gray
        Me.lblSR2.Location = New System.Drawing.Point(170, 82)
        Me.lblSR2.Name = "lblSR2"
        Me.lblSR2.Size = New System.Drawing.Size(27, 13)
        Me.lblSR2.TabIndex = 147
        Me.lblSR2.Text = "--:--"
        '
        'lblSS1
        '
        Me.lblSS1.AutoSize = True
        Me.lblSS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSS1.ForeColor = System.Drawing.Color.Gray
        Me.lblSS1.Location = New System.Drawing.Point(278, 57)
        Me.lblSS1.Name = "lblSS1"
        Me.lblSS1.Size = New System.Drawing.Size(22, 13)
        Me.lblSS1.TabIndex = 146
        Me.lblSS1.Text = "--:--"
        '
        'lblST1
        '
        Me.lblST1.AutoSize = True
        Me.lblST1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblST1.ForeColor = System.Drawing.Color.Gray
        Me.lblST1.Location = New System.Drawing.Point(223, 57)
        Me.lblST1.Name = "lblST1"
        Me.lblST1.Size = New System.Drawing.Size(22, 13)
        Me.lblST1.TabIndex = 145
        Me.lblST1.Text = "--:--"
        '
        'lblSR1
        '
        Me.lblSR1.AutoSize = True
        Me.lblSR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSR1.ForeColor = System.Drawing.Color.Gray
        Me.lblSR1.Location = New System.Drawing.Point(173, 57)
        Me.lblSR1.Name = "lblSR1"
        Me.lblSR1.Size = New System.Drawing.Size(22, 13)
        Me.lblSR1.TabIndex = 144
        Me.lblSR1.Text = "--:--"
        '
        'lblSDate3
        '
        Me.lblSDate3.AutoSize = True
        Me.lblSDate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSDate3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSDate3.Location = New System.Drawing.Point(28, 107)
        Me.lblSDate3.Name = "lblSDate3"
        Me.lblSDate3.Size = New System.Drawing.Size(36, 13)
        Me.lblSDate3.TabIndex = 143
        Me.lblSDate3.Text = "Date3"
        '
        'lblSDate2
        '
        Me.lblSDate2.AutoSize = True
        Me.lblSDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSDate2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSDate2.Location = New System.Drawing.Point(25, 82)
        Me.lblSDate2.Name = "lblSDate2"
        Me.lblSDate2.Size = New System.Drawing.Size(41, 13)
        Me.lblSDate2.TabIndex = 142
        Me.lblSDate2.Text = "Date2"
        '
        'lblSDate1
        '
        Me.lblSDate1.AutoSize = True
        Me.lblSDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSDate1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSDate1.Location = New System.Drawing.Point(28, 57)
        Me.lblSDate1.Name = "lblSDate1"
        Me.lblSDate1.Size = New System.Drawing.Size(36, 13)
        Me.lblSDate1.TabIndex = 141
        Me.lblSDate1.Text = "Date1"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(278, 30)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(23, 13)
        Me.Label57.TabIndex = 140
        Me.Label57.Text = "Set"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(223, 30)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(39, 13)
        Me.Label58.TabIndex = 139
        Me.Label58.Text = "Transit"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(173, 30)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(28, 13)
        Me.Label59.TabIndex = 138
        Me.Label59.Text = "Rise"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.GroupBox7.Controls.Add(Me.lblMoonState)
        Me.GroupBox7.Controls.Add(Me.lblMoonPhase)
        Me.GroupBox7.Controls.Add(Me.lblMoonAlt)
        Me.GroupBox7.Controls.Add(Me.PicMoonP)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(380, 48)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(390, 150)
        Me.GroupBox7.TabIndex = 148
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Lunar Circumstances"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(24, 72)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(167, 25)
        Me.Label47.TabIndex = 140
        Me.Label47.Text = "Current Altitude:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(35, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(156, 25)
        Me.Label45.TabIndex = 138
        Me.Label45.Text = "Current Phase:"
        '
        'lblMoonState
        '
        Me.lblMoonState.AutoSize = True
        Me.lblMoonState.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblMoonState.ForeColor = System.Drawing.Color.Gray
        Me.lblMoonState.Location = New System.Drawing.Point(289, 104)
        Me.lblMoonState.Name = "lblMoonState"
        Me.lblMoonState.Size = New System.Drawing.Size(77, 18)
        Me.lblMoonState.TabIndex = 146
        Me.lblMoonState.Text = "Sun State"
        '
        'lblMoonPhase
        '
        Me.lblMoonPhase.AutoSize = True
        Me.lblMoonPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoonPhase.ForeColor = System.Drawing.Color.Gray
        Me.lblMoonPhase.Location = New System.Drawing.Point(200, 32)
        Me.lblMoonPhase.Name = "lblMoonPhase"
        Me.lblMoonPhase.Size = New System.Drawing.Size(65, 25)
        Me.lblMoonPhase.TabIndex = 139
        Me.lblMoonPhase.Text = "XX %"
        '
        'lblMoonAlt
        '
        Me.lblMoonAlt.AutoSize = True
        Me.lblMoonAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoonAlt.ForeColor = System.Drawing.Color.Gray
        Me.lblMoonAlt.Location = New System.Drawing.Point(200, 72)
        Me.lblMoonAlt.Name = "lblMoonAlt"
        Me.lblMoonAlt.Size = New System.Drawing.Size(54, 25)
        Me.lblMoonAlt.TabIndex = 141
        Me.lblMoonAlt.Text = "XX °"
        '
        'PicMoonP
        '
        Me.PicMoonP.Image = My.Resources.Resources.moon2
        Me.PicMoonP.Location = New System.Drawing.Point(301, 28)
        Me.PicMoonP.Name = "PicMoonP"
        Me.PicMoonP.Size = New System.Drawing.Size(56, 57)
        Me.PicMoonP.TabIndex = 142
        Me.PicMoonP.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblD3S)
        Me.GroupBox6.Controls.Add(Me.lblD3T)
        Me.GroupBox6.Controls.Add(Me.lblD3R)
        Me.GroupBox6.Controls.Add(Me.lblD2S)
        Me.GroupBox6.Controls.Add(Me.lblD2T)
        Me.GroupBox6.Controls.Add(Me.lblD2R)
        Me.GroupBox6.Controls.Add(Me.lblD1S)
        Me.GroupBox6.Controls.Add(Me.lblD1T)
        Me.GroupBox6.Controls.Add(Me.lblD1R)
        Me.GroupBox6.Controls.Add(Me.lblDate3)
        Me.GroupBox6.Controls.Add(Me.lblDate2)
        Me.GroupBox6.Controls.Add(Me.lblDate1)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(23, 48)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(351, 150)
        Me.GroupBox6.TabIndex = 147
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Lunar Rise/Set"
        '
        'lblD3S
        '
        Me.lblD3S.AutoSize = True
        Me.lblD3S.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD3S.ForeColor = System.Drawing.Color.Gray
        Me.lblD3S.Location = New System.Drawing.Point(277, 105)
        Me.lblD3S.Name = "lblD3S"
        Me.lblD3S.Size = New System.Drawing.Size(22, 13)
        Me.lblD3S.TabIndex = 137
        Me.lblD3S.Text = "--:--"
        '
        'lblD3T
        '
        Me.lblD3T.AutoSize = True
        Me.lblD3T.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD3T.ForeColor = System.Drawing.Color.Gray
        Me.lblD3T.Location = New System.Drawing.Point(222, 105)
        Me.lblD3T.Name = "lblD3T"
        Me.lblD3T.Size = New System.Drawing.Size(22, 13)
        Me.lblD3T.TabIndex = 136
        Me.lblD3T.Text = "--:--"
        '
        'lblD3R
        '
        Me.lblD3R.AutoSize = True
        Me.lblD3R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD3R.ForeColor = System.Drawing.Color.Gray
        Me.lblD3R.Location = New System.Drawing.Point(172, 105)
        Me.lblD3R.Name = "lblD3R"
        Me.lblD3R.Size = New System.Drawing.Size(22, 13)
        Me.lblD3R.TabIndex = 135
        Me.lblD3R.Text = "--:--"
        '
        'lblD2S
        '
        Me.lblD2S.AutoSize = True
        Me.lblD2S.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblD2S.ForeColor = System.Drawing.Color.Gray
        Me.lblD2S.Location = New System.Drawing.Point(274, 80)
        Me.lblD2S.Name = "lblD2S"
        Me.lblD2S.Size = New System.Drawing.Size(27, 13)
        Me.lblD2S.TabIndex = 134
        Me.lblD2S.Text = "--:--"
        '
        'lblD2T
        '
        Me.lblD2T.AutoSize = True
        Me.lblD2T.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblD2T.ForeColor = System.Drawing.Color.Gray
        Me.lblD2T.Location = New System.Drawing.Point(219, 80)
        Me.lblD2T.Name = "lblD2T"
        Me.lblD2T.Size = New System.Drawing.Size(27, 13)
        Me.lblD2T.TabIndex = 133
        Me.lblD2T.Text = "--:--"
        '
        'lblD2R
        '
        Me.lblD2R.AutoSize = True
        Me.lblD2R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblD2R.ForeColor = System.Drawing.Color.Gray
        Me.lblD2R.Location = New System.Drawing.Point(169, 80)
        Me.lblD2R.Name = "lblD2R"
        Me.lblD2R.Size = New System.Drawing.Size(27, 13)
        Me.lblD2R.TabIndex = 132
        Me.lblD2R.Text = "--:--"
        '
        'lblD1S
        '
        Me.lblD1S.AutoSize = True
        Me.lblD1S.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD1S.ForeColor = System.Drawing.Color.Gray
        Me.lblD1S.Location = New System.Drawing.Point(277, 55)
        Me.lblD1S.Name = "lblD1S"
        Me.lblD1S.Size = New System.Drawing.Size(22, 13)
        Me.lblD1S.TabIndex = 131
        Me.lblD1S.Text = "--:--"
        '
        'lblD1T
        '
        Me.lblD1T.AutoSize = True
        Me.lblD1T.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD1T.ForeColor = System.Drawing.Color.Gray
        Me.lblD1T.Location = New System.Drawing.Point(222, 55)
        Me.lblD1T.Name = "lblD1T"
        Me.lblD1T.Size = New System.Drawing.Size(22, 13)
        Me.lblD1T.TabIndex = 130
        Me.lblD1T.Text = "--:--"
        '
        'lblD1R
        '
        Me.lblD1R.AutoSize = True
        Me.lblD1R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD1R.ForeColor = System.Drawing.Color.Gray
        Me.lblD1R.Location = New System.Drawing.Point(172, 55)
        Me.lblD1R.Name = "lblD1R"
        Me.lblD1R.Size = New System.Drawing.Size(22, 13)
        Me.lblD1R.TabIndex = 129
        Me.lblD1R.Text = "--:--"
        '
        'lblDate3
        '
        Me.lblDate3.AutoSize = True
        Me.lblDate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDate3.Location = New System.Drawing.Point(34, 105)
        Me.lblDate3.Name = "lblDate3"
        Me.lblDate3.Size = New System.Drawing.Size(36, 13)
        Me.lblDate3.TabIndex = 128
        Me.lblDate3.Text = "Date3"
        '
        'lblDate2
        '
        Me.lblDate2.AutoSize = True
        Me.lblDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDate2.Location = New System.Drawing.Point(31, 80)
        Me.lblDate2.Name = "lblDate2"
        Me.lblDate2.Size = New System.Drawing.Size(41, 13)
        Me.lblDate2.TabIndex = 127
        Me.lblDate2.Text = "Date2"
        '
        'lblDate1
        '
        Me.lblDate1.AutoSize = True
        Me.lblDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDate1.Location = New System.Drawing.Point(34, 55)
        Me.lblDate1.Name = "lblDate1"
        Me.lblDate1.Size = New System.Drawing.Size(36, 13)
        Me.lblDate1.TabIndex = 126
        Me.lblDate1.Text = "Date1"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(277, 28)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 13)
        Me.Label38.TabIndex = 125
        Me.Label38.Text = "Set"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(222, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 13)
        Me.Label37.TabIndex = 124
        Me.Label37.Text = "Transit"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(172, 28)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 13)
        Me.Label36.TabIndex = 123
        Me.Label36.Text = "Rise"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(20, 185)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(106, 13)
        Me.Label60.TabIndex = 122
        Me.Label60.Text = "Solar Circumstances:"
        '
        'lblSideGW
        '
        Me.lblSideGW.AutoSize = True
        Me.lblSideGW.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblSideGW.ForeColor = System.Drawing.Color.Gray
        Me.lblSideGW.Location = New System.Drawing.Point(618, 11)
        Me.lblSideGW.Name = "lblSideGW"
        Me.lblSideGW.Size = New System.Drawing.Size(43, 18)
        Me.lblSideGW.TabIndex = 105
        Me.lblSideGW.Text = "Time"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(431, 14)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(165, 13)
        Me.Label33.TabIndex = 104
        Me.Label33.Text = "Current Greenwich Sidereal Time:"
        '
        'lblSide
        '
        Me.lblSide.AutoSize = True
        Me.lblSide.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblSide.ForeColor = System.Drawing.Color.Gray
        Me.lblSide.Location = New System.Drawing.Point(351, 11)
        Me.lblSide.Name = "lblSide"
        Me.lblSide.Size = New System.Drawing.Size(43, 18)
        Me.lblSide.TabIndex = 101
        Me.lblSide.Text = "Time"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(205, 14)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(140, 13)
        Me.Label34.TabIndex = 100
        Me.Label34.Text = "Current Local Sidereal Time:"
        '
        'lblLocal
        '
        Me.lblLocal.AutoSize = True
        Me.lblLocal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblLocal.ForeColor = System.Drawing.Color.Gray
        Me.lblLocal.Location = New System.Drawing.Point(125, 11)
        Me.lblLocal.Name = "lblLocal"
        Me.lblLocal.Size = New System.Drawing.Size(43, 18)
        Me.lblLocal.TabIndex = 99
        Me.lblLocal.Text = "Time"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(20, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(99, 13)
        Me.Label30.TabIndex = 98
        Me.Label30.Text = "Current Local Time:"
        '
        'TabPageEX4
        '
        Me.TabPageEX4.Controls.Add(Me.GroupBox14)
        Me.TabPageEX4.Controls.Add(Me.GroupBox5)
        Me.TabPageEX4.Controls.Add(Me.btnSave)
        Me.TabPageEX4.Controls.Add(Me.GroupBox4)
        Me.TabPageEX4.Controls.Add(Me.GroupBox3)
        Me.TabPageEX4.Controls.Add(Me.GroupBox2)
        Me.TabPageEX4.Controls.Add(Me.GroupBox1)
        Me.TabPageEX4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageEX4.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEX4.Name = "TabPageEX4"
        Me.TabPageEX4.Size = New System.Drawing.Size(804, 505)
        Me.TabPageEX4.TabIndex = 3
        Me.TabPageEX4.Text = "Settings"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label16)
        Me.GroupBox14.Controls.Add(Me.Label12)
        Me.GroupBox14.Controls.Add(Me.txtLogSkip)
        Me.GroupBox14.Controls.Add(Me.btnBrowse)
        Me.GroupBox14.Controls.Add(Me.txtFile)
        Me.GroupBox14.Controls.Add(Me.chkFile)
        Me.GroupBox14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(5, 395)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(561, 103)
        Me.GroupBox14.TabIndex = 123
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Data Logging"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(45, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 131
        Me.Label16.Text = "Only log every"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(217, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "th item."
        '
        'txtLogSkip
        '
        Me.txtLogSkip.BackColor = System.Drawing.Color.Black
        Me.txtLogSkip.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogSkip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLogSkip.Location = New System.Drawing.Point(129, 61)
        Me.txtLogSkip.Name = "txtLogSkip"
        Me.txtLogSkip.Size = New System.Drawing.Size(83, 29)
        Me.txtLogSkip.TabIndex = 129
        Me.txtLogSkip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLogSkip, "Log every nth data set (results in smaller log file)")
        '
        'btnBrowse
        '
        Me.btnBrowse.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(514, 29)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 128
        Me.btnBrowse.Text = ".."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.Color.Black
        Me.txtFile.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtFile.Location = New System.Drawing.Point(129, 26)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(379, 29)
        Me.txtFile.TabIndex = 127
        Me.txtFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFile, "File for data logging.")
        '
        'chkFile
        '
        Me.chkFile.AutoSize = True
        Me.chkFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkFile.Location = New System.Drawing.Point(18, 32)
        Me.chkFile.Name = "chkFile"
        Me.chkFile.Size = New System.Drawing.Size(105, 17)
        Me.chkFile.TabIndex = 126
        Me.chkFile.Text = "Log Data To File"
        Me.ToolTip1.SetToolTip(Me.chkFile, "Logs data to a file for later use")
        Me.chkFile.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoF)
        Me.GroupBox5.Controls.Add(Me.rdoC)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(579, 394)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(220, 50)
        Me.GroupBox5.TabIndex = 121
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Temperature Scale"
        '
        'rdoF
        '
        Me.rdoF.AutoSize = True
        Me.rdoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoF.Location = New System.Drawing.Point(183, 24)
        Me.rdoF.Name = "rdoF"
        Me.rdoF.Size = New System.Drawing.Size(31, 17)
        Me.rdoF.TabIndex = 111
        Me.rdoF.TabStop = True
        Me.rdoF.Text = "F"
        Me.ToolTip1.SetToolTip(Me.rdoF, "Fahrenheit")
        Me.rdoF.UseVisualStyleBackColor = True
        '
        'rdoC
        '
        Me.rdoC.AutoSize = True
        Me.rdoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoC.Location = New System.Drawing.Point(145, 25)
        Me.rdoC.Name = "rdoC"
        Me.rdoC.Size = New System.Drawing.Size(32, 17)
        Me.rdoC.TabIndex = 110
        Me.rdoC.TabStop = True
        Me.rdoC.Text = "C"
        Me.ToolTip1.SetToolTip(Me.rdoC, "Celcius")
        Me.rdoC.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(9, 27)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(119, 13)
        Me.Label32.TabIndex = 109
        Me.Label32.Text = "Temperature in degrees"
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(718, 456)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 46)
        Me.btnSave.TabIndex = 119
        Me.btnSave.Text = "&Save Settings"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Saves All Settings")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkRegion)
        Me.GroupBox4.Controls.Add(Me.txtLongS)
        Me.GroupBox4.Controls.Add(Me.txtLongM)
        Me.GroupBox4.Controls.Add(Me.txtLongD)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.txtLatS)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.txtLatM)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.txtLatD)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.cmbEW)
        Me.GroupBox4.Controls.Add(Me.cmbNS)
        Me.GroupBox4.Controls.Add(Me.chkDST)
        Me.GroupBox4.Controls.Add(Me.numTimeZone)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(457, 224)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(342, 164)
        Me.GroupBox4.TabIndex = 118
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Geographic Settings"
        '
        'chkRegion
        '
        Me.chkRegion.AutoSize = True
        Me.chkRegion.Checked = My.MySettings.Default.chkRegional
        Me.chkRegion.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chkRegional", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkRegion.Location = New System.Drawing.Point(16, 104)
        Me.chkRegion.Name = "chkRegion"
        Me.chkRegion.Size = New System.Drawing.Size(279, 17)
        Me.chkRegion.TabIndex = 134
        Me.chkRegion.Text = "My regional setting uses comma as decimal separator."
        Me.ToolTip1.SetToolTip(Me.chkRegion, "Alert when sky clears past the set condition.")
        Me.chkRegion.UseVisualStyleBackColor = True
        '
        'txtLongS
        '
        Me.txtLongS.BackColor = System.Drawing.Color.Black
        Me.txtLongS.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtLongS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLongS.Location = New System.Drawing.Point(134, 64)
        Me.txtLongS.Name = "txtLongS"
        Me.txtLongS.Size = New System.Drawing.Size(27, 22)
        Me.txtLongS.TabIndex = 125
        Me.txtLongS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLongS, "Longitude Seconds")
        '
        'txtLongM
        '
        Me.txtLongM.BackColor = System.Drawing.Color.Black
        Me.txtLongM.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtLongM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLongM.Location = New System.Drawing.Point(101, 64)
        Me.txtLongM.Name = "txtLongM"
        Me.txtLongM.Size = New System.Drawing.Size(27, 22)
        Me.txtLongM.TabIndex = 124
        Me.txtLongM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLongM, "Longitude Minutes")
        '
        'txtLongD
        '
        Me.txtLongD.BackColor = System.Drawing.Color.Black
        Me.txtLongD.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtLongD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLongD.Location = New System.Drawing.Point(68, 64)
        Me.txtLongD.Name = "txtLongD"
        Me.txtLongD.Size = New System.Drawing.Size(27, 22)
        Me.txtLongD.TabIndex = 123
        Me.txtLongD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLongD, "Longitude Degrees")
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(142, 55)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(15, 18)
        Me.Label42.TabIndex = 133
        Me.Label42.Text = """"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(109, 55)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(12, 18)
        Me.Label43.TabIndex = 132
        Me.Label43.Text = "'"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(76, 55)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(14, 18)
        Me.Label44.TabIndex = 131
        Me.Label44.Text = "°"
        '
        'txtLatS
        '
        Me.txtLatS.BackColor = System.Drawing.Color.Black
        Me.txtLatS.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtLatS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLatS.Location = New System.Drawing.Point(134, 31)
        Me.txtLatS.Name = "txtLatS"
        Me.txtLatS.Size = New System.Drawing.Size(27, 22)
        Me.txtLatS.TabIndex = 122
        Me.txtLatS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLatS, "Latitude Seconds")
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(142, 21)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(15, 18)
        Me.Label41.TabIndex = 130
        Me.Label41.Text = """"
        '
        'txtLatM
        '
        Me.txtLatM.BackColor = System.Drawing.Color.Black
        Me.txtLatM.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtLatM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLatM.Location = New System.Drawing.Point(101, 31)
        Me.txtLatM.Name = "txtLatM"
        Me.txtLatM.Size = New System.Drawing.Size(27, 22)
        Me.txtLatM.TabIndex = 121
        Me.txtLatM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLatM, "Latitude Minutes")
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(109, 21)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(12, 18)
        Me.Label40.TabIndex = 129
        Me.Label40.Text = "'"
        '
        'txtLatD
        '
        Me.txtLatD.BackColor = System.Drawing.Color.Black
        Me.txtLatD.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtLatD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLatD.Location = New System.Drawing.Point(68, 31)
        Me.txtLatD.Name = "txtLatD"
        Me.txtLatD.Size = New System.Drawing.Size(27, 22)
        Me.txtLatD.TabIndex = 120
        Me.txtLatD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLatD, "Latitude Degrees")
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(76, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(14, 18)
        Me.Label39.TabIndex = 128
        Me.Label39.Text = "°"
        '
        'cmbEW
        '
        Me.cmbEW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmbEW.FormattingEnabled = True
        Me.cmbEW.Items.AddRange(New Object() {"E", "W"})
        Me.cmbEW.Location = New System.Drawing.Point(169, 64)
        Me.cmbEW.Name = "cmbEW"
        Me.cmbEW.Size = New System.Drawing.Size(38, 21)
        Me.cmbEW.TabIndex = 127
        Me.ToolTip1.SetToolTip(Me.cmbEW, "North/South")
        '
        'cmbNS
        '
        Me.cmbNS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmbNS.FormattingEnabled = True
        Me.cmbNS.Items.AddRange(New Object() {"N", "S"})
        Me.cmbNS.Location = New System.Drawing.Point(169, 31)
        Me.cmbNS.Name = "cmbNS"
        Me.cmbNS.Size = New System.Drawing.Size(38, 21)
        Me.cmbNS.TabIndex = 126
        Me.ToolTip1.SetToolTip(Me.cmbNS, "North/South")
        '
        'chkDST
        '
        Me.chkDST.AutoSize = True
        Me.chkDST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkDST.Location = New System.Drawing.Point(224, 64)
        Me.chkDST.Name = "chkDST"
        Me.chkDST.Size = New System.Drawing.Size(105, 17)
        Me.chkDST.TabIndex = 119
        Me.chkDST.Text = "Daylight Savings"
        Me.chkDST.UseVisualStyleBackColor = True
        '
        'numTimeZone
        '
        Me.numTimeZone.BackColor = System.Drawing.Color.Black
        Me.numTimeZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.numTimeZone.ForeColor = System.Drawing.Color.Maroon
        Me.numTimeZone.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.numTimeZone.Location = New System.Drawing.Point(291, 29)
        Me.numTimeZone.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.numTimeZone.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.numTimeZone.Name = "numTimeZone"
        Me.numTimeZone.Size = New System.Drawing.Size(45, 20)
        Me.numTimeZone.TabIndex = 118
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(227, 31)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(58, 13)
        Me.Label28.TabIndex = 114
        Me.Label28.Text = "Time Zone"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(14, 69)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 111
        Me.Label27.Text = "Longitude"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(23, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 13)
        Me.Label26.TabIndex = 109
        Me.Label26.Text = "Latitude"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkSSL)
        Me.GroupBox3.Controls.Add(Me.txtAuthPass)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.txtAuthUser)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.chkAuth)
        Me.GroupBox3.Controls.Add(Me.txtPort)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txtSMTP)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtFrom)
        Me.GroupBox3.Controls.Add(Me.btn_TestEmail)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 224)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(443, 165)
        Me.GroupBox3.TabIndex = 72
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "E-Mail Setup"
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkSSL.Location = New System.Drawing.Point(232, 135)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(68, 17)
        Me.chkSSL.TabIndex = 117
        Me.chkSSL.Text = "Use SSL"
        Me.ToolTip1.SetToolTip(Me.chkSSL, "Some SMTP servers support Secure Socket Layer (SSL)")
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'txtAuthPass
        '
        Me.txtAuthPass.BackColor = System.Drawing.Color.Black
        Me.txtAuthPass.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtAuthPass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtAuthPass.Location = New System.Drawing.Point(113, 132)
        Me.txtAuthPass.Name = "txtAuthPass"
        Me.txtAuthPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAuthPass.Size = New System.Drawing.Size(114, 22)
        Me.txtAuthPass.TabIndex = 116
        Me.txtAuthPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtAuthPass, "Your SMTP password")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(58, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "Password"
        '
        'txtAuthUser
        '
        Me.txtAuthUser.BackColor = System.Drawing.Color.Black
        Me.txtAuthUser.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtAuthUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtAuthUser.Location = New System.Drawing.Point(114, 104)
        Me.txtAuthUser.Name = "txtAuthUser"
        Me.txtAuthUser.Size = New System.Drawing.Size(190, 22)
        Me.txtAuthUser.TabIndex = 114
        Me.txtAuthUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtAuthUser, "Your SMTP username")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(53, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 13)
        Me.Label22.TabIndex = 113
        Me.Label22.Text = "Username"
        '
        'chkAuth
        '
        Me.chkAuth.AutoSize = True
        Me.chkAuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkAuth.Location = New System.Drawing.Point(37, 81)
        Me.chkAuth.Name = "chkAuth"
        Me.chkAuth.Size = New System.Drawing.Size(190, 17)
        Me.chkAuth.TabIndex = 112
        Me.chkAuth.Text = "My Server Requires Authentication"
        Me.ToolTip1.SetToolTip(Me.chkAuth, "Some SMTP servers require you to log in")
        Me.chkAuth.UseVisualStyleBackColor = True
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.Color.Black
        Me.txtPort.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPort.Location = New System.Drawing.Point(345, 44)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(66, 22)
        Me.txtPort.TabIndex = 111
        Me.txtPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPort, "Usually 25 but may require other value (check with your ISP)")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(310, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 13)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "Port"
        '
        'txtSMTP
        '
        Me.txtSMTP.BackColor = System.Drawing.Color.Black
        Me.txtSMTP.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtSMTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSMTP.Location = New System.Drawing.Point(114, 44)
        Me.txtSMTP.Name = "txtSMTP"
        Me.txtSMTP.Size = New System.Drawing.Size(190, 22)
        Me.txtSMTP.TabIndex = 109
        Me.txtSMTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSMTP, "Use your ISP SMTP server (google it!). e.g. smtp.myisp.com")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(36, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 108
        Me.Label19.Text = "SMTP Server"
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.Color.Black
        Me.txtFrom.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtFrom.Location = New System.Drawing.Point(114, 16)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(190, 22)
        Me.txtFrom.TabIndex = 107
        Me.txtFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFrom, "Enter a valid email address to receive alerts.")
        '
        'btn_TestEmail
        '
        Me.btn_TestEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_TestEmail.ForeColor = System.Drawing.Color.Black
        Me.btn_TestEmail.Location = New System.Drawing.Point(348, 131)
        Me.btn_TestEmail.Name = "btn_TestEmail"
        Me.btn_TestEmail.Size = New System.Drawing.Size(88, 22)
        Me.btn_TestEmail.TabIndex = 19
        Me.btn_TestEmail.Text = "Test E-Mail"
        Me.ToolTip1.SetToolTip(Me.btn_TestEmail, "Sends a test E-Mail")
        Me.btn_TestEmail.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(34, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 106
        Me.Label18.Text = "To Address:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtRainVer)
        Me.GroupBox2.Controls.Add(Me.Label92)
        Me.GroupBox2.Controls.Add(Me.chkRelay)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txt_alert_temp)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.cmb_alert_temp)
        Me.GroupBox2.Controls.Add(Me.chk_alert_temp)
        Me.GroupBox2.Controls.Add(Me.Label77)
        Me.GroupBox2.Controls.Add(Me.txt_alert_time)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.chk_alert_snow)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.chk_alert_email)
        Me.GroupBox2.Controls.Add(Me.chk_alert_cloud)
        Me.GroupBox2.Controls.Add(Me.chk_alert_clear)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 103)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(790, 115)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alerts"
        '
        'txtRainVer
        '
        Me.txtRainVer.BackColor = System.Drawing.Color.Black
        Me.txtRainVer.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txtRainVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtRainVer.Location = New System.Drawing.Point(580, 75)
        Me.txtRainVer.Name = "txtRainVer"
        Me.txtRainVer.Size = New System.Drawing.Size(50, 22)
        Me.txtRainVer.TabIndex = 130
        Me.txtRainVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(466, 80)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(108, 13)
        Me.Label92.TabIndex = 129
        Me.Label92.Text = "Rain Alert Verification"
        '
        'chkRelay
        '
        Me.chkRelay.AutoSize = True
        Me.chkRelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkRelay.Location = New System.Drawing.Point(467, 56)
        Me.chkRelay.Name = "chkRelay"
        Me.chkRelay.Size = New System.Drawing.Size(134, 17)
        Me.chkRelay.TabIndex = 128
        Me.chkRelay.Text = "Activate Relay on Alert"
        Me.ToolTip1.SetToolTip(Me.chkRelay, "Causes an alert to occur if the ambient temperature rises above the set value.")
        Me.chkRelay.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(365, 85)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 127
        Me.Label17.Text = "deg"
        '
        'txt_alert_temp
        '
        Me.txt_alert_temp.BackColor = System.Drawing.Color.Black
        Me.txt_alert_temp.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_alert_temp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_alert_temp.Location = New System.Drawing.Point(309, 80)
        Me.txt_alert_temp.Name = "txt_alert_temp"
        Me.txt_alert_temp.Size = New System.Drawing.Size(50, 22)
        Me.txt_alert_temp.TabIndex = 126
        Me.txt_alert_temp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(276, 85)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 125
        Me.Label23.Text = "past"
        '
        'cmb_alert_temp
        '
        Me.cmb_alert_temp.BackColor = System.Drawing.Color.Black
        Me.cmb_alert_temp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_alert_temp.ForeColor = System.Drawing.Color.Maroon
        Me.cmb_alert_temp.FormattingEnabled = True
        Me.cmb_alert_temp.Items.AddRange(New Object() {"Rises", "Falls"})
        Me.cmb_alert_temp.Location = New System.Drawing.Point(187, 79)
        Me.cmb_alert_temp.Name = "cmb_alert_temp"
        Me.cmb_alert_temp.Size = New System.Drawing.Size(83, 24)
        Me.cmb_alert_temp.TabIndex = 124
        '
        'chk_alert_temp
        '
        Me.chk_alert_temp.AutoSize = True
        Me.chk_alert_temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chk_alert_temp.Location = New System.Drawing.Point(78, 82)
        Me.chk_alert_temp.Name = "chk_alert_temp"
        Me.chk_alert_temp.Size = New System.Drawing.Size(102, 17)
        Me.chk_alert_temp.TabIndex = 123
        Me.chk_alert_temp.Text = "Alert when temp"
        Me.ToolTip1.SetToolTip(Me.chk_alert_temp, "Causes an alert to occur if the ambient temperature rises above the set value.")
        Me.chk_alert_temp.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(400, 32)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(43, 13)
        Me.Label77.TabIndex = 122
        Me.Label77.Text = "minutes"
        '
        'txt_alert_time
        '
        Me.txt_alert_time.BackColor = System.Drawing.Color.Black
        Me.txt_alert_time.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_alert_time.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_alert_time.Location = New System.Drawing.Point(344, 27)
        Me.txt_alert_time.Name = "txt_alert_time"
        Me.txt_alert_time.Size = New System.Drawing.Size(50, 22)
        Me.txt_alert_time.TabIndex = 121
        Me.txt_alert_time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_alert_time, "Number of minutes sky must remain cloudy/clear to generate an alert.")
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(216, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(122, 13)
        Me.Label78.TabIndex = 120
        Me.Label78.Text = "and remains that way for"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Alert Criteria:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(146, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 13)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "sky clears"
        '
        'chk_alert_snow
        '
        Me.chk_alert_snow.AutoSize = True
        Me.chk_alert_snow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chk_alert_snow.Location = New System.Drawing.Point(467, 33)
        Me.chk_alert_snow.Name = "chk_alert_snow"
        Me.chk_alert_snow.Size = New System.Drawing.Size(112, 17)
        Me.chk_alert_snow.TabIndex = 102
        Me.chk_alert_snow.Text = "Alert for rain/snow"
        Me.ToolTip1.SetToolTip(Me.chk_alert_snow, "Alert if any precipitation is detected.")
        Me.chk_alert_snow.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(146, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "sky clouds"
        '
        'chk_alert_email
        '
        Me.chk_alert_email.AutoSize = True
        Me.chk_alert_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chk_alert_email.Location = New System.Drawing.Point(78, 61)
        Me.chk_alert_email.Name = "chk_alert_email"
        Me.chk_alert_email.Size = New System.Drawing.Size(97, 17)
        Me.chk_alert_email.TabIndex = 0
        Me.chk_alert_email.Text = "Alert Via E-Mail"
        Me.ToolTip1.SetToolTip(Me.chk_alert_email, "Check to Activate E-Mail Alerts")
        Me.chk_alert_email.UseVisualStyleBackColor = True
        '
        'chk_alert_cloud
        '
        Me.chk_alert_cloud.AutoSize = True
        Me.chk_alert_cloud.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chk_alert_cloud.Location = New System.Drawing.Point(78, 40)
        Me.chk_alert_cloud.Name = "chk_alert_cloud"
        Me.chk_alert_cloud.Size = New System.Drawing.Size(76, 17)
        Me.chk_alert_cloud.TabIndex = 99
        Me.chk_alert_cloud.Text = "Alert when"
        Me.ToolTip1.SetToolTip(Me.chk_alert_cloud, "Alert when sky clouds.")
        Me.chk_alert_cloud.UseVisualStyleBackColor = True
        '
        'chk_alert_clear
        '
        Me.chk_alert_clear.AutoSize = True
        Me.chk_alert_clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chk_alert_clear.Location = New System.Drawing.Point(78, 19)
        Me.chk_alert_clear.Name = "chk_alert_clear"
        Me.chk_alert_clear.Size = New System.Drawing.Size(76, 17)
        Me.chk_alert_clear.TabIndex = 96
        Me.chk_alert_clear.Text = "Alert when"
        Me.ToolTip1.SetToolTip(Me.chk_alert_clear, "Alert when sky clears past the set condition.")
        Me.chk_alert_clear.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoNight)
        Me.GroupBox1.Controls.Add(Me.rdoDay)
        Me.GroupBox1.Controls.Add(Me.txtDesc6)
        Me.GroupBox1.Controls.Add(Me.txtDesc5)
        Me.GroupBox1.Controls.Add(Me.txtDesc4)
        Me.GroupBox1.Controls.Add(Me.txtDesc3)
        Me.GroupBox1.Controls.Add(Me.txtDesc2)
        Me.GroupBox1.Controls.Add(Me.txtDesc1)
        Me.GroupBox1.Controls.Add(Me.txtP6)
        Me.GroupBox1.Controls.Add(Me.txtP5)
        Me.GroupBox1.Controls.Add(Me.txtP4)
        Me.GroupBox1.Controls.Add(Me.txtP3)
        Me.GroupBox1.Controls.Add(Me.txtP2)
        Me.GroupBox1.Controls.Add(Me.txtP1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(790, 83)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thresholds"
        '
        'rdoNight
        '
        Me.rdoNight.AutoSize = True
        Me.rdoNight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoNight.Location = New System.Drawing.Point(665, 43)
        Me.rdoNight.Name = "rdoNight"
        Me.rdoNight.Size = New System.Drawing.Size(50, 17)
        Me.rdoNight.TabIndex = 116
        Me.rdoNight.TabStop = True
        Me.rdoNight.Text = "Night"
        Me.ToolTip1.SetToolTip(Me.rdoNight, "Night Setting")
        Me.rdoNight.UseVisualStyleBackColor = True
        '
        'rdoDay
        '
        Me.rdoDay.AutoSize = True
        Me.rdoDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoDay.Location = New System.Drawing.Point(605, 43)
        Me.rdoDay.Name = "rdoDay"
        Me.rdoDay.Size = New System.Drawing.Size(44, 17)
        Me.rdoDay.TabIndex = 115
        Me.rdoDay.TabStop = True
        Me.rdoDay.Text = "Day"
        Me.ToolTip1.SetToolTip(Me.rdoDay, "Daytime Setting")
        Me.rdoDay.UseVisualStyleBackColor = True
        '
        'txtDesc6
        '
        Me.txtDesc6.BackColor = System.Drawing.Color.Black
        Me.txtDesc6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDesc6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDesc6.Location = New System.Drawing.Point(477, 19)
        Me.txtDesc6.Name = "txtDesc6"
        Me.txtDesc6.Size = New System.Drawing.Size(102, 13)
        Me.txtDesc6.TabIndex = 113
        Me.txtDesc6.Text = "Clear"
        Me.txtDesc6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesc5
        '
        Me.txtDesc5.BackColor = System.Drawing.Color.Black
        Me.txtDesc5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDesc5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDesc5.Location = New System.Drawing.Point(381, 19)
        Me.txtDesc5.Name = "txtDesc5"
        Me.txtDesc5.Size = New System.Drawing.Size(102, 13)
        Me.txtDesc5.TabIndex = 112
        Me.txtDesc5.Text = "Haze"
        Me.txtDesc5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesc4
        '
        Me.txtDesc4.BackColor = System.Drawing.Color.Black
        Me.txtDesc4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDesc4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDesc4.Location = New System.Drawing.Point(292, 19)
        Me.txtDesc4.Name = "txtDesc4"
        Me.txtDesc4.Size = New System.Drawing.Size(102, 13)
        Me.txtDesc4.TabIndex = 111
        Me.txtDesc4.Text = "Some Clouds"
        Me.txtDesc4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesc3
        '
        Me.txtDesc3.BackColor = System.Drawing.Color.Black
        Me.txtDesc3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDesc3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDesc3.Location = New System.Drawing.Point(197, 19)
        Me.txtDesc3.Name = "txtDesc3"
        Me.txtDesc3.Size = New System.Drawing.Size(102, 13)
        Me.txtDesc3.TabIndex = 110
        Me.txtDesc3.Text = "Mostly Cloudy"
        Me.txtDesc3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesc2
        '
        Me.txtDesc2.BackColor = System.Drawing.Color.Black
        Me.txtDesc2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDesc2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDesc2.Location = New System.Drawing.Point(98, 19)
        Me.txtDesc2.Name = "txtDesc2"
        Me.txtDesc2.Size = New System.Drawing.Size(102, 13)
        Me.txtDesc2.TabIndex = 109
        Me.txtDesc2.Text = "Overcast"
        Me.txtDesc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesc1
        '
        Me.txtDesc1.BackColor = System.Drawing.Color.Black
        Me.txtDesc1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDesc1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDesc1.Location = New System.Drawing.Point(4, 19)
        Me.txtDesc1.Name = "txtDesc1"
        Me.txtDesc1.Size = New System.Drawing.Size(102, 13)
        Me.txtDesc1.TabIndex = 108
        Me.txtDesc1.Text = "Thick Cloud"
        Me.txtDesc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtP6
        '
        Me.txtP6.BackColor = System.Drawing.Color.Black
        Me.txtP6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtP6.Location = New System.Drawing.Point(487, 35)
        Me.txtP6.Name = "txtP6"
        Me.txtP6.Size = New System.Drawing.Size(81, 29)
        Me.txtP6.TabIndex = 91
        Me.txtP6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtP6, "Define Sky/Ambient difference for 'Clear'")
        '
        'txtP5
        '
        Me.txtP5.BackColor = System.Drawing.Color.Black
        Me.txtP5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtP5.Location = New System.Drawing.Point(392, 35)
        Me.txtP5.Name = "txtP5"
        Me.txtP5.Size = New System.Drawing.Size(81, 29)
        Me.txtP5.TabIndex = 90
        Me.txtP5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtP5, "Define Sky/Ambient difference for 'Haze'")
        '
        'txtP4
        '
        Me.txtP4.BackColor = System.Drawing.Color.Black
        Me.txtP4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtP4.Location = New System.Drawing.Point(299, 35)
        Me.txtP4.Name = "txtP4"
        Me.txtP4.Size = New System.Drawing.Size(81, 29)
        Me.txtP4.TabIndex = 89
        Me.txtP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtP4, "Define Sky/Ambient difference for 'Some Clouds'")
        '
        'txtP3
        '
        Me.txtP3.BackColor = System.Drawing.Color.Black
        Me.txtP3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtP3.Location = New System.Drawing.Point(206, 35)
        Me.txtP3.Name = "txtP3"
        Me.txtP3.Size = New System.Drawing.Size(81, 29)
        Me.txtP3.TabIndex = 88
        Me.txtP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtP3, "Define Sky/Ambient difference for 'Mostly Cloudy'")
        '
        'txtP2
        '
        Me.txtP2.BackColor = System.Drawing.Color.Black
        Me.txtP2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtP2.Location = New System.Drawing.Point(112, 35)
        Me.txtP2.Name = "txtP2"
        Me.txtP2.Size = New System.Drawing.Size(81, 29)
        Me.txtP2.TabIndex = 87
        Me.txtP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtP2, "Define Sky/Ambient difference for 'Overcast'")
        '
        'txtP1
        '
        Me.txtP1.BackColor = System.Drawing.Color.Black
        Me.txtP1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtP1.Location = New System.Drawing.Point(16, 35)
        Me.txtP1.Name = "txtP1"
        Me.txtP1.Size = New System.Drawing.Size(81, 29)
        Me.txtP1.TabIndex = 86
        Me.txtP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtP1, "Define Sky/Ambient difference for 'Thick Cloud'")
        '
        'TabPageEX3
        '
        Me.TabPageEX3.Controls.Add(Me.GroupBox18)
        Me.TabPageEX3.Controls.Add(Me.GroupBox17)
        Me.TabPageEX3.Controls.Add(Me.GroupBox16)
        Me.TabPageEX3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageEX3.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEX3.Name = "TabPageEX3"
        Me.TabPageEX3.Size = New System.Drawing.Size(804, 505)
        Me.TabPageEX3.TabIndex = 5
        Me.TabPageEX3.Text = "Ascom Settings"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.lblSMState)
        Me.GroupBox18.Controls.Add(Me.Label93)
        Me.GroupBox18.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox18.Location = New System.Drawing.Point(17, 326)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(762, 158)
        Me.GroupBox18.TabIndex = 124
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Current State"
        '
        'lblSMState
        '
        Me.lblSMState.BackColor = System.Drawing.Color.Transparent
        Me.lblSMState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSMState.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMState.Location = New System.Drawing.Point(82, 52)
        Me.lblSMState.Name = "lblSMState"
        Me.lblSMState.Size = New System.Drawing.Size(247, 72)
        Me.lblSMState.TabIndex = 140
        Me.lblSMState.Text = "Not Enabled"
        Me.lblSMState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(18, 21)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(235, 13)
        Me.Label93.TabIndex = 109
        Me.Label93.Text = "PelmeNo is currently reporting conditions as"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label90)
        Me.GroupBox17.Controls.Add(Me.chkSMRelay)
        Me.GroupBox17.Controls.Add(Me.btnSMSave)
        Me.GroupBox17.Controls.Add(Me.Label88)
        Me.GroupBox17.Controls.Add(Me.cmbSMRain)
        Me.GroupBox17.Controls.Add(Me.Label87)
        Me.GroupBox17.Controls.Add(Me.cmbSMSky)
        Me.GroupBox17.Controls.Add(Me.Label91)
        Me.GroupBox17.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox17.Location = New System.Drawing.Point(17, 178)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(762, 142)
        Me.GroupBox17.TabIndex = 123
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Unsafe Criteria"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(378, 50)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(262, 13)
        Me.Label90.TabIndex = 131
        Me.Label90.Text = "Turn On Relay when State is UnSafe (Off When Safe)"
        '
        'chkSMRelay
        '
        Me.chkSMRelay.AutoSize = True
        Me.chkSMRelay.Location = New System.Drawing.Point(357, 50)
        Me.chkSMRelay.Name = "chkSMRelay"
        Me.chkSMRelay.Size = New System.Drawing.Size(15, 14)
        Me.chkSMRelay.TabIndex = 130
        Me.chkSMRelay.UseVisualStyleBackColor = True
        '
        'btnSMSave
        '
        Me.btnSMSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnSMSave.ForeColor = System.Drawing.Color.Black
        Me.btnSMSave.Location = New System.Drawing.Point(683, 95)
        Me.btnSMSave.Name = "btnSMSave"
        Me.btnSMSave.Size = New System.Drawing.Size(61, 32)
        Me.btnSMSave.TabIndex = 129
        Me.btnSMSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSMSave, "Save Criteria")
        Me.btnSMSave.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(27, 95)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(119, 13)
        Me.Label88.TabIndex = 128
        Me.Label88.Text = "Rain level is worse than"
        '
        'cmbSMRain
        '
        Me.cmbSMRain.BackColor = System.Drawing.Color.Black
        Me.cmbSMRain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSMRain.ForeColor = System.Drawing.Color.Maroon
        Me.cmbSMRain.FormattingEnabled = True
        Me.cmbSMRain.Location = New System.Drawing.Point(151, 90)
        Me.cmbSMRain.Name = "cmbSMRain"
        Me.cmbSMRain.Size = New System.Drawing.Size(134, 24)
        Me.cmbSMRain.TabIndex = 127
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(27, 55)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(116, 13)
        Me.Label87.TabIndex = 126
        Me.Label87.Text = "Sky state is worse than"
        '
        'cmbSMSky
        '
        Me.cmbSMSky.BackColor = System.Drawing.Color.Black
        Me.cmbSMSky.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSMSky.ForeColor = System.Drawing.Color.Maroon
        Me.cmbSMSky.FormattingEnabled = True
        Me.cmbSMSky.Location = New System.Drawing.Point(151, 50)
        Me.cmbSMSky.Name = "cmbSMSky"
        Me.cmbSMSky.Size = New System.Drawing.Size(134, 24)
        Me.cmbSMSky.TabIndex = 125
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(18, 21)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(445, 13)
        Me.Label91.TabIndex = 109
        Me.Label91.Text = "When the criteria below are met the 'IsSafe' parameter of the ASCOM driver will re" & _
    "turn FALSE"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label89)
        Me.GroupBox16.Controls.Add(Me.chkSMEnable)
        Me.GroupBox16.Controls.Add(Me.Label86)
        Me.GroupBox16.Controls.Add(Me.Label80)
        Me.GroupBox16.Controls.Add(Me.Label79)
        Me.GroupBox16.Controls.Add(Me.Label25)
        Me.GroupBox16.Controls.Add(Me.Label5)
        Me.GroupBox16.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(17, 14)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(762, 158)
        Me.GroupBox16.TabIndex = 122
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Enable Safety Monitor"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(18, 105)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(499, 13)
        Me.Label89.TabIndex = 115
        Me.Label89.Text = "If the checkbox below is not checked. the 'IsSafe' parameter of the ASCOM driver " & _
    "will always return true."
        '
        'chkSMEnable
        '
        Me.chkSMEnable.AutoSize = True
        Me.chkSMEnable.Location = New System.Drawing.Point(344, 126)
        Me.chkSMEnable.Name = "chkSMEnable"
        Me.chkSMEnable.Size = New System.Drawing.Size(414, 22)
        Me.chkSMEnable.TabIndex = 114
        Me.chkSMEnable.Text = "I agree to the above, enable the 'Safety Monitor' driver"
        Me.chkSMEnable.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(18, 118)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(0, 13)
        Me.Label86.TabIndex = 113
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(18, 85)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(742, 13)
        Me.Label80.TabIndex = 112
        Me.Label80.Text = "fully read the documentation for this product.  If you use the 'toggle relay' fea" & _
    "ture, you agree to take full responsibility for any consequences which may result"& _
    "."
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(18, 64)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(609, 13)
        Me.Label79.TabIndex = 111
        Me.Label79.Text = "You may NOT use this feature as the sole protection of your equipment against uns" & _
    "afe weather conditions. Before use you must "
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(18, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(612, 13)
        Me.Label25.TabIndex = 110
        Me.Label25.Text = "Checking the box below enables this software to set the ASCOM 'IsSafe' parameter a" & _
    "utomatically based on the criteria set below."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(464, 13)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "Settings here allow the use of PelmeNo Deluxe as a 'Safety Monitor' device t" & _
    "hrough ASCOM"
        '
        'ofdLoad
        '
        Me.ofdLoad.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 3000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'Timer2
        '
        Me.Timer2.Interval = 60000
        '
        'lblStatus2
        '
        Me.lblStatus2.AutoSize = True
        Me.lblStatus2.BackColor = System.Drawing.Color.DarkRed
        Me.lblStatus2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus2.ForeColor = System.Drawing.Color.White
        Me.lblStatus2.Location = New System.Drawing.Point(380, 258)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(67, 31)
        Me.lblStatus2.TabIndex = 32
        Me.lblStatus2.Text = "Test"
        Me.lblStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCOM1
        '
        Me.lblCOM1.AutoSize = True
        Me.lblCOM1.BackColor = System.Drawing.Color.Red
        Me.lblCOM1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOM1.Location = New System.Drawing.Point(789, 1)
        Me.lblCOM1.Name = "lblCOM1"
        Me.lblCOM1.Size = New System.Drawing.Size(27, 15)
        Me.lblCOM1.TabIndex = 33
        Me.lblCOM1.Text = "|0|0|"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "PelmeNo"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOpen, Me.tsmExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 48)
        '
        'tsmOpen
        '
        Me.tsmOpen.Name = "tsmOpen"
        Me.tsmOpen.Size = New System.Drawing.Size(103, 22)
        Me.tsmOpen.Text = "Open"
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Size = New System.Drawing.Size(103, 22)
        Me.tsmExit.Text = "Exit"
        '
        'tmr_temp
        '
        Me.tmr_temp.Interval = 600000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(837, 553)
        Me.Controls.Add(Me.lblCOM1)
        Me.Controls.Add(Me.TabControlEX1)
        Me.Controls.Add(Me.lblStatus2)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.Text = msgboxstr
        Me.TabControlEX1.ResumeLayout(False)
        Me.TabPageEX1.ResumeLayout(False)
        Me.TabPageEX1.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.trkRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.trkHeat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PicMoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageEX2.ResumeLayout(False)
        Me.TabPageEX2.PerformLayout()
        Me.Rain.ResumeLayout(False)
        Me.Rain.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPageAstro.ResumeLayout(False)
        Me.TabPageAstro.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.picPlanner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PicMoonP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPageEX4.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.numTimeZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageEX3.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class main_frm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NightVisionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.R1LED = New WindowsExtendedControls.ShapeEx()
        Me.R1_Name = New System.Windows.Forms.TextBox()
        Me.r1on = New System.Windows.Forms.Button()
        Me.r1off = New System.Windows.Forms.Button()
        Me.R2LED = New WindowsExtendedControls.ShapeEx()
        Me.R2_Name = New System.Windows.Forms.TextBox()
        Me.r2on = New System.Windows.Forms.Button()
        Me.r2off = New System.Windows.Forms.Button()
        Me.R3LED = New WindowsExtendedControls.ShapeEx()
        Me.R3_Name = New System.Windows.Forms.TextBox()
        Me.r3on = New System.Windows.Forms.Button()
        Me.r3off = New System.Windows.Forms.Button()
        Me.R4LED = New WindowsExtendedControls.ShapeEx()
        Me.R4_Name = New System.Windows.Forms.TextBox()
        Me.r4on = New System.Windows.Forms.Button()
        Me.r4off = New System.Windows.Forms.Button()
        Me.R5LED = New WindowsExtendedControls.ShapeEx()
        Me.R5_Name = New System.Windows.Forms.TextBox()
        Me.r5on = New System.Windows.Forms.Button()
        Me.r5off = New System.Windows.Forms.Button()
        Me.R6LED = New WindowsExtendedControls.ShapeEx()
        Me.R6_Name = New System.Windows.Forms.TextBox()
        Me.r6on = New System.Windows.Forms.Button()
        Me.r6off = New System.Windows.Forms.Button()
        Me.R7LED = New WindowsExtendedControls.ShapeEx()
        Me.R7_Name = New System.Windows.Forms.TextBox()
        Me.r7on = New System.Windows.Forms.Button()
        Me.r7off = New System.Windows.Forms.Button()
        Me.R8LED = New WindowsExtendedControls.ShapeEx()
        Me.R8_Name = New System.Windows.Forms.TextBox()
        Me.r8on = New System.Windows.Forms.Button()
        Me.r8off = New System.Windows.Forms.Button()
        Me.btnOn = New System.Windows.Forms.Button()
        Me.btnOff = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtH1Name = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.heater1_0 = New System.Windows.Forms.Button()
        Me.heater1_25 = New System.Windows.Forms.Button()
        Me.heater1_50 = New System.Windows.Forms.Button()
        Me.heater1_75 = New System.Windows.Forms.Button()
        Me.heater1_100 = New System.Windows.Forms.Button()
        Me.txtH2Name = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.heater2_0 = New System.Windows.Forms.Button()
        Me.heater2_25 = New System.Windows.Forms.Button()
        Me.heater2_50 = New System.Windows.Forms.Button()
        Me.heater2_75 = New System.Windows.Forms.Button()
        Me.heater2_100 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtH3Name = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.heater3_0 = New System.Windows.Forms.Button()
        Me.heater3_25 = New System.Windows.Forms.Button()
        Me.heater3_50 = New System.Windows.Forms.Button()
        Me.heater3_75 = New System.Windows.Forms.Button()
        Me.heater3_100 = New System.Windows.Forms.Button()
        Me.txtH4Name = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TrackBar5 = New System.Windows.Forms.TrackBar()
        Me.heater4_0 = New System.Windows.Forms.Button()
        Me.heater4_25 = New System.Windows.Forms.Button()
        Me.heater4_50 = New System.Windows.Forms.Button()
        Me.heater4_75 = New System.Windows.Forms.Button()
        Me.heater4_100 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFSpeed = New System.Windows.Forms.TextBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.focus0 = New System.Windows.Forms.Button()
        Me.focus25 = New System.Windows.Forms.Button()
        Me.focus50 = New System.Windows.Forms.Button()
        Me.focus75 = New System.Windows.Forms.Button()
        Me.focus100 = New System.Windows.Forms.Button()
        Me.Focus_In = New System.Windows.Forms.Button()
        Me.Focus_Out = New System.Windows.Forms.Button()
        Me.chkSwap = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdoCont = New System.Windows.Forms.RadioButton()
        Me.rdoStep = New System.Windows.Forms.RadioButton()
        Me.txtSteps = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCurrent = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNewPos = New System.Windows.Forms.TextBox()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.btnGoto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtP1 = New System.Windows.Forms.TextBox()
        Me.btnP1 = New System.Windows.Forms.Button()
        Me.txtP2 = New System.Windows.Forms.TextBox()
        Me.btnP2 = New System.Windows.Forms.Button()
        Me.txtP3 = New System.Windows.Forms.TextBox()
        Me.btnP3 = New System.Windows.Forms.Button()
        Me.txtP4 = New System.Windows.Forms.TextBox()
        Me.btnP4 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.pb_dv = New System.Windows.Forms.PictureBox()
        Me.pb_nv = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_dv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_nv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Black
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(980, 24)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.SaveValuesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Text = "&Connect"
        '
        'SaveValuesToolStripMenuItem
        '
        Me.SaveValuesToolStripMenuItem.Name = "SaveValuesToolStripMenuItem"
        Me.SaveValuesToolStripMenuItem.Text = "&Save Values"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NightVisionToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'NightVisionToolStripMenuItem
        '
        Me.NightVisionToolStripMenuItem.CheckOnClick = True
        Me.NightVisionToolStripMenuItem.Name = "NightVisionToolStripMenuItem"
        Me.NightVisionToolStripMenuItem.Text = "&Night Vision"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.R1LED)
        Me.GroupBox6.Controls.Add(Me.R1_Name)
        Me.GroupBox6.Controls.Add(Me.r1on)
        Me.GroupBox6.Controls.Add(Me.r1off)
        Me.GroupBox6.Controls.Add(Me.R2LED)
        Me.GroupBox6.Controls.Add(Me.R2_Name)
        Me.GroupBox6.Controls.Add(Me.r2on)
        Me.GroupBox6.Controls.Add(Me.r2off)
        Me.GroupBox6.Controls.Add(Me.R3LED)
        Me.GroupBox6.Controls.Add(Me.R3_Name)
        Me.GroupBox6.Controls.Add(Me.r3on)
        Me.GroupBox6.Controls.Add(Me.r3off)
        Me.GroupBox6.Controls.Add(Me.R4LED)
        Me.GroupBox6.Controls.Add(Me.R4_Name)
        Me.GroupBox6.Controls.Add(Me.r4on)
        Me.GroupBox6.Controls.Add(Me.r4off)
        Me.GroupBox6.Controls.Add(Me.R5LED)
        Me.GroupBox6.Controls.Add(Me.R5_Name)
        Me.GroupBox6.Controls.Add(Me.r5on)
        Me.GroupBox6.Controls.Add(Me.r5off)
        Me.GroupBox6.Controls.Add(Me.R6LED)
        Me.GroupBox6.Controls.Add(Me.R6_Name)
        Me.GroupBox6.Controls.Add(Me.r6on)
        Me.GroupBox6.Controls.Add(Me.r6off)
        Me.GroupBox6.Controls.Add(Me.R7LED)
        Me.GroupBox6.Controls.Add(Me.R7_Name)
        Me.GroupBox6.Controls.Add(Me.r7on)
        Me.GroupBox6.Controls.Add(Me.r7off)
        Me.GroupBox6.Controls.Add(Me.R8LED)
        Me.GroupBox6.Controls.Add(Me.R8_Name)
        Me.GroupBox6.Controls.Add(Me.r8on)
        Me.GroupBox6.Controls.Add(Me.r8off)
        Me.GroupBox6.Controls.Add(Me.btnOn)
        Me.GroupBox6.Controls.Add(Me.btnOff)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(330, 335)
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Relays"
        '
        'R1LED
        '
        Me.R1LED.FillColor = System.Drawing.Color.Red
        Me.R1LED.Location = New System.Drawing.Point(10, 24)
        Me.R1LED.Name = "R1LED"
        Me.R1LED.Size = New System.Drawing.Size(20, 20)
        '
        'R1_Name
        '
        Me.R1_Name.Location = New System.Drawing.Point(36, 24)
        Me.R1_Name.Name = "R1_Name"
        Me.R1_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r1on
        '
        Me.r1on.Location = New System.Drawing.Point(172, 22)
        Me.r1on.Name = "r1on"
        Me.r1on.Size = New System.Drawing.Size(70, 26)
        Me.r1on.Text = "On"
        '
        'r1off
        '
        Me.r1off.Location = New System.Drawing.Point(248, 22)
        Me.r1off.Name = "r1off"
        Me.r1off.Size = New System.Drawing.Size(70, 26)
        Me.r1off.Text = "Off"
        '
        'R2LED
        '
        Me.R2LED.FillColor = System.Drawing.Color.Red
        Me.R2LED.Location = New System.Drawing.Point(10, 58)
        Me.R2LED.Name = "R2LED"
        Me.R2LED.Size = New System.Drawing.Size(20, 20)
        '
        'R2_Name
        '
        Me.R2_Name.Location = New System.Drawing.Point(36, 58)
        Me.R2_Name.Name = "R2_Name"
        Me.R2_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r2on
        '
        Me.r2on.Location = New System.Drawing.Point(172, 56)
        Me.r2on.Name = "r2on"
        Me.r2on.Size = New System.Drawing.Size(70, 26)
        Me.r2on.Text = "On"
        '
        'r2off
        '
        Me.r2off.Location = New System.Drawing.Point(248, 56)
        Me.r2off.Name = "r2off"
        Me.r2off.Size = New System.Drawing.Size(70, 26)
        Me.r2off.Text = "Off"
        '
        'R3LED
        '
        Me.R3LED.FillColor = System.Drawing.Color.Red
        Me.R3LED.Location = New System.Drawing.Point(10, 92)
        Me.R3LED.Name = "R3LED"
        Me.R3LED.Size = New System.Drawing.Size(20, 20)
        '
        'R3_Name
        '
        Me.R3_Name.Location = New System.Drawing.Point(36, 92)
        Me.R3_Name.Name = "R3_Name"
        Me.R3_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r3on
        '
        Me.r3on.Location = New System.Drawing.Point(172, 90)
        Me.r3on.Name = "r3on"
        Me.r3on.Size = New System.Drawing.Size(70, 26)
        Me.r3on.Text = "On"
        '
        'r3off
        '
        Me.r3off.Location = New System.Drawing.Point(248, 90)
        Me.r3off.Name = "r3off"
        Me.r3off.Size = New System.Drawing.Size(70, 26)
        Me.r3off.Text = "Off"
        '
        'R4LED
        '
        Me.R4LED.FillColor = System.Drawing.Color.Red
        Me.R4LED.Location = New System.Drawing.Point(10, 126)
        Me.R4LED.Name = "R4LED"
        Me.R4LED.Size = New System.Drawing.Size(20, 20)
        '
        'R4_Name
        '
        Me.R4_Name.Location = New System.Drawing.Point(36, 126)
        Me.R4_Name.Name = "R4_Name"
        Me.R4_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r4on
        '
        Me.r4on.Location = New System.Drawing.Point(172, 124)
        Me.r4on.Name = "r4on"
        Me.r4on.Size = New System.Drawing.Size(70, 26)
        Me.r4on.Text = "On"
        '
        'r4off
        '
        Me.r4off.Location = New System.Drawing.Point(248, 124)
        Me.r4off.Name = "r4off"
        Me.r4off.Size = New System.Drawing.Size(70, 26)
        Me.r4off.Text = "Off"
        '
        'R5LED
        '
        Me.R5LED.FillColor = System.Drawing.Color.Red
        Me.R5LED.Location = New System.Drawing.Point(10, 160)
        Me.R5LED.Name = "R5LED"
        Me.R5LED.Size = New System.Drawing.Size(20, 20)
        '
        'R5_Name
        '
        Me.R5_Name.Location = New System.Drawing.Point(36, 160)
        Me.R5_Name.Name = "R5_Name"
        Me.R5_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r5on
        '
        Me.r5on.Location = New System.Drawing.Point(172, 158)
        Me.r5on.Name = "r5on"
        Me.r5on.Size = New System.Drawing.Size(70, 26)
        Me.r5on.Text = "On"
        '
        'r5off
        '
        Me.r5off.Location = New System.Drawing.Point(248, 158)
        Me.r5off.Name = "r5off"
        Me.r5off.Size = New System.Drawing.Size(70, 26)
        Me.r5off.Text = "Off"
        '
        'R6LED
        '
        Me.R6LED.FillColor = System.Drawing.Color.Red
        Me.R6LED.Location = New System.Drawing.Point(10, 194)
        Me.R6LED.Name = "R6LED"
        Me.R6LED.Size = New System.Drawing.Size(20, 20)
        '
        'R6_Name
        '
        Me.R6_Name.Location = New System.Drawing.Point(36, 194)
        Me.R6_Name.Name = "R6_Name"
        Me.R6_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r6on
        '
        Me.r6on.Location = New System.Drawing.Point(172, 192)
        Me.r6on.Name = "r6on"
        Me.r6on.Size = New System.Drawing.Size(70, 26)
        Me.r6on.Text = "On"
        '
        'r6off
        '
        Me.r6off.Location = New System.Drawing.Point(248, 192)
        Me.r6off.Name = "r6off"
        Me.r6off.Size = New System.Drawing.Size(70, 26)
        Me.r6off.Text = "Off"
        '
        'R7LED
        '
        Me.R7LED.FillColor = System.Drawing.Color.Red
        Me.R7LED.Location = New System.Drawing.Point(10, 228)
        Me.R7LED.Name = "R7LED"
        Me.R7LED.Size = New System.Drawing.Size(20, 20)
        '
        'R7_Name
        '
        Me.R7_Name.Location = New System.Drawing.Point(36, 228)
        Me.R7_Name.Name = "R7_Name"
        Me.R7_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r7on
        '
        Me.r7on.Location = New System.Drawing.Point(172, 226)
        Me.r7on.Name = "r7on"
        Me.r7on.Size = New System.Drawing.Size(70, 26)
        Me.r7on.Text = "On"
        '
        'r7off
        '
        Me.r7off.Location = New System.Drawing.Point(248, 226)
        Me.r7off.Name = "r7off"
        Me.r7off.Size = New System.Drawing.Size(70, 26)
        Me.r7off.Text = "Off"
        '
        'R8LED
        '
        Me.R8LED.FillColor = System.Drawing.Color.Red
        Me.R8LED.Location = New System.Drawing.Point(10, 262)
        Me.R8LED.Name = "R8LED"
        Me.R8LED.Size = New System.Drawing.Size(20, 20)
        '
        'R8_Name
        '
        Me.R8_Name.Location = New System.Drawing.Point(36, 262)
        Me.R8_Name.Name = "R8_Name"
        Me.R8_Name.Size = New System.Drawing.Size(130, 20)
        '
        'r8on
        '
        Me.r8on.Location = New System.Drawing.Point(172, 260)
        Me.r8on.Name = "r8on"
        Me.r8on.Size = New System.Drawing.Size(70, 26)
        Me.r8on.Text = "On"
        '
        'r8off
        '
        Me.r8off.Location = New System.Drawing.Point(248, 260)
        Me.r8off.Name = "r8off"
        Me.r8off.Size = New System.Drawing.Size(70, 26)
        Me.r8off.Text = "Off"
        '
        'btnOn
        '
        Me.btnOn.Location = New System.Drawing.Point(172, 296)
        Me.btnOn.Name = "btnOn"
        Me.btnOn.Size = New System.Drawing.Size(70, 26)
        Me.btnOn.Text = "All On"
        '
        'btnOff
        '
        Me.btnOff.Location = New System.Drawing.Point(248, 296)
        Me.btnOff.Name = "btnOff"
        Me.btnOff.Size = New System.Drawing.Size(70, 26)
        Me.btnOff.Text = "All Off"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtH1Name)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Controls.Add(Me.TrackBar2)
        Me.GroupBox3.Controls.Add(Me.heater1_0)
        Me.GroupBox3.Controls.Add(Me.heater1_25)
        Me.GroupBox3.Controls.Add(Me.heater1_50)
        Me.GroupBox3.Controls.Add(Me.heater1_75)
        Me.GroupBox3.Controls.Add(Me.heater1_100)
        Me.GroupBox3.Controls.Add(Me.txtH2Name)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.TrackBar3)
        Me.GroupBox3.Controls.Add(Me.heater2_0)
        Me.GroupBox3.Controls.Add(Me.heater2_25)
        Me.GroupBox3.Controls.Add(Me.heater2_50)
        Me.GroupBox3.Controls.Add(Me.heater2_75)
        Me.GroupBox3.Controls.Add(Me.heater2_100)
        Me.GroupBox3.Location = New System.Drawing.Point(354, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(300, 200)
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Heaters 1 - 2"
        '
        'txtH1Name
        '
        Me.txtH1Name.Location = New System.Drawing.Point(10, 20)
        Me.txtH1Name.Name = "txtH1Name"
        Me.txtH1Name.Size = New System.Drawing.Size(150, 20)
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(240, 20)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(50, 20)
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(10, 42)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(280, 45)
        Me.TrackBar2.TickFrequency = 10
        '
        'heater1_0
        '
        Me.heater1_0.Location = New System.Drawing.Point(10, 82)
        Me.heater1_0.Name = "heater1_0"
        Me.heater1_0.Size = New System.Drawing.Size(52, 24)
        Me.heater1_0.Text = "0"
        '
        'heater1_25
        '
        Me.heater1_25.Location = New System.Drawing.Point(66, 82)
        Me.heater1_25.Name = "heater1_25"
        Me.heater1_25.Size = New System.Drawing.Size(52, 24)
        Me.heater1_25.Text = "25"
        '
        'heater1_50
        '
        Me.heater1_50.Location = New System.Drawing.Point(122, 82)
        Me.heater1_50.Name = "heater1_50"
        Me.heater1_50.Size = New System.Drawing.Size(52, 24)
        Me.heater1_50.Text = "50"
        '
        'heater1_75
        '
        Me.heater1_75.Location = New System.Drawing.Point(178, 82)
        Me.heater1_75.Name = "heater1_75"
        Me.heater1_75.Size = New System.Drawing.Size(52, 24)
        Me.heater1_75.Text = "75"
        '
        'heater1_100
        '
        Me.heater1_100.Location = New System.Drawing.Point(234, 82)
        Me.heater1_100.Name = "heater1_100"
        Me.heater1_100.Size = New System.Drawing.Size(52, 24)
        Me.heater1_100.Text = "100"
        '
        'txtH2Name
        '
        Me.txtH2Name.Location = New System.Drawing.Point(10, 110)
        Me.txtH2Name.Name = "txtH2Name"
        Me.txtH2Name.Size = New System.Drawing.Size(150, 20)
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(240, 110)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(50, 20)
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(10, 132)
        Me.TrackBar3.Maximum = 100
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(280, 45)
        Me.TrackBar3.TickFrequency = 10
        '
        'heater2_0
        '
        Me.heater2_0.Location = New System.Drawing.Point(10, 172)
        Me.heater2_0.Name = "heater2_0"
        Me.heater2_0.Size = New System.Drawing.Size(52, 24)
        Me.heater2_0.Text = "0"
        '
        'heater2_25
        '
        Me.heater2_25.Location = New System.Drawing.Point(66, 172)
        Me.heater2_25.Name = "heater2_25"
        Me.heater2_25.Size = New System.Drawing.Size(52, 24)
        Me.heater2_25.Text = "25"
        '
        'heater2_50
        '
        Me.heater2_50.Location = New System.Drawing.Point(122, 172)
        Me.heater2_50.Name = "heater2_50"
        Me.heater2_50.Size = New System.Drawing.Size(52, 24)
        Me.heater2_50.Text = "50"
        '
        'heater2_75
        '
        Me.heater2_75.Location = New System.Drawing.Point(178, 172)
        Me.heater2_75.Name = "heater2_75"
        Me.heater2_75.Size = New System.Drawing.Size(52, 24)
        Me.heater2_75.Text = "75"
        '
        'heater2_100
        '
        Me.heater2_100.Location = New System.Drawing.Point(234, 172)
        Me.heater2_100.Name = "heater2_100"
        Me.heater2_100.Size = New System.Drawing.Size(52, 24)
        Me.heater2_100.Text = "100"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtH3Name)
        Me.GroupBox4.Controls.Add(Me.TextBox9)
        Me.GroupBox4.Controls.Add(Me.TrackBar4)
        Me.GroupBox4.Controls.Add(Me.heater3_0)
        Me.GroupBox4.Controls.Add(Me.heater3_25)
        Me.GroupBox4.Controls.Add(Me.heater3_50)
        Me.GroupBox4.Controls.Add(Me.heater3_75)
        Me.GroupBox4.Controls.Add(Me.heater3_100)
        Me.GroupBox4.Controls.Add(Me.txtH4Name)
        Me.GroupBox4.Controls.Add(Me.TextBox10)
        Me.GroupBox4.Controls.Add(Me.TrackBar5)
        Me.GroupBox4.Controls.Add(Me.heater4_0)
        Me.GroupBox4.Controls.Add(Me.heater4_25)
        Me.GroupBox4.Controls.Add(Me.heater4_50)
        Me.GroupBox4.Controls.Add(Me.heater4_75)
        Me.GroupBox4.Controls.Add(Me.heater4_100)
        Me.GroupBox4.Location = New System.Drawing.Point(666, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(300, 200)
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Heaters 3 - 4"
        '
        'txtH3Name
        '
        Me.txtH3Name.Location = New System.Drawing.Point(10, 20)
        Me.txtH3Name.Name = "txtH3Name"
        Me.txtH3Name.Size = New System.Drawing.Size(150, 20)
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(240, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(50, 20)
        '
        'TrackBar4
        '
        Me.TrackBar4.Location = New System.Drawing.Point(10, 42)
        Me.TrackBar4.Maximum = 100
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(280, 45)
        Me.TrackBar4.TickFrequency = 10
        '
        'heater3_0
        '
        Me.heater3_0.Location = New System.Drawing.Point(10, 82)
        Me.heater3_0.Name = "heater3_0"
        Me.heater3_0.Size = New System.Drawing.Size(52, 24)
        Me.heater3_0.Text = "0"
        '
        'heater3_25
        '
        Me.heater3_25.Location = New System.Drawing.Point(66, 82)
        Me.heater3_25.Name = "heater3_25"
        Me.heater3_25.Size = New System.Drawing.Size(52, 24)
        Me.heater3_25.Text = "25"
        '
        'heater3_50
        '
        Me.heater3_50.Location = New System.Drawing.Point(122, 82)
        Me.heater3_50.Name = "heater3_50"
        Me.heater3_50.Size = New System.Drawing.Size(52, 24)
        Me.heater3_50.Text = "50"
        '
        'heater3_75
        '
        Me.heater3_75.Location = New System.Drawing.Point(178, 82)
        Me.heater3_75.Name = "heater3_75"
        Me.heater3_75.Size = New System.Drawing.Size(52, 24)
        Me.heater3_75.Text = "75"
        '
        'heater3_100
        '
        Me.heater3_100.Location = New System.Drawing.Point(234, 82)
        Me.heater3_100.Name = "heater3_100"
        Me.heater3_100.Size = New System.Drawing.Size(52, 24)
        Me.heater3_100.Text = "100"
        '
        'txtH4Name
        '
        Me.txtH4Name.Location = New System.Drawing.Point(10, 110)
        Me.txtH4Name.Name = "txtH4Name"
        Me.txtH4Name.Size = New System.Drawing.Size(150, 20)
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(240, 110)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(50, 20)
        '
        'TrackBar5
        '
        Me.TrackBar5.Location = New System.Drawing.Point(10, 132)
        Me.TrackBar5.Maximum = 100
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Size = New System.Drawing.Size(280, 45)
        Me.TrackBar5.TickFrequency = 10
        '
        'heater4_0
        '
        Me.heater4_0.Location = New System.Drawing.Point(10, 172)
        Me.heater4_0.Name = "heater4_0"
        Me.heater4_0.Size = New System.Drawing.Size(52, 24)
        Me.heater4_0.Text = "0"
        '
        'heater4_25
        '
        Me.heater4_25.Location = New System.Drawing.Point(66, 172)
        Me.heater4_25.Name = "heater4_25"
        Me.heater4_25.Size = New System.Drawing.Size(52, 24)
        Me.heater4_25.Text = "25"
        '
        'heater4_50
        '
        Me.heater4_50.Location = New System.Drawing.Point(122, 172)
        Me.heater4_50.Name = "heater4_50"
        Me.heater4_50.Size = New System.Drawing.Size(52, 24)
        Me.heater4_50.Text = "50"
        '
        'heater4_75
        '
        Me.heater4_75.Location = New System.Drawing.Point(178, 172)
        Me.heater4_75.Name = "heater4_75"
        Me.heater4_75.Size = New System.Drawing.Size(52, 24)
        Me.heater4_75.Text = "75"
        '
        'heater4_100
        '
        Me.heater4_100.Location = New System.Drawing.Point(234, 172)
        Me.heater4_100.Name = "heater4_100"
        Me.heater4_100.Size = New System.Drawing.Size(52, 24)
        Me.heater4_100.Text = "100"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtFSpeed)
        Me.GroupBox5.Controls.Add(Me.TrackBar1)
        Me.GroupBox5.Controls.Add(Me.focus0)
        Me.GroupBox5.Controls.Add(Me.focus25)
        Me.GroupBox5.Controls.Add(Me.focus50)
        Me.GroupBox5.Controls.Add(Me.focus75)
        Me.GroupBox5.Controls.Add(Me.focus100)
        Me.GroupBox5.Controls.Add(Me.Focus_In)
        Me.GroupBox5.Controls.Add(Me.Focus_Out)
        Me.GroupBox5.Controls.Add(Me.chkSwap)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.rdoCont)
        Me.GroupBox5.Controls.Add(Me.rdoStep)
        Me.GroupBox5.Controls.Add(Me.txtSteps)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtCurrent)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.txtNewPos)
        Me.GroupBox5.Controls.Add(Me.btnSet)
        Me.GroupBox5.Controls.Add(Me.btnGoto)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.txtP1)
        Me.GroupBox5.Controls.Add(Me.btnP1)
        Me.GroupBox5.Controls.Add(Me.txtP2)
        Me.GroupBox5.Controls.Add(Me.btnP2)
        Me.GroupBox5.Controls.Add(Me.txtP3)
        Me.GroupBox5.Controls.Add(Me.btnP3)
        Me.GroupBox5.Controls.Add(Me.txtP4)
        Me.GroupBox5.Controls.Add(Me.btnP4)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(354, 240)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(612, 270)
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Focuser"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 20)
        Me.Label5.Text = "Speed %"
        '
        'txtFSpeed
        '
        Me.txtFSpeed.Location = New System.Drawing.Point(80, 22)
        Me.txtFSpeed.Name = "txtFSpeed"
        Me.txtFSpeed.Size = New System.Drawing.Size(50, 20)
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(140, 18)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(300, 45)
        Me.TrackBar1.TickFrequency = 10
        '
        'focus0
        '
        Me.focus0.Location = New System.Drawing.Point(140, 62)
        Me.focus0.Name = "focus0"
        Me.focus0.Size = New System.Drawing.Size(56, 24)
        Me.focus0.Text = "0"
        '
        'focus25
        '
        Me.focus25.Location = New System.Drawing.Point(200, 62)
        Me.focus25.Name = "focus25"
        Me.focus25.Size = New System.Drawing.Size(56, 24)
        Me.focus25.Text = "25"
        '
        'focus50
        '
        Me.focus50.Location = New System.Drawing.Point(260, 62)
        Me.focus50.Name = "focus50"
        Me.focus50.Size = New System.Drawing.Size(56, 24)
        Me.focus50.Text = "50"
        '
        'focus75
        '
        Me.focus75.Location = New System.Drawing.Point(320, 62)
        Me.focus75.Name = "focus75"
        Me.focus75.Size = New System.Drawing.Size(56, 24)
        Me.focus75.Text = "75"
        '
        'focus100
        '
        Me.focus100.Location = New System.Drawing.Point(380, 62)
        Me.focus100.Name = "focus100"
        Me.focus100.Size = New System.Drawing.Size(56, 24)
        Me.focus100.Text = "100"
        '
        'Focus_In
        '
        Me.Focus_In.Location = New System.Drawing.Point(10, 95)
        Me.Focus_In.Name = "Focus_In"
        Me.Focus_In.Size = New System.Drawing.Size(100, 40)
        Me.Focus_In.Text = "In"
        '
        'Focus_Out
        '
        Me.Focus_Out.Location = New System.Drawing.Point(120, 95)
        Me.Focus_Out.Name = "Focus_Out"
        Me.Focus_Out.Size = New System.Drawing.Size(100, 40)
        Me.Focus_Out.Text = "Out"
        '
        'chkSwap
        '
        Me.chkSwap.Location = New System.Drawing.Point(240, 105)
        Me.chkSwap.Name = "chkSwap"
        Me.chkSwap.Size = New System.Drawing.Size(100, 24)
        Me.chkSwap.Text = "Reverse"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Text = "Mode"
        '
        'rdoCont
        '
        Me.rdoCont.Location = New System.Drawing.Point(60, 148)
        Me.rdoCont.Name = "rdoCont"
        Me.rdoCont.Size = New System.Drawing.Size(100, 24)
        Me.rdoCont.Text = "Continuous"
        '
        'rdoStep
        '
        Me.rdoStep.Location = New System.Drawing.Point(165, 148)
        Me.rdoStep.Name = "rdoStep"
        Me.rdoStep.Size = New System.Drawing.Size(70, 24)
        Me.rdoStep.Text = "Steps"
        '
        'txtSteps
        '
        Me.txtSteps.Location = New System.Drawing.Point(240, 148)
        Me.txtSteps.Name = "txtSteps"
        Me.txtSteps.Size = New System.Drawing.Size(60, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(310, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.Text = "1 - 999"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Current"
        '
        'txtCurrent
        '
        Me.txtCurrent.Location = New System.Drawing.Point(80, 187)
        Me.txtCurrent.Name = "txtCurrent"
        Me.txtCurrent.Size = New System.Drawing.Size(80, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(180, 190)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "New position"
        '
        'txtNewPos
        '
        Me.txtNewPos.Location = New System.Drawing.Point(275, 187)
        Me.txtNewPos.Name = "txtNewPos"
        Me.txtNewPos.Size = New System.Drawing.Size(80, 20)
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(365, 184)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(60, 26)
        Me.btnSet.Text = "Set"
        '
        'btnGoto
        '
        Me.btnGoto.Location = New System.Drawing.Point(435, 184)
        Me.btnGoto.Name = "btnGoto"
        Me.btnGoto.Size = New System.Drawing.Size(60, 26)
        Me.btnGoto.Text = "Goto"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 230)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "Presets"
        '
        'txtP1
        '
        Me.txtP1.Location = New System.Drawing.Point(80, 227)
        Me.txtP1.Name = "txtP1"
        Me.txtP1.Size = New System.Drawing.Size(60, 20)
        '
        'btnP1
        '
        Me.btnP1.Location = New System.Drawing.Point(145, 224)
        Me.btnP1.Name = "btnP1"
        Me.btnP1.Size = New System.Drawing.Size(55, 26)
        Me.btnP1.Text = "P1"
        '
        'txtP2
        '
        Me.txtP2.Location = New System.Drawing.Point(210, 227)
        Me.txtP2.Name = "txtP2"
        Me.txtP2.Size = New System.Drawing.Size(60, 20)
        '
        'btnP2
        '
        Me.btnP2.Location = New System.Drawing.Point(275, 224)
        Me.btnP2.Name = "btnP2"
        Me.btnP2.Size = New System.Drawing.Size(55, 26)
        Me.btnP2.Text = "P2"
        '
        'txtP3
        '
        Me.txtP3.Location = New System.Drawing.Point(340, 227)
        Me.txtP3.Name = "txtP3"
        Me.txtP3.Size = New System.Drawing.Size(60, 20)
        '
        'btnP3
        '
        Me.btnP3.Location = New System.Drawing.Point(405, 224)
        Me.btnP3.Name = "btnP3"
        Me.btnP3.Size = New System.Drawing.Size(55, 26)
        Me.btnP3.Text = "P3"
        '
        'txtP4
        '
        Me.txtP4.Location = New System.Drawing.Point(470, 227)
        Me.txtP4.Name = "txtP4"
        Me.txtP4.Size = New System.Drawing.Size(60, 20)
        '
        'btnP4
        '
        Me.btnP4.Location = New System.Drawing.Point(535, 224)
        Me.btnP4.Name = "btnP4"
        Me.btnP4.Size = New System.Drawing.Size(55, 26)
        Me.btnP4.Text = "P4"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(450, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.Text = "<- faster"
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(12, 410)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(100, 32)
        Me.btnConnect.Text = "Connect"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(126, 410)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 32)
        Me.btnSave.Text = "Save Values"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(242, 410)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(100, 32)
        Me.btnExit.Text = "Exit"
        '
        'pb_dv
        '
        Me.pb_dv.BackColor = System.Drawing.Color.SlateGray
        Me.pb_dv.Location = New System.Drawing.Point(0, 24)
        Me.pb_dv.Name = "pb_dv"
        Me.pb_dv.Size = New System.Drawing.Size(980, 500)
        '
        'pb_nv
        '
        Me.pb_nv.BackColor = System.Drawing.Color.Black
        Me.pb_nv.Location = New System.Drawing.Point(0, 24)
        Me.pb_nv.Name = "pb_nv"
        Me.pb_nv.Size = New System.Drawing.Size(980, 500)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'main_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 524)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.pb_dv)
        Me.Controls.Add(Me.pb_nv)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "main_frm"
        Me.Text = "Mount Hub Pro"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_dv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_nv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnConnect As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NightVisionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveValuesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pb_dv As PictureBox
    Friend WithEvents pb_nv As PictureBox
    Friend WithEvents r1off As Button
    Friend WithEvents r2off As Button
    Friend WithEvents r5off As Button
    Friend WithEvents r3off As Button
    Friend WithEvents r4off As Button
    Friend WithEvents r1on As Button
    Friend WithEvents r6off As Button
    Friend WithEvents r5on As Button
    Friend WithEvents r2on As Button
    Friend WithEvents r7off As Button
    Friend WithEvents r8off As Button
    Friend WithEvents r3on As Button
    Friend WithEvents r4on As Button
    Friend WithEvents r8on As Button
    Friend WithEvents r6on As Button
    Friend WithEvents R1_Name As TextBox
    Friend WithEvents R3_Name As TextBox
    Friend WithEvents R2_Name As TextBox
    Friend WithEvents R8_Name As TextBox
    Friend WithEvents r7on As Button
    Friend WithEvents R4_Name As TextBox
    Friend WithEvents btnOn As Button
    Friend WithEvents R5_Name As TextBox
    Friend WithEvents R6_Name As TextBox
    Friend WithEvents btnOff As Button
    Friend WithEvents R7_Name As TextBox
    Friend WithEvents R1LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R2LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R3LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R4LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R5LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R6LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R7LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents R8LED As WindowsExtendedControls.ShapeEx
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents Focus_In As Button
    Friend WithEvents Focus_Out As Button
    Friend WithEvents txtFSpeed As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents focus50 As Button
    Friend WithEvents focus100 As Button
    Friend WithEvents focus75 As Button
    Friend WithEvents focus0 As Button
    Friend WithEvents focus25 As Button
    Friend WithEvents chkSwap As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCurrent As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtNewPos As TextBox
    Friend WithEvents btnSet As Button
    Friend WithEvents btnGoto As Button
    Friend WithEvents btnP1 As Button
    Friend WithEvents txtP1 As TextBox
    Friend WithEvents txtP2 As TextBox
    Friend WithEvents txtP3 As TextBox
    Friend WithEvents txtP4 As TextBox
    Friend WithEvents btnP2 As Button
    Friend WithEvents btnP3 As Button
    Friend WithEvents btnP4 As Button
    Friend WithEvents Label11 As Label
End Class

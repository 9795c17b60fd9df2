Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents AquaGauge1 As AquaControls.AquaGauge
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents ZedGraph1 As ZedGraph.ZedGraphControl
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents SpeedLabel As System.Windows.Forms.Label
    Friend WithEvents ZoneLabel As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents DigitalDisplay1 As Owf.Controls.DigitalDisplayControl
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents AquaGauge2 As AquaControls.AquaGauge
    Friend WithEvents AquaGauge3 As AquaControls.AquaGauge
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents SampleLabel As System.Windows.Forms.Label
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents PeakLabel As System.Windows.Forms.Label
    Friend WithEvents MinYBox As System.Windows.Forms.TextBox
    Friend WithEvents MinXBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ParamLabel As System.Windows.Forms.Label
    Friend WithEvents MaxYBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxXBox As System.Windows.Forms.TextBox
    Friend WithEvents CurrentLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentYBox As System.Windows.Forms.TextBox
    Friend WithEvents CurrentXBox As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ThirdGauge As ProGauge.ProBarGauge
    Friend WithEvents FourthGauge As ProGauge.ProBarGauge
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents SecondaryGauge As ProGauge.ProBarGauge
    Friend WithEvents PrimaryGauge As ProGauge.ProBarGauge
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend VersionLabel As System.Windows.Forms.Label

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.AquaGauge1 = New AquaControls.AquaGauge()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.ZedGraph1 = New ZedGraph.ZedGraphControl()
        Me.Timer2 = New System.Windows.Forms.Timer(Me._components)
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.SpeedLabel = New System.Windows.Forms.Label()
        Me.ZoneLabel = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.DigitalDisplay1 = New Owf.Controls.DigitalDisplayControl()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.AquaGauge2 = New AquaControls.AquaGauge()
        Me.AquaGauge3 = New AquaControls.AquaGauge()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.RangeLabel = New System.Windows.Forms.Label()
        Me.SampleLabel = New System.Windows.Forms.Label()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.PeakLabel = New System.Windows.Forms.Label()
        Me.MinYBox = New System.Windows.Forms.TextBox()
        Me.MinXBox = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ParamLabel = New System.Windows.Forms.Label()
        Me.MaxYBox = New System.Windows.Forms.TextBox()
        Me.MaxXBox = New System.Windows.Forms.TextBox()
        Me.CurrentLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.CurrentYBox = New System.Windows.Forms.TextBox()
        Me.CurrentXBox = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ThirdGauge = New ProGauge.ProBarGauge()
        Me.FourthGauge = New ProGauge.ProBarGauge()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SecondaryGauge = New ProGauge.ProBarGauge()
        Me.PrimaryGauge = New ProGauge.ProBarGauge()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Button1.Location = New System.Drawing.Point(68, 121)
        Me.Button1.Name = ResourceStrings.cg(687857961)
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = ResourceStrings.cg(687857881)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Label1.Location = New System.Drawing.Point(82, 16)
        Me.Label1.Name = ResourceStrings.cg(687857868)
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = ResourceStrings.cg(687857918)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = ResourceStrings.cg(687857905)
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = ResourceStrings.cg(687857891)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.ComboBox1.Items.AddRange(New Object() {ResourceStrings.cg(687857810), ResourceStrings.cg(687857801), ResourceStrings.cg(687857852), ResourceStrings.cg(687857843)})
        Me.ComboBox1.Location = New System.Drawing.Point(85, 31)
        Me.ComboBox1.Name = ResourceStrings.cg(687857830)
        Me.ComboBox1.Size = New System.Drawing.Size(76, 22)
        Me.ComboBox1.TabIndex = 61
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.ComboBox2.Location = New System.Drawing.Point(6, 31)
        Me.ComboBox2.Name = ResourceStrings.cg(687857752)
        Me.ComboBox2.Size = New System.Drawing.Size(75, 22)
        Me.ComboBox2.TabIndex = 60
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Label3.Location = New System.Drawing.Point(10, 153)
        Me.Label3.Name = ResourceStrings.cg(687857738)
        Me.Label3.Size = New System.Drawing.Size(63, 14)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = ResourceStrings.cg(687857791)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(13, 170)
        Me.TextBox1.Name = ResourceStrings.cg(687857777)
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 102
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(13, 229)
        Me.TextBox2.Name = ResourceStrings.cg(687857761)
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2.TabIndex = 104
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(89, 229)
        Me.Button2.Name = ResourceStrings.cg(687857683)
        Me.Button2.Size = New System.Drawing.Size(76, 20)
        Me.Button2.TabIndex = 108
        Me.Button2.Text = ResourceStrings.cg(687857669)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.ComboBox3.Items.AddRange(New Object() {ResourceStrings.cg(687857810), ResourceStrings.cg(687857801), ResourceStrings.cg(687857852), ResourceStrings.cg(687857843)})
        Me.ComboBox3.Location = New System.Drawing.Point(13, 262)
        Me.ComboBox3.Name = ResourceStrings.cg(687857715)
        Me.ComboBox3.Size = New System.Drawing.Size(76, 22)
        Me.ComboBox3.TabIndex = 110
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Label4.Location = New System.Drawing.Point(10, 211)
        Me.Label4.Name = ResourceStrings.cg(687857700)
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = ResourceStrings.cg(687857918)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(85, 62)
        Me.TextBox3.Name = ResourceStrings.cg(687858649)
        Me.TextBox3.Size = New System.Drawing.Size(76, 20)
        Me.TextBox3.TabIndex = 112
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Label5.Location = New System.Drawing.Point(16, 60)
        Me.Label5.Name = ResourceStrings.cg(687858632)
        Me.Label5.Size = New System.Drawing.Size(63, 22)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = ResourceStrings.cg(687857791)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Button3.Location = New System.Drawing.Point(54, 144)
        Me.Button3.Name = ResourceStrings.cg(687858685)
        Me.Button3.Size = New System.Drawing.Size(55, 23)
        Me.Button3.TabIndex = 115
        Me.Button3.Text = ResourceStrings.cg(687858685)
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(89, 169)
        Me.Button4.Name = ResourceStrings.cg(687858670)
        Me.Button4.Size = New System.Drawing.Size(76, 21)
        Me.Button4.TabIndex = 116
        Me.Button4.Text = ResourceStrings.cg(687858657)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'AquaGauge1
        '
        Me.AquaGauge1.BackColor = System.Drawing.Color.Transparent
        Me.AquaGauge1.DecimalPlaces = 2
        Me.AquaGauge1.DialAlpha = 255
        Me.AquaGauge1.DialBorderColor = System.Drawing.Color.SlateGray
        Me.AquaGauge1.DialColor = System.Drawing.Color.MidnightBlue
        Me.AquaGauge1.DialText = Nothing
        Me.AquaGauge1.DialTextColor = System.Drawing.Color.Gold
        Me.AquaGauge1.DialTextFont = New System.Drawing.Font(ResourceStrings.cg(687858572), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AquaGauge1.DialTextVOffset = 0
        Me.AquaGauge1.DigitalValue = 0!
        Me.AquaGauge1.DigitalValueBackAlpha = 1
        Me.AquaGauge1.DigitalValueBackColor = System.Drawing.Color.White
        Me.AquaGauge1.DigitalValueColor = System.Drawing.Color.Orange
        Me.AquaGauge1.DigitalValueDecimalPlaces = 0
        Me.AquaGauge1.Glossiness = 40.0!
        Me.AquaGauge1.Location = New System.Drawing.Point(6, 199)
        Me.AquaGauge1.MaxValue = 51.0!
        Me.AquaGauge1.MinValue = 49.0!
        Me.AquaGauge1.Name = ResourceStrings.cg(687858611)
        Me.AquaGauge1.PointerColor = System.Drawing.Color.Black
        Me.AquaGauge1.RimAlpha = 255
        Me.AquaGauge1.RimColor = System.Drawing.Color.Gold
        Me.AquaGauge1.ScaleColor = System.Drawing.Color.Gold
        Me.AquaGauge1.ScaleFontSizeDivider = 22
        Me.AquaGauge1.Size = New System.Drawing.Size(162, 162)
        Me.AquaGauge1.TabIndex = 117
        Me.AquaGauge1.Threshold1Color = System.Drawing.Color.LawnGreen
        Me.AquaGauge1.Threshold1Start = 51.0!
        Me.AquaGauge1.Threshold1Stop = 51.0!
        Me.AquaGauge1.Threshold2Color = System.Drawing.Color.Red
        Me.AquaGauge1.Threshold2Start = 51.0!
        Me.AquaGauge1.Threshold2Stop = 51.0!
        Me.AquaGauge1.Value = 49.0!
        Me.AquaGauge1.ValueToDigital = True
        '
        'NoteLabel
        '
        Me.NoteLabel.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.NoteLabel.Location = New System.Drawing.Point(46, 364)
        Me.NoteLabel.Name = ResourceStrings.cg(687858596)
        Me.NoteLabel.Size = New System.Drawing.Size(75, 15)
        Me.NoteLabel.TabIndex = 118
        Me.NoteLabel.Text = ResourceStrings.cg(687858521)
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ZedGraph1
        '
        Me.ZedGraph1.Location = New System.Drawing.Point(6, 6)
        Me.ZedGraph1.Name = ResourceStrings.cg(687858505)
        Me.ZedGraph1.ScrollGrace = 0.0R
        Me.ZedGraph1.ScrollMaxX = 0.0R
        Me.ZedGraph1.ScrollMaxY = 0.0R
        Me.ZedGraph1.ScrollMaxY2 = 0.0R
        Me.ZedGraph1.ScrollMinX = 0.0R
        Me.ZedGraph1.ScrollMinY = 0.0R
        Me.ZedGraph1.ScrollMinY2 = 0.0R
        Me.ZedGraph1.Size = New System.Drawing.Size(625, 310)
        Me.ZedGraph1.TabIndex = 119
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Button5.Location = New System.Drawing.Point(6, 98)
        Me.Button5.Name = ResourceStrings.cg(687858559)
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 121
        Me.Button5.Text = ResourceStrings.cg(687858545)
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Button6.Location = New System.Drawing.Point(86, 98)
        Me.Button6.Name = ResourceStrings.cg(687858532)
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 122
        Me.Button6.Text = ResourceStrings.cg(687858454)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(185, 27)
        Me.TabControl1.Name = ResourceStrings.cg(687858442)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(645, 422)
        Me.TabControl1.TabIndex = 123
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = ResourceStrings.cg(687858488)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(637, 396)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = ResourceStrings.cg(687858475)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox16)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Button7)
        Me.GroupBox4.Controls.Add(Me.TextBox11)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.TextBox12)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.TextBox13)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(235, 197)
        Me.GroupBox4.Name = ResourceStrings.cg(687858393)
        Me.GroupBox4.Size = New System.Drawing.Size(246, 155)
        Me.GroupBox4.TabIndex = 120
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = ResourceStrings.cg(687858377)
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(86, 94)
        Me.TextBox16.Name = ResourceStrings.cg(687858420)
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(122, 20)
        Me.TextBox16.TabIndex = 111
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(15, 92)
        Me.Label16.Name = ResourceStrings.cg(687858407)
        Me.Label16.Size = New System.Drawing.Size(62, 22)
        Me.Label16.TabIndex = 110
        Me.Label16.Text = ResourceStrings.cg(687858329)
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(103, 118)
        Me.Button7.Name = ResourceStrings.cg(687858313)
        Me.Button7.Size = New System.Drawing.Size(84, 31)
        Me.Button7.TabIndex = 109
        Me.Button7.Text = ResourceStrings.cg(687858358)
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(86, 68)
        Me.TextBox11.Name = ResourceStrings.cg(687858341)
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(122, 20)
        Me.TextBox11.TabIndex = 54
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(15, 66)
        Me.Label11.Name = ResourceStrings.cg(687858260)
        Me.Label11.Size = New System.Drawing.Size(62, 22)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = ResourceStrings.cg(687858246)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(86, 41)
        Me.TextBox12.Name = ResourceStrings.cg(687858294)
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(122, 20)
        Me.TextBox12.TabIndex = 52
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(15, 39)
        Me.Label12.Name = ResourceStrings.cg(687858281)
        Me.Label12.Size = New System.Drawing.Size(62, 22)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = ResourceStrings.cg(687858203)
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(86, 15)
        Me.TextBox13.Name = ResourceStrings.cg(687858187)
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(122, 20)
        Me.TextBox13.TabIndex = 50
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(15, 13)
        Me.Label13.Name = ResourceStrings.cg(687858234)
        Me.Label13.Size = New System.Drawing.Size(62, 22)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = ResourceStrings.cg(687858220)
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label93)
        Me.GroupBox3.Controls.Add(Me.SpeedLabel)
        Me.GroupBox3.Controls.Add(Me.ZoneLabel)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.TextBox5)
        Me.GroupBox3.Controls.Add(Me.TextBox6)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.TextBox9)
        Me.GroupBox3.Controls.Add(Me.TextBox10)
        Me.GroupBox3.Location = New System.Drawing.Point(235, 9)
        Me.GroupBox3.Name = ResourceStrings.cg(687859164)
        Me.GroupBox3.Size = New System.Drawing.Size(246, 182)
        Me.GroupBox3.TabIndex = 119
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ResourceStrings.cg(687859148)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(83, 130)
        Me.TextBox4.Name = ResourceStrings.cg(687859191)
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(122, 20)
        Me.TextBox4.TabIndex = 48
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(31, 123)
        Me.Label6.Name = ResourceStrings.cg(687859174)
        Me.Label6.Size = New System.Drawing.Size(46, 33)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = ResourceStrings.cg(687859096)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(162, 68)
        Me.Label7.Name = ResourceStrings.cg(687859072)
        Me.Label7.Size = New System.Drawing.Size(46, 23)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = ResourceStrings.cg(687859122)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(100, 68)
        Me.Label8.Name = ResourceStrings.cg(687859112)
        Me.Label8.Size = New System.Drawing.Size(46, 23)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = ResourceStrings.cg(687859034)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(31, 68)
        Me.Label93.Name = ResourceStrings.cg(687859022)
        Me.Label93.Size = New System.Drawing.Size(46, 23)
        Me.Label93.TabIndex = 34
        Me.Label93.Text = ResourceStrings.cg(687859008)
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpeedLabel
        '
        Me.SpeedLabel.Location = New System.Drawing.Point(162, 11)
        Me.SpeedLabel.Name = ResourceStrings.cg(687859062)
        Me.SpeedLabel.Size = New System.Drawing.Size(46, 23)
        Me.SpeedLabel.TabIndex = 33
        Me.SpeedLabel.Text = ResourceStrings.cg(687859048)
        Me.SpeedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ZoneLabel
        '
        Me.ZoneLabel.Location = New System.Drawing.Point(96, 11)
        Me.ZoneLabel.Name = ResourceStrings.cg(687858975)
        Me.ZoneLabel.Size = New System.Drawing.Size(46, 23)
        Me.ZoneLabel.TabIndex = 32
        Me.ZoneLabel.Text = ResourceStrings.cg(687858961)
        Me.ZoneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(31, 11)
        Me.Label10.Name = ResourceStrings.cg(687858948)
        Me.Label10.Size = New System.Drawing.Size(46, 23)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = ResourceStrings.cg(687858998)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(34, 36)
        Me.TextBox5.Name = ResourceStrings.cg(687858988)
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(43, 20)
        Me.TextBox5.TabIndex = 24
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(97, 36)
        Me.TextBox6.Name = ResourceStrings.cg(687858908)
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(43, 20)
        Me.TextBox6.TabIndex = 25
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(34, 97)
        Me.TextBox7.Name = ResourceStrings.cg(687858894)
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(43, 20)
        Me.TextBox7.TabIndex = 29
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(165, 97)
        Me.TextBox8.Name = ResourceStrings.cg(687858883)
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(43, 20)
        Me.TextBox8.TabIndex = 28
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(165, 36)
        Me.TextBox9.Name = ResourceStrings.cg(687858928)
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(43, 20)
        Me.TextBox9.TabIndex = 26
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(97, 97)
        Me.TextBox10.Name = ResourceStrings.cg(687858914)
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(43, 20)
        Me.TextBox10.TabIndex = 27
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.ComboBox3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox2.Name = ResourceStrings.cg(687858834)
        Me.GroupBox2.Size = New System.Drawing.Size(223, 343)
        Me.GroupBox2.TabIndex = 117
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ResourceStrings.cg(687858825)
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.Label9.Location = New System.Drawing.Point(10, 21)
        Me.Label9.Name = ResourceStrings.cg(687858859)
        Me.Label9.Size = New System.Drawing.Size(180, 81)
        Me.Label9.TabIndex = 118
        Me.Label9.Text = ResourceStrings.cg(687858780)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.TimeLabel)
        Me.TabPage2.Controls.Add(Me.DigitalDisplay1)
        Me.TabPage2.Controls.Add(Me.AquaGauge1)
        Me.TabPage2.Controls.Add(Me.DateLabel)
        Me.TabPage2.Controls.Add(Me.SourceLabel)
        Me.TabPage2.Controls.Add(Me.NoteLabel)
        Me.TabPage2.Controls.Add(Me.AquaGauge2)
        Me.TabPage2.Controls.Add(Me.AquaGauge3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = ResourceStrings.cg(687859696)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(637, 396)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = ResourceStrings.cg(687859683)
        '
        'TimeLabel
        '
        Me.TimeLabel.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.TimeLabel.Location = New System.Drawing.Point(516, 76)
        Me.TimeLabel.Name = ResourceStrings.cg(687859604)
        Me.TimeLabel.Size = New System.Drawing.Size(75, 15)
        Me.TimeLabel.TabIndex = 124
        Me.TimeLabel.Text = ResourceStrings.cg(687859593)
        Me.TimeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DigitalDisplay1
        '
        Me.DigitalDisplay1.BackColor = System.Drawing.Color.Transparent
        Me.DigitalDisplay1.DigitColor = System.Drawing.Color.GreenYellow
        Me.DigitalDisplay1.Location = New System.Drawing.Point(500, 26)
        Me.DigitalDisplay1.Name = ResourceStrings.cg(687859645)
        Me.DigitalDisplay1.Size = New System.Drawing.Size(101, 33)
        Me.DigitalDisplay1.TabIndex = 123
        '
        'DateLabel
        '
        Me.DateLabel.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.DateLabel.Location = New System.Drawing.Point(278, 317)
        Me.DateLabel.Name = ResourceStrings.cg(687859628)
        Me.DateLabel.Size = New System.Drawing.Size(75, 15)
        Me.DateLabel.TabIndex = 122
        Me.DateLabel.Text = ResourceStrings.cg(687859617)
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SourceLabel
        '
        Me.SourceLabel.Font = New System.Drawing.Font(ResourceStrings.cg(687857973), 8.0!)
        Me.SourceLabel.Location = New System.Drawing.Point(516, 364)
        Me.SourceLabel.Name = ResourceStrings.cg(687859536)
        Me.SourceLabel.Size = New System.Drawing.Size(75, 15)
        Me.SourceLabel.TabIndex = 120
        Me.SourceLabel.Text = ResourceStrings.cg(687859525)
        Me.SourceLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AquaGauge2
        '
        Me.AquaGauge2.BackColor = System.Drawing.Color.Transparent
        Me.AquaGauge2.DecimalPlaces = 1
        Me.AquaGauge2.DialAlpha = 255
        Me.AquaGauge2.DialBorderColor = System.Drawing.Color.SlateGray
        Me.AquaGauge2.DialColor = System.Drawing.Color.MidnightBlue
        Me.AquaGauge2.DialText = Nothing
        Me.AquaGauge2.DialTextColor = System.Drawing.Color.Gold
        Me.AquaGauge2.DialTextFont = New System.Drawing.Font(ResourceStrings.cg(687858572), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AquaGauge2.DialTextVOffset = 0
        Me.AquaGauge2.DigitalValue = 0!
        Me.AquaGauge2.DigitalValueBackAlpha = 1
        Me.AquaGauge2.DigitalValueBackColor = System.Drawing.Color.White
        Me.AquaGauge2.DigitalValueColor = System.Drawing.Color.Orange
        Me.AquaGauge2.DigitalValueDecimalPlaces = 0
        Me.AquaGauge2.Glossiness = 40.0!
        Me.AquaGauge2.Location = New System.Drawing.Point(469, 199)
        Me.AquaGauge2.MaxValue = 270.0!
        Me.AquaGauge2.MinValue = 200.0!
        Me.AquaGauge2.Name = ResourceStrings.cg(687859572)
        Me.AquaGauge2.PointerColor = System.Drawing.Color.Black
        Me.AquaGauge2.RimAlpha = 255
        Me.AquaGauge2.RimColor = System.Drawing.Color.Gold
        Me.AquaGauge2.ScaleColor = System.Drawing.Color.Gold
        Me.AquaGauge2.ScaleFontSizeDivider = 22
        Me.AquaGauge2.Size = New System.Drawing.Size(162, 162)
        Me.AquaGauge2.TabIndex = 119
        Me.AquaGauge2.Threshold1Color = System.Drawing.Color.LawnGreen
        Me.AquaGauge2.Threshold1Start = 220.0!
        Me.AquaGauge2.Threshold1Stop = 220.0!
        Me.AquaGauge2.Threshold2Color = System.Drawing.Color.Red
        Me.AquaGauge2.Threshold2Start = 252.0!
        Me.AquaGauge2.Threshold2Stop = 270.0!
        Me.AquaGauge2.Value = 200.0!
        Me.AquaGauge2.ValueToDigital = True
        '
        'AquaGauge3
        '
        Me.AquaGauge3.BackColor = System.Drawing.Color.Transparent
        Me.AquaGauge3.DecimalPlaces = 2
        Me.AquaGauge3.DialAlpha = 255
        Me.AquaGauge3.DialBorderColor = System.Drawing.Color.SlateGray
        Me.AquaGauge3.DialColor = System.Drawing.Color.MidnightBlue
        Me.AquaGauge3.DialText = Nothing
        Me.AquaGauge3.DialTextColor = System.Drawing.Color.Gold
        Me.AquaGauge3.DialTextFont = New System.Drawing.Font(ResourceStrings.cg(687858572), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AquaGauge3.DialTextVOffset = 0
        Me.AquaGauge3.DigitalValue = 0!
        Me.AquaGauge3.DigitalValueBackAlpha = 1
        Me.AquaGauge3.DigitalValueBackColor = System.Drawing.Color.White
        Me.AquaGauge3.DigitalValueColor = System.Drawing.Color.Orange
        Me.AquaGauge3.DigitalValueDecimalPlaces = 0
        Me.AquaGauge3.Glossiness = 40.0!
        Me.AquaGauge3.Location = New System.Drawing.Point(165, 6)
        Me.AquaGauge3.MaxValue = 32.0!
        Me.AquaGauge3.MinValue = 0.0!
        Me.AquaGauge3.Name = ResourceStrings.cg(687859561)
        Me.AquaGauge3.PointerColor = System.Drawing.Color.Black
        Me.AquaGauge3.RimAlpha = 255
        Me.AquaGauge3.RimColor = System.Drawing.Color.Gold
        Me.AquaGauge3.ScaleColor = System.Drawing.Color.Gold
        Me.AquaGauge3.ScaleFontSizeDivider = 22
        Me.AquaGauge3.Size = New System.Drawing.Size(308, 308)
        Me.AquaGauge3.TabIndex = 121
        Me.AquaGauge3.Threshold1Color = System.Drawing.Color.LawnGreen
        Me.AquaGauge3.Threshold1Start = 10.0!
        Me.AquaGauge3.Threshold1Stop = 10.0!
        Me.AquaGauge3.Threshold2Color = System.Drawing.Color.Red
        Me.AquaGauge3.Threshold2Start = 16.0!
        Me.AquaGauge3.Threshold2Stop = 32.0!
        Me.AquaGauge3.Value = 0.0!
        Me.AquaGauge3.ValueToDigital = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.RangeLabel)
        Me.TabPage3.Controls.Add(Me.SampleLabel)
        Me.TabPage3.Controls.Add(Me.ModeLabel)
        Me.TabPage3.Controls.Add(Me.PeakLabel)
        Me.TabPage3.Controls.Add(Me.MinYBox)
        Me.TabPage3.Controls.Add(Me.MinXBox)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.ParamLabel)
        Me.TabPage3.Controls.Add(Me.MaxYBox)
        Me.TabPage3.Controls.Add(Me.MaxXBox)
        Me.TabPage3.Controls.Add(Me.CurrentLabel)
        Me.TabPage3.Controls.Add(Me.UnitLabel)
        Me.TabPage3.Controls.Add(Me.CurrentYBox)
        Me.TabPage3.Controls.Add(Me.CurrentXBox)
        Me.TabPage3.Controls.Add(Me.ZedGraph1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = ResourceStrings.cg(687859482)
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(637, 396)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = ResourceStrings.cg(687859469)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(112, 316)
        Me.Label22.Name = ResourceStrings.cg(687859519)
        Me.Label22.Size = New System.Drawing.Size(95, 22)
        Me.Label22.TabIndex = 134
        Me.Label22.Text = ResourceStrings.cg(687859505)
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RangeLabel
        '
        Me.RangeLabel.Location = New System.Drawing.Point(526, 316)
        Me.RangeLabel.Name = ResourceStrings.cg(687859417)
        Me.RangeLabel.Size = New System.Drawing.Size(95, 22)
        Me.RangeLabel.TabIndex = 133
        Me.RangeLabel.Text = ResourceStrings.cg(687859403)
        Me.RangeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SampleLabel
        '
        Me.SampleLabel.Location = New System.Drawing.Point(318, 316)
        Me.SampleLabel.Name = ResourceStrings.cg(687859447)
        Me.SampleLabel.Size = New System.Drawing.Size(98, 22)
        Me.SampleLabel.TabIndex = 132
        Me.SampleLabel.Text = ResourceStrings.cg(687859433)
        Me.SampleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ModeLabel
        '
        Me.ModeLabel.Location = New System.Drawing.Point(425, 367)
        Me.ModeLabel.Name = ResourceStrings.cg(687859346)
        Me.ModeLabel.Size = New System.Drawing.Size(92, 22)
        Me.ModeLabel.TabIndex = 131
        Me.ModeLabel.Text = ResourceStrings.cg(687859332)
        Me.ModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PeakLabel
        '
        Me.PeakLabel.Location = New System.Drawing.Point(432, 345)
        Me.PeakLabel.Name = ResourceStrings.cg(687859375)
        Me.PeakLabel.Size = New System.Drawing.Size(85, 22)
        Me.PeakLabel.TabIndex = 130
        Me.PeakLabel.Text = ResourceStrings.cg(687859361)
        Me.PeakLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MinYBox
        '
        Me.MinYBox.Location = New System.Drawing.Point(526, 367)
        Me.MinYBox.Name = ResourceStrings.cg(687859274)
        Me.MinYBox.ReadOnly = True
        Me.MinYBox.Size = New System.Drawing.Size(95, 20)
        Me.MinYBox.TabIndex = 129
        Me.MinYBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MinXBox
        '
        Me.MinXBox.Location = New System.Drawing.Point(526, 341)
        Me.MinXBox.Name = ResourceStrings.cg(687859321)
        Me.MinXBox.ReadOnly = True
        Me.MinXBox.Size = New System.Drawing.Size(95, 20)
        Me.MinXBox.TabIndex = 128
        Me.MinXBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(220, 367)
        Me.Label23.Name = ResourceStrings.cg(687859303)
        Me.Label23.Size = New System.Drawing.Size(92, 22)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = ResourceStrings.cg(687859332)
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParamLabel
        '
        Me.ParamLabel.Location = New System.Drawing.Point(227, 345)
        Me.ParamLabel.Name = ResourceStrings.cg(687859225)
        Me.ParamLabel.Size = New System.Drawing.Size(85, 22)
        Me.ParamLabel.TabIndex = 126
        Me.ParamLabel.Text = ResourceStrings.cg(687859361)
        Me.ParamLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaxYBox
        '
        Me.MaxYBox.Location = New System.Drawing.Point(321, 367)
        Me.MaxYBox.Name = ResourceStrings.cg(687859211)
        Me.MaxYBox.ReadOnly = True
        Me.MaxYBox.Size = New System.Drawing.Size(95, 20)
        Me.MaxYBox.TabIndex = 125
        Me.MaxYBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxXBox
        '
        Me.MaxXBox.Location = New System.Drawing.Point(321, 341)
        Me.MaxXBox.Name = ResourceStrings.cg(687859254)
        Me.MaxXBox.ReadOnly = True
        Me.MaxXBox.Size = New System.Drawing.Size(95, 20)
        Me.MaxXBox.TabIndex = 124
        Me.MaxXBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CurrentLabel
        '
        Me.CurrentLabel.Location = New System.Drawing.Point(11, 367)
        Me.CurrentLabel.Name = ResourceStrings.cg(687859236)
        Me.CurrentLabel.Size = New System.Drawing.Size(92, 22)
        Me.CurrentLabel.TabIndex = 123
        Me.CurrentLabel.Text = ResourceStrings.cg(687859332)
        Me.CurrentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitLabel
        '
        Me.UnitLabel.Location = New System.Drawing.Point(18, 345)
        Me.UnitLabel.Name = ResourceStrings.cg(687860185)
        Me.UnitLabel.Size = New System.Drawing.Size(85, 22)
        Me.UnitLabel.TabIndex = 122
        Me.UnitLabel.Text = ResourceStrings.cg(687859361)
        Me.UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CurrentYBox
        '
        Me.CurrentYBox.Location = New System.Drawing.Point(112, 367)
        Me.CurrentYBox.Name = ResourceStrings.cg(687860171)
        Me.CurrentYBox.ReadOnly = True
        Me.CurrentYBox.Size = New System.Drawing.Size(95, 20)
        Me.CurrentYBox.TabIndex = 121
        Me.CurrentYBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CurrentXBox
        '
        Me.CurrentXBox.Location = New System.Drawing.Point(112, 341)
        Me.CurrentXBox.Name = ResourceStrings.cg(687860219)
        Me.CurrentXBox.ReadOnly = True
        Me.CurrentXBox.Size = New System.Drawing.Size(95, 20)
        Me.CurrentXBox.TabIndex = 120
        Me.CurrentXBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = ResourceStrings.cg(687860201)
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(637, 396)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = ResourceStrings.cg(687860120)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ThirdGauge)
        Me.GroupBox6.Controls.Add(Me.FourthGauge)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.ComboBox5)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.TextBox17)
        Me.GroupBox6.Controls.Add(Me.TextBox18)
        Me.GroupBox6.Location = New System.Drawing.Point(340, 107)
        Me.GroupBox6.Name = ResourceStrings.cg(687860099)
        Me.GroupBox6.Size = New System.Drawing.Size(272, 276)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = ResourceStrings.cg(687860147)
        '
        'ThirdGauge
        '
        Me.ThirdGauge.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ThirdGauge.BackColor = System.Drawing.Color.White
        Me.ThirdGauge.BackgroundImage = Nothing
        Me.ThirdGauge.BackgroundImageLayout = Nothing
        Me.ThirdGauge.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.ThirdGauge.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.ThirdGauge.ContextMenuStrip = Nothing
        Me.ThirdGauge.GradientColor1 = System.Drawing.Color.Pink
        Me.ThirdGauge.GradientColor2 = System.Drawing.Color.Red
        Me.ThirdGauge.GradientMode = ProGauge.ProBarGauge.GradientModeEnum.MergeToLeft
        Me.ThirdGauge.GradientPreset = ProGauge.ProBarGauge.GradientPresetEnum.Red
        Me.ThirdGauge.Location = New System.Drawing.Point(20, 202)
        Me.ThirdGauge.MaxValue = 100
        Me.ThirdGauge.Name = ResourceStrings.cg(687860132)
        Me.ThirdGauge.OverlayStyle = ProGauge.ProBarGauge.OverlayStyleEnum.ShowBorder
        Me.ThirdGauge.OverLayText = String.Empty
        Me.ThirdGauge.RoundCorners = False
        Me.ThirdGauge.Segmented = False
        Me.ThirdGauge.SegmentGap = 1
        Me.ThirdGauge.SegmentSize = 6
        Me.ThirdGauge.Size = New System.Drawing.Size(242, 47)
        Me.ThirdGauge.TabIndex = 65
        Me.ThirdGauge.TextAlign = ProGauge.ProBarGauge.TextAlignEnum.MiddleCenter
        Me.ThirdGauge.Value = 25
        '
        'FourthGauge
        '
        Me.FourthGauge.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FourthGauge.BackColor = System.Drawing.Color.White
        Me.FourthGauge.BackgroundImage = Nothing
        Me.FourthGauge.BackgroundImageLayout = Nothing
        Me.FourthGauge.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.FourthGauge.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.FourthGauge.ContextMenuStrip = Nothing
        Me.FourthGauge.GradientColor1 = System.Drawing.Color.PaleGreen
        Me.FourthGauge.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.FourthGauge.GradientMode = ProGauge.ProBarGauge.GradientModeEnum.MergeToLeft
        Me.FourthGauge.GradientPreset = ProGauge.ProBarGauge.GradientPresetEnum.Red
        Me.FourthGauge.Location = New System.Drawing.Point(20, 89)
        Me.FourthGauge.MaxValue = 100
        Me.FourthGauge.Name = ResourceStrings.cg(687860051)
        Me.FourthGauge.OverlayStyle = ProGauge.ProBarGauge.OverlayStyleEnum.ShowBorder
        Me.FourthGauge.OverLayText = String.Empty
        Me.FourthGauge.RoundCorners = False
        Me.FourthGauge.Segmented = False
        Me.FourthGauge.SegmentGap = 1
        Me.FourthGauge.SegmentSize = 6
        Me.FourthGauge.Size = New System.Drawing.Size(242, 47)
        Me.FourthGauge.TabIndex = 64
        Me.FourthGauge.TextAlign = ProGauge.ProBarGauge.TextAlignEnum.MiddleCenter
        Me.FourthGauge.Value = 25
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(17, 20)
        Me.Label17.Name = ResourceStrings.cg(687860094)
        Me.Label17.Size = New System.Drawing.Size(62, 22)
        Me.Label17.TabIndex = 61
        Me.Label17.Text = ResourceStrings.cg(687860147)
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {ResourceStrings.cg(687860080), ResourceStrings.cg(687860070), ResourceStrings.cg(687859996), ResourceStrings.cg(687859986)})
        Me.ComboBox5.Location = New System.Drawing.Point(85, 22)
        Me.ComboBox5.Name = ResourceStrings.cg(687859976)
        Me.ComboBox5.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox5.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(17, 171)
        Me.Label18.Name = ResourceStrings.cg(687860024)
        Me.Label18.Size = New System.Drawing.Size(62, 22)
        Me.Label18.TabIndex = 54
        Me.Label18.Text = ResourceStrings.cg(687860010)
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(17, 64)
        Me.Label19.Name = ResourceStrings.cg(687859930)
        Me.Label19.Size = New System.Drawing.Size(62, 22)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = ResourceStrings.cg(687859916)
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(85, 171)
        Me.TextBox17.Name = ResourceStrings.cg(687859964)
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(177, 20)
        Me.TextBox17.TabIndex = 52
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(85, 62)
        Me.TextBox18.Name = ResourceStrings.cg(687859947)
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(177, 20)
        Me.TextBox18.TabIndex = 51
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.TextBox19)
        Me.GroupBox7.Controls.Add(Me.TextBox20)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox7.Name = ResourceStrings.cg(687859865)
        Me.GroupBox7.Size = New System.Drawing.Size(602, 89)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = ResourceStrings.cg(687859849)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 45)
        Me.Label20.Name = ResourceStrings.cg(687859890)
        Me.Label20.Size = New System.Drawing.Size(92, 22)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = ResourceStrings.cg(687859876)
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(13, 23)
        Me.Label21.Name = ResourceStrings.cg(687859791)
        Me.Label21.Size = New System.Drawing.Size(85, 22)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = ResourceStrings.cg(687859777)
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(107, 45)
        Me.TextBox19.Name = ResourceStrings.cg(687859818)
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(177, 20)
        Me.TextBox19.TabIndex = 56
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(107, 19)
        Me.TextBox20.Name = ResourceStrings.cg(687859738)
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(177, 20)
        Me.TextBox20.TabIndex = 55
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.SecondaryGauge)
        Me.GroupBox5.Controls.Add(Me.PrimaryGauge)
        Me.GroupBox5.Controls.Add(Me.TitleLabel)
        Me.GroupBox5.Controls.Add(Me.ComboBox4)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.TextBox14)
        Me.GroupBox5.Controls.Add(Me.TextBox15)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 104)
        Me.GroupBox5.Name = ResourceStrings.cg(687859725)
        Me.GroupBox5.Size = New System.Drawing.Size(272, 276)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = ResourceStrings.cg(687860147)
        '
        'SecondaryGauge
        '
        Me.SecondaryGauge.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SecondaryGauge.BackColor = System.Drawing.Color.White
        Me.SecondaryGauge.BackgroundImage = Nothing
        Me.SecondaryGauge.BackgroundImageLayout = Nothing
        Me.SecondaryGauge.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.SecondaryGauge.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.SecondaryGauge.ContextMenuStrip = Nothing
        Me.SecondaryGauge.GradientColor1 = System.Drawing.Color.Pink
        Me.SecondaryGauge.GradientColor2 = System.Drawing.Color.Red
        Me.SecondaryGauge.GradientMode = ProGauge.ProBarGauge.GradientModeEnum.MergeToLeft
        Me.SecondaryGauge.GradientPreset = ProGauge.ProBarGauge.GradientPresetEnum.Red
        Me.SecondaryGauge.Location = New System.Drawing.Point(16, 205)
        Me.SecondaryGauge.MaxValue = 100
        Me.SecondaryGauge.Name = ResourceStrings.cg(687859773)
        Me.SecondaryGauge.OverlayStyle = ProGauge.ProBarGauge.OverlayStyleEnum.ShowBorder
        Me.SecondaryGauge.OverLayText = String.Empty
        Me.SecondaryGauge.RoundCorners = False
        Me.SecondaryGauge.Segmented = False
        Me.SecondaryGauge.SegmentGap = 1
        Me.SecondaryGauge.SegmentSize = 6
        Me.SecondaryGauge.Size = New System.Drawing.Size(242, 47)
        Me.SecondaryGauge.TabIndex = 63
        Me.SecondaryGauge.TextAlign = ProGauge.ProBarGauge.TextAlignEnum.MiddleCenter
        Me.SecondaryGauge.Value = 25
        '
        'PrimaryGauge
        '
        Me.PrimaryGauge.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PrimaryGauge.BackColor = System.Drawing.Color.White
        Me.PrimaryGauge.BackgroundImage = Nothing
        Me.PrimaryGauge.BackgroundImageLayout = Nothing
        Me.PrimaryGauge.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.PrimaryGauge.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.PrimaryGauge.ContextMenuStrip = Nothing
        Me.PrimaryGauge.GradientColor1 = System.Drawing.Color.PaleGreen
        Me.PrimaryGauge.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.PrimaryGauge.GradientMode = ProGauge.ProBarGauge.GradientModeEnum.MergeToLeft
        Me.PrimaryGauge.GradientPreset = ProGauge.ProBarGauge.GradientPresetEnum.Red
        Me.PrimaryGauge.Location = New System.Drawing.Point(16, 91)
        Me.PrimaryGauge.MaxValue = 100
        Me.PrimaryGauge.Name = ResourceStrings.cg(687859752)
        Me.PrimaryGauge.OverlayStyle = ProGauge.ProBarGauge.OverlayStyleEnum.ShowBorder
        Me.PrimaryGauge.OverLayText = String.Empty
        Me.PrimaryGauge.RoundCorners = False
        Me.PrimaryGauge.Segmented = False
        Me.PrimaryGauge.SegmentGap = 1
        Me.PrimaryGauge.SegmentSize = 6
        Me.PrimaryGauge.Size = New System.Drawing.Size(250, 47)
        Me.PrimaryGauge.TabIndex = 62
        Me.PrimaryGauge.TextAlign = ProGauge.ProBarGauge.TextAlignEnum.MiddleCenter
        Me.PrimaryGauge.Value = 25
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(17, 20)
        Me.TitleLabel.Name = ResourceStrings.cg(687860695)
        Me.TitleLabel.Size = New System.Drawing.Size(62, 22)
        Me.TitleLabel.TabIndex = 61
        Me.TitleLabel.Text = ResourceStrings.cg(687860147)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {ResourceStrings.cg(687860080), ResourceStrings.cg(687860070), ResourceStrings.cg(687859996), ResourceStrings.cg(687859986)})
        Me.ComboBox4.Location = New System.Drawing.Point(85, 22)
        Me.ComboBox4.Name = ResourceStrings.cg(687860681)
        Me.ComboBox4.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox4.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(13, 174)
        Me.Label14.Name = ResourceStrings.cg(687860729)
        Me.Label14.Size = New System.Drawing.Size(62, 22)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = ResourceStrings.cg(687860010)
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(17, 64)
        Me.Label15.Name = ResourceStrings.cg(687860715)
        Me.Label15.Size = New System.Drawing.Size(62, 22)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = ResourceStrings.cg(687859916)
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(81, 174)
        Me.TextBox14.Name = ResourceStrings.cg(687860637)
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(177, 20)
        Me.TextBox14.TabIndex = 52
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(85, 62)
        Me.TextBox15.Name = ResourceStrings.cg(687860616)
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(177, 20)
        Me.TextBox15.TabIndex = 51
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox1.Name = ResourceStrings.cg(687860662)
        Me.GroupBox1.Size = New System.Drawing.Size(167, 197)
        Me.GroupBox1.TabIndex = 125
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ResourceStrings.cg(687860646)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font(ResourceStrings.cg(687858572), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(42, 380)
        Me.LinkLabel1.Name = ResourceStrings.cg(687860568)
        Me.LinkLabel1.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel1.TabIndex = 127
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ResourceStrings.cg(687860553)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = ResourceStrings.cg(687860594)
        Me.MenuStrip1.Size = New System.Drawing.Size(842, 24)
        Me.MenuStrip1.TabIndex = 128
        Me.MenuStrip1.Text = ResourceStrings.cg(687860594)
        '
        'MenuItem1
        '
        Me.MenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem1.Name = ResourceStrings.cg(687860579)
        Me.MenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.MenuItem1.Text = ResourceStrings.cg(687860487)
        '
        'MenuItem2
        '
        Me.MenuItem2.Name = ResourceStrings.cg(687860538)
        Me.MenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem2.Text = ResourceStrings.cg(687860445)
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = ResourceStrings.cg(687860431)
        Me.MenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem3.Text = ResourceStrings.cg(687860467)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject(ResourceStrings.cg(687860454)), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(58, 305)
        Me.PictureBox1.Name = ResourceStrings.cg(687860366)
        Me.PictureBox1.Size = New System.Drawing.Size(67, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 109
        Me.PictureBox1.TabStop = False
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(42, 403)
        Me.VersionLabel.Name = ResourceStrings.cg(687860412)
        Me.VersionLabel.Size = New System.Drawing.Size(45, 13)
        Me.VersionLabel.TabIndex = 129
        Me.VersionLabel.Text = ResourceStrings.cg(687860394)
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(842, 451)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject(ResourceStrings.cg(687860316)), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = ResourceStrings.cg(687860301)
        Me.Text = ResourceStrings.cg(687860288)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class

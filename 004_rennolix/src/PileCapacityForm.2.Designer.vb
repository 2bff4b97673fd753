Partial Class PileCapacityForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileCapacityForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._Text2_32 = New System.Windows.Forms.TextBox()
		Me.Command1 = New System.Windows.Forms.Button()
		Me._Text2_19 = New System.Windows.Forms.TextBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me._Text2_10 = New System.Windows.Forms.TextBox()
		Me._Text2_48 = New System.Windows.Forms.TextBox()
		Me._Text2_3 = New System.Windows.Forms.TextBox()
		Me.Command13 = New System.Windows.Forms.Button()
		Me.Label20 = New System.Windows.Forms.Label()
		Me._Text2_18 = New System.Windows.Forms.TextBox()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Timer3 = New System.Windows.Forms.Timer(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Frame23 = New System.Windows.Forms.GroupBox()
		Me.Command11 = New System.Windows.Forms.Button()
		Me.Check13 = New System.Windows.Forms.CheckBox()
		Me.Frame22 = New System.Windows.Forms.GroupBox()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Frame20 = New System.Windows.Forms.GroupBox()
		Me.Command7 = New System.Windows.Forms.Button()
		Me._Text2_17 = New System.Windows.Forms.TextBox()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Frame19 = New System.Windows.Forms.GroupBox()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Check9 = New System.Windows.Forms.CheckBox()
		Me.Check8 = New System.Windows.Forms.CheckBox()
		Me.Frame18 = New System.Windows.Forms.GroupBox()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Check10 = New System.Windows.Forms.CheckBox()
		Me.Check7 = New System.Windows.Forms.CheckBox()
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Frame17 = New System.Windows.Forms.GroupBox()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me._Image3_1 = New System.Windows.Forms.PictureBox()
		Me._Image3_0 = New System.Windows.Forms.PictureBox()
		Me._Option11_1 = New System.Windows.Forms.RadioButton()
		Me._Option11_0 = New System.Windows.Forms.RadioButton()
		Me._Text2_16 = New System.Windows.Forms.TextBox()
		Me.Check5 = New System.Windows.Forms.CheckBox()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Frame16 = New System.Windows.Forms.GroupBox()
		Me._Text2_15 = New System.Windows.Forms.TextBox()
		Me._Text2_14 = New System.Windows.Forms.TextBox()
		Me._Text2_13 = New System.Windows.Forms.TextBox()
		Me._Text2_12 = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Frame15 = New System.Windows.Forms.GroupBox()
		Me._Text2_11 = New System.Windows.Forms.TextBox()
		Me._Text2_35 = New System.Windows.Forms.TextBox()
		Me._Text2_9 = New System.Windows.Forms.TextBox()
		Me._Text2_8 = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label35 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Frame24 = New System.Windows.Forms.GroupBox()
		Me.Combo11 = New System.Windows.Forms.ComboBox()
		Me.Frame14 = New System.Windows.Forms.GroupBox()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Command10 = New System.Windows.Forms.Button()
		Me._Option8_2 = New System.Windows.Forms.RadioButton()
		Me._Option8_0 = New System.Windows.Forms.RadioButton()
		Me._Option8_1 = New System.Windows.Forms.RadioButton()
		Me._Option7_3 = New System.Windows.Forms.RadioButton()
		Me._Option7_2 = New System.Windows.Forms.RadioButton()
		Me._Option7_1 = New System.Windows.Forms.RadioButton()
		Me._Option7_0 = New System.Windows.Forms.RadioButton()
		Me.Frame13 = New System.Windows.Forms.GroupBox()
		Me._Option6_1 = New System.Windows.Forms.RadioButton()
		Me._Option6_0 = New System.Windows.Forms.RadioButton()
		Me.Frame12 = New System.Windows.Forms.GroupBox()
		Me._Text2_5 = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Frame11 = New System.Windows.Forms.GroupBox()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me._Text2_4 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Frame10 = New System.Windows.Forms.GroupBox()
		Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Frame21 = New System.Windows.Forms.GroupBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me._Option1_0 = New System.Windows.Forms.RadioButton()
		Me._Option1_1 = New System.Windows.Forms.RadioButton()
		Me._Option1_2 = New System.Windows.Forms.RadioButton()
		Me._Pic1_3 = New System.Windows.Forms.PictureBox()
		Me._Pic1_1 = New System.Windows.Forms.PictureBox()
		Me.DiagramPicture2 = New System.Windows.Forms.PictureBox()
		Me._Pic1_0 = New System.Windows.Forms.PictureBox()
		Me.Command9 = New System.Windows.Forms.Button()
		Me.Option10 = New System.Windows.Forms.RadioButton()
		Me.Option9 = New System.Windows.Forms.RadioButton()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.DiagramPicture = New System.Windows.Forms.PictureBox()
		Me.Command8 = New System.Windows.Forms.Button()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Combo9 = New System.Windows.Forms.ComboBox()
		Me.Option5 = New System.Windows.Forms.RadioButton()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Command6 = New System.Windows.Forms.Button()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label42 = New System.Windows.Forms.Label()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option4 = New System.Windows.Forms.RadioButton()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me._Text2_7 = New System.Windows.Forms.TextBox()
		Me._Text2_6 = New System.Windows.Forms.TextBox()
		Me._Text2_0 = New System.Windows.Forms.TextBox()
		Me._Text2_1 = New System.Windows.Forms.TextBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.picbox1 = New System.Windows.Forms.PictureBox()
		Me.Command12 = New System.Windows.Forms.Button()
		Me.Check12 = New System.Windows.Forms.CheckBox()
		Me.Check11 = New System.Windows.Forms.CheckBox()
		Me.HelpTextBox = New System.Windows.Forms.RichTextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.LoadProgress = New System.Windows.Forms.ProgressBar()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me._Text2_2 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Timer2 = New System.Windows.Forms.Timer(components)
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.Image3 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Option11 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Option6 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Option7 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Option8 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Pic1 = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.teoria = New System.Windows.Forms.ToolStripMenuItem()
		Me.SnipStandardItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.AltHelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ergerg = New System.Windows.Forms.ToolStripSeparator()
		Me.dop_info = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_kberer = New System.Windows.Forms.ToolStripSeparator()
		Me.CompressionMenu = New System.Windows.Forms.ToolStripMenuItem()
		Me.PileCapGlobalItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FlagTwoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.otvetsoor = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.ur4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ur6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.ur5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ur7 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_shagsv = New System.Windows.Forms.ToolStripMenuItem()
		Me.PileCountItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_minrast = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.m_raschet_ai = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_raschet_ai1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.lider = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Separator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
		Me.fgerg = New System.Windows.Forms.ToolStripSeparator()
		Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Separator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.weef1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.gerge = New System.Windows.Forms.ToolStripMenuItem()
		Me.argreg = New System.Windows.Forms.ToolStripMenuItem()
		Me.rgeg54 = New System.Windows.Forms.ToolStripMenuItem()
		Me.argreg1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.argreg2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Separator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Separator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.m_tolsh_podsip = New System.Windows.Forms.ToolStripMenuItem()
		Me.earge = New System.Windows.Forms.ToolStripSeparator()
		Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
		Me.erfrferg = New System.Windows.Forms.ToolStripSeparator()
		Me.erffef = New System.Windows.Forms.ToolStripMenuItem()
		Me.ererea = New System.Windows.Forms.ToolStripMenuItem()
		Me.ererea2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Separator10 = New System.Windows.Forms.ToolStripSeparator()
		Me.ererea1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.FlagOneMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FlagThreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ComparisonItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Frame1.SuspendLayout()
		Me.Frame23.SuspendLayout()
		Me.Frame22.SuspendLayout()
		Me.Frame20.SuspendLayout()
		Me.Frame19.SuspendLayout()
		Me.Frame18.SuspendLayout()
		Me.Frame17.SuspendLayout()
		CType(Me._Image3_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._Image3_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame16.SuspendLayout()
		Me.Frame15.SuspendLayout()
		Me.Frame24.SuspendLayout()
		Me.Frame14.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame13.SuspendLayout()
		Me.Frame12.SuspendLayout()
		Me.Frame11.SuspendLayout()
		Me.Frame10.SuspendLayout()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.Frame21.SuspendLayout()
		Me.Frame4.SuspendLayout()
		CType(Me._Pic1_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._Pic1_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DiagramPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._Pic1_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DiagramPicture, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame3.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame8.SuspendLayout()
		CType(Me.picbox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame9.SuspendLayout()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'_Text2_32
		'
		Me._Text2_32.AcceptsReturn = True
		Me._Text2_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_32.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_32.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_32.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_32, CType(32, Short))
		Me._Text2_32.Location = New System.Drawing.Point(-7, -9)
		Me._Text2_32.MaxLength = 0
		Me._Text2_32.Name = "_Text2_32"
		Me._Text2_32.ReadOnly = True
		Me._Text2_32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_32.Size = New System.Drawing.Size(52, 18)
		Me._Text2_32.TabIndex = 60
		Me.ToolTip1.SetToolTip(Me._Text2_32, "Начальный модуль упругости бетона")
		Me._Text2_32.Visible = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Image = CType(resources.GetObject("Command1.Image"), System.Drawing.Image)
		Me.Command1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command1.Location = New System.Drawing.Point(435, 591)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(66, 64)
		Me.Command1.TabIndex = 115
		Me.Command1.Text = "Расчет"
		Me.Command1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command1, "Выполнить расчет")
		Me.Command1.UseVisualStyleBackColor = False
		'
		'_Text2_19
		'
		Me._Text2_19.AcceptsReturn = True
		Me._Text2_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_19.ForeColor = System.Drawing.Color.White
		Me.Text2.SetIndex(Me._Text2_19, CType(19, Short))
		Me._Text2_19.Location = New System.Drawing.Point(174, 9)
		Me._Text2_19.MaxLength = 0
		Me._Text2_19.Name = "_Text2_19"
		Me._Text2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_19.Size = New System.Drawing.Size(46, 20)
		Me._Text2_19.TabIndex = 116
		Me._Text2_19.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text2_19, "Относительная отметка верха ростверка")
		Me._Text2_19.Visible = False
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.Black
		Me.Label15.Location = New System.Drawing.Point(135, 0)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(43, 16)
		Me.Label15.TabIndex = 28
		Me.Label15.Text = "Copy"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label15, "Копировать рисунок в буфер обмена")
		'
		'_Text2_10
		'
		Me._Text2_10.AcceptsReturn = True
		Me._Text2_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text2_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_10, CType(10, Short))
		Me._Text2_10.Location = New System.Drawing.Point(90, 15)
		Me._Text2_10.MaxLength = 0
		Me._Text2_10.Name = "_Text2_10"
		Me._Text2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_10.Size = New System.Drawing.Size(63, 20)
		Me._Text2_10.TabIndex = 21
		Me.ToolTip1.SetToolTip(Me._Text2_10, "высота ростверка/глубина/длина сваи - например: 3/2.7/10")
		'
		'_Text2_48
		'
		Me._Text2_48.AcceptsReturn = True
		Me._Text2_48.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_48.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_48.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_48, CType(48, Short))
		Me._Text2_48.Location = New System.Drawing.Point(90, 39)
		Me._Text2_48.MaxLength = 0
		Me._Text2_48.Name = "_Text2_48"
		Me._Text2_48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_48.Size = New System.Drawing.Size(46, 20)
		Me._Text2_48.TabIndex = 20
		Me.ToolTip1.SetToolTip(Me._Text2_48, "Относительная отметка верха ростверка, м")
		'
		'_Text2_3
		'
		Me._Text2_3.AcceptsReturn = True
		Me._Text2_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
		Me._Text2_3.Location = New System.Drawing.Point(18, 29)
		Me._Text2_3.MaxLength = 0
		Me._Text2_3.Name = "_Text2_3"
		Me._Text2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_3.Size = New System.Drawing.Size(83, 20)
		Me._Text2_3.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me._Text2_3, "сторона сваи (забивная) или диаметр (буронабивная)")
		'
		'Command13
		'
		Me.Command13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command13.Location = New System.Drawing.Point(12, 63)
		Me.Command13.Name = "Command13"
		Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command13.Size = New System.Drawing.Size(75, 22)
		Me.Command13.TabIndex = 133
		Me.Command13.Text = "В кусте"
		Me.ToolTip1.SetToolTip(Me.Command13, "Несущая способность сваи в кусте")
		Me.Command13.UseVisualStyleBackColor = False
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Window
		Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label20.Location = New System.Drawing.Point(195, 68)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(45, 17)
		Me.Label20.TabIndex = 97
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label20, "Устойчивость основания")
		'
		'_Text2_18
		'
		Me._Text2_18.AcceptsReturn = True
		Me._Text2_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text2_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text2_18.Location = New System.Drawing.Point(144, 591)
		Me._Text2_18.MaxLength = 0
		Me._Text2_18.Name = "_Text2_18"
		Me._Text2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_18.Size = New System.Drawing.Size(36, 20)
		Me._Text2_18.TabIndex = 105
		Me._Text2_18.Text = "100"
		Me.ToolTip1.SetToolTip(Me._Text2_18, "высота ростверка/глубина/длина сваи - например: 3/2.7/10")
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label24.ForeColor = System.Drawing.Color.Black
		Me.Label24.Location = New System.Drawing.Point(90, 297)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(88, 16)
		Me.Label24.TabIndex = 108
		Me.Label24.Text = "Copy Mz,тм"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label24, "Копировать рисунок в буфер обмена")
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label22.ForeColor = System.Drawing.Color.Black
		Me.Label22.Location = New System.Drawing.Point(90, 9)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(88, 16)
		Me.Label22.TabIndex = 107
		Me.Label22.Text = "Copy Qz,т"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label22, "Копировать рисунок в буфер обмена")
		'
		'Label29
		'
		Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label29.ForeColor = System.Drawing.Color.Black
		Me.Label29.Location = New System.Drawing.Point(432, 0)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(43, 16)
		Me.Label29.TabIndex = 137
		Me.Label29.Text = "Copy"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label29, "Копировать рисунок в буфер обмена")
		'
		'Timer3
		'
		Me.Timer3.Interval = 10
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._Text2_32)
		Me.Frame1.Controls.Add(Me.Frame23)
		Me.Frame1.Controls.Add(Me.Frame22)
		Me.Frame1.Controls.Add(Me.Command1)
		Me.Frame1.Controls.Add(Me.Frame20)
		Me.Frame1.Controls.Add(Me.Frame19)
		Me.Frame1.Controls.Add(Me.Frame18)
		Me.Frame1.Controls.Add(Me.Frame17)
		Me.Frame1.Controls.Add(Me.Frame16)
		Me.Frame1.Controls.Add(Me.Check4)
		Me.Frame1.Controls.Add(Me.Frame15)
		Me.Frame1.Controls.Add(Me.Frame24)
		Me.Frame1.Controls.Add(Me.Frame14)
		Me.Frame1.Controls.Add(Me.Frame13)
		Me.Frame1.Controls.Add(Me.Frame12)
		Me.Frame1.Controls.Add(Me.Frame11)
		Me.Frame1.Controls.Add(Me.Frame10)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Frame7)
		Me.Frame1.Controls.Add(Me.Frame8)
		Me.Frame1.Controls.Add(Me.Frame9)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(7, 21)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(1199, 667)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'Frame23
		'
		Me.Frame23.BackColor = System.Drawing.SystemColors.Control
		Me.Frame23.Controls.Add(Me.Command11)
		Me.Frame23.Controls.Add(Me.Check13)
		Me.Frame23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame23.Location = New System.Drawing.Point(6, 531)
		Me.Frame23.Name = "Frame23"
		Me.Frame23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame23.Size = New System.Drawing.Size(249, 52)
		Me.Frame23.TabIndex = 127
		Me.Frame23.TabStop = False
		Me.Frame23.Text = "Требования СНиП"
		'
		'Command11
		'
		Me.Command11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command11.Location = New System.Drawing.Point(222, 31)
		Me.Command11.Name = "Command11"
		Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command11.Size = New System.Drawing.Size(21, 19)
		Me.Command11.TabIndex = 129
		Me.Command11.Text = "?"
		Me.Command11.UseVisualStyleBackColor = False
		'
		'Check13
		'
		Me.Check13.BackColor = System.Drawing.SystemColors.Control
		Me.Check13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check13.Location = New System.Drawing.Point(9, 15)
		Me.Check13.Name = "Check13"
		Me.Check13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check13.Size = New System.Drawing.Size(229, 33)
		Me.Check13.TabIndex = 128
		Me.Check13.Text = "Не проверять соблюдение требований примечания к п.4.7 СНиП 2.02.03-85"
		Me.Check13.UseVisualStyleBackColor = False
		'
		'Frame22
		'
		Me.Frame22.BackColor = System.Drawing.SystemColors.Control
		Me.Frame22.Controls.Add(Me.Combo3)
		Me.Frame22.Controls.Add(Me.Combo2)
		Me.Frame22.Controls.Add(Me.Combo1)
		Me.Frame22.Controls.Add(Me.Label27)
		Me.Frame22.Controls.Add(Me.Label26)
		Me.Frame22.Controls.Add(Me.Label25)
		Me.Frame22.Enabled = False
		Me.Frame22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame22.Location = New System.Drawing.Point(6, 582)
		Me.Frame22.Name = "Frame22"
		Me.Frame22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame22.Size = New System.Drawing.Size(423, 76)
		Me.Frame22.TabIndex = 119
		Me.Frame22.TabStop = False
		Me.Frame22.Text = "Буронабивные сваи"
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Items.AddRange(New Object(){"Бетонирование с использованием обсадных труб", "Бетонирование под водой или под глинистым раствором"})
		Me.Combo3.Location = New System.Drawing.Point(273, 45)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(139, 22)
		Me.Combo3.TabIndex = 124
		Me.Combo3.Visible = False
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Items.AddRange(New Object(){"Бетонирование сухим способом или с использованием обсадных труб", "Бетонирование жесткими бетонными смесями, укладываемыми с помощью глубинной виб" &
				"рации"})
		Me.Combo2.Location = New System.Drawing.Point(72, 45)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(139, 22)
		Me.Combo2.TabIndex = 121
		Me.Combo2.Visible = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object(){resources.GetString("Combo1.Items"), resources.GetString("Combo1.Items1"), resources.GetString("Combo1.Items2"), "буронабивная с уплотненным забоем, устраиваемая путем втрамбовывания в забой сква" &
				"жины щебня"})
		Me.Combo1.Location = New System.Drawing.Point(9, 18)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(403, 22)
		Me.Combo1.TabIndex = 120
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.Color.Red
		Me.Label27.Location = New System.Drawing.Point(138, 3)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(271, 12)
		Me.Label27.TabIndex = 125
		Me.Label27.Text = "ПРИ добавлении списка в сомбо1 проверить работу в form1 присвоение видимости сом" &
	"бо2 и 3 и labels (prisvoenie)"
		Me.Label27.Visible = False
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(213, 48)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(67, 18)
		Me.Label26.TabIndex = 123
		Me.Label26.Text = "Ниже УГВ :"
		Me.Label26.Visible = False
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(9, 48)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(65, 14)
		Me.Label25.TabIndex = 122
		Me.Label25.Text = "Выше УГВ :"
		Me.Label25.Visible = False
		'
		'Frame20
		'
		Me.Frame20.BackColor = System.Drawing.SystemColors.Control
		Me.Frame20.Controls.Add(Me._Text2_19)
		Me.Frame20.Controls.Add(Me.Command7)
		Me.Frame20.Controls.Add(Me._Text2_17)
		Me.Frame20.Controls.Add(Me.Label21)
		Me.Frame20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame20.Location = New System.Drawing.Point(258, 248)
		Me.Frame20.Name = "Frame20"
		Me.Frame20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame20.Size = New System.Drawing.Size(247, 64)
		Me.Frame20.TabIndex = 98
		Me.Frame20.TabStop = False
		Me.Frame20.Text = "Заданная глубина z"
		'
		'Command7
		'
		Me.Command7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command7.Location = New System.Drawing.Point(222, 33)
		Me.Command7.Name = "Command7"
		Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command7.Size = New System.Drawing.Size(21, 21)
		Me.Command7.TabIndex = 101
		Me.Command7.Text = "?"
		Me.Command7.UseVisualStyleBackColor = False
		'
		'_Text2_17
		'
		Me._Text2_17.AcceptsReturn = True
		Me._Text2_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_17.ForeColor = System.Drawing.Color.White
		Me.Text2.SetIndex(Me._Text2_17, CType(17, Short))
		Me._Text2_17.Location = New System.Drawing.Point(174, 33)
		Me._Text2_17.MaxLength = 0
		Me._Text2_17.Name = "_Text2_17"
		Me._Text2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_17.Size = New System.Drawing.Size(46, 20)
		Me._Text2_17.TabIndex = 99
		Me._Text2_17.Text = "0"
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(18, 18)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(184, 42)
		Me.Label21.TabIndex = 100
		Me.Label21.Text = "Произвести вычисления для заданной глубины z, м :"
		'
		'Frame19
		'
		Me.Frame19.BackColor = System.Drawing.SystemColors.Control
		Me.Frame19.Controls.Add(Me.Command3)
		Me.Frame19.Controls.Add(Me.Command2)
		Me.Frame19.Controls.Add(Me.Check9)
		Me.Frame19.Controls.Add(Me.Check8)
		Me.Frame19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame19.Location = New System.Drawing.Point(257, 318)
		Me.Frame19.Name = "Frame19"
		Me.Frame19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame19.Size = New System.Drawing.Size(247, 81)
		Me.Frame19.TabIndex = 87
		Me.Frame19.TabStop = False
		Me.Frame19.Text = "Параметры расчета"
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(215, 39)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(21, 21)
		Me.Command3.TabIndex = 92
		Me.Command3.Text = "?"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(226, 8)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(21, 21)
		Me.Command2.TabIndex = 91
		Me.Command2.Text = "?"
		Me.Command2.UseVisualStyleBackColor = False
		Me.Command2.Visible = False
		'
		'Check9
		'
		Me.Check9.BackColor = System.Drawing.SystemColors.Control
		Me.Check9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check9.Location = New System.Drawing.Point(10, 20)
		Me.Check9.Name = "Check9"
		Me.Check9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check9.Size = New System.Drawing.Size(195, 61)
		Me.Check9.TabIndex = 89
		Me.Check9.Text = "При расчете свайного куста выполнять расчет по несущей способности сваи по грунт" &
	"у и устойчивости основания."
		Me.Check9.UseVisualStyleBackColor = False
		'
		'Check8
		'
		Me.Check8.BackColor = System.Drawing.SystemColors.Control
		Me.Check8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check8.Location = New System.Drawing.Point(205, 13)
		Me.Check8.Name = "Check8"
		Me.Check8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check8.Size = New System.Drawing.Size(31, 35)
		Me.Check8.TabIndex = 88
		Me.Check8.Text = "Всегда выполнять расчет устойчивости основания "
		Me.Check8.UseVisualStyleBackColor = False
		Me.Check8.Visible = False
		'
		'Frame18
		'
		Me.Frame18.BackColor = System.Drawing.SystemColors.Control
		Me.Frame18.Controls.Add(Me.Command4)
		Me.Frame18.Controls.Add(Me.Check10)
		Me.Frame18.Controls.Add(Me.Check7)
		Me.Frame18.Controls.Add(Me.Check6)
		Me.Frame18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Frame18.Location = New System.Drawing.Point(258, 405)
		Me.Frame18.Name = "Frame18"
		Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame18.Size = New System.Drawing.Size(247, 85)
		Me.Frame18.TabIndex = 84
		Me.Frame18.TabStop = False
		Me.Frame18.Text = "Тип сооружения"
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(214, 52)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(21, 21)
		Me.Command4.TabIndex = 93
		Me.Command4.Text = "?"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Check10
		'
		Me.Check10.BackColor = System.Drawing.SystemColors.Control
		Me.Check10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check10.Location = New System.Drawing.Point(10, 46)
		Me.Check10.Name = "Check10"
		Me.Check10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check10.Size = New System.Drawing.Size(198, 33)
		Me.Check10.TabIndex = 90
		Me.Check10.Text = "Ростверк с однорядным расположением свай"
		Me.Check10.UseVisualStyleBackColor = False
		'
		'Check7
		'
		Me.Check7.AutoSize = True
		Me.Check7.BackColor = System.Drawing.SystemColors.Control
		Me.Check7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check7.Location = New System.Drawing.Point(98, 20)
		Me.Check7.Name = "Check7"
		Me.Check7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check7.Size = New System.Drawing.Size(141, 18)
		Me.Check7.TabIndex = 86
		Me.Check7.Text = "Особо ответственное"
		Me.Check7.UseVisualStyleBackColor = False
		'
		'Check6
		'
		Me.Check6.AutoSize = True
		Me.Check6.BackColor = System.Drawing.SystemColors.Control
		Me.Check6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check6.Location = New System.Drawing.Point(12, 20)
		Me.Check6.Name = "Check6"
		Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check6.Size = New System.Drawing.Size(80, 18)
		Me.Check6.TabIndex = 85
		Me.Check6.Text = "Распорное"
		Me.Check6.UseVisualStyleBackColor = False
		'
		'Frame17
		'
		Me.Frame17.BackColor = System.Drawing.SystemColors.Control
		Me.Frame17.Controls.Add(Me.CheckBox1)
		Me.Frame17.Controls.Add(Me._Image3_1)
		Me.Frame17.Controls.Add(Me._Image3_0)
		Me.Frame17.Controls.Add(Me._Option11_1)
		Me.Frame17.Controls.Add(Me._Option11_0)
		Me.Frame17.Controls.Add(Me._Text2_16)
		Me.Frame17.Controls.Add(Me.Check5)
		Me.Frame17.Controls.Add(Me.Image2)
		Me.Frame17.Controls.Add(Me.Image1)
		Me.Frame17.Controls.Add(Me.Label18)
		Me.Frame17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame17.Location = New System.Drawing.Point(258, 147)
		Me.Frame17.Name = "Frame17"
		Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame17.Size = New System.Drawing.Size(247, 101)
		Me.Frame17.TabIndex = 80
		Me.Frame17.TabStop = False
		Me.Frame17.Text = "Коэффициент пропорциональности К"
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.CheckBox1.Location = New System.Drawing.Point(45, 70)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckBox1.Size = New System.Drawing.Size(194, 18)
		Me.CheckBox1.TabIndex = 138
		Me.CheckBox1.Text = "Понижать значение К при УО > 1"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'_Image3_1
		'
		Me._Image3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image3_1.Image = CType(resources.GetObject("_Image3_1.Image"), System.Drawing.Image)
		Me._Image3_1.Location = New System.Drawing.Point(216, 17)
		Me._Image3_1.Name = "_Image3_1"
		Me._Image3_1.Size = New System.Drawing.Size(24, 24)
		Me._Image3_1.TabIndex = 62
		Me._Image3_1.TabStop = False
		Me._Image3_1.Visible = False
		'
		'_Image3_0
		'
		Me._Image3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image3_0.Image = CType(resources.GetObject("_Image3_0.Image"), System.Drawing.Image)
		Me._Image3_0.Location = New System.Drawing.Point(36, 12)
		Me._Image3_0.Name = "_Image3_0"
		Me._Image3_0.Size = New System.Drawing.Size(24, 24)
		Me._Image3_0.TabIndex = 63
		Me._Image3_0.TabStop = False
		Me._Image3_0.Visible = False
		'
		'_Option11_1
		'
		Me._Option11_1.AutoSize = True
		Me._Option11_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option11_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._Option11_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option11_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option11_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option11.SetIndex(Me._Option11_1, CType(1, Short))
		Me._Option11_1.Location = New System.Drawing.Point(44, 50)
		Me._Option11_1.Name = "_Option11_1"
		Me._Option11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option11_1.Size = New System.Drawing.Size(36, 18)
		Me._Option11_1.TabIndex = 135
		Me._Option11_1.TabStop = True
		Me._Option11_1.Text = "Lk"
		Me._Option11_1.UseVisualStyleBackColor = False
		'
		'_Option11_0
		'
		Me._Option11_0.AutoSize = True
		Me._Option11_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option11_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._Option11_0.Checked = True
		Me._Option11_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option11_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option11_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option11.SetIndex(Me._Option11_0, CType(0, Short))
		Me._Option11_0.Location = New System.Drawing.Point(6, 51)
		Me._Option11_0.Name = "_Option11_0"
		Me._Option11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option11_0.Size = New System.Drawing.Size(32, 18)
		Me._Option11_0.TabIndex = 134
		Me._Option11_0.TabStop = True
		Me._Option11_0.Text = "K"
		Me._Option11_0.UseVisualStyleBackColor = False
		'
		'_Text2_16
		'
		Me._Text2_16.AcceptsReturn = True
		Me._Text2_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_16, CType(16, Short))
		Me._Text2_16.Location = New System.Drawing.Point(190, 21)
		Me._Text2_16.MaxLength = 0
		Me._Text2_16.Name = "_Text2_16"
		Me._Text2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_16.Size = New System.Drawing.Size(48, 20)
		Me._Text2_16.TabIndex = 82
		'
		'Check5
		'
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check5.Checked = True
		Me.Check5.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check5.Location = New System.Drawing.Point(87, 51)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(152, 20)
		Me.Check5.TabIndex = 81
		Me.Check5.Text = "Принять автоматически "
		Me.Check5.UseVisualStyleBackColor = False
		'
		'Image2
		'
		Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
		Me.Image2.Location = New System.Drawing.Point(-12, 12)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(24, 24)
		Me.Image2.TabIndex = 136
		Me.Image2.TabStop = False
		Me.Image2.Visible = False
		'
		'Image1
		'
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(184, 17)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(24, 24)
		Me.Image1.TabIndex = 137
		Me.Image1.TabStop = False
		Me.Image1.Visible = False
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(6, 24)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(181, 18)
		Me.Label18.TabIndex = 83
		Me.Label18.Text = "Коэффициент К, т/м4 :"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame16
		'
		Me.Frame16.BackColor = System.Drawing.SystemColors.Control
		Me.Frame16.Controls.Add(Me._Text2_15)
		Me.Frame16.Controls.Add(Me._Text2_14)
		Me.Frame16.Controls.Add(Me._Text2_13)
		Me.Frame16.Controls.Add(Me._Text2_12)
		Me.Frame16.Controls.Add(Me.Label17)
		Me.Frame16.Controls.Add(Me.Label16)
		Me.Frame16.Controls.Add(Me.Label14)
		Me.Frame16.Controls.Add(Me.Label13)
		Me.Frame16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame16.Location = New System.Drawing.Point(258, 10)
		Me.Frame16.Name = "Frame16"
		Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame16.Size = New System.Drawing.Size(247, 67)
		Me.Frame16.TabIndex = 71
		Me.Frame16.TabStop = False
		Me.Frame16.Text = "Нагрузки (обычное сочетание)"
		'
		'_Text2_15
		'
		Me._Text2_15.AcceptsReturn = True
		Me._Text2_15.BackColor = System.Drawing.Color.White
		Me._Text2_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_15, CType(15, Short))
		Me._Text2_15.Location = New System.Drawing.Point(66, 15)
		Me._Text2_15.MaxLength = 0
		Me._Text2_15.Name = "_Text2_15"
		Me._Text2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_15.Size = New System.Drawing.Size(50, 20)
		Me._Text2_15.TabIndex = 75
		'
		'_Text2_14
		'
		Me._Text2_14.AcceptsReturn = True
		Me._Text2_14.BackColor = System.Drawing.Color.White
		Me._Text2_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_14, CType(14, Short))
		Me._Text2_14.Location = New System.Drawing.Point(66, 39)
		Me._Text2_14.MaxLength = 0
		Me._Text2_14.Name = "_Text2_14"
		Me._Text2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_14.Size = New System.Drawing.Size(51, 20)
		Me._Text2_14.TabIndex = 74
		'
		'_Text2_13
		'
		Me._Text2_13.AcceptsReturn = True
		Me._Text2_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_13, CType(13, Short))
		Me._Text2_13.Location = New System.Drawing.Point(192, 39)
		Me._Text2_13.MaxLength = 0
		Me._Text2_13.Name = "_Text2_13"
		Me._Text2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_13.Size = New System.Drawing.Size(48, 20)
		Me._Text2_13.TabIndex = 73
		'
		'_Text2_12
		'
		Me._Text2_12.AcceptsReturn = True
		Me._Text2_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_12, CType(12, Short))
		Me._Text2_12.Location = New System.Drawing.Point(192, 15)
		Me._Text2_12.MaxLength = 0
		Me._Text2_12.Name = "_Text2_12"
		Me._Text2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_12.Size = New System.Drawing.Size(48, 20)
		Me._Text2_12.TabIndex = 72
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(12, 18)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(49, 17)
		Me.Label17.TabIndex = 79
		Me.Label17.Text = "Q (т):"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(9, 39)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(51, 17)
		Me.Label16.TabIndex = 78
		Me.Label16.Text = "M (тм):"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.Black
		Me.Label14.Location = New System.Drawing.Point(128, 41)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(58, 17)
		Me.Label14.TabIndex = 77
		Me.Label14.Text = "Mt, (тм):"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(120, 18)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(66, 17)
		Me.Label13.TabIndex = 76
		Me.Label13.Text = "Mc, (тм):"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Check4
		'
		Me.Check4.AutoSize = True
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(22, 270)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(214, 18)
		Me.Check4.TabIndex = 66
		Me.Check4.Text = "Жесткая заделка сваи в ростверк"
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Frame15
		'
		Me.Frame15.BackColor = System.Drawing.SystemColors.Control
		Me.Frame15.Controls.Add(Me._Text2_11)
		Me.Frame15.Controls.Add(Me._Text2_35)
		Me.Frame15.Controls.Add(Me._Text2_9)
		Me.Frame15.Controls.Add(Me._Text2_8)
		Me.Frame15.Controls.Add(Me.Label12)
		Me.Frame15.Controls.Add(Me.Label35)
		Me.Frame15.Controls.Add(Me.Label10)
		Me.Frame15.Controls.Add(Me.Label9)
		Me.Frame15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame15.Location = New System.Drawing.Point(258, 78)
		Me.Frame15.Name = "Frame15"
		Me.Frame15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame15.Size = New System.Drawing.Size(247, 67)
		Me.Frame15.TabIndex = 61
		Me.Frame15.TabStop = False
		Me.Frame15.Text = "Нагрузки (особое сочетание)"
		'
		'_Text2_11
		'
		Me._Text2_11.AcceptsReturn = True
		Me._Text2_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_11, CType(11, Short))
		Me._Text2_11.Location = New System.Drawing.Point(190, 15)
		Me._Text2_11.MaxLength = 0
		Me._Text2_11.Name = "_Text2_11"
		Me._Text2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_11.Size = New System.Drawing.Size(48, 20)
		Me._Text2_11.TabIndex = 69
		'
		'_Text2_35
		'
		Me._Text2_35.AcceptsReturn = True
		Me._Text2_35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_35.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_35.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_35, CType(35, Short))
		Me._Text2_35.Location = New System.Drawing.Point(190, 39)
		Me._Text2_35.MaxLength = 0
		Me._Text2_35.Name = "_Text2_35"
		Me._Text2_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_35.Size = New System.Drawing.Size(48, 20)
		Me._Text2_35.TabIndex = 67
		'
		'_Text2_9
		'
		Me._Text2_9.AcceptsReturn = True
		Me._Text2_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_9, CType(9, Short))
		Me._Text2_9.Location = New System.Drawing.Point(66, 39)
		Me._Text2_9.MaxLength = 0
		Me._Text2_9.Name = "_Text2_9"
		Me._Text2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_9.Size = New System.Drawing.Size(51, 20)
		Me._Text2_9.TabIndex = 63
		'
		'_Text2_8
		'
		Me._Text2_8.AcceptsReturn = True
		Me._Text2_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_8, CType(8, Short))
		Me._Text2_8.Location = New System.Drawing.Point(66, 15)
		Me._Text2_8.MaxLength = 0
		Me._Text2_8.Name = "_Text2_8"
		Me._Text2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_8.Size = New System.Drawing.Size(50, 20)
		Me._Text2_8.TabIndex = 62
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(120, 18)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(66, 17)
		Me.Label12.TabIndex = 70
		Me.Label12.Text = "Mc,eq (тм):"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label35.ForeColor = System.Drawing.Color.Black
		Me.Label35.Location = New System.Drawing.Point(123, 42)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(64, 17)
		Me.Label35.TabIndex = 68
		Me.Label35.Text = "Mt,eq (тм):"
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(9, 39)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(58, 14)
		Me.Label10.TabIndex = 65
		Me.Label10.Text = "M,eq (тм):"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(12, 18)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(50, 14)
		Me.Label9.TabIndex = 64
		Me.Label9.Text = "Q,eq (т):"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame24
		'
		Me.Frame24.BackColor = System.Drawing.SystemColors.Control
		Me.Frame24.Controls.Add(Me.Combo11)
		Me.Frame24.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame24.Location = New System.Drawing.Point(171, 10)
		Me.Frame24.Name = "Frame24"
		Me.Frame24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame24.Size = New System.Drawing.Size(82, 67)
		Me.Frame24.TabIndex = 58
		Me.Frame24.TabStop = False
		Me.Frame24.Text = "Бетон сваи"
		'
		'Combo11
		'
		Me.Combo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo11.Items.AddRange(New Object(){"B2.5", "B3.5", "B5", "B7.5", "B10", "B12.5", "B15", "B20", "B25", "B30", "B35", "B40", "B45", "B50", "B55", "B60"})
		Me.Combo11.Location = New System.Drawing.Point(9, 27)
		Me.Combo11.Name = "Combo11"
		Me.Combo11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo11.Size = New System.Drawing.Size(61, 19)
		Me.Combo11.TabIndex = 59
		'
		'Frame14
		'
		Me.Frame14.BackColor = System.Drawing.SystemColors.Control
		Me.Frame14.Controls.Add(Me.Frame6)
		Me.Frame14.Controls.Add(Me._Option7_3)
		Me.Frame14.Controls.Add(Me._Option7_2)
		Me.Frame14.Controls.Add(Me._Option7_1)
		Me.Frame14.Controls.Add(Me._Option7_0)
		Me.Frame14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame14.Location = New System.Drawing.Point(133, 78)
		Me.Frame14.Name = "Frame14"
		Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame14.Size = New System.Drawing.Size(121, 88)
		Me.Frame14.TabIndex = 46
		Me.Frame14.TabStop = False
		Me.Frame14.Text = "Сейсмика"
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.Command10)
		Me.Frame6.Controls.Add(Me._Option8_2)
		Me.Frame6.Controls.Add(Me._Option8_0)
		Me.Frame6.Controls.Add(Me._Option8_1)
		Me.Frame6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame6.Location = New System.Drawing.Point(6, 36)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(109, 44)
		Me.Frame6.TabIndex = 51
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Повторяемость"
		Me.Frame6.Visible = False
		'
		'Command10
		'
		Me.Command10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command10.Location = New System.Drawing.Point(84, 15)
		Me.Command10.Name = "Command10"
		Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command10.Size = New System.Drawing.Size(21, 19)
		Me.Command10.TabIndex = 126
		Me.Command10.Text = "?"
		Me.Command10.UseVisualStyleBackColor = False
		'
		'_Option8_2
		'
		Me._Option8_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option8_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option8_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option8.SetIndex(Me._Option8_2, CType(2, Short))
		Me._Option8_2.Location = New System.Drawing.Point(57, 18)
		Me._Option8_2.Name = "_Option8_2"
		Me._Option8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option8_2.Size = New System.Drawing.Size(25, 16)
		Me._Option8_2.TabIndex = 54
		Me._Option8_2.TabStop = True
		Me._Option8_2.Text = "3"
		Me._Option8_2.UseVisualStyleBackColor = False
		'
		'_Option8_0
		'
		Me._Option8_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option8_0.Checked = True
		Me._Option8_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option8_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option8.SetIndex(Me._Option8_0, CType(0, Short))
		Me._Option8_0.Location = New System.Drawing.Point(3, 18)
		Me._Option8_0.Name = "_Option8_0"
		Me._Option8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option8_0.Size = New System.Drawing.Size(25, 16)
		Me._Option8_0.TabIndex = 53
		Me._Option8_0.TabStop = True
		Me._Option8_0.Text = "1"
		Me._Option8_0.UseVisualStyleBackColor = False
		'
		'_Option8_1
		'
		Me._Option8_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option8_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option8_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option8.SetIndex(Me._Option8_1, CType(1, Short))
		Me._Option8_1.Location = New System.Drawing.Point(30, 18)
		Me._Option8_1.Name = "_Option8_1"
		Me._Option8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option8_1.Size = New System.Drawing.Size(25, 16)
		Me._Option8_1.TabIndex = 52
		Me._Option8_1.TabStop = True
		Me._Option8_1.Text = "2"
		Me._Option8_1.UseVisualStyleBackColor = False
		'
		'_Option7_3
		'
		Me._Option7_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_3, CType(3, Short))
		Me._Option7_3.Location = New System.Drawing.Point(87, 18)
		Me._Option7_3.Name = "_Option7_3"
		Me._Option7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_3.Size = New System.Drawing.Size(25, 16)
		Me._Option7_3.TabIndex = 50
		Me._Option7_3.TabStop = True
		Me._Option7_3.Text = "9"
		Me._Option7_3.UseVisualStyleBackColor = False
		'
		'_Option7_2
		'
		Me._Option7_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_2, CType(2, Short))
		Me._Option7_2.Location = New System.Drawing.Point(60, 18)
		Me._Option7_2.Name = "_Option7_2"
		Me._Option7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_2.Size = New System.Drawing.Size(25, 16)
		Me._Option7_2.TabIndex = 49
		Me._Option7_2.TabStop = True
		Me._Option7_2.Text = "8"
		Me._Option7_2.UseVisualStyleBackColor = False
		'
		'_Option7_1
		'
		Me._Option7_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_1, CType(1, Short))
		Me._Option7_1.Location = New System.Drawing.Point(33, 18)
		Me._Option7_1.Name = "_Option7_1"
		Me._Option7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_1.Size = New System.Drawing.Size(25, 16)
		Me._Option7_1.TabIndex = 48
		Me._Option7_1.TabStop = True
		Me._Option7_1.Text = "7"
		Me._Option7_1.UseVisualStyleBackColor = False
		'
		'_Option7_0
		'
		Me._Option7_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_0.Checked = True
		Me._Option7_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_0, CType(0, Short))
		Me._Option7_0.Location = New System.Drawing.Point(6, 18)
		Me._Option7_0.Name = "_Option7_0"
		Me._Option7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_0.Size = New System.Drawing.Size(25, 16)
		Me._Option7_0.TabIndex = 47
		Me._Option7_0.TabStop = True
		Me._Option7_0.Text = "6"
		Me._Option7_0.UseVisualStyleBackColor = False
		'
		'Frame13
		'
		Me.Frame13.BackColor = System.Drawing.SystemColors.Control
		Me.Frame13.Controls.Add(Me._Option6_1)
		Me.Frame13.Controls.Add(Me._Option6_0)
		Me.Frame13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame13.Location = New System.Drawing.Point(6, 465)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame13.Size = New System.Drawing.Size(249, 67)
		Me.Frame13.TabIndex = 43
		Me.Frame13.TabStop = False
		Me.Frame13.Text = "Плотные песчаные грунты"
		'
		'_Option6_1
		'
		Me._Option6_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option6_1.Checked = True
		Me._Option6_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option6_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option6.SetIndex(Me._Option6_1, CType(1, Short))
		Me._Option6_1.Location = New System.Drawing.Point(12, 45)
		Me._Option6_1.Name = "_Option6_1"
		Me._Option6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option6_1.Size = New System.Drawing.Size(229, 18)
		Me._Option6_1.TabIndex = 45
		Me._Option6_1.TabStop = True
		Me._Option6_1.Text = "Определено другими видами изысканий"
		Me._Option6_1.UseVisualStyleBackColor = False
		'
		'_Option6_0
		'
		Me._Option6_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option6_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option6_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option6.SetIndex(Me._Option6_0, CType(0, Short))
		Me._Option6_0.Location = New System.Drawing.Point(12, 12)
		Me._Option6_0.Name = "_Option6_0"
		Me._Option6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option6_0.Size = New System.Drawing.Size(220, 37)
		Me._Option6_0.TabIndex = 44
		Me._Option6_0.TabStop = True
		Me._Option6_0.Text = "Плотность определена по данным статического зондирования"
		Me._Option6_0.UseVisualStyleBackColor = False
		'
		'Frame12
		'
		Me.Frame12.BackColor = System.Drawing.SystemColors.Control
		Me.Frame12.Controls.Add(Me._Text2_5)
		Me.Frame12.Controls.Add(Me.Label8)
		Me.Frame12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame12.Location = New System.Drawing.Point(6, 390)
		Me.Frame12.Name = "Frame12"
		Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame12.Size = New System.Drawing.Size(248, 71)
		Me.Frame12.TabIndex = 40
		Me.Frame12.TabStop = False
		Me.Frame12.Text = "Толщина слоев"
		'
		'_Text2_5
		'
		Me._Text2_5.AcceptsReturn = True
		Me._Text2_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_5, CType(5, Short))
		Me._Text2_5.Location = New System.Drawing.Point(176, 47)
		Me._Text2_5.MaxLength = 0
		Me._Text2_5.Name = "_Text2_5"
		Me._Text2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_5.Size = New System.Drawing.Size(58, 20)
		Me._Text2_5.TabIndex = 41
		Me._Text2_5.Text = "2"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(9, 18)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(181, 48)
		Me.Label8.TabIndex = 42
		Me.Label8.Text = "МАХ толщина слоя при расчете несущей способности по боковой поверхности (не боле" &
	"е 2м) :"
		'
		'Frame11
		'
		Me.Frame11.BackColor = System.Drawing.SystemColors.Control
		Me.Frame11.Controls.Add(Me.Check3)
		Me.Frame11.Controls.Add(Me._Text2_4)
		Me.Frame11.Controls.Add(Me.Label6)
		Me.Frame11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame11.Location = New System.Drawing.Point(6, 290)
		Me.Frame11.Name = "Frame11"
		Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame11.Size = New System.Drawing.Size(248, 96)
		Me.Frame11.TabIndex = 34
		Me.Frame11.TabStop = False
		Me.Frame11.Text = "Значение R"
		Me.Frame11.Visible = False
		'
		'Check3
		'
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check3.Checked = True
		Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check3.Location = New System.Drawing.Point(12, 75)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(231, 18)
		Me.Check3.TabIndex = 37
		Me.Check3.Text = "Принимать автоматически по п.4.1"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'_Text2_4
		'
		Me._Text2_4.AcceptsReturn = True
		Me._Text2_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
		Me._Text2_4.Location = New System.Drawing.Point(195, 52)
		Me._Text2_4.MaxLength = 0
		Me._Text2_4.Name = "_Text2_4"
		Me._Text2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_4.Size = New System.Drawing.Size(48, 20)
		Me._Text2_4.TabIndex = 35
		Me._Text2_4.Text = "0"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(9, 15)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(187, 76)
		Me.Label6.TabIndex = 36
		Me.Label6.Text = "Принять для забивной сваи-стойки при опирании на скалу расчетное сопротивление по" &
	"д нижним концом сваи R, т/м2 :"
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me.MS1)
		Me.Frame10.Controls.Add(Me.Label4)
		Me.Frame10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame10.Location = New System.Drawing.Point(702, 540)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame10.Size = New System.Drawing.Size(488, 116)
		Me.Frame10.TabIndex = 32
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Дополнительная информация"
		'
		'MS1
		'
		Me.MS1.Location = New System.Drawing.Point(18, 30)
		Me.MS1.Name = "MS1"
		Me.MS1.OcxState = CType(resources.GetObject("MS1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MS1.Size = New System.Drawing.Size(457, 60)
		Me.MS1.TabIndex = 39
		Me.MS1.Visible = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(11, 15)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(468, 94)
		Me.Label4.TabIndex = 33
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Frame21)
		Me.Frame2.Controls.Add(Me.DiagramPicture)
		Me.Frame2.Controls.Add(Me.Command8)
		Me.Frame2.Controls.Add(Me.Check2)
		Me.Frame2.Controls.Add(Me.Combo9)
		Me.Frame2.Controls.Add(Me.Option5)
		Me.Frame2.Controls.Add(Me.Option3)
		Me.Frame2.Controls.Add(Me.Label15)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame2.Location = New System.Drawing.Point(510, 9)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(187, 646)
		Me.Frame2.TabIndex = 24
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Скважина"
		'
		'Frame21
		'
		Me.Frame21.BackColor = System.Drawing.SystemColors.Control
		Me.Frame21.Controls.Add(Me.Frame4)
		Me.Frame21.Controls.Add(Me._Pic1_3)
		Me.Frame21.Controls.Add(Me._Pic1_1)
		Me.Frame21.Controls.Add(Me.DiagramPicture2)
		Me.Frame21.Controls.Add(Me._Pic1_0)
		Me.Frame21.Controls.Add(Me.Command9)
		Me.Frame21.Controls.Add(Me.Option10)
		Me.Frame21.Controls.Add(Me.Option9)
		Me.Frame21.Controls.Add(Me._Text2_18)
		Me.Frame21.Controls.Add(Me.Label24)
		Me.Frame21.Controls.Add(Me.Label22)
		Me.Frame21.Controls.Add(Me.Label23)
		Me.Frame21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame21.Location = New System.Drawing.Point(46, 12)
		Me.Frame21.Name = "Frame21"
		Me.Frame21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame21.Size = New System.Drawing.Size(187, 646)
		Me.Frame21.TabIndex = 105
		Me.Frame21.TabStop = False
		Me.Frame21.Text = "Эпюры"
		Me.Frame21.Visible = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._Option1_0)
		Me.Frame4.Controls.Add(Me._Option1_1)
		Me.Frame4.Controls.Add(Me._Option1_2)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame4.Location = New System.Drawing.Point(18, 157)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(120, 97)
		Me.Frame4.TabIndex = 15
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Контакт с грунтом"
		Me.Frame4.Visible = False
		'
		'_Option1_0
		'
		Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_0.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
		Me._Option1_0.Location = New System.Drawing.Point(12, 18)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_0.Size = New System.Drawing.Size(97, 22)
		Me._Option1_0.TabIndex = 18
		Me._Option1_0.TabStop = True
		Me._Option1_0.Text = "Свая висячая"
		Me._Option1_0.UseVisualStyleBackColor = False
		'
		'_Option1_1
		'
		Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
		Me._Option1_1.Location = New System.Drawing.Point(12, 39)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_1.Size = New System.Drawing.Size(97, 22)
		Me._Option1_1.TabIndex = 17
		Me._Option1_1.TabStop = True
		Me._Option1_1.Text = "Свая - стойка"
		Me._Option1_1.UseVisualStyleBackColor = False
		'
		'_Option1_2
		'
		Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_2.Checked = True
		Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
		Me._Option1_2.Location = New System.Drawing.Point(12, 59)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_2.Size = New System.Drawing.Size(103, 34)
		Me._Option1_2.TabIndex = 16
		Me._Option1_2.TabStop = True
		Me._Option1_2.Text = "Определить автоматически"
		Me._Option1_2.UseVisualStyleBackColor = False
		'
		'_Pic1_3
		'
		Me._Pic1_3.BackColor = System.Drawing.Color.White
		Me._Pic1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Pic1_3.Location = New System.Drawing.Point(9, 316)
		Me._Pic1_3.Name = "_Pic1_3"
		Me._Pic1_3.Size = New System.Drawing.Size(169, 267)
		Me._Pic1_3.TabIndex = 118
		Me._Pic1_3.TabStop = False
		Me._Pic1_3.Visible = False
		'
		'_Pic1_1
		'
		Me._Pic1_1.BackColor = System.Drawing.Color.White
		Me._Pic1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Pic1_1.Location = New System.Drawing.Point(9, 316)
		Me._Pic1_1.Name = "_Pic1_1"
		Me._Pic1_1.Size = New System.Drawing.Size(169, 267)
		Me._Pic1_1.TabIndex = 117
		Me._Pic1_1.TabStop = False
		'
		'DiagramPicture2
		'
		Me.DiagramPicture2.BackColor = System.Drawing.Color.White
		Me.DiagramPicture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.DiagramPicture2.Location = New System.Drawing.Point(9, 27)
		Me.DiagramPicture2.Name = "DiagramPicture2"
		Me.DiagramPicture2.Size = New System.Drawing.Size(169, 267)
		Me.DiagramPicture2.TabIndex = 116
		Me.DiagramPicture2.TabStop = False
		Me.DiagramPicture2.Visible = False
		'
		'_Pic1_0
		'
		Me._Pic1_0.BackColor = System.Drawing.Color.White
		Me._Pic1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Pic1_0.Location = New System.Drawing.Point(9, 27)
		Me._Pic1_0.Name = "_Pic1_0"
		Me._Pic1_0.Size = New System.Drawing.Size(169, 267)
		Me._Pic1_0.TabIndex = 115
		Me._Pic1_0.TabStop = False
		'
		'Command9
		'
		Me.Command9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.Location = New System.Drawing.Point(96, 618)
		Me.Command9.Name = "Command9"
		Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command9.Size = New System.Drawing.Size(84, 19)
		Me.Command9.TabIndex = 114
		Me.Command9.Text = "Скважина"
		Me.Command9.UseVisualStyleBackColor = False
		'
		'Option10
		'
		Me.Option10.AutoSize = True
		Me.Option10.BackColor = System.Drawing.SystemColors.Control
		Me.Option10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option10.Location = New System.Drawing.Point(15, 622)
		Me.Option10.Name = "Option10"
		Me.Option10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option10.Size = New System.Drawing.Size(75, 18)
		Me.Option10.TabIndex = 110
		Me.Option10.TabStop = True
		Me.Option10.Text = "Сейсмика"
		Me.Option10.UseVisualStyleBackColor = False
		'
		'Option9
		'
		Me.Option9.AutoSize = True
		Me.Option9.BackColor = System.Drawing.SystemColors.Control
		Me.Option9.Checked = True
		Me.Option9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option9.Location = New System.Drawing.Point(15, 606)
		Me.Option9.Name = "Option9"
		Me.Option9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option9.Size = New System.Drawing.Size(74, 18)
		Me.Option9.TabIndex = 109
		Me.Option9.TabStop = True
		Me.Option9.Text = "Обычное "
		Me.Option9.UseVisualStyleBackColor = False
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(6, 594)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(142, 18)
		Me.Label23.TabIndex = 104
		Me.Label23.Text = "Шаг построения эпюр,мм:"
		'
		'DiagramPicture
		'
		Me.DiagramPicture.BackColor = System.Drawing.Color.White
		Me.DiagramPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.DiagramPicture.Location = New System.Drawing.Point(9, 18)
		Me.DiagramPicture.Name = "DiagramPicture"
		Me.DiagramPicture.Size = New System.Drawing.Size(169, 507)
		Me.DiagramPicture.TabIndex = 114
		Me.DiagramPicture.TabStop = False
		'
		'Command8
		'
		Me.Command8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command8.Location = New System.Drawing.Point(12, 613)
		Me.Command8.Name = "Command8"
		Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command8.Size = New System.Drawing.Size(66, 22)
		Me.Command8.TabIndex = 113
		Me.Command8.Text = "Эпюры"
		Me.Command8.UseVisualStyleBackColor = False
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Checked = True
		Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check2.Location = New System.Drawing.Point(9, 579)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(170, 36)
		Me.Check2.TabIndex = 57
		Me.Check2.Text = "Рисовать подошву ростверка на скважине"
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Combo9
		'
		Me.Combo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo9.Location = New System.Drawing.Point(12, 555)
		Me.Combo9.Name = "Combo9"
		Me.Combo9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo9.Size = New System.Drawing.Size(166, 22)
		Me.Combo9.TabIndex = 38
		'
		'Option5
		'
		Me.Option5.BackColor = System.Drawing.SystemColors.Control
		Me.Option5.Checked = True
		Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option5.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option5.Location = New System.Drawing.Point(97, 533)
		Me.Option5.Name = "Option5"
		Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option5.Size = New System.Drawing.Size(87, 16)
		Me.Option5.TabIndex = 27
		Me.Option5.TabStop = True
		Me.Option5.Text = "Отн.отметка"
		Me.Option5.UseVisualStyleBackColor = False
		'
		'Option3
		'
		Me.Option3.BackColor = System.Drawing.SystemColors.Control
		Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option3.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.Location = New System.Drawing.Point(10, 533)
		Me.Option3.Name = "Option3"
		Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option3.Size = New System.Drawing.Size(88, 16)
		Me.Option3.TabIndex = 26
		Me.Option3.TabStop = True
		Me.Option3.Text = "Абс.отметка"
		Me.Option3.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Command6)
		Me.Frame3.Controls.Add(Me._Text2_10)
		Me.Frame3.Controls.Add(Me._Text2_48)
		Me.Frame3.Controls.Add(Me.Label11)
		Me.Frame3.Controls.Add(Me.Label42)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(7, 10)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(160, 67)
		Me.Frame3.TabIndex = 19
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Ростверк"
		'
		'Command6
		'
		Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command6.Location = New System.Drawing.Point(137, 38)
		Me.Command6.Name = "Command6"
		Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command6.Size = New System.Drawing.Size(16, 21)
		Me.Command6.TabIndex = 95
		Me.Command6.Text = "?"
		Me.Command6.UseVisualStyleBackColor = False
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(9, 17)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(85, 17)
		Me.Label11.TabIndex = 23
		Me.Label11.Text = "hрос/h/hсв (м):"
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.SystemColors.Control
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(5, 41)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(89, 17)
		Me.Label42.TabIndex = 22
		Me.Label42.Text = "Отм. роств (м):"
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me._Text2_3)
		Me.Frame5.Controls.Add(Me.Option2)
		Me.Frame5.Controls.Add(Me.Option4)
		Me.Frame5.Controls.Add(Me.Label5)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame5.Location = New System.Drawing.Point(7, 79)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(119, 88)
		Me.Frame5.TabIndex = 10
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Свая"
		'
		'Option2
		'
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(12, 51)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(76, 16)
		Me.Option2.TabIndex = 12
		Me.Option2.TabStop = True
		Me.Option2.Text = "Забивная"
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Option4
		'
		Me.Option4.AutoSize = True
		Me.Option4.BackColor = System.Drawing.SystemColors.Control
		Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option4.Location = New System.Drawing.Point(12, 66)
		Me.Option4.Name = "Option4"
		Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option4.Size = New System.Drawing.Size(99, 18)
		Me.Option4.TabIndex = 11
		Me.Option4.TabStop = True
		Me.Option4.Text = "Буронабивная"
		Me.Option4.UseVisualStyleBackColor = False
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(15, 12)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(90, 14)
		Me.Label5.TabIndex = 14
		Me.Label5.Text = "Размер d (мм) :"
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.Command13)
		Me.Frame7.Controls.Add(Me._Text2_7)
		Me.Frame7.Controls.Add(Me._Text2_6)
		Me.Frame7.Controls.Add(Me._Text2_0)
		Me.Frame7.Controls.Add(Me._Text2_1)
		Me.Frame7.Controls.Add(Me.Label20)
		Me.Frame7.Controls.Add(Me.Label19)
		Me.Frame7.Controls.Add(Me.Label2)
		Me.Frame7.Controls.Add(Me.Label3)
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(258, 489)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(248, 94)
		Me.Frame7.TabIndex = 5
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Несущая способность сваи по грунту"
		'
		'_Text2_7
		'
		Me._Text2_7.AcceptsReturn = True
		Me._Text2_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_7, CType(7, Short))
		Me._Text2_7.Location = New System.Drawing.Point(195, 43)
		Me._Text2_7.MaxLength = 0
		Me._Text2_7.Name = "_Text2_7"
		Me._Text2_7.ReadOnly = True
		Me._Text2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_7.Size = New System.Drawing.Size(46, 20)
		Me._Text2_7.TabIndex = 56
		'
		'_Text2_6
		'
		Me._Text2_6.AcceptsReturn = True
		Me._Text2_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_6, CType(6, Short))
		Me._Text2_6.Location = New System.Drawing.Point(195, 19)
		Me._Text2_6.MaxLength = 0
		Me._Text2_6.Name = "_Text2_6"
		Me._Text2_6.ReadOnly = True
		Me._Text2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_6.Size = New System.Drawing.Size(46, 20)
		Me._Text2_6.TabIndex = 55
		'
		'_Text2_0
		'
		Me._Text2_0.AcceptsReturn = True
		Me._Text2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
		Me._Text2_0.Location = New System.Drawing.Point(147, 43)
		Me._Text2_0.MaxLength = 0
		Me._Text2_0.Name = "_Text2_0"
		Me._Text2_0.ReadOnly = True
		Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_0.Size = New System.Drawing.Size(46, 20)
		Me._Text2_0.TabIndex = 7
		'
		'_Text2_1
		'
		Me._Text2_1.AcceptsReturn = True
		Me._Text2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
		Me._Text2_1.Location = New System.Drawing.Point(147, 19)
		Me._Text2_1.MaxLength = 0
		Me._Text2_1.Name = "_Text2_1"
		Me._Text2_1.ReadOnly = True
		Me._Text2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_1.Size = New System.Drawing.Size(46, 20)
		Me._Text2_1.TabIndex = 6
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(93, 69)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(100, 14)
		Me.Label19.TabIndex = 96
		Me.Label19.Text = "Коэф. испол.  УО :"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(11, 43)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(130, 17)
		Me.Label2.TabIndex = 9
		Me.Label2.Text = "Отрыв Fdu/Fdu(eq.) (т) :"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(17, 21)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(124, 14)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Прижим Fd/Fd(eq.) (т) :"
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.Label29)
		Me.Frame8.Controls.Add(Me.picbox1)
		Me.Frame8.Controls.Add(Me.Command12)
		Me.Frame8.Controls.Add(Me.Check12)
		Me.Frame8.Controls.Add(Me.Check11)
		Me.Frame8.Controls.Add(Me.HelpTextBox)
		Me.Frame8.Controls.Add(Me.Label7)
		Me.Frame8.Controls.Add(Me.LoadProgress)
		Me.Frame8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(702, 9)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(488, 528)
		Me.Frame8.TabIndex = 2
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Отчет"
		'
		'picbox1
		'
		Me.picbox1.BackColor = System.Drawing.Color.White
		Me.picbox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picbox1.Location = New System.Drawing.Point(11, 18)
		Me.picbox1.Name = "picbox1"
		Me.picbox1.Size = New System.Drawing.Size(169, 480)
		Me.picbox1.TabIndex = 135
		Me.picbox1.TabStop = False
		Me.picbox1.Visible = False
		'
		'Command12
		'
		Me.Command12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command12.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command12.Location = New System.Drawing.Point(362, 501)
		Me.Command12.Name = "Command12"
		Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command12.Size = New System.Drawing.Size(99, 24)
		Me.Command12.TabIndex = 132
		Me.Command12.Text = "График Fd(Fdu)"
		Me.Command12.UseVisualStyleBackColor = False
		'
		'Check12
		'
		Me.Check12.AutoSize = True
		Me.Check12.BackColor = System.Drawing.SystemColors.Control
		Me.Check12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check12.Location = New System.Drawing.Point(207, 504)
		Me.Check12.Name = "Check12"
		Me.Check12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check12.Size = New System.Drawing.Size(156, 18)
		Me.Check12.TabIndex = 118
		Me.Check12.Text = "Включить в отчет эпюры"
		Me.Check12.UseVisualStyleBackColor = False
		'
		'Check11
		'
		Me.Check11.AutoSize = True
		Me.Check11.BackColor = System.Drawing.SystemColors.Control
		Me.Check11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.Location = New System.Drawing.Point(27, 504)
		Me.Check11.Name = "Check11"
		Me.Check11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check11.Size = New System.Drawing.Size(172, 18)
		Me.Check11.TabIndex = 117
		Me.Check11.Text = "Включить в отчет скважину"
		Me.Check11.UseVisualStyleBackColor = False
		'
		'HelpTextBox
		'
		Me.HelpTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.HelpTextBox.Location = New System.Drawing.Point(11, 16)
		Me.HelpTextBox.Name = "HelpTextBox"
		Me.HelpTextBox.Size = New System.Drawing.Size(470, 486)
		Me.HelpTextBox.TabIndex = 3
		Me.HelpTextBox.Text = ""
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(12, 23)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(85, 17)
		Me.Label7.TabIndex = 4
		'
		'LoadProgress
		'
		Me.LoadProgress.Location = New System.Drawing.Point(21, 506)
		Me.LoadProgress.Name = "LoadProgress"
		Me.LoadProgress.Size = New System.Drawing.Size(335, 14)
		Me.LoadProgress.TabIndex = 134
		Me.LoadProgress.Visible = False
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.Label28)
		Me.Frame9.Controls.Add(Me.Text1)
		Me.Frame9.Controls.Add(Me.TextBox1)
		Me.Frame9.Controls.Add(Me.Command5)
		Me.Frame9.Controls.Add(Me.Check1)
		Me.Frame9.Controls.Add(Me._Text2_2)
		Me.Frame9.Controls.Add(Me.Label1)
		Me.Frame9.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame9.Location = New System.Drawing.Point(7, 168)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(246, 97)
		Me.Frame9.TabIndex = 1
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "Коэф. надежности"
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(4, 43)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(76, 12)
		Me.Label28.TabIndex = 97
		Me.Label28.Text = "Yc,g (выдерг):"
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Desktop
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.Menu
		Me.Text1.Location = New System.Drawing.Point(194, 71)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(69, 18)
		Me.Text1.TabIndex = 131
		Me.Text1.Text = "Text1"
		Me.Text1.Visible = False
		'
		'TextBox1
		'
		Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox1.Location = New System.Drawing.Point(80, 40)
		Me.TextBox1.MaxLength = 0
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(80, 18)
		Me.TextBox1.TabIndex = 96
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(168, 21)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(21, 37)
		Me.Command5.TabIndex = 94
		Me.Command5.Text = "?"
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.AutoSize = True
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Checked = True
		Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(8, 63)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(158, 17)
		Me.Check1.TabIndex = 31
		Me.Check1.Text = "Принимать автоматичекси"
		Me.Check1.UseVisualStyleBackColor = False
		'
		'_Text2_2
		'
		Me._Text2_2.AcceptsReturn = True
		Me._Text2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
		Me._Text2_2.Location = New System.Drawing.Point(80, 21)
		Me._Text2_2.MaxLength = 0
		Me._Text2_2.Name = "_Text2_2"
		Me._Text2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_2.Size = New System.Drawing.Size(80, 18)
		Me._Text2_2.TabIndex = 30
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(4, 21)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(75, 12)
		Me.Label1.TabIndex = 29
		Me.Label1.Text = "Yc,g (прижим):"
		'
		'Timer2
		'
		Me.Timer2.Interval = 1
		'
		'Timer1
		'
		Me.Timer1.Interval = 1
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.teoria, Me.otvetsoor, Me.MenuItem9, Me.lider, Me.gerge, Me.MenuItem29, Me.MenuItem32, Me.MenuItem34})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(1212, 24)
		Me.MainMenu1.TabIndex = 61
		'
		'teoria
		'
		Me.teoria.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SnipStandardItem, Me.AltHelpMenuItem, Me.ergerg, Me.dop_info, Me.m_kberer, Me.CompressionMenu, Me.PileCapGlobalItem, Me.FlagTwoMenuItem})
		Me.teoria.Name = "teoria"
		Me.teoria.Size = New System.Drawing.Size(209, 20)
		Me.teoria.Text = "Расчет Fd и Fdu (СНиП 2.02.03-85)"
		'
		'SnipStandardItem
		'
		Me.SnipStandardItem.Checked = True
		Me.SnipStandardItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.SnipStandardItem.Name = "SnipStandardItem"
		Me.SnipStandardItem.Size = New System.Drawing.Size(756, 22)
		Me.SnipStandardItem.Text = "СНиП 2.02.03-85"
		Me.SnipStandardItem.Visible = False
		'
		'AltHelpMenuItem
		'
		Me.AltHelpMenuItem.Name = "AltHelpMenuItem"
		Me.AltHelpMenuItem.Size = New System.Drawing.Size(756, 22)
		Me.AltHelpMenuItem.Text = "СП 24.13330.2021 и СП 25.13330.2020"
		'
		'ergerg
		'
		Me.ergerg.Name = "ergerg"
		Me.ergerg.Size = New System.Drawing.Size(753, 6)
		'
		'dop_info
		'
		Me.dop_info.Name = "dop_info"
		Me.dop_info.Size = New System.Drawing.Size(756, 22)
		Me.dop_info.Text = "Дополнительная информация"
		'
		'm_kberer
		'
		Me.m_kberer.Name = "m_kberer"
		Me.m_kberer.Size = New System.Drawing.Size(753, 6)
		'
		'CompressionMenu
		'
		Me.CompressionMenu.Checked = True
		Me.CompressionMenu.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CompressionMenu.Name = "CompressionMenu"
		Me.CompressionMenu.Size = New System.Drawing.Size(756, 22)
		Me.CompressionMenu.Text = "Для свай-стоек, работающих на прижим, принимать коэффициент надежности Yk = 1.4"
		'
		'PileCapGlobalItem
		'
		Me.PileCapGlobalItem.Name = "PileCapGlobalItem"
		Me.PileCapGlobalItem.Size = New System.Drawing.Size(756, 22)
		Me.PileCapGlobalItem.Text = "Для висячих свай, работающих на прижим, принимать коэффициент надежности Yk = 1.4"
		'
		'FlagTwoMenuItem
		'
		Me.FlagTwoMenuItem.Name = "FlagTwoMenuItem"
		Me.FlagTwoMenuItem.Size = New System.Drawing.Size(756, 22)
		Me.FlagTwoMenuItem.Text = "Для буронабивных свай-стоек при расчете Fd учитывать работу по боковой поверхнос" &
	"ти в скале (приложение 'Д' СП24)"
		'
		'otvetsoor
		'
		Me.otvetsoor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.ToolStripSeparator2, Me.ur4, Me.ur6, Me.ToolStripSeparator3, Me.ur5, Me.ur7})
		Me.otvetsoor.Name = "otvetsoor"
		Me.otvetsoor.Size = New System.Drawing.Size(104, 20)
		Me.otvetsoor.Text = "Сооружение - II"
		'
		'MenuItem5
		'
		Me.MenuItem5.Name = "MenuItem5"
		Me.MenuItem5.Size = New System.Drawing.Size(634, 22)
		Me.MenuItem5.Text = "I уровень ответственности"
		'
		'MenuItem6
		'
		Me.MenuItem6.Checked = True
		Me.MenuItem6.CheckState = System.Windows.Forms.CheckState.Checked
		Me.MenuItem6.Name = "MenuItem6"
		Me.MenuItem6.Size = New System.Drawing.Size(634, 22)
		Me.MenuItem6.Text = "II уровень ответственности"
		'
		'MenuItem7
		'
		Me.MenuItem7.Name = "MenuItem7"
		Me.MenuItem7.Size = New System.Drawing.Size(634, 22)
		Me.MenuItem7.Text = "III уровень ответственности"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(631, 6)
		'
		'ur4
		'
		Me.ur4.Name = "ur4"
		Me.ur4.Size = New System.Drawing.Size(634, 22)
		Me.ur4.Text = "Принять уровень ответственности по СП24 до изм.1 ( Yn=1.2, 1.15, 1.1)"
		'
		'ur6
		'
		Me.ur6.Name = "ur6"
		Me.ur6.Size = New System.Drawing.Size(634, 22)
		Me.ur6.Text = "Принять уровень ответственности по ГОСТ 27751-2014  ( Yn=1.1, 1.0, 0.8)"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(631, 6)
		'
		'ur5
		'
		Me.ur5.Name = "ur5"
		Me.ur5.Size = New System.Drawing.Size(634, 22)
		Me.ur5.Text = "Задать значения коэффициента Yn"
		'
		'ur7
		'
		Me.ur7.Name = "ur7"
		Me.ur7.Size = New System.Drawing.Size(634, 22)
		Me.ur7.Text = "Умножать значение нагрузки на сваю (N) на значение коэффицииента (Yn) при расчете" &
	" по грунту"
		'
		'MenuItem9
		'
		Me.MenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_shagsv, Me.PileCountItem, Me.m_minrast, Me.ToolStripSeparator4, Me.m_raschet_ai, Me.m_raschet_ai1})
		Me.MenuItem9.Name = "MenuItem9"
		Me.MenuItem9.Size = New System.Drawing.Size(47, 20)
		Me.MenuItem9.Text = "Куст"
		'
		'm_shagsv
		'
		Me.m_shagsv.Name = "m_shagsv"
		Me.m_shagsv.Size = New System.Drawing.Size(783, 22)
		Me.m_shagsv.Text = "1000 - шаг свай, мм"
		Me.m_shagsv.Visible = False
		'
		'PileCountItem
		'
		Me.PileCountItem.Name = "PileCountItem"
		Me.PileCountItem.Size = New System.Drawing.Size(783, 22)
		Me.PileCountItem.Text = "1 - количество свай в кусте, шт."
		'
		'm_minrast
		'
		Me.m_minrast.Name = "m_minrast"
		Me.m_minrast.Size = New System.Drawing.Size(783, 22)
		Me.m_minrast.Text = "900 - минимальное расстояние между осями свай, мм"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(780, 6)
		'
		'm_raschet_ai
		'
		Me.m_raschet_ai.Name = "m_raschet_ai"
		Me.m_raschet_ai.Size = New System.Drawing.Size(783, 22)
		Me.m_raschet_ai.Text = "При расчете коэффициента Ai по формуле Б.6 СП24.13330.2021 учитывать примыкающие" &
	" сваи по диагонали ( расчет куста )"
		'
		'm_raschet_ai1
		'
		Me.m_raschet_ai1.Name = "m_raschet_ai1"
		Me.m_raschet_ai1.Size = New System.Drawing.Size(783, 22)
		Me.m_raschet_ai1.Text = "Для забивных свай коэффициент Аi принимать по таблице Б.2 СП24.13330.2021"
		'
		'lider
		'
		Me.lider.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem10, Me.Separator3, Me.MenuItem11, Me.MenuItem12, Me.fgerg, Me.MenuItem13, Me.Separator5, Me.weef1})
		Me.lider.Name = "lider"
		Me.lider.Size = New System.Drawing.Size(167, 20)
		Me.lider.Text = "Лидерные скважины (нет)"
		'
		'MenuItem10
		'
		Me.MenuItem10.Name = "MenuItem10"
		Me.MenuItem10.Size = New System.Drawing.Size(493, 22)
		Me.MenuItem10.Text = "Учитывать лидерные скважины"
		'
		'Separator3
		'
		Me.Separator3.Name = "Separator3"
		Me.Separator3.Size = New System.Drawing.Size(490, 6)
		'
		'MenuItem11
		'
		Me.MenuItem11.Name = "MenuItem11"
		Me.MenuItem11.Size = New System.Drawing.Size(493, 22)
		Me.MenuItem11.Text = "Диаметр скважины равен стороне квадратной сваи"
		'
		'MenuItem12
		'
		Me.MenuItem12.Checked = True
		Me.MenuItem12.CheckState = System.Windows.Forms.CheckState.Checked
		Me.MenuItem12.Name = "MenuItem12"
		Me.MenuItem12.Size = New System.Drawing.Size(493, 22)
		Me.MenuItem12.Text = "Диаметр скважины на 50 мм меньше размера сечения квадратной сваи"
		'
		'fgerg
		'
		Me.fgerg.Name = "fgerg"
		Me.fgerg.Size = New System.Drawing.Size(490, 6)
		'
		'MenuItem13
		'
		Me.MenuItem13.Name = "MenuItem13"
		Me.MenuItem13.Size = New System.Drawing.Size(493, 22)
		Me.MenuItem13.Text = "0 - Глубина лидерной скважины, мм (0 - принять автоматически (hсв-1м))"
		'
		'Separator5
		'
		Me.Separator5.Name = "Separator5"
		Me.Separator5.Size = New System.Drawing.Size(490, 6)
		'
		'weef1
		'
		Me.weef1.Name = "weef1"
		Me.weef1.Size = New System.Drawing.Size(493, 22)
		Me.weef1.Text = "Справка"
		'
		'gerge
		'
		Me.gerge.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.argreg, Me.rgeg54, Me.argreg1, Me.argreg2, Me.Separator6, Me.MenuItem20, Me.Separator7, Me.m_tolsh_podsip, Me.earge, Me.MenuItem22, Me.erfrferg, Me.erffef, Me.ererea, Me.ererea2, Me.Separator10, Me.ererea1, Me.ToolStripSeparator1, Me.FlagOneMenuItem, Me.FlagThreeMenuItem})
		Me.gerge.Name = "gerge"
		Me.gerge.Size = New System.Drawing.Size(159, 20)
		Me.gerge.Text = "Отрицательное трение"
		'
		'argreg
		'
		Me.argreg.Name = "argreg"
		Me.argreg.Size = New System.Drawing.Size(977, 22)
		Me.argreg.Text = "Учитывать отрицательное трение по заданной глубине учета"
		'
		'rgeg54
		'
		Me.rgeg54.Name = "rgeg54"
		Me.rgeg54.Size = New System.Drawing.Size(977, 22)
		Me.rgeg54.Text = "Автоматически учитывать при просадочных грунтах II типа при расчете свайного куст" & _ 
	"а"
		'
		'argreg1
		'
		Me.argreg1.Name = "argreg1"
		Me.argreg1.Size = New System.Drawing.Size(977, 22)
		Me.argreg1.Text = "Автоматически учитывать при наличии искусственной засыпки (планировка подсыпкой)" &
	" и слоя торфа толщиной более 30см"
		'
		'argreg2
		'
		Me.argreg2.Checked = True
		Me.argreg2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.argreg2.Name = "argreg2"
		Me.argreg2.Size = New System.Drawing.Size(977, 22)
		Me.argreg2.Text = "Автоматически учитывать при наличии искусственной засыпки (планировка подсыпкой) " & _ 
	"и (или) действии равномерной нагрузки  при расчете свайного куста"
		'
		'Separator6
		'
		Me.Separator6.Name = "Separator6"
		Me.Separator6.Size = New System.Drawing.Size(974, 6)
		'
		'MenuItem20
		'
		Me.MenuItem20.Name = "MenuItem20"
		Me.MenuItem20.Size = New System.Drawing.Size(977, 22)
		Me.MenuItem20.Text = "Справка"
		'
		'Separator7
		'
		Me.Separator7.Name = "Separator7"
		Me.Separator7.Size = New System.Drawing.Size(974, 6)
		'
		'm_tolsh_podsip
		'
		Me.m_tolsh_podsip.Name = "m_tolsh_podsip"
		Me.m_tolsh_podsip.Size = New System.Drawing.Size(977, 22)
		Me.m_tolsh_podsip.Text = "0 - Толщина подсыпки при планировании территории подсыпкой, мм"
		'
		'earge
		'
		Me.earge.Name = "earge"
		Me.earge.Size = New System.Drawing.Size(974, 6)
		'
		'MenuItem22
		'
		Me.MenuItem22.Name = "MenuItem22"
		Me.MenuItem22.Size = New System.Drawing.Size(977, 22)
		Me.MenuItem22.Text = "0 - Заданная глубина учета, мм"
		'
		'erfrferg
		'
		Me.erfrferg.Name = "erfrferg"
		Me.erfrferg.Size = New System.Drawing.Size(974, 6)
		'
		'erffef
		'
		Me.erffef.Checked = True
		Me.erffef.CheckState = System.Windows.Forms.CheckState.Checked
		Me.erffef.Name = "erffef"
		Me.erffef.Size = New System.Drawing.Size(977, 22)
		Me.erffef.Text = "Принимать значение fi со знаком ""-"""
		'
		'ererea
		'
		Me.ererea.Name = "ererea"
		Me.ererea.Size = New System.Drawing.Size(977, 22)
		Me.ererea.Text = "Принимать значение fi = 0"
		'
		'ererea2
		'
		Me.ererea2.Name = "ererea2"
		Me.ererea2.Size = New System.Drawing.Size(977, 22)
		Me.ererea2.Text = "Учитывать множитель к значению fi"
		'
		'Separator10
		'
		Me.Separator10.Name = "Separator10"
		Me.Separator10.Size = New System.Drawing.Size(974, 6)
		'
		'ererea1
		'
		Me.ererea1.Name = "ererea1"
		Me.ererea1.Size = New System.Drawing.Size(977, 22)
		Me.ererea1.Text = "1 - Множитель к значению fi"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(974, 6)
		'
		'FlagOneMenuItem
		'
		Me.FlagOneMenuItem.Checked = True
		Me.FlagOneMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.FlagOneMenuItem.Name = "FlagOneMenuItem"
		Me.FlagOneMenuItem.Size = New System.Drawing.Size(977, 22)
		Me.FlagOneMenuItem.Text = "При расчете отрицательного трения от искусственной засыпки учитывать МАХ допусти" & _ 
	"мую осадку здания (сооружения), а не фактическую"
		'
		'FlagThreeMenuItem
		'
		Me.FlagThreeMenuItem.Checked = True
		Me.FlagThreeMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.FlagThreeMenuItem.Name = "FlagThreeMenuItem"
		Me.FlagThreeMenuItem.Size = New System.Drawing.Size(977, 22)
		Me.FlagThreeMenuItem.Text = "Для свай-стоек отрицательную силу от осадки околосвайного грунта от планировки по" & _ 
	"дсыпкой и равномерной нагрузки учитывать по всей длине сваи"
		'
		'MenuItem29
		'
		Me.MenuItem29.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem28})
		Me.MenuItem29.Name = "MenuItem29"
		Me.MenuItem29.Size = New System.Drawing.Size(121, 20)
		Me.MenuItem29.Text = "Высокий ростверк"
		Me.MenuItem29.Visible = False
		'
		'MenuItem28
		'
		Me.MenuItem28.Name = "MenuItem28"
		Me.MenuItem28.Size = New System.Drawing.Size(182, 22)
		Me.MenuItem28.Text = "0 - Значение l0 (мм)"
		'
		'MenuItem32
		'
		Me.MenuItem32.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem30, Me.MenuItem31})
		Me.MenuItem32.Name = "MenuItem32"
		Me.MenuItem32.Size = New System.Drawing.Size(143, 20)
		Me.MenuItem32.Text = "Вечномерзлые грунты"
		'
		'MenuItem30
		'
		Me.MenuItem30.Name = "MenuItem30"
		Me.MenuItem30.Size = New System.Drawing.Size(394, 22)
		Me.MenuItem30.Text = "0 - значение температурного коэффициента (Yt)"
		'
		'MenuItem31
		'
		Me.MenuItem31.Name = "MenuItem31"
		Me.MenuItem31.Size = New System.Drawing.Size(394, 22)
		Me.MenuItem31.Text = "Выполнить расчет температурного коэффициента (Yt)"
		'
		'MenuItem34
		'
		Me.MenuItem34.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComparisonItem})
		Me.MenuItem34.Name = "MenuItem34"
		Me.MenuItem34.Size = New System.Drawing.Size(105, 20)
		Me.MenuItem34.Text = "Рыхлые грунты"
		'
		'ComparisonItem
		'
		Me.ComparisonItem.Name = "ComparisonItem"
		Me.ComparisonItem.Size = New System.Drawing.Size(355, 22)
		Me.ComparisonItem.Text = "0 - Принимать коэф. пропорциональности (т/м4)"
		'
		'PileCapacityForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1212, 690)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 49)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PileCapacityForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Расчет несущей способности сваи по грунту"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout
		Me.Frame23.ResumeLayout(False)
		Me.Frame22.ResumeLayout(False)
		Me.Frame22.PerformLayout
		Me.Frame20.ResumeLayout(False)
		Me.Frame20.PerformLayout
		Me.Frame19.ResumeLayout(False)
		Me.Frame18.ResumeLayout(False)
		Me.Frame18.PerformLayout
		Me.Frame17.ResumeLayout(False)
		Me.Frame17.PerformLayout
		CType(Me._Image3_1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me._Image3_0,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Image2,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Image1,System.ComponentModel.ISupportInitialize).EndInit
		Me.Frame16.ResumeLayout(false)
		Me.Frame16.PerformLayout
		Me.Frame15.ResumeLayout(false)
		Me.Frame15.PerformLayout
		Me.Frame24.ResumeLayout(false)
		Me.Frame14.ResumeLayout(false)
		Me.Frame6.ResumeLayout(false)
		Me.Frame13.ResumeLayout(false)
		Me.Frame12.ResumeLayout(false)
		Me.Frame12.PerformLayout
		Me.Frame11.ResumeLayout(false)
		Me.Frame11.PerformLayout
		Me.Frame10.ResumeLayout(false)
		CType(Me.MS1,System.ComponentModel.ISupportInitialize).EndInit
		Me.Frame2.ResumeLayout(false)
		Me.Frame21.ResumeLayout(false)
		Me.Frame21.PerformLayout
		Me.Frame4.ResumeLayout(false)
		CType(Me._Pic1_3,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me._Pic1_1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.DiagramPicture2,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me._Pic1_0,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.DiagramPicture,System.ComponentModel.ISupportInitialize).EndInit
		Me.Frame3.ResumeLayout(false)
		Me.Frame3.PerformLayout
		Me.Frame5.ResumeLayout(false)
		Me.Frame5.PerformLayout
		Me.Frame7.ResumeLayout(false)
		Me.Frame7.PerformLayout
		Me.Frame8.ResumeLayout(false)
		Me.Frame8.PerformLayout
		CType(Me.picbox1,System.ComponentModel.ISupportInitialize).EndInit
		Me.Frame9.ResumeLayout(false)
		Me.Frame9.PerformLayout
		CType(Me.Image3,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Option1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Option11,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Option6,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Option7,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Option8,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Pic1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Text2,System.ComponentModel.ISupportInitialize).EndInit
		Me.MainMenu1.ResumeLayout(false)
		Me.MainMenu1.PerformLayout
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
#End Region
End Class

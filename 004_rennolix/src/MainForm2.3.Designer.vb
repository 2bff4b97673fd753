Partial Friend Class MainForm2
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command27 = New System.Windows.Forms.Button()
		Me._Text1_21 = New System.Windows.Forms.TextBox()
		Me._Text1_20 = New System.Windows.Forms.TextBox()
		Me._Text1_19 = New System.Windows.Forms.TextBox()
		Me._Text1_18 = New System.Windows.Forms.TextBox()
		Me._Text1_17 = New System.Windows.Forms.TextBox()
		Me._Text1_16 = New System.Windows.Forms.TextBox()
		Me._Text1_15 = New System.Windows.Forms.TextBox()
		Me._Text1_11 = New System.Windows.Forms.TextBox()
		Me._Text1_10 = New System.Windows.Forms.TextBox()
		Me._Text1_9 = New System.Windows.Forms.TextBox()
		Me.Check5 = New System.Windows.Forms.CheckBox()
		Me._Text1_22 = New System.Windows.Forms.TextBox()
		Me.Command24 = New System.Windows.Forms.Button()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Command14 = New System.Windows.Forms.Button()
		Me.Command12 = New System.Windows.Forms.Button()
		Me.Command6 = New System.Windows.Forms.Button()
		Me._Text1_8 = New System.Windows.Forms.TextBox()
		Me._Command200_0 = New System.Windows.Forms.Button()
		Me._Command200_2 = New System.Windows.Forms.Button()
		Me._Command200_1 = New System.Windows.Forms.Button()
		Me._Text1_12 = New System.Windows.Forms.TextBox()
		Me.Command20 = New System.Windows.Forms.Button()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Command18 = New System.Windows.Forms.Button()
		Me.Command17 = New System.Windows.Forms.Button()
		Me.Command16 = New System.Windows.Forms.Button()
		Me.Command15 = New System.Windows.Forms.Button()
		Me._Text1_7 = New System.Windows.Forms.TextBox()
		Me._Text1_6 = New System.Windows.Forms.TextBox()
		Me.Command10 = New System.Windows.Forms.Button()
		Me.Command9 = New System.Windows.Forms.Button()
		Me.Command8 = New System.Windows.Forms.Button()
		Me.Command7 = New System.Windows.Forms.Button()
		Me._Text1_5 = New System.Windows.Forms.TextBox()
		Me._Text1_4 = New System.Windows.Forms.TextBox()
		Me._Text1_3 = New System.Windows.Forms.TextBox()
		Me._Text1_2 = New System.Windows.Forms.TextBox()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me._Text1_1 = New System.Windows.Forms.TextBox()
		Me.Combo5 = New System.Windows.Forms.ComboBox()
		Me.Combo9 = New System.Windows.Forms.ComboBox()
		Me.Combo8 = New System.Windows.Forms.ComboBox()
		Me.Combo7 = New System.Windows.Forms.ComboBox()
		Me.Combo6 = New System.Windows.Forms.ComboBox()
		Me.Combo4 = New System.Windows.Forms.ComboBox()
		Me.Command11 = New System.Windows.Forms.Button()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Command23 = New System.Windows.Forms.Button()
		Me.Command13 = New System.Windows.Forms.Button()
		Me.Command22 = New System.Windows.Forms.Button()
		Me.Command21 = New System.Windows.Forms.Button()
		Me.Command19 = New System.Windows.Forms.Button()
		Me._Text1_0 = New System.Windows.Forms.TextBox()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Combo10 = New System.Windows.Forms.ComboBox()
		Me.Combo11 = New System.Windows.Forms.ComboBox()
		Me.Combo12 = New System.Windows.Forms.ComboBox()
		Me.Combo13 = New System.Windows.Forms.ComboBox()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me._Text2_4 = New System.Windows.Forms.TextBox()
		Me._Text2_3 = New System.Windows.Forms.TextBox()
		Me.OutputBox = New System.Windows.Forms.RichTextBox()
		Me._Text2_2 = New System.Windows.Forms.TextBox()
		Me._Text2_1 = New System.Windows.Forms.TextBox()
		Me._Text2_0 = New System.Windows.Forms.TextBox()
		Me.Option5 = New System.Windows.Forms.RadioButton()
		Me.Option6 = New System.Windows.Forms.RadioButton()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me.Image3 = New System.Windows.Forms.PictureBox()
		Me._Label27_4 = New System.Windows.Forms.Label()
		Me._Label27_3 = New System.Windows.Forms.Label()
		Me._Label27_2 = New System.Windows.Forms.Label()
		Me._Label27_1 = New System.Windows.Forms.Label()
		Me._Label27_0 = New System.Windows.Forms.Label()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Command26 = New System.Windows.Forms.Button()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Command25 = New System.Windows.Forms.Button()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me.Option4 = New System.Windows.Forms.RadioButton()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.ProgressBar1 = New AxComctlLib.AxProgressBar()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Picture1 = New System.Windows.Forms.PictureBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me._Text1_14 = New System.Windows.Forms.TextBox()
		Me._Text1_13 = New System.Windows.Forms.TextBox()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.SysInfo1 = New AxSysInfoLib.AxSysInfo()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.getfileOpen = New System.Windows.Forms.OpenFileDialog()
		Me.getfileSave = New System.Windows.Forms.SaveFileDialog()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Command200 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.Label27 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.OptionMenuItems = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(components)
		Me.BoltSubItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem7 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltSubItem8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.OptionMenuItemsSecondary = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(components)
		Me.BoltEntry1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry7 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry9 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry10 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry11 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry12 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry13 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry14 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry15 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltEntry16 = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_ar1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(components)
		Me.ArItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_b = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(components)
		Me.MenuBoltItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuBoltItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuBoltItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.BarMenuItems = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(components)
		Me.StatusItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatusItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatusItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatusItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatusItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatusItem6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExtraMenuItems = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(components)
		Me.XomItem0 = New System.Windows.Forms.ToolStripMenuItem()
		Me.XomItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.XomItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.XomItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.XomItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.MfMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.NumberMenu = New System.Windows.Forms.ToolStripMenuItem()
		Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.MotMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MsoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MsokMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MfghSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.m_loadbolt = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_savebolt = New System.Windows.Forms.ToolStripMenuItem()
		Me.BoltMenu = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_ergeg = New System.Windows.Forms.ToolStripSeparator()
		Me.KorzinaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.bolt_ = New System.Windows.Forms.ToolStripMenuItem()
		Me.FfrtrtSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.KorzinaAltMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_stali = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_nastr = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_betpod = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.m_podg_tol = New System.Windows.Forms.ToolStripMenuItem()
		Me.ArmItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.UytSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.StraightBarLengthItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.herrh = New System.Windows.Forms.ToolStripSeparator()
		Me.UmFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DistributionBarDiameterItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EwefSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.BgwtrbSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.m_shhom = New System.Windows.Forms.ToolStripMenuItem()
		Me.sdgege = New System.Windows.Forms.ToolStripSeparator()
		Me.HomMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HomeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ShItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SectionHeightMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HeightMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmbedDepthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.IorjqwSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.m_rascheru = New System.Windows.Forms.ToolStripMenuItem()
		Me.ergergf = New System.Windows.Forms.ToolStripMenuItem()
		Me.F0Item = New System.Windows.Forms.ToolStripMenuItem()
		Me.W0Item = New System.Windows.Forms.ToolStripMenuItem()
		Me.fwDGER = New System.Windows.Forms.ToolStripSeparator()
		Me.F1Item = New System.Windows.Forms.ToolStripMenuItem()
		Me.W1Item = New System.Windows.Forms.ToolStripMenuItem()
		Me.FgsgrSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.F2Item = New System.Windows.Forms.ToolStripMenuItem()
		Me.W2Item = New System.Windows.Forms.ToolStripMenuItem()
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.Timer2 = New System.Windows.Forms.Timer(components)
		Me.Scale245MenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Scale255MenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Scale355MenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.m_kategor = New System.Windows.Forms.ToolStripMenuItem()
		Me.Frame3.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.Frame9.SuspendLayout()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame6.SuspendLayout()
		CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame5.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame7.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.SysInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame4.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.Command200, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OptionMenuItems, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OptionMenuItemsSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.m_ar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.m_b, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BarMenuItems, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ExtraMenuItems, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Command27
		'
		Me.Command27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command27.Location = New System.Drawing.Point(363, 12)
		Me.Command27.Name = "Command27"
		Me.Command27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command27.Size = New System.Drawing.Size(80, 25)
		Me.Command27.TabIndex = 113
		Me.Command27.Text = "Расчет"
		Me.ToolTip1.SetToolTip(Me.Command27, "рисовать с учетом предыдущих по списку фундаментов")
		Me.Command27.UseVisualStyleBackColor = False
		'
		'_Text1_21
		'
		Me._Text1_21.AcceptsReturn = True
		Me._Text1_21.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_21.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_21, CType(21, Short))
		Me._Text1_21.Location = New System.Drawing.Point(216, 73)
		Me._Text1_21.MaxLength = 0
		Me._Text1_21.Name = "_Text1_21"
		Me._Text1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_21.Size = New System.Drawing.Size(85, 23)
		Me._Text1_21.TabIndex = 84
		Me._Text1_21.Text = "0/Ц.О./ось"
		Me.ToolTip1.SetToolTip(Me._Text1_21, "привязка оси фундамента к цифровой оси /номер оси /выноска")
		Me._Text1_21.Visible = False
		'
		'_Text1_20
		'
		Me._Text1_20.AcceptsReturn = True
		Me._Text1_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_20, CType(20, Short))
		Me._Text1_20.Location = New System.Drawing.Point(95, 80)
		Me._Text1_20.MaxLength = 6
		Me._Text1_20.Name = "_Text1_20"
		Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_20.Size = New System.Drawing.Size(73, 23)
		Me._Text1_20.TabIndex = 74
		Me.ToolTip1.SetToolTip(Me._Text1_20, "смещение оси упора, мм")
		'
		'_Text1_19
		'
		Me._Text1_19.AcceptsReturn = True
		Me._Text1_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_19, CType(19, Short))
		Me._Text1_19.Location = New System.Drawing.Point(39, 77)
		Me._Text1_19.MaxLength = 10
		Me._Text1_19.Name = "_Text1_19"
		Me._Text1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_19.Size = New System.Drawing.Size(53, 23)
		Me._Text1_19.TabIndex = 73
		Me._Text1_19.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text1_19, "отметка подошвы фундамента, м")
		'
		'_Text1_18
		'
		Me._Text1_18.AcceptsReturn = True
		Me._Text1_18.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_18, CType(18, Short))
		Me._Text1_18.Location = New System.Drawing.Point(216, 73)
		Me._Text1_18.MaxLength = 0
		Me._Text1_18.Name = "_Text1_18"
		Me._Text1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_18.Size = New System.Drawing.Size(85, 23)
		Me._Text1_18.TabIndex = 71
		Me._Text1_18.Text = "0/Ц.О./ось"
		Me.ToolTip1.SetToolTip(Me._Text1_18, "привязка оси фундамента к цифровой оси /номер оси /выноска")
		'
		'_Text1_17
		'
		Me._Text1_17.AcceptsReturn = True
		Me._Text1_17.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_17, CType(17, Short))
		Me._Text1_17.Location = New System.Drawing.Point(204, 51)
		Me._Text1_17.MaxLength = 5
		Me._Text1_17.Name = "_Text1_17"
		Me._Text1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_17.Size = New System.Drawing.Size(97, 23)
		Me._Text1_17.TabIndex = 66
		Me._Text1_17.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text1_17, "положение разреза")
		'
		'_Text1_16
		'
		Me._Text1_16.AcceptsReturn = True
		Me._Text1_16.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_16, CType(16, Short))
		Me._Text1_16.Location = New System.Drawing.Point(204, 33)
		Me._Text1_16.MaxLength = 3
		Me._Text1_16.Name = "_Text1_16"
		Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_16.Size = New System.Drawing.Size(25, 23)
		Me._Text1_16.TabIndex = 63
		Me._Text1_16.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text1_16, "начальное значение при проставлении выносок")
		'
		'_Text1_15
		'
		Me._Text1_15.AcceptsReturn = True
		Me._Text1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_15, CType(15, Short))
		Me._Text1_15.Location = New System.Drawing.Point(204, 12)
		Me._Text1_15.MaxLength = 0
		Me._Text1_15.Name = "_Text1_15"
		Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_15.Size = New System.Drawing.Size(79, 23)
		Me._Text1_15.TabIndex = 62
		Me._Text1_15.Text = "50/10"
		Me.ToolTip1.SetToolTip(Me._Text1_15, "масштаб видового окна для ростверка (куста)/подколонника и каркаса")
		'
		'_Text1_11
		'
		Me._Text1_11.AcceptsReturn = True
		Me._Text1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_11, CType(11, Short))
		Me._Text1_11.Location = New System.Drawing.Point(45, 60)
		Me._Text1_11.MaxLength = 0
		Me._Text1_11.Name = "_Text1_11"
		Me._Text1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_11.Size = New System.Drawing.Size(47, 23)
		Me._Text1_11.TabIndex = 57
		Me.ToolTip1.SetToolTip(Me._Text1_11, "выступающая часть болта из бетона и толщина подливки, мм")
		'
		'_Text1_10
		'
		Me._Text1_10.AcceptsReturn = True
		Me._Text1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_10, CType(10, Short))
		Me._Text1_10.Location = New System.Drawing.Point(31, 39)
		Me._Text1_10.MaxLength = 7
		Me._Text1_10.Name = "_Text1_10"
		Me._Text1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_10.Size = New System.Drawing.Size(61, 23)
		Me._Text1_10.TabIndex = 56
		Me.ToolTip1.SetToolTip(Me._Text1_10, "смотри схему, мм")
		'
		'_Text1_9
		'
		Me._Text1_9.AcceptsReturn = True
		Me._Text1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
		Me._Text1_9.Location = New System.Drawing.Point(31, 20)
		Me._Text1_9.MaxLength = 7
		Me._Text1_9.Name = "_Text1_9"
		Me._Text1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_9.Size = New System.Drawing.Size(61, 23)
		Me._Text1_9.TabIndex = 55
		Me.ToolTip1.SetToolTip(Me._Text1_9, "смотри схему, мм")
		'
		'Check5
		'
		Me.Check5.AutoSize = True
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check5.Checked = True
		Me.Check5.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check5.Location = New System.Drawing.Point(2, 116)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(154, 20)
		Me.Check5.TabIndex = 119
		Me.Check5.Text = "Каркас для в.сетки"
		Me.ToolTip1.SetToolTip(Me.Check5, "Учитывать поддерживающие каркасы для верхней сетки")
		Me.Check5.UseVisualStyleBackColor = False
		'
		'_Text1_22
		'
		Me._Text1_22.AcceptsReturn = True
		Me._Text1_22.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_22.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_22.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_22, CType(22, Short))
		Me._Text1_22.Location = New System.Drawing.Point(225, 114)
		Me._Text1_22.MaxLength = 0
		Me._Text1_22.Name = "_Text1_22"
		Me._Text1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_22.Size = New System.Drawing.Size(58, 23)
		Me._Text1_22.TabIndex = 98
		Me.ToolTip1.SetToolTip(Me._Text1_22, "Марки ростверков (кустов) на листе")
		'
		'Command24
		'
		Me.Command24.BackColor = System.Drawing.Color.Chartreuse
		Me.Command24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command24.Location = New System.Drawing.Point(8, 69)
		Me.Command24.Name = "Command24"
		Me.Command24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command24.Size = New System.Drawing.Size(96, 23)
		Me.Command24.TabIndex = 90
		Me.Command24.Text = "Контроль"
		Me.ToolTip1.SetToolTip(Me.Command24, "Контроль конструктивных требований по заделки болтов")
		Me.Command24.UseVisualStyleBackColor = False
		'
		'Check2
		'
		Me.Check2.AutoSize = True
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(236, 32)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(87, 20)
		Me.Check2.TabIndex = 83
		Me.Check2.Text = "Отметка"
		Me.ToolTip1.SetToolTip(Me.Check2, "режим простановки отметок подошвы и верха фундамента")
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Command14
		'
		Me.Command14.BackColor = System.Drawing.Color.White
		Me.Command14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command14.Location = New System.Drawing.Point(422, 349)
		Me.Command14.Name = "Command14"
		Me.Command14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command14.Size = New System.Drawing.Size(41, 25)
		Me.Command14.TabIndex = 77
		Me.Command14.Text = "LSP"
		Me.ToolTip1.SetToolTip(Me.Command14, "рисовать независимо от предыдущих по списку")
		Me.Command14.UseVisualStyleBackColor = False
		Me.Command14.Visible = False
		'
		'Command12
		'
		Me.Command12.BackColor = System.Drawing.Color.White
		Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command12.Location = New System.Drawing.Point(8, 44)
		Me.Command12.Name = "Command12"
		Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command12.Size = New System.Drawing.Size(96, 25)
		Me.Command12.TabIndex = 68
		Me.Command12.Text = "Начертить"
		Me.ToolTip1.SetToolTip(Me.Command12, "рисовать с учетом предыдущих по списку фундаментов")
		Me.Command12.UseVisualStyleBackColor = False
		'
		'Command6
		'
		Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command6.Location = New System.Drawing.Point(8, 20)
		Me.Command6.Name = "Command6"
		Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command6.Size = New System.Drawing.Size(96, 25)
		Me.Command6.TabIndex = 61
		Me.Command6.Text = " Направление  "
		Me.ToolTip1.SetToolTip(Me.Command6, "направление разреза")
		Me.Command6.UseVisualStyleBackColor = False
		'
		'_Text1_8
		'
		Me._Text1_8.AcceptsReturn = True
		Me._Text1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
		Me._Text1_8.Location = New System.Drawing.Point(56, 120)
		Me._Text1_8.MaxLength = 5
		Me._Text1_8.Name = "_Text1_8"
		Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_8.Size = New System.Drawing.Size(97, 23)
		Me._Text1_8.TabIndex = 52
		Me.ToolTip1.SetToolTip(Me._Text1_8, "высота фундамента")
		'
		'_Command200_0
		'
		Me._Command200_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Command200_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command200_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command200_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command200.SetIndex(Me._Command200_0, CType(0, Short))
		Me._Command200_0.Location = New System.Drawing.Point(192, 102)
		Me._Command200_0.Name = "_Command200_0"
		Me._Command200_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command200_0.Size = New System.Drawing.Size(22, 25)
		Me._Command200_0.TabIndex = 118
		Me._Command200_0.Text = "К"
		Me.ToolTip1.SetToolTip(Me._Command200_0, "Копировать базу")
		Me._Command200_0.UseVisualStyleBackColor = False
		'
		'_Command200_2
		'
		Me._Command200_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Command200_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command200_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command200_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command200.SetIndex(Me._Command200_2, CType(2, Short))
		Me._Command200_2.Location = New System.Drawing.Point(171, 102)
		Me._Command200_2.Name = "_Command200_2"
		Me._Command200_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command200_2.Size = New System.Drawing.Size(22, 25)
		Me._Command200_2.TabIndex = 89
		Me._Command200_2.Text = "Р"
		Me.ToolTip1.SetToolTip(Me._Command200_2, "Редактировать базу")
		Me._Command200_2.UseVisualStyleBackColor = False
		'
		'_Command200_1
		'
		Me._Command200_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Command200_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command200_1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command200_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command200.SetIndex(Me._Command200_1, CType(1, Short))
		Me._Command200_1.Location = New System.Drawing.Point(150, 102)
		Me._Command200_1.Name = "_Command200_1"
		Me._Command200_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command200_1.Size = New System.Drawing.Size(22, 25)
		Me._Command200_1.TabIndex = 88
		Me._Command200_1.Text = "+"
		Me.ToolTip1.SetToolTip(Me._Command200_1, "Добавить базу")
		Me._Command200_1.UseVisualStyleBackColor = False
		'
		'_Text1_12
		'
		Me._Text1_12.AcceptsReturn = True
		Me._Text1_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_12, CType(12, Short))
		Me._Text1_12.Location = New System.Drawing.Point(119, 60)
		Me._Text1_12.MaxLength = 5
		Me._Text1_12.Name = "_Text1_12"
		Me._Text1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_12.Size = New System.Drawing.Size(50, 23)
		Me._Text1_12.TabIndex = 58
		Me.ToolTip1.SetToolTip(Me._Text1_12, "выступающая часть шпоры из бетона, мм")
		'
		'Command20
		'
		Me.Command20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command20.Location = New System.Drawing.Point(174, 18)
		Me.Command20.Name = "Command20"
		Me.Command20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command20.Size = New System.Drawing.Size(128, 26)
		Me.Command20.TabIndex = 46
		Me.Command20.Text = "Положение упора"
		Me.ToolTip1.SetToolTip(Me.Command20, "Ориентация упора ( задются нижняя или левая от оси симметрии упора)")
		Me.Command20.UseVisualStyleBackColor = False
		'
		'Option2
		'
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(174, 72)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(53, 17)
		Me.Option2.TabIndex = 43
		Me.Option2.TabStop = True
		Me.Option2.Text = "Упор"
		Me.ToolTip1.SetToolTip(Me.Option2, "редактирование упора")
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Option1
		'
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Checked = True
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(174, 51)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(53, 17)
		Me.Option1.TabIndex = 42
		Me.Option1.TabStop = True
		Me.Option1.Text = "Болт"
		Me.ToolTip1.SetToolTip(Me.Option1, "редактирование болтов")
		Me.Option1.UseVisualStyleBackColor = False
		'
		'Command18
		'
		Me.Command18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command18.Location = New System.Drawing.Point(228, 111)
		Me.Command18.Name = "Command18"
		Me.Command18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command18.Size = New System.Drawing.Size(73, 20)
		Me.Command18.TabIndex = 38
		Me.Command18.Text = "Удалить"
		Me.ToolTip1.SetToolTip(Me.Command18, "удалить болт\шпору")
		Me.Command18.UseVisualStyleBackColor = False
		'
		'Command17
		'
		Me.Command17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command17.Location = New System.Drawing.Point(228, 90)
		Me.Command17.Name = "Command17"
		Me.Command17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command17.Size = New System.Drawing.Size(73, 20)
		Me.Command17.TabIndex = 37
		Me.Command17.Text = "Выбор"
		Me.ToolTip1.SetToolTip(Me.Command17, "выбрать болт")
		Me.Command17.UseVisualStyleBackColor = False
		'
		'Command16
		'
		Me.Command16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command16.Location = New System.Drawing.Point(228, 69)
		Me.Command16.Name = "Command16"
		Me.Command16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command16.Size = New System.Drawing.Size(73, 20)
		Me.Command16.TabIndex = 36
		Me.Command16.Text = "Изменить"
		Me.ToolTip1.SetToolTip(Me.Command16, "изменить болт\шпору")
		Me.Command16.UseVisualStyleBackColor = False
		'
		'Command15
		'
		Me.Command15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command15.Location = New System.Drawing.Point(228, 48)
		Me.Command15.Name = "Command15"
		Me.Command15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command15.Size = New System.Drawing.Size(73, 20)
		Me.Command15.TabIndex = 35
		Me.Command15.Text = "Добавить"
		Me.ToolTip1.SetToolTip(Me.Command15, "добавить болт\шпору")
		Me.Command15.UseVisualStyleBackColor = False
		'
		'_Text1_7
		'
		Me._Text1_7.AcceptsReturn = True
		Me._Text1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_7, CType(7, Short))
		Me._Text1_7.Location = New System.Drawing.Point(56, 16)
		Me._Text1_7.MaxLength = 5
		Me._Text1_7.Name = "_Text1_7"
		Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_7.Size = New System.Drawing.Size(97, 23)
		Me._Text1_7.TabIndex = 28
		Me.ToolTip1.SetToolTip(Me._Text1_7, "высота плиты")
		'
		'_Text1_6
		'
		Me._Text1_6.AcceptsReturn = True
		Me._Text1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_6, CType(6, Short))
		Me._Text1_6.Location = New System.Drawing.Point(56, 40)
		Me._Text1_6.MaxLength = 0
		Me._Text1_6.Name = "_Text1_6"
		Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_6.Size = New System.Drawing.Size(97, 23)
		Me._Text1_6.TabIndex = 27
		Me.ToolTip1.SetToolTip(Me._Text1_6, "вылет плиты")
		'
		'Command10
		'
		Me.Command10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command10.Location = New System.Drawing.Point(203, 64)
		Me.Command10.Name = "Command10"
		Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command10.Size = New System.Drawing.Size(97, 21)
		Me.Command10.TabIndex = 26
		Me.Command10.Text = "Удалить"
		Me.ToolTip1.SetToolTip(Me.Command10, "удалить выбранную плиту(только верхнюю)")
		Me.Command10.UseVisualStyleBackColor = False
		'
		'Command9
		'
		Me.Command9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.Location = New System.Drawing.Point(56, 64)
		Me.Command9.Name = "Command9"
		Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command9.Size = New System.Drawing.Size(97, 21)
		Me.Command9.TabIndex = 25
		Me.Command9.Text = "Выбор"
		Me.ToolTip1.SetToolTip(Me.Command9, "выбор плиты")
		Me.Command9.UseVisualStyleBackColor = False
		'
		'Command8
		'
		Me.Command8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command8.Location = New System.Drawing.Point(203, 40)
		Me.Command8.Name = "Command8"
		Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command8.Size = New System.Drawing.Size(97, 21)
		Me.Command8.TabIndex = 24
		Me.Command8.Text = "Изменить"
		Me.ToolTip1.SetToolTip(Me.Command8, "изменить вылет и высоту выбранной плиты")
		Me.Command8.UseVisualStyleBackColor = False
		'
		'Command7
		'
		Me.Command7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command7.Location = New System.Drawing.Point(203, 16)
		Me.Command7.Name = "Command7"
		Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command7.Size = New System.Drawing.Size(97, 21)
		Me.Command7.TabIndex = 23
		Me.Command7.Text = "Добавить"
		Me.ToolTip1.SetToolTip(Me.Command7, "добавить плиту")
		Me.Command7.UseVisualStyleBackColor = False
		'
		'_Text1_5
		'
		Me._Text1_5.AcceptsReturn = True
		Me._Text1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
		Me._Text1_5.Location = New System.Drawing.Point(56, 24)
		Me._Text1_5.MaxLength = 5
		Me._Text1_5.Name = "_Text1_5"
		Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_5.Size = New System.Drawing.Size(97, 23)
		Me._Text1_5.TabIndex = 15
		Me.ToolTip1.SetToolTip(Me._Text1_5, "размер подколонника в плане")
		'
		'_Text1_4
		'
		Me._Text1_4.AcceptsReturn = True
		Me._Text1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
		Me._Text1_4.Location = New System.Drawing.Point(56, 48)
		Me._Text1_4.MaxLength = 5
		Me._Text1_4.Name = "_Text1_4"
		Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_4.Size = New System.Drawing.Size(97, 23)
		Me._Text1_4.TabIndex = 14
		Me.ToolTip1.SetToolTip(Me._Text1_4, "размер подколонника в плане")
		'
		'_Text1_3
		'
		Me._Text1_3.AcceptsReturn = True
		Me._Text1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
		Me._Text1_3.Location = New System.Drawing.Point(56, 72)
		Me._Text1_3.MaxLength = 5
		Me._Text1_3.Name = "_Text1_3"
		Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_3.Size = New System.Drawing.Size(97, 23)
		Me._Text1_3.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me._Text1_3, "смотри схему")
		'
		'_Text1_2
		'
		Me._Text1_2.AcceptsReturn = True
		Me._Text1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
		Me._Text1_2.Location = New System.Drawing.Point(56, 96)
		Me._Text1_2.MaxLength = 5
		Me._Text1_2.Name = "_Text1_2"
		Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_2.Size = New System.Drawing.Size(97, 23)
		Me._Text1_2.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me._Text1_2, "смотри схему")
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(200, 40)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(97, 21)
		Me.Command4.TabIndex = 11
		Me.Command4.Text = "Изменить"
		Me.ToolTip1.SetToolTip(Me.Command4, "изменить выбранный подколонник")
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(200, 64)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(97, 21)
		Me.Command3.TabIndex = 10
		Me.Command3.Text = "Выбор"
		Me.ToolTip1.SetToolTip(Me.Command3, "выбрать подколонник")
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(200, 88)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(97, 21)
		Me.Command2.TabIndex = 9
		Me.Command2.Text = "Удалить"
		Me.ToolTip1.SetToolTip(Me.Command2, "удалить выбранный подколонник")
		Me.Command2.UseVisualStyleBackColor = False
		'
		'_Text1_1
		'
		Me._Text1_1.AcceptsReturn = True
		Me._Text1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
		Me._Text1_1.Location = New System.Drawing.Point(246, 77)
		Me._Text1_1.MaxLength = 5
		Me._Text1_1.Name = "_Text1_1"
		Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_1.Size = New System.Drawing.Size(57, 23)
		Me._Text1_1.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me._Text1_1, "размер подошвы")
		'
		'Combo5
		'
		Me.Combo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo5.Location = New System.Drawing.Point(84, 96)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo5.Size = New System.Drawing.Size(217, 24)
		Me.Combo5.TabIndex = 94
		Me.ToolTip1.SetToolTip(Me.Combo5, "укажите марку фундамента или выберите из списка")
		Me.Combo5.Visible = False
		'
		'Combo9
		'
		Me.Combo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo9.Location = New System.Drawing.Point(12, 21)
		Me.Combo9.Name = "Combo9"
		Me.Combo9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo9.Size = New System.Drawing.Size(272, 24)
		Me.Combo9.TabIndex = 122
		Me.ToolTip1.SetToolTip(Me.Combo9, "укажите марку фундамента или выберите из списка")
		Me.Combo9.Visible = False
		'
		'Combo8
		'
		Me.Combo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo8.Location = New System.Drawing.Point(12, 45)
		Me.Combo8.Name = "Combo8"
		Me.Combo8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo8.Size = New System.Drawing.Size(272, 24)
		Me.Combo8.Sorted = True
		Me.Combo8.TabIndex = 120
		Me.ToolTip1.SetToolTip(Me.Combo8, "укажите марку фундамента или выберите из списка")
		Me.Combo8.Visible = False
		'
		'Combo7
		'
		Me.Combo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo7.Location = New System.Drawing.Point(90, 105)
		Me.Combo7.Name = "Combo7"
		Me.Combo7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo7.Size = New System.Drawing.Size(272, 24)
		Me.Combo7.Sorted = True
		Me.Combo7.TabIndex = 101
		Me.ToolTip1.SetToolTip(Me.Combo7, "укажите марку фундамента или выберите из списка")
		Me.Combo7.Visible = False
		'
		'Combo6
		'
		Me.Combo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo6.Location = New System.Drawing.Point(105, 108)
		Me.Combo6.Name = "Combo6"
		Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo6.Size = New System.Drawing.Size(263, 24)
		Me.Combo6.Sorted = True
		Me.Combo6.TabIndex = 97
		Me.ToolTip1.SetToolTip(Me.Combo6, "укажите марку фундамента или выберите из списка")
		Me.Combo6.Visible = False
		'
		'Combo4
		'
		Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo4.Location = New System.Drawing.Point(12, 57)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(268, 24)
		Me.Combo4.TabIndex = 87
		Me.ToolTip1.SetToolTip(Me.Combo4, "укажите марку фундамента или выберите из списка")
		Me.Combo4.Visible = False
		'
		'Command11
		'
		Me.Command11.BackColor = System.Drawing.SystemColors.Control
		Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command11.Location = New System.Drawing.Point(156, 17)
		Me.Command11.Name = "Command11"
		Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command11.Size = New System.Drawing.Size(41, 45)
		Me.Command11.TabIndex = 31
		Me.ToolTip1.SetToolTip(Me.Command11, "строна плиты, вылет которой можно изменить")
		Me.Command11.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(12, 56)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(14, 21)
		Me.Check1.TabIndex = 81
		Me.ToolTip1.SetToolTip(Me.Check1, "автоматическое добавления знака ""+"" к отметке")
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Command23
		'
		Me.Command23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command23.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command23.Location = New System.Drawing.Point(156, 12)
		Me.Command23.Name = "Command23"
		Me.Command23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command23.Size = New System.Drawing.Size(50, 64)
		Me.Command23.TabIndex = 79
		Me.Command23.Text = "Отм. A-B"
		Me.ToolTip1.SetToolTip(Me.Command23, "Изменить отметку подошвы и ее размеры")
		Me.Command23.UseVisualStyleBackColor = False
		'
		'Command13
		'
		Me.Command13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command13.Location = New System.Drawing.Point(207, 55)
		Me.Command13.Name = "Command13"
		Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command13.Size = New System.Drawing.Size(97, 21)
		Me.Command13.TabIndex = 76
		Me.Command13.Text = "Копировать"
		Me.ToolTip1.SetToolTip(Me.Command13, "копировать текущий фундамент в новую марку")
		Me.Command13.UseVisualStyleBackColor = False
		'
		'Command22
		'
		Me.Command22.BackColor = System.Drawing.SystemColors.Control
		Me.Command22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command22.Location = New System.Drawing.Point(12, 15)
		Me.Command22.Name = "Command22"
		Me.Command22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command22.Size = New System.Drawing.Size(41, 21)
		Me.Command22.TabIndex = 53
		Me.Command22.Text = "нет"
		Me.ToolTip1.SetToolTip(Me.Command22, "отрисовка")
		Me.Command22.UseVisualStyleBackColor = False
		Me.Command22.Visible = False
		'
		'Command21
		'
		Me.Command21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command21.Location = New System.Drawing.Point(32, 44)
		Me.Command21.Name = "Command21"
		Me.Command21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command21.Size = New System.Drawing.Size(121, 21)
		Me.Command21.TabIndex = 51
		Me.Command21.Text = "Сетка 100 x 100мм"
		Me.ToolTip1.SetToolTip(Me.Command21, "вспомогательная сетка")
		Me.Command21.UseVisualStyleBackColor = False
		'
		'Command19
		'
		Me.Command19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command19.Location = New System.Drawing.Point(207, 33)
		Me.Command19.Name = "Command19"
		Me.Command19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command19.Size = New System.Drawing.Size(97, 23)
		Me.Command19.TabIndex = 44
		Me.Command19.Text = "Удалить"
		Me.ToolTip1.SetToolTip(Me.Command19, "удалить из списка")
		Me.Command19.UseVisualStyleBackColor = False
		'
		'_Text1_0
		'
		Me._Text1_0.AcceptsReturn = True
		Me._Text1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
		Me._Text1_0.Location = New System.Drawing.Point(140, 76)
		Me._Text1_0.MaxLength = 5
		Me._Text1_0.Name = "_Text1_0"
		Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_0.Size = New System.Drawing.Size(66, 23)
		Me._Text1_0.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me._Text1_0, "размер подошвы")
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(207, 12)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(97, 22)
		Me.Command1.TabIndex = 3
		Me.Command1.Text = "Добавить"
		Me.ToolTip1.SetToolTip(Me.Command1, "добавить в список")
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object(){"vrtvrvt"})
		Me.Combo1.Location = New System.Drawing.Point(8, 20)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(145, 24)
		Me.Combo1.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.Combo1, "укажите марку фундамента или выберите из списка")
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(4, 44)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(34, 15)
		Me.Label24.TabIndex = 82
		Me.Label24.Text = "Знак"
		Me.ToolTip1.SetToolTip(Me.Label24, "автоматическое добавления знака ""+"" к отметке")
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me._Text1_8)
		Me.Frame3.Controls.Add(Me._Text1_2)
		Me.Frame3.Controls.Add(Me._Text1_3)
		Me.Frame3.Controls.Add(Me._Text1_5)
		Me.Frame3.Controls.Add(Me._Text1_4)
		Me.Frame3.Controls.Add(Me.Command5)
		Me.Frame3.Controls.Add(Me.Combo2)
		Me.Frame3.Controls.Add(Me.Label13)
		Me.Frame3.Controls.Add(Me.Label7)
		Me.Frame3.Controls.Add(Me.Command4)
		Me.Frame3.Controls.Add(Me.Command3)
		Me.Frame3.Controls.Add(Me.Label6)
		Me.Frame3.Controls.Add(Me.Command2)
		Me.Frame3.Controls.Add(Me.Label5)
		Me.Frame3.Controls.Add(Me.Label4)
		Me.Frame3.Controls.Add(Me.Label3)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(9, 218)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(309, 149)
		Me.Frame3.TabIndex = 8
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Подколонник"
		Me.ToolTip1.SetToolTip(Me.Frame3, "Внимание! Подколонники проставляйте слева направо (по напрвлению разреза)")
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(200, 16)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(97, 21)
		Me.Command5.TabIndex = 34
		Me.Command5.Text = "Добавить"
		Me.ToolTip1.SetToolTip(Me.Command5, "Внимание! Подколонники проставляйте слева направо (по напрвлению разреза)")
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Items.AddRange(New Object(){"есть", "нет"})
		Me.Combo2.Location = New System.Drawing.Point(242, 120)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(55, 24)
		Me.Combo2.TabIndex = 20
		Me.Combo2.Text = "есть"
		Me.ToolTip1.SetToolTip(Me.Combo2, "армирование подколонника")
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(12, 124)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(53, 13)
		Me.Label13.TabIndex = 45
		Me.Label13.Text = "H(мм):"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(162, 124)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(74, 13)
		Me.Label7.TabIndex = 21
		Me.Label7.Text = "Армирование:"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 100)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(57, 13)
		Me.Label6.TabIndex = 19
		Me.Label6.Text = "Dy(мм):"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 72)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(45, 13)
		Me.Label5.TabIndex = 18
		Me.Label5.Text = "Dx(мм):"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 48)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(49, 13)
		Me.Label4.TabIndex = 17
		Me.Label4.Text = "Py(мм):"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(49, 13)
		Me.Label3.TabIndex = 16
		Me.Label3.Text = "Px(мм):"
		'
		'Combo10
		'
		Me.Combo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo10.Location = New System.Drawing.Point(33, 42)
		Me.Combo10.Name = "Combo10"
		Me.Combo10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo10.Size = New System.Drawing.Size(84, 24)
		Me.Combo10.TabIndex = 123
		Me.ToolTip1.SetToolTip(Me.Combo10, "укажите марку фундамента или выберите из списка")
		Me.Combo10.Visible = False
		'
		'Combo11
		'
		Me.Combo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo11.Location = New System.Drawing.Point(20, 71)
		Me.Combo11.Name = "Combo11"
		Me.Combo11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo11.Size = New System.Drawing.Size(158, 24)
		Me.Combo11.TabIndex = 124
		Me.ToolTip1.SetToolTip(Me.Combo11, "укажите марку фундамента или выберите из списка")
		Me.Combo11.Visible = False
		'
		'Combo12
		'
		Me.Combo12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo12.Location = New System.Drawing.Point(28, 79)
		Me.Combo12.Name = "Combo12"
		Me.Combo12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo12.Size = New System.Drawing.Size(122, 24)
		Me.Combo12.TabIndex = 125
		Me.ToolTip1.SetToolTip(Me.Combo12, "укажите марку фундамента или выберите из списка")
		Me.Combo12.Visible = False
		'
		'Combo13
		'
		Me.Combo13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo13.Location = New System.Drawing.Point(28, 109)
		Me.Combo13.Name = "Combo13"
		Me.Combo13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo13.Size = New System.Drawing.Size(101, 24)
		Me.Combo13.TabIndex = 126
		Me.ToolTip1.SetToolTip(Me.Combo13, "укажите марку фундамента или выберите из списка")
		Me.Combo13.Visible = False
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me._Text2_4)
		Me.Frame8.Controls.Add(Me._Text2_3)
		Me.Frame8.Controls.Add(Me.Command27)
		Me.Frame8.Controls.Add(Me.OutputBox)
		Me.Frame8.Controls.Add(Me._Text2_2)
		Me.Frame8.Controls.Add(Me._Text2_1)
		Me.Frame8.Controls.Add(Me._Text2_0)
		Me.Frame8.Controls.Add(Me.Option5)
		Me.Frame8.Controls.Add(Me.Option6)
		Me.Frame8.Controls.Add(Me.Frame9)
		Me.Frame8.Controls.Add(Me._Label27_4)
		Me.Frame8.Controls.Add(Me._Label27_3)
		Me.Frame8.Controls.Add(Me._Label27_2)
		Me.Frame8.Controls.Add(Me._Label27_1)
		Me.Frame8.Controls.Add(Me._Label27_0)
		Me.Frame8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(655, 23)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(451, 486)
		Me.Frame8.TabIndex = 102
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Расчет заделки упора"
		'
		'_Text2_4
		'
		Me._Text2_4.AcceptsReturn = True
		Me._Text2_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
		Me._Text2_4.Location = New System.Drawing.Point(402, 291)
		Me._Text2_4.MaxLength = 0
		Me._Text2_4.Name = "_Text2_4"
		Me._Text2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_4.Size = New System.Drawing.Size(43, 23)
		Me._Text2_4.TabIndex = 116
		Me._Text2_4.Visible = False
		'
		'_Text2_3
		'
		Me._Text2_3.AcceptsReturn = True
		Me._Text2_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
		Me._Text2_3.Location = New System.Drawing.Point(306, 291)
		Me._Text2_3.MaxLength = 0
		Me._Text2_3.Name = "_Text2_3"
		Me._Text2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_3.Size = New System.Drawing.Size(43, 23)
		Me._Text2_3.TabIndex = 115
		'
		'OutputBox
		'
		Me.OutputBox.Location = New System.Drawing.Point(15, 324)
		Me.OutputBox.Name = "OutputBox"
		Me.OutputBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.OutputBox.Size = New System.Drawing.Size(427, 144)
		Me.OutputBox.TabIndex = 112
		Me.OutputBox.Text = ""
		'
		'_Text2_2
		'
		Me._Text2_2.AcceptsReturn = True
		Me._Text2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
		Me._Text2_2.Location = New System.Drawing.Point(225, 291)
		Me._Text2_2.MaxLength = 0
		Me._Text2_2.Name = "_Text2_2"
		Me._Text2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_2.Size = New System.Drawing.Size(37, 23)
		Me._Text2_2.TabIndex = 111
		'
		'_Text2_1
		'
		Me._Text2_1.AcceptsReturn = True
		Me._Text2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
		Me._Text2_1.Location = New System.Drawing.Point(135, 291)
		Me._Text2_1.MaxLength = 0
		Me._Text2_1.Name = "_Text2_1"
		Me._Text2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_1.Size = New System.Drawing.Size(43, 23)
		Me._Text2_1.TabIndex = 109
		'
		'_Text2_0
		'
		Me._Text2_0.AcceptsReturn = True
		Me._Text2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
		Me._Text2_0.Location = New System.Drawing.Point(51, 291)
		Me._Text2_0.MaxLength = 0
		Me._Text2_0.Name = "_Text2_0"
		Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_0.Size = New System.Drawing.Size(40, 23)
		Me._Text2_0.TabIndex = 107
		'
		'Option5
		'
		Me.Option5.AutoSize = True
		Me.Option5.BackColor = System.Drawing.SystemColors.Control
		Me.Option5.Checked = True
		Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option5.Location = New System.Drawing.Point(184, 16)
		Me.Option5.Name = "Option5"
		Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option5.Size = New System.Drawing.Size(185, 20)
		Me.Option5.TabIndex = 105
		Me.Option5.TabStop = True
		Me.Option5.Text = "Без анкерных стержней"
		Me.Option5.UseVisualStyleBackColor = False
		'
		'Option6
		'
		Me.Option6.AutoSize = True
		Me.Option6.BackColor = System.Drawing.SystemColors.Control
		Me.Option6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option6.Location = New System.Drawing.Point(25, 16)
		Me.Option6.Name = "Option6"
		Me.Option6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option6.Size = New System.Drawing.Size(194, 20)
		Me.Option6.TabIndex = 104
		Me.Option6.TabStop = True
		Me.Option6.Text = "С анкерными стержнями"
		Me.Option6.UseVisualStyleBackColor = False
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.Image2)
		Me.Frame9.Controls.Add(Me.Image3)
		Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(9, 33)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(436, 253)
		Me.Frame9.TabIndex = 103
		Me.Frame9.TabStop = False
		'
		'Image2
		'
		Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
		Me.Image2.Location = New System.Drawing.Point(9, 18)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(420, 225)
		Me.Image2.TabIndex = 0
		Me.Image2.TabStop = False
		'
		'Image3
		'
		Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
		Me.Image3.Location = New System.Drawing.Point(9, 18)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(420, 225)
		Me.Image3.TabIndex = 1
		Me.Image3.TabStop = False
		Me.Image3.Visible = False
		'
		'_Label27_4
		'
		Me._Label27_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label27_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label27_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.SetIndex(Me._Label27_4, CType(4, Short))
		Me._Label27_4.Location = New System.Drawing.Point(351, 288)
		Me._Label27_4.Name = "_Label27_4"
		Me._Label27_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label27_4.Size = New System.Drawing.Size(48, 28)
		Me._Label27_4.TabIndex = 117
		Me._Label27_4.Text = "альфа, градус:"
		Me._Label27_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label27_4.Visible = False
		'
		'_Label27_3
		'
		Me._Label27_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label27_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label27_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.SetIndex(Me._Label27_3, CType(3, Short))
		Me._Label27_3.Location = New System.Drawing.Point(261, 294)
		Me._Label27_3.Name = "_Label27_3"
		Me._Label27_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label27_3.Size = New System.Drawing.Size(45, 13)
		Me._Label27_3.TabIndex = 114
		Me._Label27_3.Text = "b, мм :"
		Me._Label27_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label27_2
		'
		Me._Label27_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label27_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label27_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.SetIndex(Me._Label27_2, CType(2, Short))
		Me._Label27_2.Location = New System.Drawing.Point(177, 294)
		Me._Label27_2.Name = "_Label27_2"
		Me._Label27_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label27_2.Size = New System.Drawing.Size(45, 13)
		Me._Label27_2.TabIndex = 110
		Me._Label27_2.Text = "а, мм :"
		Me._Label27_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label27_1
		'
		Me._Label27_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label27_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label27_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.SetIndex(Me._Label27_1, CType(1, Short))
		Me._Label27_1.Location = New System.Drawing.Point(90, 294)
		Me._Label27_1.Name = "_Label27_1"
		Me._Label27_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label27_1.Size = New System.Drawing.Size(45, 13)
		Me._Label27_1.TabIndex = 108
		Me._Label27_1.Text = "с, мм :"
		Me._Label27_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label27_0
		'
		Me._Label27_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label27_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label27_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.SetIndex(Me._Label27_0, CType(0, Short))
		Me._Label27_0.Location = New System.Drawing.Point(6, 294)
		Me._Label27_0.Name = "_Label27_0"
		Me._Label27_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label27_0.Size = New System.Drawing.Size(45, 13)
		Me._Label27_0.TabIndex = 106
		Me._Label27_0.Text = "Nг, кг :"
		Me._Label27_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me._Text1_18)
		Me.Frame6.Controls.Add(Me._Text1_21)
		Me.Frame6.Controls.Add(Me.Check6)
		Me.Frame6.Controls.Add(Me._Text1_17)
		Me.Frame6.Controls.Add(Me.Check5)
		Me.Frame6.Controls.Add(Me._Text1_16)
		Me.Frame6.Controls.Add(Me.Command26)
		Me.Frame6.Controls.Add(Me._Text1_15)
		Me.Frame6.Controls.Add(Me._Text1_22)
		Me.Frame6.Controls.Add(Me.Check4)
		Me.Frame6.Controls.Add(Me.Command25)
		Me.Frame6.Controls.Add(Me.Check3)
		Me.Frame6.Controls.Add(Me.Command24)
		Me.Frame6.Controls.Add(Me.Check2)
		Me.Frame6.Controls.Add(Me.Option4)
		Me.Frame6.Controls.Add(Me.Option3)
		Me.Frame6.Controls.Add(Me.Command12)
		Me.Frame6.Controls.Add(Me.Command6)
		Me.Frame6.Controls.Add(Me.Label26)
		Me.Frame6.Controls.Add(Me.Label23)
		Me.Frame6.Controls.Add(Me.Label19)
		Me.Frame6.Controls.Add(Me.Label20)
		Me.Frame6.Controls.Add(Me.Label18)
		Me.Frame6.Controls.Add(Me.Label17)
		Me.Frame6.Controls.Add(Me.ProgressBar1)
		Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(326, 364)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(313, 145)
		Me.Frame6.TabIndex = 54
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Вывод в автокад"
		'
		'Check6
		'
		Me.Check6.AutoSize = True
		Me.Check6.BackColor = System.Drawing.SystemColors.Control
		Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check6.Location = New System.Drawing.Point(243, 96)
		Me.Check6.Name = "Check6"
		Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check6.Size = New System.Drawing.Size(69, 20)
		Me.Check6.TabIndex = 121
		Me.Check6.Text = "Кусты"
		Me.Check6.UseVisualStyleBackColor = False
		'
		'Command26
		'
		Me.Command26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command26.Location = New System.Drawing.Point(285, 114)
		Me.Command26.Name = "Command26"
		Me.Command26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command26.Size = New System.Drawing.Size(20, 22)
		Me.Command26.TabIndex = 100
		Me.Command26.Text = "?"
		Me.Command26.UseVisualStyleBackColor = False
		'
		'Check4
		'
		Me.Check4.AutoSize = True
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(96, 96)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(180, 20)
		Me.Check4.TabIndex = 95
		Me.Check4.Text = "Рисовать подколонник"
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Command25
		'
		Me.Command25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command25.Location = New System.Drawing.Point(285, 12)
		Me.Command25.Name = "Command25"
		Me.Command25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command25.Size = New System.Drawing.Size(18, 22)
		Me.Command25.TabIndex = 93
		Me.Command25.Text = "?"
		Me.Command25.UseVisualStyleBackColor = False
		'
		'Check3
		'
		Me.Check3.AutoSize = True
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(9, 96)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(104, 20)
		Me.Check3.TabIndex = 92
		Me.Check3.Text = "Подготовка"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Option4
		'
		Me.Option4.AutoSize = True
		Me.Option4.BackColor = System.Drawing.SystemColors.Control
		Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option4.Location = New System.Drawing.Point(105, 72)
		Me.Option4.Name = "Option4"
		Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option4.Size = New System.Drawing.Size(38, 20)
		Me.Option4.TabIndex = 70
		Me.Option4.TabStop = True
		Me.Option4.Text = "Б"
		Me.Option4.UseVisualStyleBackColor = False
		'
		'Option3
		'
		Me.Option3.AutoSize = True
		Me.Option3.BackColor = System.Drawing.SystemColors.Control
		Me.Option3.Checked = True
		Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.Location = New System.Drawing.Point(138, 72)
		Me.Option3.Name = "Option3"
		Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option3.Size = New System.Drawing.Size(39, 20)
		Me.Option3.TabIndex = 69
		Me.Option3.TabStop = True
		Me.Option3.Text = "Ц"
		Me.Option3.UseVisualStyleBackColor = False
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(135, 117)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(107, 16)
		Me.Label26.TabIndex = 99
		Me.Label26.Text = "Марки на лист:"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(261, 87)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(19, 13)
		Me.Label23.TabIndex = 96
		Me.Label23.Text = " 100%"
		Me.Label23.Visible = False
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(174, 74)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(44, 13)
		Me.Label19.TabIndex = 72
		Me.Label19.Text = "Смещ :"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(114, 54)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(84, 15)
		Me.Label20.TabIndex = 67
		Me.Label20.Text = "Разрез, мм :"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(133, 36)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(65, 17)
		Me.Label18.TabIndex = 65
		Me.Label18.Text = "Позиция :"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(105, 15)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(120, 16)
		Me.Label17.TabIndex = 64
		Me.Label17.Text = "Масштабы (1/2) :"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(7, 94)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.OcxState = CType(resources.GetObject("ProgressBar1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ProgressBar1.Size = New System.Drawing.Size(295, 18)
		Me.ProgressBar1.TabIndex = 80
		Me.ProgressBar1.Visible = False
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.Combo13)
		Me.Frame5.Controls.Add(Me.Combo12)
		Me.Frame5.Controls.Add(Me.Combo11)
		Me.Frame5.Controls.Add(Me.Combo10)
		Me.Frame5.Controls.Add(Me.Picture1)
		Me.Frame5.Controls.Add(Me.Text3)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(326, 197)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(313, 165)
		Me.Frame5.TabIndex = 32
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "План\Сечение - сетка 100 х 100 мм"
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.White
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture1.Location = New System.Drawing.Point(8, 16)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(297, 145)
		Me.Picture1.TabIndex = 92
		Me.Picture1.TabStop = False
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.Color.Red
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(201, 24)
		Me.Text3.MaxLength = 0
		Me.Text3.Multiline = True
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Text3.Size = New System.Drawing.Size(94, 61)
		Me.Text3.TabIndex = 91
		Me.Text3.Text = "Text3"
		Me.Text3.Visible = False
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me._Command200_0)
		Me.Frame7.Controls.Add(Me._Command200_2)
		Me.Frame7.Controls.Add(Me._Text1_20)
		Me.Frame7.Controls.Add(Me._Command200_1)
		Me.Frame7.Controls.Add(Me.Combo3)
		Me.Frame7.Controls.Add(Me._Text1_14)
		Me.Frame7.Controls.Add(Me._Text1_13)
		Me.Frame7.Controls.Add(Me._Text1_12)
		Me.Frame7.Controls.Add(Me.Command20)
		Me.Frame7.Controls.Add(Me._Text1_11)
		Me.Frame7.Controls.Add(Me.Option2)
		Me.Frame7.Controls.Add(Me._Text1_10)
		Me.Frame7.Controls.Add(Me.Option1)
		Me.Frame7.Controls.Add(Me._Text1_9)
		Me.Frame7.Controls.Add(Me.Command18)
		Me.Frame7.Controls.Add(Me.Command17)
		Me.Frame7.Controls.Add(Me.Command16)
		Me.Frame7.Controls.Add(Me.Command15)
		Me.Frame7.Controls.Add(Me.Label25)
		Me.Frame7.Controls.Add(Me.Label22)
		Me.Frame7.Controls.Add(Me.Label16)
		Me.Frame7.Controls.Add(Me.Label15)
		Me.Frame7.Controls.Add(Me.Label14)
		Me.Frame7.Controls.Add(Me.Label12)
		Me.Frame7.Controls.Add(Me.Label11)
		Me.Frame7.Controls.Add(Me.Label10)
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(9, 373)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(313, 136)
		Me.Frame7.TabIndex = 33
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Болты\Упоры, мм"
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Location = New System.Drawing.Point(45, 102)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(103, 24)
		Me.Combo3.TabIndex = 86
		'
		'_Text1_14
		'
		Me._Text1_14.AcceptsReturn = True
		Me._Text1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_14, CType(14, Short))
		Me._Text1_14.Location = New System.Drawing.Point(119, 20)
		Me._Text1_14.MaxLength = 7
		Me._Text1_14.Name = "_Text1_14"
		Me._Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_14.Size = New System.Drawing.Size(50, 23)
		Me._Text1_14.TabIndex = 60
		'
		'_Text1_13
		'
		Me._Text1_13.AcceptsReturn = True
		Me._Text1_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_13, CType(13, Short))
		Me._Text1_13.Location = New System.Drawing.Point(119, 40)
		Me._Text1_13.MaxLength = 7
		Me._Text1_13.Name = "_Text1_13"
		Me._Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_13.Size = New System.Drawing.Size(50, 23)
		Me._Text1_13.TabIndex = 59
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(6, 105)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(37, 13)
		Me.Label25.TabIndex = 85
		Me.Label25.Text = "База:"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(3, 83)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(89, 15)
		Me.Label22.TabIndex = 75
		Me.Label22.Text = "Ось упора (S):"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(92, 60)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(29, 13)
		Me.Label16.TabIndex = 49
		Me.Label16.Text = "hу :"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(93, 40)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(34, 16)
		Me.Label15.TabIndex = 48
		Me.Label15.Text = "Оу :"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(93, 21)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(35, 16)
		Me.Label14.TabIndex = 47
		Me.Label14.Text = "Ох :"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(2, 64)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(51, 16)
		Me.Label12.TabIndex = 41
		Me.Label12.Text = "hб/hп:"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(4, 40)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(29, 17)
		Me.Label11.TabIndex = 40
		Me.Label11.Text = "By :"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(4, 20)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(33, 17)
		Me.Label10.TabIndex = 39
		Me.Label10.Text = "Bx :"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Combo5)
		Me.Frame2.Controls.Add(Me.Combo9)
		Me.Frame2.Controls.Add(Me.Combo8)
		Me.Frame2.Controls.Add(Me.Combo7)
		Me.Frame2.Controls.Add(Me.Combo6)
		Me.Frame2.Controls.Add(Me.Combo4)
		Me.Frame2.Controls.Add(Me.SysInfo1)
		Me.Frame2.Controls.Add(Me.Image1)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(326, 24)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(313, 169)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Условный план фундамента"
		'
		'SysInfo1
		'
		Me.SysInfo1.Enabled = True
		Me.SysInfo1.Location = New System.Drawing.Point(60, 123)
		Me.SysInfo1.Name = "SysInfo1"
		Me.SysInfo1.OcxState = CType(resources.GetObject("SysInfo1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.SysInfo1.Size = New System.Drawing.Size(38, 38)
		Me.SysInfo1.TabIndex = 123
		'
		'Image1
		'
		Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(6, 14)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(300, 150)
		Me.Image1.TabIndex = 124
		Me.Image1.TabStop = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._Text1_6)
		Me.Frame4.Controls.Add(Me.Command11)
		Me.Frame4.Controls.Add(Me.Label9)
		Me.Frame4.Controls.Add(Me.Label8)
		Me.Frame4.Controls.Add(Me.Command8)
		Me.Frame4.Controls.Add(Me.Command7)
		Me.Frame4.Controls.Add(Me.Command10)
		Me.Frame4.Controls.Add(Me._Text1_7)
		Me.Frame4.Controls.Add(Me.Command9)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(9, 126)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(309, 93)
		Me.Frame4.TabIndex = 22
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Ступени"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(9, 39)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(61, 13)
		Me.Label9.TabIndex = 30
		Me.Label9.Text = "bc(мм):"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(9, 18)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(61, 16)
		Me.Label8.TabIndex = 29
		Me.Label8.Text = "hс(мм):"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._Text1_1)
		Me.Frame1.Controls.Add(Me.Check1)
		Me.Frame1.Controls.Add(Me.Command23)
		Me.Frame1.Controls.Add(Me._Text1_19)
		Me.Frame1.Controls.Add(Me.Command13)
		Me.Frame1.Controls.Add(Me.Command22)
		Me.Frame1.Controls.Add(Me.Command21)
		Me.Frame1.Controls.Add(Me.Command19)
		Me.Frame1.Controls.Add(Me._Text1_0)
		Me.Frame1.Controls.Add(Me.Command1)
		Me.Frame1.Controls.Add(Me.Combo1)
		Me.Frame1.Controls.Add(Me.Label24)
		Me.Frame1.Controls.Add(Me.Label21)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 23)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(309, 103)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Марки фундаментов"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(4, 80)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(40, 16)
		Me.Label21.TabIndex = 78
		Me.Label21.Text = "Отм."
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(207, 80)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(49, 13)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Y(мм):"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(98, 80)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(45, 13)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "X(мм):"
		'
		'OptionMenuItems
		'
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem1, CType(1, Short))
		Me.BoltSubItem1.Name = "BoltSubItem1"
		Me.BoltSubItem1.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem1.Text = "Болт 1.1 М12"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem2, CType(2, Short))
		Me.BoltSubItem2.Name = "BoltSubItem2"
		Me.BoltSubItem2.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem2.Text = "Болт 1.1 М16"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem3, CType(3, Short))
		Me.BoltSubItem3.Name = "BoltSubItem3"
		Me.BoltSubItem3.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem3.Text = "Болт 1.1 М20"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem4, CType(4, Short))
		Me.BoltSubItem4.Name = "BoltSubItem4"
		Me.BoltSubItem4.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem4.Text = "Болт 1.1 М24"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem5, CType(5, Short))
		Me.BoltSubItem5.Name = "BoltSubItem5"
		Me.BoltSubItem5.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem5.Text = "Болт 1.1 М30"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem6, CType(6, Short))
		Me.BoltSubItem6.Name = "BoltSubItem6"
		Me.BoltSubItem6.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem6.Text = "Болт 1.1 М36"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem7, CType(7, Short))
		Me.BoltSubItem7.Name = "BoltSubItem7"
		Me.BoltSubItem7.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem7.Text = "Болт 1.1 М42"
		Me.OptionMenuItems.SetIndex(Me.BoltSubItem8, CType(8, Short))
		Me.BoltSubItem8.Name = "BoltSubItem8"
		Me.BoltSubItem8.Size = New System.Drawing.Size(293, 26)
		Me.BoltSubItem8.Text = "Болт 1.1 М48"
		'
		'OptionMenuItemsSecondary
		'
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry1, CType(1, Short))
		Me.BoltEntry1.Name = "BoltEntry1"
		Me.BoltEntry1.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry1.Text = "Болт 2.1 М16"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry2, CType(2, Short))
		Me.BoltEntry2.Name = "BoltEntry2"
		Me.BoltEntry2.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry2.Text = "Болт 2.1 М20"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry3, CType(3, Short))
		Me.BoltEntry3.Name = "BoltEntry3"
		Me.BoltEntry3.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry3.Text = "Болт 2.1 М24"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry4, CType(4, Short))
		Me.BoltEntry4.Name = "BoltEntry4"
		Me.BoltEntry4.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry4.Text = "Болт 2.1 М30"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry5, CType(5, Short))
		Me.BoltEntry5.Name = "BoltEntry5"
		Me.BoltEntry5.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry5.Text = "Болт 2.1 М36"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry6, CType(6, Short))
		Me.BoltEntry6.Name = "BoltEntry6"
		Me.BoltEntry6.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry6.Text = "Болт 2.1 М42"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry7, CType(7, Short))
		Me.BoltEntry7.Name = "BoltEntry7"
		Me.BoltEntry7.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry7.Text = "Болт 2.1 М48"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry8, CType(8, Short))
		Me.BoltEntry8.Name = "BoltEntry8"
		Me.BoltEntry8.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry8.Text = "Болт 2.2 М56"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry9, CType(9, Short))
		Me.BoltEntry9.Name = "BoltEntry9"
		Me.BoltEntry9.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry9.Text = "Болт 2.2 М64"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry10, CType(10, Short))
		Me.BoltEntry10.Name = "BoltEntry10"
		Me.BoltEntry10.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry10.Text = "Болт 2.2 М72"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry11, CType(11, Short))
		Me.BoltEntry11.Name = "BoltEntry11"
		Me.BoltEntry11.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry11.Text = "Болт 2.2 М80"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry12, CType(12, Short))
		Me.BoltEntry12.Name = "BoltEntry12"
		Me.BoltEntry12.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry12.Text = "Болт 2.2 М90"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry13, CType(13, Short))
		Me.BoltEntry13.Name = "BoltEntry13"
		Me.BoltEntry13.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry13.Text = "Болт 2.3 М100"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry14, CType(14, Short))
		Me.BoltEntry14.Name = "BoltEntry14"
		Me.BoltEntry14.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry14.Text = "Болт 2.3 М110"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry15, CType(15, Short))
		Me.BoltEntry15.Name = "BoltEntry15"
		Me.BoltEntry15.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry15.Text = "Болт 2.3 М125"
		Me.OptionMenuItemsSecondary.SetIndex(Me.BoltEntry16, CType(16, Short))
		Me.BoltEntry16.Name = "BoltEntry16"
		Me.BoltEntry16.Size = New System.Drawing.Size(293, 26)
		Me.BoltEntry16.Text = "Болт 2.3 М140"
		'
		'm_ar1
		'
		Me.m_ar1.SetIndex(Me.ArItem1, CType(1, Short))
		Me.ArItem1.Name = "ArItem1"
		Me.ArItem1.Size = New System.Drawing.Size(824, 26)
		Me.ArItem1.Text = "A-III"
		Me.m_ar1.SetIndex(Me.ArItem2, CType(2, Short))
		Me.ArItem2.Name = "ArItem2"
		Me.ArItem2.Size = New System.Drawing.Size(824, 26)
		Me.ArItem2.Text = "A-IV"
		Me.ArItem3.Checked = True
		Me.ArItem3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_ar1.SetIndex(Me.ArItem3, CType(3, Short))
		Me.ArItem3.Name = "ArItem3"
		Me.ArItem3.Size = New System.Drawing.Size(824, 26)
		Me.ArItem3.Text = "A400"
		Me.m_ar1.SetIndex(Me.ArItem4, CType(4, Short))
		Me.ArItem4.Name = "ArItem4"
		Me.ArItem4.Size = New System.Drawing.Size(824, 26)
		Me.ArItem4.Text = "А500С"
		Me.m_ar1.SetIndex(Me.ArItem5, CType(5, Short))
		Me.ArItem5.Name = "ArItem5"
		Me.ArItem5.Size = New System.Drawing.Size(824, 26)
		Me.ArItem5.Text = "А600С"
		'
		'm_b
		'
		Me.MenuBoltItem1.Checked = True
		Me.MenuBoltItem1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_b.SetIndex(Me.MenuBoltItem1, CType(1, Short))
		Me.MenuBoltItem1.Name = "MenuBoltItem1"
		Me.MenuBoltItem1.Size = New System.Drawing.Size(306, 26)
		Me.MenuBoltItem1.Text = "B15 ( Подливка )"
		Me.m_b.SetIndex(Me.MenuBoltItem2, CType(2, Short))
		Me.MenuBoltItem2.Name = "MenuBoltItem2"
		Me.MenuBoltItem2.Size = New System.Drawing.Size(306, 26)
		Me.MenuBoltItem2.Text = "B20 ( Подливка )"
		Me.m_b.SetIndex(Me.MenuBoltItem3, CType(3, Short))
		Me.MenuBoltItem3.Name = "MenuBoltItem3"
		Me.MenuBoltItem3.Size = New System.Drawing.Size(306, 26)
		Me.MenuBoltItem3.Text = "B25 ( Подливка )"
		'
		'BarMenuItems
		'
		Me.BarMenuItems.SetIndex(Me.StatusItem1, CType(1, Short))
		Me.StatusItem1.Name = "StatusItem1"
		Me.StatusItem1.Size = New System.Drawing.Size(452, 26)
		Me.StatusItem1.Text = "ВСт3кп2 (145МПа) (от -40 и выше)"
		Me.BarMenuItems.SetIndex(Me.StatusItem2, CType(2, Short))
		Me.StatusItem2.Name = "StatusItem2"
		Me.StatusItem2.Size = New System.Drawing.Size(452, 26)
		Me.StatusItem2.Text = "ВСт3пс2 (145МПа) (от -40 и выше)"
		Me.BarMenuItems.SetIndex(Me.StatusItem3, CType(3, Short))
		Me.StatusItem3.Name = "StatusItem3"
		Me.StatusItem3.Size = New System.Drawing.Size(452, 26)
		Me.StatusItem3.Text = "ВСт3сп2 (145МПа) (от -40 и выше)"
		Me.BarMenuItems.SetIndex(Me.StatusItem4, CType(4, Short))
		Me.StatusItem4.Name = "StatusItem4"
		Me.StatusItem4.Size = New System.Drawing.Size(452, 26)
		Me.StatusItem4.Text = "Ст20 (145МПа) (от -40 и выше)"
		Me.BarMenuItems.SetIndex(Me.StatusItem5, CType(5, Short))
		Me.StatusItem5.Name = "StatusItem5"
		Me.StatusItem5.Size = New System.Drawing.Size(452, 26)
		Me.StatusItem5.Text = "09Г2С-6 (170...185МПа) (от -40 до -50)"
		Me.BarMenuItems.SetIndex(Me.StatusItem6, CType(6, Short))
		Me.StatusItem6.Name = "StatusItem6"
		Me.StatusItem6.Size = New System.Drawing.Size(452, 26)
		Me.StatusItem6.Text = "10Г2С1-6 (165...190МПа) (от -40 до -50)"
		'
		'ExtraMenuItems
		'
		Me.XomItem0.Checked = True
		Me.XomItem0.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ExtraMenuItems.SetIndex(Me.XomItem0, CType(0, Short))
		Me.XomItem0.Name = "XomItem0"
		Me.XomItem0.Size = New System.Drawing.Size(824, 26)
		Me.XomItem0.Text = "Принять диаметр хомутов автоматически"
		Me.ExtraMenuItems.SetIndex(Me.XomItem1, CType(1, Short))
		Me.XomItem1.Name = "XomItem1"
		Me.XomItem1.Size = New System.Drawing.Size(824, 26)
		Me.XomItem1.Text = "6-A240 (хомуты)"
		Me.ExtraMenuItems.SetIndex(Me.XomItem2, CType(2, Short))
		Me.XomItem2.Name = "XomItem2"
		Me.XomItem2.Size = New System.Drawing.Size(824, 26)
		Me.XomItem2.Text = "8-A240 (хомуты)"
		Me.ExtraMenuItems.SetIndex(Me.XomItem3, CType(3, Short))
		Me.XomItem3.Name = "XomItem3"
		Me.XomItem3.Size = New System.Drawing.Size(824, 26)
		Me.XomItem3.Text = "10-A240 (хомуты)"
		Me.ExtraMenuItems.SetIndex(Me.XomItem4, CType(4, Short))
		Me.XomItem4.Name = "XomItem4"
		Me.XomItem4.Size = New System.Drawing.Size(824, 26)
		Me.XomItem4.Text = "12-A240 (хомуты)"
		'
		'MainMenu1
		'
		Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.MfMenuItem, Me.BoltMenu, Me.bolt_, Me.m_stali, Me.m_nastr, Me.m_betpod, Me.ArmItem, Me.ShItem, Me.ergergf})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(648, 28)
		Me.MainMenu1.TabIndex = 103
		'
		'MfMenuItem
		'
		Me.MfMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.NumberMenu, Me.FirstSeparator, Me.MotMenuItem, Me.MsoMenuItem, Me.MsokMenuItem, Me.MfghSeparator, Me.m_loadbolt, Me.m_savebolt})
		Me.MfMenuItem.Name = "MfMenuItem"
		Me.MfMenuItem.Size = New System.Drawing.Size(59, 24)
		Me.MfMenuItem.Text = "Файл"
		'
		'NumberMenu
		'
		Me.NumberMenu.Name = "NumberMenu"
		Me.NumberMenu.Size = New System.Drawing.Size(278, 26)
		Me.NumberMenu.Text = "Новый"
		Me.NumberMenu.Visible = False
		'
		'FirstSeparator
		'
		Me.FirstSeparator.Name = "FirstSeparator"
		Me.FirstSeparator.Size = New System.Drawing.Size(275, 6)
		Me.FirstSeparator.Visible = False
		'
		'MotMenuItem
		'
		Me.MotMenuItem.Name = "MotMenuItem"
		Me.MotMenuItem.Size = New System.Drawing.Size(278, 26)
		Me.MotMenuItem.Text = "Открыть"
		Me.MotMenuItem.Visible = False
		'
		'MsoMenuItem
		'
		Me.MsoMenuItem.Name = "MsoMenuItem"
		Me.MsoMenuItem.Size = New System.Drawing.Size(278, 26)
		Me.MsoMenuItem.Text = "Сохранить"
		Me.MsoMenuItem.Visible = False
		'
		'MsokMenuItem
		'
		Me.MsokMenuItem.Name = "MsokMenuItem"
		Me.MsokMenuItem.Size = New System.Drawing.Size(278, 26)
		Me.MsokMenuItem.Text = "Сохранить как"
		Me.MsokMenuItem.Visible = False
		'
		'MfghSeparator
		'
		Me.MfghSeparator.Name = "MfghSeparator"
		Me.MfghSeparator.Size = New System.Drawing.Size(275, 6)
		Me.MfghSeparator.Visible = False
		'
		'm_loadbolt
		'
		Me.m_loadbolt.Name = "m_loadbolt"
		Me.m_loadbolt.Size = New System.Drawing.Size(278, 26)
		Me.m_loadbolt.Text = "Загрузить анкерные базы"
		'
		'm_savebolt
		'
		Me.m_savebolt.Name = "m_savebolt"
		Me.m_savebolt.Size = New System.Drawing.Size(278, 26)
		Me.m_savebolt.Text = "Сохранить анкерные базы"
		'
		'BoltMenu
		'
		Me.BoltMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.BoltSubItem1, Me.BoltSubItem2, Me.BoltSubItem3, Me.BoltSubItem4, Me.BoltSubItem5, Me.BoltSubItem6, Me.BoltSubItem7, Me.BoltSubItem8, Me.m_ergeg, Me.KorzinaMenuItem})
		Me.BoltMenu.Name = "BoltMenu"
		Me.BoltMenu.Size = New System.Drawing.Size(106, 24)
		Me.BoltMenu.Text = "Болт тип 1.1"
		'
		'm_ergeg
		'
		Me.m_ergeg.Name = "m_ergeg"
		Me.m_ergeg.Size = New System.Drawing.Size(290, 6)
		'
		'KorzinaMenuItem
		'
		Me.KorzinaMenuItem.Name = "KorzinaMenuItem"
		Me.KorzinaMenuItem.Size = New System.Drawing.Size(293, 26)
		Me.KorzinaMenuItem.Text = "0*d - корректировка заделки"
		'
		'bolt_
		'
		Me.bolt_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.BoltEntry1, Me.BoltEntry2, Me.BoltEntry3, Me.BoltEntry4, Me.BoltEntry5, Me.BoltEntry6, Me.BoltEntry7, Me.BoltEntry8, Me.BoltEntry9, Me.BoltEntry10, Me.BoltEntry11, Me.BoltEntry12, Me.BoltEntry13, Me.BoltEntry14, Me.BoltEntry15, Me.BoltEntry16, Me.FfrtrtSeparator, Me.KorzinaAltMenuItem})
		Me.bolt_.Name = "bolt_"
		Me.bolt_.Size = New System.Drawing.Size(95, 24)
		Me.bolt_.Text = "Болт тип 2"
		'
		'FfrtrtSeparator
		'
		Me.FfrtrtSeparator.Name = "FfrtrtSeparator"
		Me.FfrtrtSeparator.Size = New System.Drawing.Size(290, 6)
		'
		'KorzinaAltMenuItem
		'
		Me.KorzinaAltMenuItem.Name = "KorzinaAltMenuItem"
		Me.KorzinaAltMenuItem.Size = New System.Drawing.Size(293, 26)
		Me.KorzinaAltMenuItem.Text = "0*d - корректировка заделки"
		'
		'm_stali
		'
		Me.m_stali.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.StatusItem1, Me.StatusItem2, Me.StatusItem3, Me.StatusItem4, Me.StatusItem5, Me.StatusItem6, Me.Scale245MenuItem, Me.Scale255MenuItem, Me.Scale355MenuItem, Me.ToolStripSeparator2, Me.m_kategor})
		Me.m_stali.Name = "m_stali"
		Me.m_stali.Size = New System.Drawing.Size(110, 24)
		Me.m_stali.Text = "Марка стали"
		'
		'm_nastr
		'
		Me.m_nastr.Name = "m_nastr"
		Me.m_nastr.Size = New System.Drawing.Size(81, 24)
		Me.m_nastr.Text = "Графика"
		'
		'm_betpod
		'
		Me.m_betpod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.MenuBoltItem1, Me.MenuBoltItem2, Me.MenuBoltItem3, Me.ToolStripSeparator1, Me.m_podg_tol})
		Me.m_betpod.Name = "m_betpod"
		Me.m_betpod.Size = New System.Drawing.Size(64, 24)
		Me.m_betpod.Text = "Бетон"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(303, 6)
		'
		'm_podg_tol
		'
		Me.m_podg_tol.Name = "m_podg_tol"
		Me.m_podg_tol.Size = New System.Drawing.Size(306, 26)
		Me.m_podg_tol.Text = "100 - Толщина подготовки, мм"
		'
		'ArmItem
		'
		Me.ArmItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ArItem1, Me.ArItem2, Me.ArItem3, Me.ArItem4, Me.ArItem5, Me.UytSeparator, Me.StraightBarLengthItem, Me.herrh, Me.UmFirstMenuItem, Me.DistributionBarDiameterItem, Me.EwefSeparator, Me.XomItem0, Me.XomItem1, Me.XomItem2, Me.XomItem3, Me.XomItem4, Me.BgwtrbSeparator, Me.m_shhom, Me.sdgege, Me.HomMenuItem, Me.HomeMenuItem})
		Me.ArmItem.Name = "ArmItem"
		Me.ArmItem.Size = New System.Drawing.Size(91, 24)
		Me.ArmItem.Text = "Арматура"
		'
		'UytSeparator
		'
		Me.UytSeparator.Name = "UytSeparator"
		Me.UytSeparator.Size = New System.Drawing.Size(821, 6)
		'
		'StraightBarLengthItem
		'
		Me.StraightBarLengthItem.Name = "StraightBarLengthItem"
		Me.StraightBarLengthItem.Size = New System.Drawing.Size(824, 26)
		Me.StraightBarLengthItem.Text = "50 мм - уменьшаемая часть длины прямых арматурных стержней от опалубочного размера"
		'
		'herrh
		'
		Me.herrh.Name = "herrh"
		Me.herrh.Size = New System.Drawing.Size(821, 6)
		'
		'UmFirstMenuItem
		'
		Me.UmFirstMenuItem.Name = "UmFirstMenuItem"
		Me.UmFirstMenuItem.Size = New System.Drawing.Size(824, 26)
		Me.UmFirstMenuItem.Text = "12 мм - диаметр конструктивных вертикальных стержней в подпорной стене"
		'
		'DistributionBarDiameterItem
		'
		Me.DistributionBarDiameterItem.Name = "DistributionBarDiameterItem"
		Me.DistributionBarDiameterItem.Size = New System.Drawing.Size(824, 26)
		Me.DistributionBarDiameterItem.Text = "12 мм - диаметр распределительной арматуры в подпорной стене"
		'
		'EwefSeparator
		'
		Me.EwefSeparator.Name = "EwefSeparator"
		Me.EwefSeparator.Size = New System.Drawing.Size(821, 6)
		'
		'BgwtrbSeparator
		'
		Me.BgwtrbSeparator.Name = "BgwtrbSeparator"
		Me.BgwtrbSeparator.Size = New System.Drawing.Size(821, 6)
		'
		'm_shhom
		'
		Me.m_shhom.Name = "m_shhom"
		Me.m_shhom.Size = New System.Drawing.Size(824, 26)
		Me.m_shhom.Text = "300 - шаг хомутов (мм)"
		'
		'sdgege
		'
		Me.sdgege.Name = "sdgege"
		Me.sdgege.Size = New System.Drawing.Size(821, 6)
		'
		'HomMenuItem
		'
		Me.HomMenuItem.Checked = True
		Me.HomMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.HomMenuItem.Name = "HomMenuItem"
		Me.HomMenuItem.Size = New System.Drawing.Size(824, 26)
		Me.HomMenuItem.Text = "Округлять значения длин хомутов кратно 10мм"
		'
		'HomeMenuItem
		'
		Me.HomeMenuItem.Name = "HomeMenuItem"
		Me.HomeMenuItem.Size = New System.Drawing.Size(824, 26)
		Me.HomeMenuItem.Text = "40 мм - защитный слой бетона до рабочей арматуры подколонника (для вычисления размера хомутов)"
		'
		'ShItem
		'
		Me.ShItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.SectionHeightMenuItem, Me.HeightMenuItem, Me.EmbedDepthMenuItem, Me.IorjqwSeparator, Me.m_rascheru})
		Me.ShItem.Name = "ShItem"
		Me.ShItem.Size = New System.Drawing.Size(59, 24)
		Me.ShItem.Text = "Упор"
		'
		'SectionHeightMenuItem
		'
		Me.SectionHeightMenuItem.Name = "SectionHeightMenuItem"
		Me.SectionHeightMenuItem.Size = New System.Drawing.Size(278, 26)
		Me.SectionHeightMenuItem.Text = "200 - Высота сечения, мм"
		'
		'HeightMenuItem
		'
		Me.HeightMenuItem.Name = "HeightMenuItem"
		Me.HeightMenuItem.Size = New System.Drawing.Size(278, 26)
		Me.HeightMenuItem.Text = "100 - Ширина сечения, мм"
		'
		'EmbedDepthMenuItem
		'
		Me.EmbedDepthMenuItem.Name = "EmbedDepthMenuItem"
		Me.EmbedDepthMenuItem.Size = New System.Drawing.Size(278, 26)
		Me.EmbedDepthMenuItem.Text = "600 - Глубина заделки, мм"
		'
		'IorjqwSeparator
		'
		Me.IorjqwSeparator.Name = "IorjqwSeparator"
		Me.IorjqwSeparator.Size = New System.Drawing.Size(275, 6)
		'
		'm_rascheru
		'
		Me.m_rascheru.Name = "m_rascheru"
		Me.m_rascheru.Size = New System.Drawing.Size(278, 26)
		Me.m_rascheru.Text = "Расчет заделки упора"
		'
		'ergergf
		'
		Me.ergergf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.F0Item, Me.W0Item, Me.fwDGER, Me.F1Item, Me.W1Item, Me.FgsgrSeparator, Me.F2Item, Me.W2Item})
		Me.ergergf.Name = "ergergf"
		Me.ergergf.Size = New System.Drawing.Size(62, 24)
		Me.ergergf.Text = "F + W"
		'
		'F0Item
		'
		Me.F0Item.Name = "F0Item"
		Me.F0Item.Size = New System.Drawing.Size(582, 26)
		Me.F0Item.Text = "F0 - Марка по морозостойкости (0 - не указывать) - подливка"
		'
		'W0Item
		'
		Me.W0Item.Name = "W0Item"
		Me.W0Item.Size = New System.Drawing.Size(582, 26)
		Me.W0Item.Text = "W0 - Марка по водонепроницаемости (0 - не указывать) - подливка"
		'
		'fwDGER
		'
		Me.fwDGER.Name = "fwDGER"
		Me.fwDGER.Size = New System.Drawing.Size(579, 6)
		'
		'F1Item
		'
		Me.F1Item.Name = "F1Item"
		Me.F1Item.Size = New System.Drawing.Size(582, 26)
		Me.F1Item.Text = "F0 - Марка по морозостойкости (0 - не указывать) - фундамент"
		'
		'W1Item
		'
		Me.W1Item.Name = "W1Item"
		Me.W1Item.Size = New System.Drawing.Size(582, 26)
		Me.W1Item.Text = "W0 - Марка по водонепроницаемости (0 - не указывать) - фундамент"
		'
		'FgsgrSeparator
		'
		Me.FgsgrSeparator.Name = "FgsgrSeparator"
		Me.FgsgrSeparator.Size = New System.Drawing.Size(579, 6)
		'
		'F2Item
		'
		Me.F2Item.Name = "F2Item"
		Me.F2Item.Size = New System.Drawing.Size(582, 26)
		Me.F2Item.Text = "F0 - Марка по морозостойкости (0 - не указывать) - подготовка"
		'
		'W2Item
		'
		Me.W2Item.Name = "W2Item"
		Me.W2Item.Size = New System.Drawing.Size(582, 26)
		Me.W2Item.Text = "W0 - Марка по водонепроницаемости (0 - не указывать) - подготовка"
		'
		'Timer1
		'
		Me.Timer1.Interval = 10
		'
		'Timer2
		'
		Me.Timer2.Interval = 10
		'
		'Scale245MenuItem
		'
		Me.Scale245MenuItem.Name = "Scale245MenuItem"
		Me.Scale245MenuItem.Size = New System.Drawing.Size(452, 26)
		Me.Scale245MenuItem.Text = "C245 (165...200МПа)"
		'
		'Scale255MenuItem
		'
		Me.Scale255MenuItem.Name = "Scale255MenuItem"
		Me.Scale255MenuItem.Size = New System.Drawing.Size(452, 26)
		Me.Scale255MenuItem.Text = "С255 (165...200МПа)"
		'
		'Scale355MenuItem
		'
		Me.Scale355MenuItem.Name = "Scale355MenuItem"
		Me.Scale355MenuItem.Size = New System.Drawing.Size(452, 26)
		Me.Scale355MenuItem.Text = "С355 (210...265МПа)"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(449, 6)
		'
		'm_kategor
		'
		Me.m_kategor.Name = "m_kategor"
		Me.m_kategor.Size = New System.Drawing.Size(452, 26)
		Me.m_kategor.Text = "0 - категория стали (С245, С255, С355), 0 - не задано"
		'
		'MainForm2
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(648, 514)
		Me.Controls.Add(Me.Frame8)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame7)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.Command14)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.ForeColor = System.Drawing.SystemColors.InfoText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 10)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "MainForm2"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "DWG Конструктор"
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		CType(Me.SysInfo1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.Command200, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OptionMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OptionMenuItemsSecondary, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.m_ar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.m_b, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BarMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ExtraMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class

Partial Class Form1_
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1_))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrimaryBox12 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox4 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox29 = New System.Windows.Forms.TextBox()
        Me.Text21 = New System.Windows.Forms.TextBox()
        Me.Text20 = New System.Windows.Forms.TextBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.PrimaryBox28 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox27 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox26 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox25 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox24 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox23 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me._Text2_0 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox11 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox9 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox8 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox6 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox5 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox2 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox0 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me.Frame13 = New System.Windows.Forms.GroupBox()
        Me._Text2_6 = New System.Windows.Forms.TextBox()
        Me._Text2_9 = New System.Windows.Forms.TextBox()
        Me._Text2_7 = New System.Windows.Forms.TextBox()
        Me._Text2_10 = New System.Windows.Forms.TextBox()
        Me._Text2_8 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ExtraBox = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Dir1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.PrimaryBox7 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox3 = New System.Windows.Forms.TextBox()
        Me.PrimaryBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me._Label3_3 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.getfileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.getfileSave = New System.Windows.Forms.SaveFileDialog()
        Me.getfileFont = New System.Windows.Forms.FontDialog()
        Me.getfileColor = New System.Windows.Forms.ColorDialog()
        Me.getfilePrint = New System.Windows.Forms.PrintDialog()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MenuItemGroup = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.GroupMenuItemOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupMenuItemTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupMenuItemThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupMenuItemFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputBoxes = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ExtraMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rferfr = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.ekdid1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ekdid2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItemOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItemTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame11.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame13.SuspendLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItemGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputBoxes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrimaryBox12
        '
        Me.PrimaryBox12.AcceptsReturn = True
        Me.PrimaryBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox12, CType(12, Short))
        Me.PrimaryBox12.Location = New System.Drawing.Point(6, 342)
        Me.PrimaryBox12.MaxLength = 0
        Me.PrimaryBox12.Name = "PrimaryBox12"
        Me.PrimaryBox12.ReadOnly = True
        Me.PrimaryBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox12.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox12.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.PrimaryBox12, "Расчетное значение")
        '
        'PrimaryBox4
        '
        Me.PrimaryBox4.AcceptsReturn = True
        Me.PrimaryBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox4, CType(4, Short))
        Me.PrimaryBox4.Location = New System.Drawing.Point(45, 228)
        Me.PrimaryBox4.MaxLength = 0
        Me.PrimaryBox4.Name = "PrimaryBox4"
        Me.PrimaryBox4.ReadOnly = True
        Me.PrimaryBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox4.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox4.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.PrimaryBox4, "Расчетное значение")
        '
        'PrimaryBox29
        '
        Me.PrimaryBox29.AcceptsReturn = True
        Me.PrimaryBox29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PrimaryBox29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox29, CType(29, Short))
        Me.PrimaryBox29.Location = New System.Drawing.Point(162, 72)
        Me.PrimaryBox29.MaxLength = 0
        Me.PrimaryBox29.Name = "PrimaryBox29"
        Me.PrimaryBox29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox29.Size = New System.Drawing.Size(38, 20)
        Me.PrimaryBox29.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.PrimaryBox29, "Расчетное значение")
        Me.PrimaryBox29.Visible = False
        '
        'Text21
        '
        Me.Text21.AcceptsReturn = True
        Me.Text21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text21.Location = New System.Drawing.Point(300, 18)
        Me.Text21.MaxLength = 0
        Me.Text21.Name = "Text21"
        Me.Text21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text21.Size = New System.Drawing.Size(40, 20)
        Me.Text21.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.Text21, "Значение b0")
        '
        'Text20
        '
        Me.Text20.AcceptsReturn = True
        Me.Text20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text20.Location = New System.Drawing.Point(246, 18)
        Me.Text20.MaxLength = 0
        Me.Text20.Name = "Text20"
        Me.Text20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text20.Size = New System.Drawing.Size(34, 20)
        Me.Text20.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.Text20, "Значение а")
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Items.AddRange(New Object() {"СК (ж/д путь)", "АК K=?", "НК-80", "НГ-60", "Индивидуальная"})
        Me.Combo3.Location = New System.Drawing.Point(403, 64)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(100, 20)
        Me.Combo3.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.Combo3, "Выберите нагрузку Q2")
        '
        'PrimaryBox28
        '
        Me.PrimaryBox28.AcceptsReturn = True
        Me.PrimaryBox28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrimaryBox28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox28.ForeColor = System.Drawing.Color.White
        Me.PrimaryBox28.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.InputBoxes.SetIndex(Me.PrimaryBox28, CType(28, Short))
        Me.PrimaryBox28.Location = New System.Drawing.Point(411, 168)
        Me.PrimaryBox28.MaxLength = 0
        Me.PrimaryBox28.Name = "PrimaryBox28"
        Me.PrimaryBox28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox28.Size = New System.Drawing.Size(44, 20)
        Me.PrimaryBox28.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.PrimaryBox28, "расчетное удельное сцепление грунта засыпки по 1 группе ПС")
        '
        'PrimaryBox27
        '
        Me.PrimaryBox27.AcceptsReturn = True
        Me.PrimaryBox27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PrimaryBox27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox27.ForeColor = System.Drawing.Color.White
        Me.PrimaryBox27.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.InputBoxes.SetIndex(Me.PrimaryBox27, CType(27, Short))
        Me.PrimaryBox27.Location = New System.Drawing.Point(456, 168)
        Me.PrimaryBox27.MaxLength = 0
        Me.PrimaryBox27.Name = "PrimaryBox27"
        Me.PrimaryBox27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox27.Size = New System.Drawing.Size(47, 20)
        Me.PrimaryBox27.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.PrimaryBox27, "расчетное удельное сцепление грунта засыпки по 2 группе ПС")
        '
        'PrimaryBox26
        '
        Me.PrimaryBox26.AcceptsReturn = True
        Me.PrimaryBox26.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PrimaryBox26.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox26.ForeColor = System.Drawing.Color.White
        Me.PrimaryBox26.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.InputBoxes.SetIndex(Me.PrimaryBox26, CType(26, Short))
        Me.PrimaryBox26.Location = New System.Drawing.Point(456, 207)
        Me.PrimaryBox26.MaxLength = 0
        Me.PrimaryBox26.Name = "PrimaryBox26"
        Me.PrimaryBox26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox26.Size = New System.Drawing.Size(47, 20)
        Me.PrimaryBox26.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.PrimaryBox26, "рачетный угол внутреннего трения грунта засыпки по 2 группе ПС")
        '
        'PrimaryBox25
        '
        Me.PrimaryBox25.AcceptsReturn = True
        Me.PrimaryBox25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox25.ForeColor = System.Drawing.Color.Black
        Me.PrimaryBox25.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.InputBoxes.SetIndex(Me.PrimaryBox25, CType(25, Short))
        Me.PrimaryBox25.Location = New System.Drawing.Point(453, 102)
        Me.PrimaryBox25.MaxLength = 0
        Me.PrimaryBox25.Name = "PrimaryBox25"
        Me.PrimaryBox25.ReadOnly = True
        Me.PrimaryBox25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox25.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox25.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.PrimaryBox25, "расчетный объемный вес засыпки выше отметки подошвы по 1 группе ПС")
        '
        'PrimaryBox24
        '
        Me.PrimaryBox24.AcceptsReturn = True
        Me.PrimaryBox24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PrimaryBox24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox24, CType(24, Short))
        Me.PrimaryBox24.Location = New System.Drawing.Point(456, 21)
        Me.PrimaryBox24.MaxLength = 0
        Me.PrimaryBox24.Name = "PrimaryBox24"
        Me.PrimaryBox24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox24.Size = New System.Drawing.Size(47, 20)
        Me.PrimaryBox24.TabIndex = 30
        Me.PrimaryBox24.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.PrimaryBox24, "Коэффициент длительной части")
        '
        'PrimaryBox23
        '
        Me.PrimaryBox23.AcceptsReturn = True
        Me.PrimaryBox23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox23, CType(23, Short))
        Me.PrimaryBox23.Location = New System.Drawing.Point(162, 93)
        Me.PrimaryBox23.MaxLength = 0
        Me.PrimaryBox23.Name = "PrimaryBox23"
        Me.PrimaryBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox23.Size = New System.Drawing.Size(38, 20)
        Me.PrimaryBox23.TabIndex = 29
        Me.PrimaryBox23.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.PrimaryBox23, "Коэффициент длительной части")
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.Location = New System.Drawing.Point(38, 102)
        Me.Text6.MaxLength = 0
        Me.Text6.Name = "Text6"
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.Size = New System.Drawing.Size(33, 20)
        Me.Text6.TabIndex = 21
        Me.Text6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Text6, "Добавить к Q справа на оголовке (расчетное значение), т")
        '
        'Text5
        '
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(38, 80)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5.Size = New System.Drawing.Size(33, 20)
        Me.Text5.TabIndex = 20
        Me.Text5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Text5, "Добавить к Qслева на оголовке (расчетное значение), т")
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(38, 60)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(33, 20)
        Me.Text4.TabIndex = 19
        Me.Text4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Text4, "Добавить к М справа на оголовке (расчетное значение), тм")
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(38, 40)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(33, 20)
        Me.Text3.TabIndex = 18
        Me.Text3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Text3, "Добавить к М слева на оголовке (расчетное значение), тм")
        '
        '_Text2_0
        '
        Me._Text2_0.AcceptsReturn = True
        Me._Text2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_0.ForeColor = System.Drawing.Color.Black
        Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
        Me._Text2_0.Location = New System.Drawing.Point(38, 20)
        Me._Text2_0.MaxLength = 0
        Me._Text2_0.Name = "_Text2_0"
        Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_0.Size = New System.Drawing.Size(33, 20)
        Me._Text2_0.TabIndex = 17
        Me._Text2_0.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text2_0, "Догрузка к Р2 (расчетная), т")
        '
        'PrimaryBox11
        '
        Me.PrimaryBox11.AcceptsReturn = True
        Me.PrimaryBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox11.ForeColor = System.Drawing.Color.Black
        Me.PrimaryBox11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.InputBoxes.SetIndex(Me.PrimaryBox11, CType(11, Short))
        Me.PrimaryBox11.Location = New System.Drawing.Point(411, 207)
        Me.PrimaryBox11.MaxLength = 0
        Me.PrimaryBox11.Name = "PrimaryBox11"
        Me.PrimaryBox11.ReadOnly = True
        Me.PrimaryBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox11.Size = New System.Drawing.Size(44, 20)
        Me.PrimaryBox11.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.PrimaryBox11, "расчетный угол внутреннего трения грунта засыпки по 1 группе ПС")
        '
        'PrimaryBox9
        '
        Me.PrimaryBox9.AcceptsReturn = True
        Me.PrimaryBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PrimaryBox9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox9.ForeColor = System.Drawing.Color.White
        Me.PrimaryBox9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.InputBoxes.SetIndex(Me.PrimaryBox9, CType(9, Short))
        Me.PrimaryBox9.Location = New System.Drawing.Point(453, 126)
        Me.PrimaryBox9.MaxLength = 0
        Me.PrimaryBox9.Name = "PrimaryBox9"
        Me.PrimaryBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox9.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox9.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.PrimaryBox9, "расчетный объемный вес засыпки выше отметки подошвы по 2 группе ПС")
        '
        'PrimaryBox8
        '
        Me.PrimaryBox8.AcceptsReturn = True
        Me.PrimaryBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox8, CType(8, Short))
        Me.PrimaryBox8.Location = New System.Drawing.Point(180, 291)
        Me.PrimaryBox8.MaxLength = 0
        Me.PrimaryBox8.Name = "PrimaryBox8"
        Me.PrimaryBox8.ReadOnly = True
        Me.PrimaryBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox8.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox8.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PrimaryBox8, "Расчетное значение")
        '
        'PrimaryBox6
        '
        Me.PrimaryBox6.AcceptsReturn = True
        Me.PrimaryBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PrimaryBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox6, CType(6, Short))
        Me.PrimaryBox6.Location = New System.Drawing.Point(447, 42)
        Me.PrimaryBox6.MaxLength = 0
        Me.PrimaryBox6.Name = "PrimaryBox6"
        Me.PrimaryBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox6.Size = New System.Drawing.Size(56, 20)
        Me.PrimaryBox6.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.PrimaryBox6, "Расчетное значение")
        '
        'PrimaryBox5
        '
        Me.PrimaryBox5.AcceptsReturn = True
        Me.PrimaryBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PrimaryBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox5, CType(5, Short))
        Me.PrimaryBox5.Location = New System.Drawing.Point(162, 114)
        Me.PrimaryBox5.MaxLength = 0
        Me.PrimaryBox5.Name = "PrimaryBox5"
        Me.PrimaryBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox5.Size = New System.Drawing.Size(38, 20)
        Me.PrimaryBox5.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.PrimaryBox5, "Расчетное значение")
        '
        'PrimaryBox2
        '
        Me.PrimaryBox2.AcceptsReturn = True
        Me.PrimaryBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox2, CType(2, Short))
        Me.PrimaryBox2.Location = New System.Drawing.Point(132, 180)
        Me.PrimaryBox2.MaxLength = 0
        Me.PrimaryBox2.Name = "PrimaryBox2"
        Me.PrimaryBox2.ReadOnly = True
        Me.PrimaryBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox2.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox2.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.PrimaryBox2, "Расчетное значение")
        '
        'PrimaryBox0
        '
        Me.PrimaryBox0.AcceptsReturn = True
        Me.PrimaryBox0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox0, CType(0, Short))
        Me.PrimaryBox0.Location = New System.Drawing.Point(162, 21)
        Me.PrimaryBox0.MaxLength = 0
        Me.PrimaryBox0.Name = "PrimaryBox0"
        Me.PrimaryBox0.ReadOnly = True
        Me.PrimaryBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox0.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox0.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.PrimaryBox0, "Расчетное значение")
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(402, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(48, 14)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Кф.д.ч.:"
        Me.ToolTip1.SetToolTip(Me.Label28, "Коэффициент длительной части")
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(111, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(48, 14)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "Кф.д.ч.:"
        Me.ToolTip1.SetToolTip(Me.Label34, "Коэффициент длительной части")
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
        Me._Text1_0.Location = New System.Drawing.Point(54, 426)
        Me._Text1_0.MaxLength = 0
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(142, 20)
        Me._Text1_0.TabIndex = 59
        Me._Text1_0.Text = "Text1"
        Me._Text1_0.Visible = False
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.Frame12)
        Me.Frame11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(525, 20)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(322, 370)
        Me.Frame11.TabIndex = 32
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Коэффициенты длительной части"
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.Frame13)
        Me.Frame12.Controls.Add(Me.Image5)
        Me.Frame12.Controls.Add(Me.Label41)
        Me.Frame12.Controls.Add(Me.Image2)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(12, 21)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(301, 337)
        Me.Frame12.TabIndex = 33
        Me.Frame12.TabStop = False
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me._Text2_6)
        Me.Frame13.Controls.Add(Me._Text2_9)
        Me.Frame13.Controls.Add(Me._Text2_7)
        Me.Frame13.Controls.Add(Me._Text2_10)
        Me.Frame13.Controls.Add(Me._Text2_8)
        Me.Frame13.Controls.Add(Me.Label40)
        Me.Frame13.Controls.Add(Me.Label39)
        Me.Frame13.Controls.Add(Me.Label38)
        Me.Frame13.Controls.Add(Me.Label37)
        Me.Frame13.Controls.Add(Me.Label36)
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(9, 174)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(277, 103)
        Me.Frame13.TabIndex = 34
        Me.Frame13.TabStop = False
        '
        '_Text2_6
        '
        Me._Text2_6.AcceptsReturn = True
        Me._Text2_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_6.ForeColor = System.Drawing.Color.Black
        Me.Text2.SetIndex(Me._Text2_6, CType(6, Short))
        Me._Text2_6.Location = New System.Drawing.Point(114, 15)
        Me._Text2_6.MaxLength = 0
        Me._Text2_6.Name = "_Text2_6"
        Me._Text2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_6.Size = New System.Drawing.Size(60, 20)
        Me._Text2_6.TabIndex = 39
        Me._Text2_6.Text = "1"
        '
        '_Text2_9
        '
        Me._Text2_9.AcceptsReturn = True
        Me._Text2_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_9, CType(9, Short))
        Me._Text2_9.Location = New System.Drawing.Point(198, 38)
        Me._Text2_9.MaxLength = 0
        Me._Text2_9.Name = "_Text2_9"
        Me._Text2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_9.Size = New System.Drawing.Size(60, 20)
        Me._Text2_9.TabIndex = 38
        Me._Text2_9.Text = "1"
        '
        '_Text2_7
        '
        Me._Text2_7.AcceptsReturn = True
        Me._Text2_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_7, CType(7, Short))
        Me._Text2_7.Location = New System.Drawing.Point(36, 37)
        Me._Text2_7.MaxLength = 0
        Me._Text2_7.Name = "_Text2_7"
        Me._Text2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_7.Size = New System.Drawing.Size(60, 20)
        Me._Text2_7.TabIndex = 37
        Me._Text2_7.Text = "1"
        '
        '_Text2_10
        '
        Me._Text2_10.AcceptsReturn = True
        Me._Text2_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_10, CType(10, Short))
        Me._Text2_10.Location = New System.Drawing.Point(198, 69)
        Me._Text2_10.MaxLength = 0
        Me._Text2_10.Name = "_Text2_10"
        Me._Text2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_10.Size = New System.Drawing.Size(60, 20)
        Me._Text2_10.TabIndex = 36
        Me._Text2_10.Text = "1"
        '
        '_Text2_8
        '
        Me._Text2_8.AcceptsReturn = True
        Me._Text2_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_8, CType(8, Short))
        Me._Text2_8.Location = New System.Drawing.Point(36, 68)
        Me._Text2_8.MaxLength = 0
        Me._Text2_8.Name = "_Text2_8"
        Me._Text2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_8.Size = New System.Drawing.Size(60, 20)
        Me._Text2_8.TabIndex = 35
        Me._Text2_8.Text = "1"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(90, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(21, 14)
        Me.Label40.TabIndex = 44
        Me.Label40.Text = "Pв"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(174, 41)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(24, 14)
        Me.Label39.TabIndex = 43
        Me.Label39.Text = "Мл"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(12, 41)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(24, 14)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Мп"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(174, 72)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(22, 14)
        Me.Label37.TabIndex = 41
        Me.Label37.Text = "Qл"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(12, 72)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(22, 14)
        Me.Label36.TabIndex = 40
        Me.Label36.Text = "Qп"
        '
        'Image5
        '
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5.Location = New System.Drawing.Point(30, 135)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(31, 19)
        Me.Image5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image5.TabIndex = 35
        Me.Image5.TabStop = False
        Me.Image5.Visible = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(12, 285)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(274, 49)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "Задайте значения коэффициентов длительной части по каждой нагрузке. Используется " &
    "при расчете на трещинообразование."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Image2
        '
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(9, 18)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(277, 154)
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image2.TabIndex = 46
        Me.Image2.TabStop = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ExtraBox)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Command14)
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.PrimaryBox12)
        Me.Frame1.Controls.Add(Me.PrimaryBox4)
        Me.Frame1.Controls.Add(Me.Check3)
        Me.Frame1.Controls.Add(Me.PrimaryBox29)
        Me.Frame1.Controls.Add(Me.Text21)
        Me.Frame1.Controls.Add(Me.Text20)
        Me.Frame1.Controls.Add(Me.Combo3)
        Me.Frame1.Controls.Add(Me.PrimaryBox28)
        Me.Frame1.Controls.Add(Me.PrimaryBox27)
        Me.Frame1.Controls.Add(Me.PrimaryBox26)
        Me.Frame1.Controls.Add(Me.PrimaryBox25)
        Me.Frame1.Controls.Add(Me.PrimaryBox24)
        Me.Frame1.Controls.Add(Me.PrimaryBox23)
        Me.Frame1.Controls.Add(Me.File1)
        Me.Frame1.Controls.Add(Me.Text6)
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me._Text2_0)
        Me.Frame1.Controls.Add(Me.Dir1)
        Me.Frame1.Controls.Add(Me.PrimaryBox11)
        Me.Frame1.Controls.Add(Me.PrimaryBox9)
        Me.Frame1.Controls.Add(Me.Command3)
        Me.Frame1.Controls.Add(Me.PrimaryBox8)
        Me.Frame1.Controls.Add(Me.PrimaryBox7)
        Me.Frame1.Controls.Add(Me.PrimaryBox6)
        Me.Frame1.Controls.Add(Me.PrimaryBox5)
        Me.Frame1.Controls.Add(Me.PrimaryBox3)
        Me.Frame1.Controls.Add(Me.PrimaryBox2)
        Me.Frame1.Controls.Add(Me.PrimaryBox1)
        Me.Frame1.Controls.Add(Me.PrimaryBox0)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label35)
        Me.Frame1.Controls.Add(Me.Label43)
        Me.Frame1.Controls.Add(Me._Label3_3)
        Me.Frame1.Controls.Add(Me.Label42)
        Me.Frame1.Controls.Add(Me.Label28)
        Me.Frame1.Controls.Add(Me.Label34)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me._Label3_0)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Image1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 20)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(517, 371)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Исходные данные (метры и тонны)"
        '
        'ExtraBox
        '
        Me.ExtraBox.AcceptsReturn = True
        Me.ExtraBox.BackColor = System.Drawing.SystemColors.Window
        Me.ExtraBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ExtraBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ExtraBox.Location = New System.Drawing.Point(408, 243)
        Me.ExtraBox.MaxLength = 0
        Me.ExtraBox.Name = "ExtraBox"
        Me.ExtraBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraBox.Size = New System.Drawing.Size(52, 20)
        Me.ExtraBox.TabIndex = 66
        Me.ExtraBox.Visible = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(441, 339)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(64, 25)
        Me.Check1.TabIndex = 65
        Me.Check1.Text = "Отчет"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Command14
        '
        Me.Command14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command14.Enabled = False
        Me.Command14.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14.Location = New System.Drawing.Point(369, 335)
        Me.Command14.Name = "Command14"
        Me.Command14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command14.Size = New System.Drawing.Size(66, 29)
        Me.Command14.TabIndex = 64
        Me.Command14.Text = "Схема"
        Me.Command14.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(366, 297)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(136, 18)
        Me.Check2.TabIndex = 63
        Me.Check2.Text = "Нагрузки зеркально"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(120, 54)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(80, 18)
        Me.Check3.TabIndex = 57
        Me.Check3.Text = "Угол p > 0"
        Me.Check3.UseVisualStyleBackColor = False
        '
        'File1
        '
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.Cursor = System.Windows.Forms.Cursors.Default
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(285, 180)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.*"
        Me.File1.Size = New System.Drawing.Size(37, 18)
        Me.File1.TabIndex = 27
        Me.File1.Visible = False
        '
        'Dir1
        '
        Me.Dir1.BackColor = System.Drawing.SystemColors.Window
        Me.Dir1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Dir1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Dir1.FormattingEnabled = True
        Me.Dir1.IntegralHeight = False
        Me.Dir1.Location = New System.Drawing.Point(498, 396)
        Me.Dir1.Name = "Dir1"
        Me.Dir1.Size = New System.Drawing.Size(25, 21)
        Me.Dir1.TabIndex = 16
        Me.Dir1.Visible = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(264, 335)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(103, 29)
        Me.Command3.TabIndex = 11
        Me.Command3.Text = "Расчет схемы"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'PrimaryBox7
        '
        Me.PrimaryBox7.AcceptsReturn = True
        Me.PrimaryBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox7, CType(7, Short))
        Me.PrimaryBox7.Location = New System.Drawing.Point(261, 273)
        Me.PrimaryBox7.MaxLength = 0
        Me.PrimaryBox7.Name = "PrimaryBox7"
        Me.PrimaryBox7.ReadOnly = True
        Me.PrimaryBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox7.Size = New System.Drawing.Size(53, 20)
        Me.PrimaryBox7.TabIndex = 4
        '
        'PrimaryBox3
        '
        Me.PrimaryBox3.AcceptsReturn = True
        Me.PrimaryBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PrimaryBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox3, CType(3, Short))
        Me.PrimaryBox3.Location = New System.Drawing.Point(330, 135)
        Me.PrimaryBox3.MaxLength = 0
        Me.PrimaryBox3.Name = "PrimaryBox3"
        Me.PrimaryBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox3.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox3.TabIndex = 6
        '
        'PrimaryBox1
        '
        Me.PrimaryBox1.AcceptsReturn = True
        Me.PrimaryBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimaryBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBoxes.SetIndex(Me.PrimaryBox1, CType(1, Short))
        Me.PrimaryBox1.Location = New System.Drawing.Point(45, 168)
        Me.PrimaryBox1.MaxLength = 0
        Me.PrimaryBox1.Name = "PrimaryBox1"
        Me.PrimaryBox1.ReadOnly = True
        Me.PrimaryBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryBox1.Size = New System.Drawing.Size(41, 20)
        Me.PrimaryBox1.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(51, 345)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(215, 17)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "- параметр задается в основном окне программы"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(92, 72)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(69, 14)
        Me.Label35.TabIndex = 58
        Me.Label35.Text = "р, градусы:"
        Me.Label35.Visible = False
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(423, 153)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(80, 21)
        Me.Label43.TabIndex = 52
        Me.Label43.Text = "CI ',CII ' т/м2:"
        '
        '_Label3_3
        '
        Me._Label3_3.AutoSize = True
        Me._Label3_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
        Me._Label3_3.Location = New System.Drawing.Point(420, 129)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(32, 14)
        Me._Label3_3.TabIndex = 48
        Me._Label3_3.Text = "YII ' :"
        Me._Label3_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(423, 105)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(29, 14)
        Me.Label42.TabIndex = 47
        Me.Label42.Text = "YI ' :"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Yellow
        Me.Label13.Location = New System.Drawing.Point(14, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(22, 14)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Qп"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(14, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(22, 14)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Qл"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(14, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(24, 14)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Мп"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(14, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(24, 14)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Мл"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(15, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(21, 14)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Pв"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(411, 189)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(92, 21)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "ФI ',ФII ' градус:"
        '
        '_Label3_0
        '
        Me._Label3_0.AutoSize = True
        Me._Label3_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(420, 84)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(85, 14)
        Me._Label3_0.TabIndex = 14
        Me._Label3_0.Text = "Засыпка т/м3 :"
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(392, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Q2 т/м2:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(111, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Q1 т/м2:"
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(6, 15)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(503, 320)
        Me.Image1.TabIndex = 67
        Me.Image1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(537, 405)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(499, 316)
        Me.Image4.TabIndex = 60
        Me.Image4.TabStop = False
        Me.Image4.Visible = False
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(-3, 414)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(499, 316)
        Me.Image3.TabIndex = 61
        Me.Image3.TabStop = False
        Me.Image3.Visible = False
        '
        'GroupMenuItemOne
        '
        Me.GroupMenuItemOne.Checked = True
        Me.GroupMenuItemOne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItemGroup.SetIndex(Me.GroupMenuItemOne, CType(1, Short))
        Me.GroupMenuItemOne.Name = "GroupMenuItemOne"
        Me.GroupMenuItemOne.Size = New System.Drawing.Size(159, 22)
        Me.GroupMenuItemOne.Text = "Менее 7 баллов"
        '
        'GroupMenuItemTwo
        '
        Me.MenuItemGroup.SetIndex(Me.GroupMenuItemTwo, CType(2, Short))
        Me.GroupMenuItemTwo.Name = "GroupMenuItemTwo"
        Me.GroupMenuItemTwo.Size = New System.Drawing.Size(159, 22)
        Me.GroupMenuItemTwo.Text = "7 баллов"
        '
        'GroupMenuItemThree
        '
        Me.MenuItemGroup.SetIndex(Me.GroupMenuItemThree, CType(3, Short))
        Me.GroupMenuItemThree.Name = "GroupMenuItemThree"
        Me.GroupMenuItemThree.Size = New System.Drawing.Size(159, 22)
        Me.GroupMenuItemThree.Text = "8 баллов"
        '
        'GroupMenuItemFour
        '
        Me.MenuItemGroup.SetIndex(Me.GroupMenuItemFour, CType(4, Short))
        Me.GroupMenuItemFour.Name = "GroupMenuItemFour"
        Me.GroupMenuItemFour.Size = New System.Drawing.Size(159, 22)
        Me.GroupMenuItemFour.Text = "9 баллов"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExtraMenuItem, Me.HelpMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(852, 24)
        Me.MainMenu1.TabIndex = 62
        '
        'ExtraMenuItem
        '
        Me.ExtraMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.rferfr, Me.MenuSeparatorOne, Me.ekdid1, Me.ekdid2, Me.OptionsSeparator, Me.SettingsMenuItem, Me.SettingsMenuItemOne, Me.SettingsMenuItemTwo})
        Me.ExtraMenuItem.Name = "ExtraMenuItem"
        Me.ExtraMenuItem.Size = New System.Drawing.Size(107, 20)
        Me.ExtraMenuItem.Text = "Дополнительно"
        '
        'rferfr
        '
        Me.rferfr.Checked = True
        Me.rferfr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rferfr.Name = "rferfr"
        Me.rferfr.Size = New System.Drawing.Size(529, 22)
        Me.rferfr.Text = "Учитывать пассивное давление грунта (Pb2, Er)"
        Me.rferfr.Visible = False
        '
        'MenuSeparatorOne
        '
        Me.MenuSeparatorOne.Name = "MenuSeparatorOne"
        Me.MenuSeparatorOne.Size = New System.Drawing.Size(526, 6)
        Me.MenuSeparatorOne.Visible = False
        '
        'ekdid1
        '
        Me.ekdid1.Checked = True
        Me.ekdid1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ekdid1.Name = "ekdid1"
        Me.ekdid1.Size = New System.Drawing.Size(529, 22)
        Me.ekdid1.Text = "Принять угол наклона расчетной плоскости к вертикали Е=arctg[(B1+b)/(h2+h)]"
        '
        'ekdid2
        '
        Me.ekdid2.Name = "ekdid2"
        Me.ekdid2.Size = New System.Drawing.Size(529, 22)
        Me.ekdid2.Text = "Принять угол наклона расчетной плоскости к вертикали Е=arctg (B1/h2)"
        '
        'OptionsSeparator
        '
        Me.OptionsSeparator.Name = "OptionsSeparator"
        Me.OptionsSeparator.Size = New System.Drawing.Size(526, 6)
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Name = "SettingsMenuItem"
        Me.SettingsMenuItem.Size = New System.Drawing.Size(529, 22)
        Me.SettingsMenuItem.Text = "Стена гладкая"
        '
        'SettingsMenuItemOne
        '
        Me.SettingsMenuItemOne.Name = "SettingsMenuItemOne"
        Me.SettingsMenuItemOne.Size = New System.Drawing.Size(529, 22)
        Me.SettingsMenuItemOne.Text = "Стена шероховатая"
        '
        'SettingsMenuItemTwo
        '
        Me.SettingsMenuItemTwo.Checked = True
        Me.SettingsMenuItemTwo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SettingsMenuItemTwo.Name = "SettingsMenuItemTwo"
        Me.SettingsMenuItemTwo.Size = New System.Drawing.Size(529, 22)
        Me.SettingsMenuItemTwo.Text = "Стена ступенчатая"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GroupMenuItemOne, Me.GroupMenuItemTwo, Me.GroupMenuItemThree, Me.GroupMenuItemFour})
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.HelpMenuItem.Text = "Сейсмика"
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'Form1_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(852, 397)
        Me.Controls.Add(Me._Text1_0)
        Me.Controls.Add(Me.Frame11)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Image4)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, -275)
        Me.MaximizeBox = False
        Me.Name = "Form1_"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZENMETRO - Ростверк - Подпорная стена (нагрузки на 1 м.п.)"
        Me.Frame11.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuItemGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputBoxes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

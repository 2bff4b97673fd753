Friend Partial Class fact_m
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fact_m))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._Check1_12 = New System.Windows.Forms.CheckBox
		Me._Check1_11 = New System.Windows.Forms.CheckBox
		Me._Check1_10 = New System.Windows.Forms.CheckBox
		Me.Text6 = New System.Windows.Forms.TextBox
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me._Check1_6 = New System.Windows.Forms.CheckBox
		Me._Check1_7 = New System.Windows.Forms.CheckBox
		Me.Command2 = New System.Windows.Forms.Button
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me._Check1_13 = New System.Windows.Forms.CheckBox
		Me._Check1_9 = New System.Windows.Forms.CheckBox
		Me._Check1_8 = New System.Windows.Forms.CheckBox
		Me._Check1_5 = New System.Windows.Forms.CheckBox
		Me._Check1_3 = New System.Windows.Forms.CheckBox
		Me._Check1_4 = New System.Windows.Forms.CheckBox
		Me._Check1_2 = New System.Windows.Forms.CheckBox
		Me._Check1_1 = New System.Windows.Forms.CheckBox
		Me._Check1_0 = New System.Windows.Forms.CheckBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Grid1 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Progress1 = New AxComctlLib.AxProgressBar
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.m_exp = New System.Windows.Forms.ToolStripMenuItem
		Me.m_copy = New System.Windows.Forms.ToolStripMenuItem
		Me.m_copy_img = New System.Windows.Forms.ToolStripMenuItem
		Me.m_copy_txt = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.m_ved_kust = New System.Windows.Forms.ToolStripMenuItem
		Me.m_min_zadel = New System.Windows.Forms.ToolStripMenuItem
		Me.m_min_zad_check = New System.Windows.Forms.ToolStripMenuItem
		Me.PdbMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.m_podl = New System.Windows.Forms.ToolStripMenuItem
		Me.m_podg = New System.Windows.Forms.ToolStripMenuItem
		Me.CheckBox1 = New System.Windows.Forms.CheckBox
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Progress1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._Check1_12)
		Me.Frame1.Controls.Add(Me._Check1_11)
		Me.Frame1.Controls.Add(Me._Check1_10)
		Me.Frame1.Controls.Add(Me.Text6)
		Me.Frame1.Controls.Add(Me.Text5)
		Me.Frame1.Controls.Add(Me.Text4)
		Me.Frame1.Controls.Add(Me.Frame4)
		Me.Frame1.Controls.Add(Me.Command2)
		Me.Frame1.Controls.Add(Me.Check2)
		Me.Frame1.Controls.Add(Me.Text3)
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Command1)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(6, 20)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(1135, 649)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'_Check1_12
		'
		Me._Check1_12.AutoSize = True
		Me._Check1_12.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_12.Checked = True
		Me._Check1_12.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_12, CType(12, Short))
		Me._Check1_12.Location = New System.Drawing.Point(708, 103)
		Me._Check1_12.Name = "_Check1_12"
		Me._Check1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_12.Size = New System.Drawing.Size(259, 18)
		Me._Check1_12.TabIndex = 32
		Me._Check1_12.Text = "Включить в тоннаж арматуру забивной сваи"
		Me._Check1_12.UseVisualStyleBackColor = False
		'
		'_Check1_11
		'
		Me._Check1_11.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_11.Checked = True
		Me._Check1_11.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_11, CType(11, Short))
		Me._Check1_11.Location = New System.Drawing.Point(1074, 103)
		Me._Check1_11.Name = "_Check1_11"
		Me._Check1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_11.Size = New System.Drawing.Size(55, 19)
		Me._Check1_11.TabIndex = 31
		Me._Check1_11.Text = "Сваи"
		Me._Check1_11.UseVisualStyleBackColor = False
		'
		'_Check1_10
		'
		Me._Check1_10.AutoSize = True
		Me._Check1_10.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_10.Checked = True
		Me._Check1_10.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_10, CType(10, Short))
		Me._Check1_10.Location = New System.Drawing.Point(996, 103)
		Me._Check1_10.Name = "_Check1_10"
		Me._Check1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_10.Size = New System.Drawing.Size(74, 18)
		Me._Check1_10.TabIndex = 30
		Me._Check1_10.Text = "Ростверк"
		Me._Check1_10.UseVisualStyleBackColor = False
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6.Location = New System.Drawing.Point(159, 119)
		Me.Text6.MaxLength = 0
		Me.Text6.Name = "Text6"
		Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text6.Size = New System.Drawing.Size(162, 20)
		Me.Text6.TabIndex = 29
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(651, 93)
		Me.Text5.MaxLength = 4
		Me.Text5.Name = "Text5"
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(40, 20)
		Me.Text5.TabIndex = 28
		Me.Text5.Text = "1"
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(511, 120)
		Me.Text4.MaxLength = 0
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(37, 20)
		Me.Text4.TabIndex = 24
		Me.Text4.Text = "Кс"
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._Check1_6)
		Me.Frame4.Controls.Add(Me._Check1_7)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(699, 9)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(199, 88)
		Me.Frame4.TabIndex = 19
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Дополнительные настройки"
		'
		'_Check1_6
		'
		Me._Check1_6.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_6.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
		Me._Check1_6.Location = New System.Drawing.Point(9, 14)
		Me._Check1_6.Name = "_Check1_6"
		Me._Check1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_6.Size = New System.Drawing.Size(157, 37)
		Me._Check1_6.TabIndex = 21
		Me._Check1_6.Text = "Принять одинаковый диаметр в подколоннике"
		Me._Check1_6.UseVisualStyleBackColor = False
		'
		'_Check1_7
		'
		Me._Check1_7.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_7.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
		Me._Check1_7.Location = New System.Drawing.Point(10, 50)
		Me._Check1_7.Name = "_Check1_7"
		Me._Check1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_7.Size = New System.Drawing.Size(187, 34)
		Me._Check1_7.TabIndex = 20
		Me._Check1_7.Text = "Принять одинаковый диаметр в каждой сетке в плитной части"
		Me._Check1_7.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Image = CType(resources.GetObject("Command2.Image"), System.Drawing.Image)
		Me.Command2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command2.Location = New System.Drawing.Point(1011, 15)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(112, 71)
		Me.Command2.TabIndex = 18
		Me.Command2.Text = "Расчет расхода материалов"
		Me.Command2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(552, 12)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(141, 42)
		Me.Check2.TabIndex = 17
		Me.Check2.Text = "Отображать на схеме фактические марки"
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(159, 101)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(162, 20)
		Me.Text3.TabIndex = 15
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(511, 102)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(37, 20)
		Me.Text2.TabIndex = 13
		Me.Text2.Text = "Рсм"
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.Color.White
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(651, 63)
		Me.Text1.MaxLength = 4
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(40, 20)
		Me.Text1.TabIndex = 11
		Me.Text1.Text = "1"
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Image = CType(resources.GetObject("Command1.Image"), System.Drawing.Image)
		Me.Command1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command1.Location = New System.Drawing.Point(900, 15)
		Me.Command1.Name = "Command1"
		Me.Command1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(109, 71)
		Me.Command1.TabIndex = 10
		Me.Command1.Text = "Выполнить назначение марок"
		Me.Command1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.CheckBox1)
		Me.Frame3.Controls.Add(Me._Check1_13)
		Me.Frame3.Controls.Add(Me._Check1_9)
		Me.Frame3.Controls.Add(Me._Check1_8)
		Me.Frame3.Controls.Add(Me._Check1_5)
		Me.Frame3.Controls.Add(Me._Check1_3)
		Me.Frame3.Controls.Add(Me._Check1_4)
		Me.Frame3.Controls.Add(Me._Check1_2)
		Me.Frame3.Controls.Add(Me._Check1_1)
		Me.Frame3.Controls.Add(Me._Check1_0)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(9, 9)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(538, 86)
		Me.Frame3.TabIndex = 3
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Параметры назначения марок ростверка (р) и куста (к)"
		'
		'_Check1_13
		'
		Me._Check1_13.AutoSize = True
		Me._Check1_13.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_13.Checked = True
		Me._Check1_13.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_13, CType(13, Short))
		Me._Check1_13.Location = New System.Drawing.Point(15, 49)
		Me._Check1_13.Name = "_Check1_13"
		Me._Check1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_13.Size = New System.Drawing.Size(169, 18)
		Me._Check1_13.TabIndex = 34
		Me._Check1_13.Text = "Фактическая длина сваи (к)"
		Me._Check1_13.UseVisualStyleBackColor = False
		'
		'_Check1_9
		'
		Me._Check1_9.AutoSize = True
		Me._Check1_9.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_9.Checked = True
		Me._Check1_9.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_9, CType(9, Short))
		Me._Check1_9.Location = New System.Drawing.Point(204, 49)
		Me._Check1_9.Name = "_Check1_9"
		Me._Check1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_9.Size = New System.Drawing.Size(118, 18)
		Me._Check1_9.TabIndex = 27
		Me._Check1_9.Text = "Класс бетона (рк)"
		Me._Check1_9.UseVisualStyleBackColor = False
		'
		'_Check1_8
		'
		Me._Check1_8.AutoSize = True
		Me._Check1_8.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_8.Checked = True
		Me._Check1_8.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_8, CType(8, Short))
		Me._Check1_8.Location = New System.Drawing.Point(372, 49)
		Me._Check1_8.Name = "_Check1_8"
		Me._Check1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_8.Size = New System.Drawing.Size(149, 18)
		Me._Check1_8.TabIndex = 26
		Me._Check1_8.Text = "Отметка верха сваи (к)"
		Me._Check1_8.UseVisualStyleBackColor = False
		'
		'_Check1_5
		'
		Me._Check1_5.AutoSize = True
		Me._Check1_5.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_5.Checked = True
		Me._Check1_5.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
		Me._Check1_5.Location = New System.Drawing.Point(372, 32)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_5.Size = New System.Drawing.Size(119, 18)
		Me._Check1_5.TabIndex = 9
		Me._Check1_5.Text = "Армирование (рк)"
		Me._Check1_5.UseVisualStyleBackColor = False
		'
		'_Check1_3
		'
		Me._Check1_3.AutoSize = True
		Me._Check1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_3.Checked = True
		Me._Check1_3.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
		Me._Check1_3.Location = New System.Drawing.Point(204, 15)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_3.Size = New System.Drawing.Size(152, 18)
		Me._Check1_3.TabIndex = 8
		Me._Check1_3.Text = "Марка анкерной базы (р)"
		Me._Check1_3.UseVisualStyleBackColor = False
		'
		'_Check1_4
		'
		Me._Check1_4.AutoSize = True
		Me._Check1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_4.Checked = True
		Me._Check1_4.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
		Me._Check1_4.Location = New System.Drawing.Point(372, 15)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_4.Size = New System.Drawing.Size(155, 18)
		Me._Check1_4.TabIndex = 7
		Me._Check1_4.Text = "Геометрия ростверка (р)"
		Me._Check1_4.UseVisualStyleBackColor = False
		'
		'_Check1_2
		'
		Me._Check1_2.AutoSize = True
		Me._Check1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_2.Checked = True
		Me._Check1_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
		Me._Check1_2.Location = New System.Drawing.Point(204, 32)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_2.Size = New System.Drawing.Size(130, 18)
		Me._Check1_2.TabIndex = 6
		Me._Check1_2.Text = "Размер подошвы (р)"
		Me._Check1_2.UseVisualStyleBackColor = False
		'
		'_Check1_1
		'
		Me._Check1_1.AutoSize = True
		Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
		Me._Check1_1.Location = New System.Drawing.Point(15, 32)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_1.Size = New System.Drawing.Size(165, 18)
		Me._Check1_1.TabIndex = 5
		Me._Check1_1.Text = "Заглубление ростверка (р)"
		Me._Check1_1.UseVisualStyleBackColor = False
		'
		'_Check1_0
		'
		Me._Check1_0.AutoSize = True
		Me._Check1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_0.Checked = True
		Me._Check1_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
		Me._Check1_0.Location = New System.Drawing.Point(15, 15)
		Me._Check1_0.Name = "_Check1_0"
		Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_0.Size = New System.Drawing.Size(139, 18)
		Me._Check1_0.TabIndex = 4
		Me._Check1_0.Text = "Высота ростверка (р)"
		Me._Check1_0.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Combo3)
		Me.Frame2.Controls.Add(Me.Combo2)
		Me.Frame2.Controls.Add(Me.Combo1)
		Me.Frame2.Controls.Add(Me.Grid1)
		Me.Frame2.Controls.Add(Me.Progress1)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(9, 144)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(1117, 494)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Результирующая таблица"
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.SystemColors.Window
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Location = New System.Drawing.Point(642, 273)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(136, 22)
		Me.Combo3.TabIndex = 35
		Me.Combo3.Text = "ComboBox1"
		Me.Combo3.Visible = False
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Location = New System.Drawing.Point(490, 236)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(136, 22)
		Me.Combo2.TabIndex = 34
		Me.Combo2.Text = "ComboBox1"
		Me.Combo2.Visible = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(432, 207)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(136, 22)
		Me.Combo1.Sorted = True
		Me.Combo1.TabIndex = 33
		Me.Combo1.Text = "Combo1"
		Me.Combo1.Visible = False
		'
		'Grid1
		'
		Me.Grid1.Location = New System.Drawing.Point(9, 19)
		Me.Grid1.Name = "Grid1"
		Me.Grid1.OcxState = CType(resources.GetObject("MS1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Grid1.Size = New System.Drawing.Size(1098, 469)
		Me.Grid1.TabIndex = 2
		'
		'Progress1
		'
		Me.Progress1.Location = New System.Drawing.Point(405, 276)
		Me.Progress1.Name = "Progress1"
		Me.Progress1.OcxState = CType(resources.GetObject("PB1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Progress1.Size = New System.Drawing.Size(346, 19)
		Me.Progress1.TabIndex = 22
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(405, 255)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(343, 16)
		Me.Label4.TabIndex = 23
		Me.Label4.Text = "Выполнение вычислений: 0%"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(552, 87)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(97, 28)
		Me.Label5.TabIndex = 25
		Me.Label5.Text = "Первый номер марки куста:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 104)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(151, 28)
		Me.Label3.TabIndex = 16
		Me.Label3.Text = "Номера исключения роств.: куст: "
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(327, 105)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(182, 31)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Буквенный индекс марки роств.:  куста: "
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(543, 57)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(103, 28)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "Первый номер марки ростверка:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Timer1
		'
		Me.Timer1.Interval = 10
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_exp, Me.m_copy, Me.PdbMenuItem})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(1152, 24)
		Me.MainMenu1.TabIndex = 1
		'
		'm_exp
		'
		Me.m_exp.Name = "m_exp"
		Me.m_exp.Size = New System.Drawing.Size(225, 20)
		Me.m_exp.Text = "Экспорт марок в DWG Конструктор"
		'
		'm_copy
		'
		Me.m_copy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_copy_img, Me.m_copy_txt, Me.ToolStripSeparator1, Me.m_ved_kust, Me.m_min_zadel, Me.m_min_zad_check})
		Me.m_copy.Name = "m_copy"
		Me.m_copy.Size = New System.Drawing.Size(66, 20)
		Me.m_copy.Text = "Таблица"
		'
		'm_copy_img
		'
		Me.m_copy_img.Name = "m_copy_img"
		Me.m_copy_img.Size = New System.Drawing.Size(610, 22)
		Me.m_copy_img.Text = "Копировать изображение"
		'
		'm_copy_txt
		'
		Me.m_copy_txt.Name = "m_copy_txt"
		Me.m_copy_txt.Size = New System.Drawing.Size(610, 22)
		Me.m_copy_txt.Text = "Копировать как текст"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(607, 6)
		'
		'm_ved_kust
		'
		Me.m_ved_kust.Name = "m_ved_kust"
		Me.m_ved_kust.Size = New System.Drawing.Size(610, 22)
		Me.m_ved_kust.Text = "Копировать таблицу ведомости кустов"
		'
		'm_min_zadel
		'
		Me.m_min_zadel.Name = "m_min_zadel"
		Me.m_min_zadel.Size = New System.Drawing.Size(610, 22)
		Me.m_min_zadel.Text = "500 - Минимальная заделка сборной сваи в ростверк при жесткой заделке, мм"
		'
		'm_min_zad_check
		'
		Me.m_min_zad_check.Name = "m_min_zad_check"
		Me.m_min_zad_check.Size = New System.Drawing.Size(610, 22)
		Me.m_min_zad_check.Text = "Минимальную длину жесткой заделки сборной сваи в ростверк принять по расчету анк" & _
			"еровки"
		'
		'PdbMenuItem
		'
		Me.PdbMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_podl, Me.m_podg})
		Me.PdbMenuItem.Name = "PdbMenuItem"
		Me.PdbMenuItem.Size = New System.Drawing.Size(152, 20)
		Me.PdbMenuItem.Text = "Подливка и подготовка"
		'
		'm_podl
		'
		Me.m_podl.Name = "m_podl"
		Me.m_podl.Size = New System.Drawing.Size(243, 22)
		Me.m_podl.Text = "50 - Толщина подливки, мм"
		'
		'm_podg
		'
		Me.m_podg.Name = "m_podg"
		Me.m_podg.Size = New System.Drawing.Size(243, 22)
		Me.m_podg.Text = "100 - Толщина подготовки, мм"
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckBox1.Checked = True
		Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox1.Location = New System.Drawing.Point(15, 66)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckBox1.Size = New System.Drawing.Size(175, 18)
		Me.CheckBox1.TabIndex = 35
		Me.CheckBox1.Text = "Фактическая марка куста (р)"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'fact_m
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1152, 679)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 49)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "fact_m"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Фактические марки ростверков, свайных кустов и расход материалов"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Progress1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class

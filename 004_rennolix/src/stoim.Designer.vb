<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class stoim
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _MS1_8 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame14 As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame13 As System.Windows.Forms.GroupBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Check7 As System.Windows.Forms.CheckBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Check6 As System.Windows.Forms.CheckBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Check5 As System.Windows.Forms.CheckBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Command44 As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_16 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_15 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_14 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_13 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_12 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_11 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_10 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_9 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_8 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_7 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check4_0 As System.Windows.Forms.CheckBox
	Public WithEvents Frame12 As System.Windows.Forms.GroupBox
	Public WithEvents _Check2_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check2_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check2_0 As System.Windows.Forms.CheckBox
	Public WithEvents Frame11 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame10 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_2 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_7 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_6 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_5 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_3 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_4 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _MS1_0 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Check2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents Check4 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents MS1 As AxMSFlexGridArray.AxMSFlexGridArray
	Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(stoim))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Frame14 = New System.Windows.Forms.GroupBox
		Me._MS1_8 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame13 = New System.Windows.Forms.GroupBox
		Me.Command1 = New System.Windows.Forms.Button
		Me._Option1_1 = New System.Windows.Forms.RadioButton
		Me._Option1_0 = New System.Windows.Forms.RadioButton
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Frame10 = New System.Windows.Forms.GroupBox
		Me.Check7 = New System.Windows.Forms.CheckBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Check6 = New System.Windows.Forms.CheckBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Check5 = New System.Windows.Forms.CheckBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Command44 = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Frame12 = New System.Windows.Forms.GroupBox
		Me._Check4_16 = New System.Windows.Forms.CheckBox
		Me._Check4_15 = New System.Windows.Forms.CheckBox
		Me._Check4_14 = New System.Windows.Forms.CheckBox
		Me._Check4_13 = New System.Windows.Forms.CheckBox
		Me._Check4_12 = New System.Windows.Forms.CheckBox
		Me._Check4_11 = New System.Windows.Forms.CheckBox
		Me._Check4_10 = New System.Windows.Forms.CheckBox
		Me._Check4_9 = New System.Windows.Forms.CheckBox
		Me._Check4_8 = New System.Windows.Forms.CheckBox
		Me._Check4_7 = New System.Windows.Forms.CheckBox
		Me._Check4_6 = New System.Windows.Forms.CheckBox
		Me._Check4_5 = New System.Windows.Forms.CheckBox
		Me._Check4_4 = New System.Windows.Forms.CheckBox
		Me._Check4_3 = New System.Windows.Forms.CheckBox
		Me._Check4_2 = New System.Windows.Forms.CheckBox
		Me._Check4_1 = New System.Windows.Forms.CheckBox
		Me._Check4_0 = New System.Windows.Forms.CheckBox
		Me.Frame11 = New System.Windows.Forms.GroupBox
		Me._Check2_2 = New System.Windows.Forms.CheckBox
		Me._Check2_1 = New System.Windows.Forms.CheckBox
		Me._Check2_0 = New System.Windows.Forms.CheckBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame9 = New System.Windows.Forms.GroupBox
		Me._MS1_2 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame8 = New System.Windows.Forms.GroupBox
		Me._MS1_7 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame7 = New System.Windows.Forms.GroupBox
		Me._MS1_6 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me._MS1_5 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me._MS1_3 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me._MS1_4 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me._MS1_1 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me._MS1_0 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Label3 = New System.Windows.Forms.Label
		Me.Check2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Check4 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.MS1 = New AxMSFlexGridArray.AxMSFlexGridArray(Me.components)
		Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Frame1.SuspendLayout()
		Me.Frame14.SuspendLayout()
		CType(Me._MS1_8, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame13.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me.Frame12.SuspendLayout()
		Me.Frame11.SuspendLayout()
		Me.Frame9.SuspendLayout()
		CType(Me._MS1_2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame8.SuspendLayout()
		CType(Me._MS1_7, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame7.SuspendLayout()
		CType(Me._MS1_6, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame5.SuspendLayout()
		CType(Me._MS1_5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame4.SuspendLayout()
		CType(Me._MS1_3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame6.SuspendLayout()
		CType(Me._MS1_4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame3.SuspendLayout()
		CType(Me._MS1_1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		CType(Me._MS1_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Frame14)
		Me.Frame1.Controls.Add(Me.Frame13)
		Me.Frame1.Controls.Add(Me.Text3)
		Me.Frame1.Controls.Add(Me.Frame10)
		Me.Frame1.Controls.Add(Me.Frame9)
		Me.Frame1.Controls.Add(Me.Frame8)
		Me.Frame1.Controls.Add(Me.Frame7)
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Frame4)
		Me.Frame1.Controls.Add(Me.Frame6)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(6, 4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(977, 587)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'Frame14
		'
		Me.Frame14.BackColor = System.Drawing.SystemColors.Control
		Me.Frame14.Controls.Add(Me._MS1_8)
		Me.Frame14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame14.Location = New System.Drawing.Point(562, 202)
		Me.Frame14.Name = "Frame14"
		Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame14.Size = New System.Drawing.Size(408, 190)
		Me.Frame14.TabIndex = 54
		Me.Frame14.TabStop = False
		Me.Frame14.Text = "Пустотное  бурение лидерных скважин за 1м.п."
		'
		'_MS1_8
		'
		Me.MS1.SetIndex(Me._MS1_8, CType(8, Short))
		Me._MS1_8.Location = New System.Drawing.Point(9, 19)
		Me._MS1_8.Name = "_MS1_8"
		Me._MS1_8.OcxState = CType(resources.GetObject("_MS1_8.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_8.Rows = 9
		Me._MS1_8.Cols = 4
		Me._MS1_8.Size = New System.Drawing.Size(390, 165)
		Me._MS1_8.TabIndex = 55
		'
		'Frame13
		'
		Me.Frame13.BackColor = System.Drawing.SystemColors.Control
		Me.Frame13.Controls.Add(Me.Command1)
		Me.Frame13.Controls.Add(Me._Option1_1)
		Me.Frame13.Controls.Add(Me._Option1_0)
		Me.Frame13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame13.Location = New System.Drawing.Point(444, 122)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame13.Size = New System.Drawing.Size(109, 80)
		Me.Frame13.TabIndex = 51
		Me.Frame13.TabStop = False
		Me.Frame13.Text = "Бурение"
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(18, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(81, 58)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(21, 20)
		Me.Command1.TabIndex = 56
		Me.Command1.Text = "?"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'_Option1_1
		'
		Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
		Me._Option1_1.Location = New System.Drawing.Point(4, 44)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_1.Size = New System.Drawing.Size(92, 31)
		Me._Option1_1.TabIndex = 53
		Me._Option1_1.TabStop = True
		Me._Option1_1.Text = "Низкоскорос-тное"
		Me._Option1_1.UseVisualStyleBackColor = False
		'
		'_Option1_0
		'
		Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_0.Checked = True
		Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_0.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
		Me._Option1_0.Location = New System.Drawing.Point(4, 15)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_0.Size = New System.Drawing.Size(100, 31)
		Me._Option1_0.TabIndex = 52
		Me._Option1_0.TabStop = True
		Me._Option1_0.Text = "Высокоскорос-тное"
		Me._Option1_0.UseVisualStyleBackColor = False
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(831, 485)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(43, 20)
		Me.Text3.TabIndex = 49
		Me.Text3.Text = "200"
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me.Check7)
		Me.Frame10.Controls.Add(Me.Combo2)
		Me.Frame10.Controls.Add(Me.Check6)
		Me.Frame10.Controls.Add(Me.Text2)
		Me.Frame10.Controls.Add(Me.Check5)
		Me.Frame10.Controls.Add(Me.Combo1)
		Me.Frame10.Controls.Add(Me.Command44)
		Me.Frame10.Controls.Add(Me.Text1)
		Me.Frame10.Controls.Add(Me.Check3)
		Me.Frame10.Controls.Add(Me.Frame12)
		Me.Frame10.Controls.Add(Me.Frame11)
		Me.Frame10.Controls.Add(Me.Check1)
		Me.Frame10.Controls.Add(Me.Label2)
		Me.Frame10.Controls.Add(Me.Label1)
		Me.Frame10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame10.Location = New System.Drawing.Point(14, 274)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame10.Size = New System.Drawing.Size(536, 220)
		Me.Frame10.TabIndex = 17
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Параметры оптимизации"
		'
		'Check7
		'
		Me.Check7.BackColor = System.Drawing.SystemColors.Control
		Me.Check7.Checked = True
		Me.Check7.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check7.Location = New System.Drawing.Point(444, 87)
		Me.Check7.Name = "Check7"
		Me.Check7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check7.Size = New System.Drawing.Size(87, 89)
		Me.Check7.TabIndex = 59
		Me.Check7.Text = "Учитывать уплотнение грунта засыпки"
		Me.Check7.UseVisualStyleBackColor = False
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.ForeColor = System.Drawing.Color.White
		Me.Combo2.Items.AddRange(New Object() {"3 км", "5 км", "10 км", "15 км"})
		Me.Combo2.Location = New System.Drawing.Point(227, 62)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(63, 22)
		Me.Combo2.TabIndex = 58
		Me.Combo2.Text = "Combo1"
		'
		'Check6
		'
		Me.Check6.BackColor = System.Drawing.SystemColors.Control
		Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check6.Location = New System.Drawing.Point(9, 61)
		Me.Check6.Name = "Check6"
		Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check6.Size = New System.Drawing.Size(258, 25)
		Me.Check6.TabIndex = 57
		Me.Check6.Text = "Учитывать привоз грунта засыпки на"
		Me.Check6.UseVisualStyleBackColor = False
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(434, 188)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(43, 20)
		Me.Text2.TabIndex = 48
		Me.Text2.Text = "50"
		'
		'Check5
		'
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check5.Location = New System.Drawing.Point(350, 62)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(168, 28)
		Me.Check5.TabIndex = 46
		Me.Check5.Text = "Учитывать водопонижение"
		Me.Check5.UseVisualStyleBackColor = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.ForeColor = System.Drawing.Color.White
		Me.Combo1.Items.AddRange(New Object() {"3 км", "5 км", "10 км", "15 км"})
		Me.Combo1.Location = New System.Drawing.Point(189, 38)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(63, 22)
		Me.Combo1.TabIndex = 45
		Me.Combo1.Text = "Combo1"
		'
		'Command44
		'
		Me.Command44.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(18, Byte), Integer))
		Me.Command44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command44.Location = New System.Drawing.Point(483, 186)
		Me.Command44.Name = "Command44"
		Me.Command44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command44.Size = New System.Drawing.Size(21, 21)
		Me.Command44.TabIndex = 44
		Me.Command44.Text = "?"
		Me.Command44.UseVisualStyleBackColor = False
		Me.Command44.Visible = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(233, 188)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(43, 20)
		Me.Text1.TabIndex = 43
		Me.Text1.Text = "50"
		'
		'Check3
		'
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(10, 35)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(172, 28)
		Me.Check3.TabIndex = 25
		Me.Check3.Text = "Учитывать вывоз грунта на"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Frame12
		'
		Me.Frame12.BackColor = System.Drawing.SystemColors.Control
		Me.Frame12.Controls.Add(Me._Check4_16)
		Me.Frame12.Controls.Add(Me._Check4_15)
		Me.Frame12.Controls.Add(Me._Check4_14)
		Me.Frame12.Controls.Add(Me._Check4_13)
		Me.Frame12.Controls.Add(Me._Check4_12)
		Me.Frame12.Controls.Add(Me._Check4_11)
		Me.Frame12.Controls.Add(Me._Check4_10)
		Me.Frame12.Controls.Add(Me._Check4_9)
		Me.Frame12.Controls.Add(Me._Check4_8)
		Me.Frame12.Controls.Add(Me._Check4_7)
		Me.Frame12.Controls.Add(Me._Check4_6)
		Me.Frame12.Controls.Add(Me._Check4_5)
		Me.Frame12.Controls.Add(Me._Check4_4)
		Me.Frame12.Controls.Add(Me._Check4_3)
		Me.Frame12.Controls.Add(Me._Check4_2)
		Me.Frame12.Controls.Add(Me._Check4_1)
		Me.Frame12.Controls.Add(Me._Check4_0)
		Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame12.Location = New System.Drawing.Point(10, 87)
		Me.Frame12.Name = "Frame12"
		Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame12.Size = New System.Drawing.Size(429, 97)
		Me.Frame12.TabIndex = 23
		Me.Frame12.TabStop = False
		Me.Frame12.Text = "Перебираемые сечения буронабивных свай при подборе куста"
		'
		'_Check4_16
		'
		Me._Check4_16.AutoSize = True
		Me._Check4_16.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_16, CType(16, Short))
		Me._Check4_16.Location = New System.Drawing.Point(359, 68)
		Me._Check4_16.Name = "_Check4_16"
		Me._Check4_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_16.Size = New System.Drawing.Size(69, 18)
		Me._Check4_16.TabIndex = 41
		Me._Check4_16.Text = "1500 мм"
		Me._Check4_16.UseVisualStyleBackColor = False
		'
		'_Check4_15
		'
		Me._Check4_15.AutoSize = True
		Me._Check4_15.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_15, CType(15, Short))
		Me._Check4_15.Location = New System.Drawing.Point(285, 68)
		Me._Check4_15.Name = "_Check4_15"
		Me._Check4_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_15.Size = New System.Drawing.Size(69, 18)
		Me._Check4_15.TabIndex = 40
		Me._Check4_15.Text = "1480 мм"
		Me._Check4_15.UseVisualStyleBackColor = False
		'
		'_Check4_14
		'
		Me._Check4_14.AutoSize = True
		Me._Check4_14.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_14, CType(14, Short))
		Me._Check4_14.Location = New System.Drawing.Point(215, 68)
		Me._Check4_14.Name = "_Check4_14"
		Me._Check4_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_14.Size = New System.Drawing.Size(69, 18)
		Me._Check4_14.TabIndex = 39
		Me._Check4_14.Text = "1350 мм"
		Me._Check4_14.UseVisualStyleBackColor = False
		'
		'_Check4_13
		'
		Me._Check4_13.AutoSize = True
		Me._Check4_13.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_13, CType(13, Short))
		Me._Check4_13.Location = New System.Drawing.Point(142, 68)
		Me._Check4_13.Name = "_Check4_13"
		Me._Check4_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_13.Size = New System.Drawing.Size(69, 18)
		Me._Check4_13.TabIndex = 38
		Me._Check4_13.Text = "1300 мм"
		Me._Check4_13.UseVisualStyleBackColor = False
		'
		'_Check4_12
		'
		Me._Check4_12.AutoSize = True
		Me._Check4_12.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_12, CType(12, Short))
		Me._Check4_12.Location = New System.Drawing.Point(73, 68)
		Me._Check4_12.Name = "_Check4_12"
		Me._Check4_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_12.Size = New System.Drawing.Size(69, 18)
		Me._Check4_12.TabIndex = 37
		Me._Check4_12.Text = "1280 мм"
		Me._Check4_12.UseVisualStyleBackColor = False
		'
		'_Check4_11
		'
		Me._Check4_11.AutoSize = True
		Me._Check4_11.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_11, CType(11, Short))
		Me._Check4_11.Location = New System.Drawing.Point(6, 68)
		Me._Check4_11.Name = "_Check4_11"
		Me._Check4_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_11.Size = New System.Drawing.Size(69, 18)
		Me._Check4_11.TabIndex = 36
		Me._Check4_11.Text = "1200 мм"
		Me._Check4_11.UseVisualStyleBackColor = False
		'
		'_Check4_10
		'
		Me._Check4_10.AutoSize = True
		Me._Check4_10.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_10, CType(10, Short))
		Me._Check4_10.Location = New System.Drawing.Point(300, 46)
		Me._Check4_10.Name = "_Check4_10"
		Me._Check4_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_10.Size = New System.Drawing.Size(68, 18)
		Me._Check4_10.TabIndex = 35
		Me._Check4_10.Text = "1180 мм"
		Me._Check4_10.UseVisualStyleBackColor = False
		'
		'_Check4_9
		'
		Me._Check4_9.AutoSize = True
		Me._Check4_9.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_9, CType(9, Short))
		Me._Check4_9.Location = New System.Drawing.Point(220, 46)
		Me._Check4_9.Name = "_Check4_9"
		Me._Check4_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_9.Size = New System.Drawing.Size(69, 18)
		Me._Check4_9.TabIndex = 34
		Me._Check4_9.Text = "1080 мм"
		Me._Check4_9.UseVisualStyleBackColor = False
		'
		'_Check4_8
		'
		Me._Check4_8.AutoSize = True
		Me._Check4_8.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_8, CType(8, Short))
		Me._Check4_8.Location = New System.Drawing.Point(146, 46)
		Me._Check4_8.Name = "_Check4_8"
		Me._Check4_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_8.Size = New System.Drawing.Size(69, 18)
		Me._Check4_8.TabIndex = 33
		Me._Check4_8.Text = "1030 мм"
		Me._Check4_8.UseVisualStyleBackColor = False
		'
		'_Check4_7
		'
		Me._Check4_7.AutoSize = True
		Me._Check4_7.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_7, CType(7, Short))
		Me._Check4_7.Location = New System.Drawing.Point(77, 46)
		Me._Check4_7.Name = "_Check4_7"
		Me._Check4_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_7.Size = New System.Drawing.Size(69, 18)
		Me._Check4_7.TabIndex = 32
		Me._Check4_7.Text = "1000 мм"
		Me._Check4_7.UseVisualStyleBackColor = False
		'
		'_Check4_6
		'
		Me._Check4_6.AutoSize = True
		Me._Check4_6.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_6, CType(6, Short))
		Me._Check4_6.Location = New System.Drawing.Point(13, 46)
		Me._Check4_6.Name = "_Check4_6"
		Me._Check4_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_6.Size = New System.Drawing.Size(63, 18)
		Me._Check4_6.TabIndex = 31
		Me._Check4_6.Text = "880 мм"
		Me._Check4_6.UseVisualStyleBackColor = False
		'
		'_Check4_5
		'
		Me._Check4_5.AutoSize = True
		Me._Check4_5.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_5, CType(5, Short))
		Me._Check4_5.Location = New System.Drawing.Point(352, 23)
		Me._Check4_5.Name = "_Check4_5"
		Me._Check4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_5.Size = New System.Drawing.Size(63, 18)
		Me._Check4_5.TabIndex = 30
		Me._Check4_5.Text = "800 мм"
		Me._Check4_5.UseVisualStyleBackColor = False
		'
		'_Check4_4
		'
		Me._Check4_4.AutoSize = True
		Me._Check4_4.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_4, CType(4, Short))
		Me._Check4_4.Location = New System.Drawing.Point(286, 23)
		Me._Check4_4.Name = "_Check4_4"
		Me._Check4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_4.Size = New System.Drawing.Size(63, 18)
		Me._Check4_4.TabIndex = 29
		Me._Check4_4.Text = "750 мм"
		Me._Check4_4.UseVisualStyleBackColor = False
		'
		'_Check4_3
		'
		Me._Check4_3.AutoSize = True
		Me._Check4_3.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_3, CType(3, Short))
		Me._Check4_3.Location = New System.Drawing.Point(219, 23)
		Me._Check4_3.Name = "_Check4_3"
		Me._Check4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_3.Size = New System.Drawing.Size(63, 18)
		Me._Check4_3.TabIndex = 28
		Me._Check4_3.Text = "730 мм"
		Me._Check4_3.UseVisualStyleBackColor = False
		'
		'_Check4_2
		'
		Me._Check4_2.AutoSize = True
		Me._Check4_2.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_2, CType(2, Short))
		Me._Check4_2.Location = New System.Drawing.Point(153, 23)
		Me._Check4_2.Name = "_Check4_2"
		Me._Check4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_2.Size = New System.Drawing.Size(63, 18)
		Me._Check4_2.TabIndex = 27
		Me._Check4_2.Text = "700 мм"
		Me._Check4_2.UseVisualStyleBackColor = False
		'
		'_Check4_1
		'
		Me._Check4_1.AutoSize = True
		Me._Check4_1.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_1, CType(1, Short))
		Me._Check4_1.Location = New System.Drawing.Point(86, 23)
		Me._Check4_1.Name = "_Check4_1"
		Me._Check4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_1.Size = New System.Drawing.Size(63, 18)
		Me._Check4_1.TabIndex = 26
		Me._Check4_1.Text = "620 мм"
		Me._Check4_1.UseVisualStyleBackColor = False
		'
		'_Check4_0
		'
		Me._Check4_0.AutoSize = True
		Me._Check4_0.BackColor = System.Drawing.SystemColors.Control
		Me._Check4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check4_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check4_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.SetIndex(Me._Check4_0, CType(0, Short))
		Me._Check4_0.Location = New System.Drawing.Point(19, 23)
		Me._Check4_0.Name = "_Check4_0"
		Me._Check4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check4_0.Size = New System.Drawing.Size(63, 18)
		Me._Check4_0.TabIndex = 24
		Me._Check4_0.Text = "600 мм"
		Me._Check4_0.UseVisualStyleBackColor = False
		'
		'Frame11
		'
		Me.Frame11.BackColor = System.Drawing.SystemColors.Control
		Me.Frame11.Controls.Add(Me._Check2_2)
		Me.Frame11.Controls.Add(Me._Check2_1)
		Me.Frame11.Controls.Add(Me._Check2_0)
		Me.Frame11.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame11.Location = New System.Drawing.Point(303, 12)
		Me.Frame11.Name = "Frame11"
		Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame11.Size = New System.Drawing.Size(223, 47)
		Me.Frame11.TabIndex = 19
		Me.Frame11.TabStop = False
		Me.Frame11.Text = "Перебираемые сечения забивных свай"
		'
		'_Check2_2
		'
		Me._Check2_2.AutoSize = True
		Me._Check2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Check2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(Me._Check2_2, CType(2, Short))
		Me._Check2_2.Location = New System.Drawing.Point(155, 21)
		Me._Check2_2.Name = "_Check2_2"
		Me._Check2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_2.Size = New System.Drawing.Size(63, 18)
		Me._Check2_2.TabIndex = 22
		Me._Check2_2.Text = "400 мм"
		Me._Check2_2.UseVisualStyleBackColor = False
		'
		'_Check2_1
		'
		Me._Check2_1.AutoSize = True
		Me._Check2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Check2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(Me._Check2_1, CType(1, Short))
		Me._Check2_1.Location = New System.Drawing.Point(86, 21)
		Me._Check2_1.Name = "_Check2_1"
		Me._Check2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_1.Size = New System.Drawing.Size(63, 18)
		Me._Check2_1.TabIndex = 21
		Me._Check2_1.Text = "350 мм"
		Me._Check2_1.UseVisualStyleBackColor = False
		'
		'_Check2_0
		'
		Me._Check2_0.AutoSize = True
		Me._Check2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Check2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(Me._Check2_0, CType(0, Short))
		Me._Check2_0.Location = New System.Drawing.Point(13, 21)
		Me._Check2_0.Name = "_Check2_0"
		Me._Check2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_0.Size = New System.Drawing.Size(63, 18)
		Me._Check2_0.TabIndex = 20
		Me._Check2_0.Text = "300 мм"
		Me._Check2_0.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(10, 15)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(258, 28)
		Me.Check1.TabIndex = 18
		Me.Check1.Text = "Засыпку выполнять извлеченным грунтом"
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(283, 191)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(148, 19)
		Me.Label2.TabIndex = 47
		Me.Label2.Text = "на 1 м3 буронабивной сваи:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(13, 191)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(221, 19)
		Me.Label1.TabIndex = 42
		Me.Label1.Text = "Расход арматуры в кг на 1 м3 ростверка:"
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me._MS1_2)
		Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(198, 124)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(239, 80)
		Me.Frame9.TabIndex = 15
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "Транспортировка грунта за 100 тонн"
		'
		'_MS1_2
		'
		Me.MS1.SetIndex(Me._MS1_2, CType(2, Short))
		Me._MS1_2.Location = New System.Drawing.Point(9, 19)
		Me._MS1_2.Name = "_MS1_2"
		Me._MS1_2.OcxState = CType(resources.GetObject("_MS1_2.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_2.Rows = 2
		Me._MS1_2.Cols = 4
		Me._MS1_2.Size = New System.Drawing.Size(220, 44)
		Me._MS1_2.TabIndex = 16
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me._MS1_7)
		Me.Frame8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(12, 504)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(954, 73)
		Me.Frame8.TabIndex = 13
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Прочее"
		'
		'_MS1_7
		'
		Me.MS1.SetIndex(Me._MS1_7, CType(7, Short))
		Me._MS1_7.Location = New System.Drawing.Point(32, 19)
		Me._MS1_7.Name = "_MS1_7"
		Me._MS1_7.OcxState = CType(resources.GetObject("_MS1_7.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_7.Rows = 2
		Me._MS1_7.Cols = 7
		Me._MS1_7.Size = New System.Drawing.Size(898, 44)
		Me._MS1_7.TabIndex = 14
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me._MS1_6)
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(561, 403)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(314, 68)
		Me.Frame7.TabIndex = 11
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Бетонирование ростверка за 1м3"
		'
		'_MS1_6
		'
		Me.MS1.SetIndex(Me._MS1_6, CType(6, Short))
		Me._MS1_6.Location = New System.Drawing.Point(9, 19)
		Me._MS1_6.Name = "_MS1_6"
		Me._MS1_6.OcxState = CType(resources.GetObject("_MS1_6.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_6.Rows = 2
		Me._MS1_6.Cols = 5
		Me._MS1_6.Size = New System.Drawing.Size(299, 44)
		Me._MS1_6.TabIndex = 12
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me._MS1_5)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(598, 38)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(408, 190)
		Me.Frame5.TabIndex = 7
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Устройство буронабивных свай низкоскоростным бурением за 1м3"
		Me.Frame5.Visible = False
		'
		'_MS1_5
		'
		Me.MS1.SetIndex(Me._MS1_5, CType(5, Short))
		Me._MS1_5.Location = New System.Drawing.Point(9, 19)
		Me._MS1_5.Name = "_MS1_5"
		Me._MS1_5.OcxState = CType(resources.GetObject("_MS1_5.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_5.Rows = 9
		Me._MS1_5.Cols = 5
		Me._MS1_5.Size = New System.Drawing.Size(387, 165)
		Me._MS1_5.TabIndex = 8
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._MS1_3)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(561, 10)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(408, 190)
		Me.Frame4.TabIndex = 5
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Устройство буронабивных свай высокоскоростным бурением за 1м3"
		'
		'_MS1_3
		'
		Me.MS1.SetIndex(Me._MS1_3, CType(3, Short))
		Me._MS1_3.Location = New System.Drawing.Point(9, 19)
		Me._MS1_3.Name = "_MS1_3"
		Me._MS1_3.OcxState = CType(resources.GetObject("_MS1_3.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_3.Rows = 9
		Me._MS1_3.Cols = 5
		Me._MS1_3.Size = New System.Drawing.Size(390, 165)
		Me._MS1_3.TabIndex = 6
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me._MS1_4)
		Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(12, 204)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(539, 71)
		Me.Frame6.TabIndex = 9
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Бетон за 1м3"
		'
		'_MS1_4
		'
		Me.MS1.SetIndex(Me._MS1_4, CType(4, Short))
		Me._MS1_4.Location = New System.Drawing.Point(9, 19)
		Me._MS1_4.Name = "_MS1_4"
		Me._MS1_4.OcxState = CType(resources.GetObject("_MS1_4.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_4.Rows = 2
		Me._MS1_4.Cols = 13
		Me._MS1_4.Size = New System.Drawing.Size(480, 45)
		Me._MS1_4.TabIndex = 10
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me._MS1_1)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(198, 10)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(357, 106)
		Me.Frame3.TabIndex = 3
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Забивка свай за 1 м3"
		'
		'_MS1_1
		'
		Me.MS1.SetIndex(Me._MS1_1, CType(1, Short))
		Me._MS1_1.Location = New System.Drawing.Point(9, 19)
		Me._MS1_1.Name = "_MS1_1"
		Me._MS1_1.OcxState = CType(resources.GetObject("_MS1_1.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_1.Rows = 4
		Me._MS1_1.Cols = 5
		Me._MS1_1.Size = New System.Drawing.Size(337, 80)
		Me._MS1_1.TabIndex = 4
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._MS1_0)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(13, 10)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(177, 194)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Разработка грунта за 1000м3"
		'
		'_MS1_0
		'
		Me.MS1.SetIndex(Me._MS1_0, CType(0, Short))
		Me._MS1_0.Location = New System.Drawing.Point(9, 19)
		Me._MS1_0.Name = "_MS1_0"
		Me._MS1_0.OcxState = CType(resources.GetObject("_MS1_0.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS1_0.Rows = 9
		Me._MS1_0.Cols = 2
		Me._MS1_0.Size = New System.Drawing.Size(149, 166)
		Me._MS1_0.TabIndex = 2
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(561, 474)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(262, 29)
		Me.Label3.TabIndex = 50
		Me.Label3.Text = "При подборе сечения сваи принимать расстояние от края сваи до края ростверка, мм:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'stoim
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(991, 599)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 26)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "stoim"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Стоимость материалов и работ в базе, руб"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame14.ResumeLayout(False)
		CType(Me._MS1_8, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame13.ResumeLayout(False)
		Me.Frame10.ResumeLayout(False)
		Me.Frame10.PerformLayout()
		Me.Frame12.ResumeLayout(False)
		Me.Frame12.PerformLayout()
		Me.Frame11.ResumeLayout(False)
		Me.Frame11.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		CType(Me._MS1_2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame8.ResumeLayout(False)
		CType(Me._MS1_7, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame7.ResumeLayout(False)
		CType(Me._MS1_6, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame5.ResumeLayout(False)
		CType(Me._MS1_5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame4.ResumeLayout(False)
		CType(Me._MS1_3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame6.ResumeLayout(False)
		CType(Me._MS1_4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame3.ResumeLayout(False)
		CType(Me._MS1_1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		CType(Me._MS1_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Check2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Check4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class

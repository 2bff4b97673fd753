Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command26 = New System.Windows.Forms.Button()
		Me.Text23 = New System.Windows.Forms.TextBox()
		Me.Text24 = New System.Windows.Forms.TextBox()
		Me._Text8_1 = New System.Windows.Forms.TextBox()
		Me._Text8_0 = New System.Windows.Forms.TextBox()
		Me._Text8_3 = New System.Windows.Forms.TextBox()
		Me._Text8_2 = New System.Windows.Forms.TextBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Combo10 = New System.Windows.Forms.ComboBox()
		Me._Text2_3 = New System.Windows.Forms.TextBox()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Combo4 = New System.Windows.Forms.ComboBox()
		Me._Text1_1 = New System.Windows.Forms.TextBox()
		Me._Text1_20 = New System.Windows.Forms.TextBox()
		Me.Combo5 = New System.Windows.Forms.ComboBox()
		Me.Combo6 = New System.Windows.Forms.ComboBox()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me._Text2_34 = New System.Windows.Forms.TextBox()
		Me._Text2_33 = New System.Windows.Forms.TextBox()
		Me._Text2_32 = New System.Windows.Forms.TextBox()
		Me._Text2_25 = New System.Windows.Forms.TextBox()
		Me._Text2_24 = New System.Windows.Forms.TextBox()
		Me.Label48 = New System.Windows.Forms.Label()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me._Text1_5 = New System.Windows.Forms.TextBox()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.txtKey = New System.Windows.Forms.TextBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.RadioButton5 = New System.Windows.Forms.RadioButton()
		Me.RadioButton4 = New System.Windows.Forms.RadioButton()
		Me.RadioButton3 = New System.Windows.Forms.RadioButton()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Check5 = New System.Windows.Forms.CheckBox()
		Me.Frame11 = New System.Windows.Forms.GroupBox()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me.ProgressBar1 = New AxComctlLib.AxProgressBar()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Frame10 = New System.Windows.Forms.GroupBox()
		Me._Text2_26 = New System.Windows.Forms.TextBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me._Text1_2 = New System.Windows.Forms.TextBox()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me._Text2_27 = New System.Windows.Forms.TextBox()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me.Command4 = New System.Windows.Forms.Button()
		Me._Text2_0 = New System.Windows.Forms.TextBox()
		Me._Text2_10 = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me._Label6_7 = New System.Windows.Forms.Label()
		Me._Text1_0 = New System.Windows.Forms.TextBox()
		Me._Text1_3 = New System.Windows.Forms.TextBox()
		Me.Combo8 = New System.Windows.Forms.ComboBox()
		Me._Text1_4 = New System.Windows.Forms.TextBox()
		Me.Image3 = New System.Windows.Forms.PictureBox()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me._Label6_6 = New System.Windows.Forms.Label()
		Me._Label6_5 = New System.Windows.Forms.Label()
		Me._Label6_4 = New System.Windows.Forms.Label()
		Me._Label6_1 = New System.Windows.Forms.Label()
		Me._Label3_1 = New System.Windows.Forms.Label()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me._Label3_15 = New System.Windows.Forms.Label()
		Me._Label6_3 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.Label31 = New System.Windows.Forms.Label()
		Me._Label6_2 = New System.Windows.Forms.Label()
		Me._Label6_0 = New System.Windows.Forms.Label()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Label34 = New System.Windows.Forms.Label()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.Label32 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Label6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Text8 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Timer2 = New System.Windows.Forms.Timer(components)
		Me.hkhjd = New System.Windows.Forms.ToolStripMenuItem()
		Me.mksewji1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mksewji = New System.Windows.Forms.ToolStripMenuItem()
		Me.erfer = New System.Windows.Forms.ToolStripSeparator()
		Me.rfwe = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.Frame1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.Frame11.SuspendLayout()
		CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame5.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame3.SuspendLayout()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame8.SuspendLayout()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text8, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(354, 476)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(89, 21)
		Me.Command3.TabIndex = 66
		Me.Command3.Text = "Армир ХY"
		Me.ToolTip1.SetToolTip(Me.Command3, "Расчет армирования при заданном кусте")
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Command26
		'
		Me.Command26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command26.Location = New System.Drawing.Point(354, 454)
		Me.Command26.Name = "Command26"
		Me.Command26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command26.Size = New System.Drawing.Size(89, 21)
		Me.Command26.TabIndex = 65
		Me.Command26.Text = "Армир"
		Me.ToolTip1.SetToolTip(Me.Command26, "Расчет армирования")
		Me.Command26.UseVisualStyleBackColor = False
		'
		'Text23
		'
		Me.Text23.AcceptsReturn = True
		Me.Text23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Text23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text23.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Text23.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text23.Location = New System.Drawing.Point(135, 39)
		Me.Text23.MaxLength = 0
		Me.Text23.Name = "Text23"
		Me.Text23.ReadOnly = True
		Me.Text23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text23.Size = New System.Drawing.Size(125, 18)
		Me.Text23.TabIndex = 75
		Me.Text23.Text = "---"
		Me.Text23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.Text23, "Коэффициент использования сечения по ширине раскрытия трещины")
		'
		'Text24
		'
		Me.Text24.AcceptsReturn = True
		Me.Text24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Text24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text24.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Text24.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text24.Location = New System.Drawing.Point(9, 39)
		Me.Text24.MaxLength = 0
		Me.Text24.Name = "Text24"
		Me.Text24.ReadOnly = True
		Me.Text24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text24.Size = New System.Drawing.Size(125, 18)
		Me.Text24.TabIndex = 74
		Me.Text24.Text = "---"
		Me.Text24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.Text24, "Коэффициент использования сечения по ширине раскрытия трещины")
		'
		'_Text8_1
		'
		Me._Text8_1.AcceptsReturn = True
		Me._Text8_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_1.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text8_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_1, CType(1, Short))
		Me._Text8_1.Location = New System.Drawing.Point(9, 18)
		Me._Text8_1.MaxLength = 0
		Me._Text8_1.Name = "_Text8_1"
		Me._Text8_1.ReadOnly = True
		Me._Text8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_1.Size = New System.Drawing.Size(62, 18)
		Me._Text8_1.TabIndex = 73
		Me._Text8_1.Text = "---"
		Me._Text8_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_1, "Коэффициент использования по Nmax")
		'
		'_Text8_0
		'
		Me._Text8_0.AcceptsReturn = True
		Me._Text8_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_0.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text8_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_0, CType(0, Short))
		Me._Text8_0.Location = New System.Drawing.Point(72, 18)
		Me._Text8_0.MaxLength = 0
		Me._Text8_0.Name = "_Text8_0"
		Me._Text8_0.ReadOnly = True
		Me._Text8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_0.Size = New System.Drawing.Size(62, 18)
		Me._Text8_0.TabIndex = 72
		Me._Text8_0.Text = "---"
		Me._Text8_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_0, "Коэффициент использования ж/б сечения по продольному армированию")
		'
		'_Text8_3
		'
		Me._Text8_3.AcceptsReturn = True
		Me._Text8_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_3.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text8_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_3, CType(3, Short))
		Me._Text8_3.Location = New System.Drawing.Point(135, 18)
		Me._Text8_3.MaxLength = 0
		Me._Text8_3.Name = "_Text8_3"
		Me._Text8_3.ReadOnly = True
		Me._Text8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_3.Size = New System.Drawing.Size(62, 18)
		Me._Text8_3.TabIndex = 71
		Me._Text8_3.Text = "---"
		Me._Text8_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_3, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
		'
		'_Text8_2
		'
		Me._Text8_2.AcceptsReturn = True
		Me._Text8_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_2.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text8_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_2, CType(2, Short))
		Me._Text8_2.Location = New System.Drawing.Point(198, 18)
		Me._Text8_2.MaxLength = 0
		Me._Text8_2.Name = "_Text8_2"
		Me._Text8_2.ReadOnly = True
		Me._Text8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_2.Size = New System.Drawing.Size(62, 18)
		Me._Text8_2.TabIndex = 70
		Me._Text8_2.Text = "---"
		Me._Text8_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_2, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
		'
		'Check2
		'
		Me.Check2.AutoSize = True
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(371, 438)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(58, 18)
		Me.Check2.TabIndex = 63
		Me.Check2.Text = "Отчет"
		Me.ToolTip1.SetToolTip(Me.Check2, "После выполнения расчета создать отчет")
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Combo10
		'
		Me.Combo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(122, Byte), Integer))
		Me.Combo10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo10.Items.AddRange(New Object() {"Все"})
		Me.Combo10.Location = New System.Drawing.Point(360, 33)
		Me.Combo10.Name = "Combo10"
		Me.Combo10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo10.Size = New System.Drawing.Size(82, 22)
		Me.Combo10.TabIndex = 49
		Me.ToolTip1.SetToolTip(Me.Combo10, "Комбинации, на которые выполнять расчет")
		'
		'_Text2_3
		'
		Me._Text2_3.AcceptsReturn = True
		Me._Text2_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
		Me._Text2_3.Location = New System.Drawing.Point(93, 21)
		Me._Text2_3.MaxLength = 0
		Me._Text2_3.Name = "_Text2_3"
		Me._Text2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_3.Size = New System.Drawing.Size(39, 20)
		Me._Text2_3.TabIndex = 26
		Me.ToolTip1.SetToolTip(Me._Text2_3, "сторона сваи (забивная) или диаметр (буронабивная)")
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.ForeColor = System.Drawing.Color.Black
		Me.Combo3.Items.AddRange(New Object() {"C30.20-1", "C30.20-2", "C30.20-3", "C40.20-1", "C40.20-2", "C50.20-1", "C50.20-2", "C50.20-3", "C50." & _
            "20-4", "C50.20-5", "C50.20-6", "C60.20-1", "C60.20-2", "C60.20-3", "C60.20-4", "C60." & _
            "20-5", "C60.20-6", "C30.25-1", "C30.25-2", "C30.25-3", "C40.25-1", "C40.25-2", "C4" & _
            "0.25-3", "C50.25-1", "C50.25-2", "C50.25-3", "C50.25-4", "C50.25-5", "C50.25-6", "" & _
            "C60.25-1", "C60.25-2", "C60.25-3", "C60.25-4", "C60.25-5", "C60.25-6", "C30.30-1", "C30.30-2", "C30.30-3", "C40.30-1", "C40.30-2", "C40.30-3", "C50.30-1", "C50.30-2", "C50.30-3", "C50.30-4", "C50.30-5", "C50.30-6", "C60.30-2", "C60.30-3", "C60.30-4", "C60.30-5", "C60.30-6", "C60.30-7", "C60.30-8", "C70.30-4", "C70.30-5", "C70.30-6", "C70.30-8", "C70.30-9", "C8" & _
            "0.30-4", "C80.30-5", "C80.30-6", "C80.30-8", "C80.30-9", "C80.30-10", "C80.30-11", _
            "C90.30-5", "C90.30-6", "C90.30-8", "C90.30-9", "C90.30-10", "C90.30-11", "C100.30-" & _
            "6", "C100.30-8", "C100.30-9", "C100.30-10", "C100.30-11", "C100.30-12", "C100.30-1" & _
            "3", "C110.30-8", "C110.30-9", "C110.30-10", "C110.30-11", "C110.30-12", "C110.30-1" & _
            "3", "C120.30-8", "C120.30-9", "C120.30-10", "C120.30-11", "C120.30-12", "C120.30-1" & _
            "3", "C40.35-1", "C40.35-2", "C40.35-3", "C50.35-1", "C50.35-2", "C50.35-3", "C60.3" & _
            "5-1", "C60.35-2", "C60.35-3", "C60.35-6", "C70.35-4", "C70.35-5", "C70.35-6", "C70" & _
            ".35-8", "C70.35-9", "C70.35-10", "C80.35-5", "C80.35-6", "C80.35-8", "C80.35-9", "" & _
            "C80.35-10", "C80.35-11", "C90.35-5", "C90.35-6", "C90.35-8", "C90.35-9", "C90.35-1" & _
            "0", "C90.35-11", "C90.35-12", "C100.35-6", "C100.35-8", "C100.35-9", "C100.35-10", _
             "C100.35-11", "C100.35-12", "C100.35-13", "C110.35-8", "C110.35-9", "C110.35-10", "" & _
            "C110.35-11", "C110.35-12", "C110.35-13", "C120.35-8", "C120.35-9", "C120.35-10", _
             "C120.35-11", "C120.35-12", "C120.35-13", "C130.35-8", "C130.35-9", "C130.35-10", _
             "C130.35-11", "C130.35-12", "C130.35-13", "C140.35-9", "C140.35-10", "C140.35-11", _
            "C140.35-12", "C140.35-13", "C150.35-10", "C150.35-11", "C150.35-12", "C150.35-13", _
            "C160.35-10", "C160.35-11", "C160.35-12", "C160.35-13", "C40.40-1", "C40.40-2", "C4" & _
            "0.40-5", "C40.40-6", "C50.40-1", "C50.40-2", "C50.40-5", "C50.40-6", "C60.40-1", "C" & _
            "60.40-2", "C60.40-5", "C60.40-6", "C60.40-7", "C60.40-8", "C70.40-5", "C70.40-6", "" & _
            "C70.40-8", "C70.40-9", "C70.40-10", "C70.40-11", "C70.40-12", "C80.40-5", "C80.40-" & _
            "6", "C80.40-8", "C80.40-9", "C80.40-10", "C80.40-11", "C80.40-12", "C80.40-13", "C9" & _
            "0.40-5", "C90.40-6", "C90.40-8", "C90.40-9", "C90.40-10", "C90.40-11", "C90.40-12", _
            "C90.40-13", "C100.40-6", "C100.40-8", "C100.40-9", "C100.40-10", "C100.40-11", "C1" & _
            "00.40-12", "C100.40-13", "C110.40-8", "C110.40-9", "C110.40-10", "C110.40-11", "C1" & _
            "10.40-12", "C110.40-13", "C120.40-8", "C120.40-9", "C120.40-10", "C120.40-11", "C1" & _
            "20.40-12", "C120.40-13", "C130.40-9", "C130.40-10", "C130.40-11", "C130.40-12", "C" & _
            "130.40-13", "C140.40-9", "C140.40-10", "C140.40-11", "C140.40-12", "C140.40-13", "" & _
            "C150.40-10", "C150.40-11", "C150.40-12", "C150.40-13", "C160.40-11", "C160.40-12", _
            "C160.40-13"})
		Me.Combo3.Location = New System.Drawing.Point(75, 18)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(94, 22)
		Me.Combo3.TabIndex = 44
		Me.ToolTip1.SetToolTip(Me.Combo3, "Диаметр хомутов в оголовке")
		'
		'Combo4
		'
		Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.ForeColor = System.Drawing.Color.Black
		Me.Combo4.Items.AddRange(New Object() {"5", "6", "8", "10", "12"})
		Me.Combo4.Location = New System.Drawing.Point(264, 156)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(61, 22)
		Me.Combo4.TabIndex = 35
		Me.ToolTip1.SetToolTip(Me.Combo4, "Диаметр хомутов в оголовке")
		'
		'_Text1_1
		'
		Me._Text1_1.AcceptsReturn = True
		Me._Text1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
		Me._Text1_1.Location = New System.Drawing.Point(264, 45)
		Me._Text1_1.MaxLength = 10
		Me._Text1_1.Name = "_Text1_1"
		Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_1.Size = New System.Drawing.Size(62, 20)
		Me._Text1_1.TabIndex = 32
		Me._Text1_1.Text = "0.1"
		Me.ToolTip1.SetToolTip(Me._Text1_1, "минимальный процент армирования, 0 - без учета")
		Me._Text1_1.Visible = False
		'
		'_Text1_20
		'
		Me._Text1_20.AcceptsReturn = True
		Me._Text1_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_20, CType(20, Short))
		Me._Text1_20.Location = New System.Drawing.Point(264, 21)
		Me._Text1_20.MaxLength = 7
		Me._Text1_20.Name = "_Text1_20"
		Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_20.Size = New System.Drawing.Size(32, 20)
		Me._Text1_20.TabIndex = 30
		Me._Text1_20.Text = "5"
		Me.ToolTip1.SetToolTip(Me._Text1_20, "Расстояние от грани сечения до усилия в арматуре")
		'
		'Combo5
		'
		Me.Combo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo5.ForeColor = System.Drawing.Color.Black
		Me.Combo5.Items.AddRange(New Object() {"1730 (A240)", "2190 (A300)", "2900 (A400)", "3060 (A500)", "3060 (B500)", "1800 (A-I)", "2300 (A-II" & _
            ")", "2600 (A-III)", "2600 (Aт-IIIC)", "3000 (Aт-IIIC)", "4150 (A-IV)", "5550 (A-V)" & _
            "", "6650 (A-VI)", "8000 (A-VII)", "3000 (Вр-I)"})
		Me.Combo5.Location = New System.Drawing.Point(90, 66)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo5.Size = New System.Drawing.Size(106, 20)
		Me.Combo5.TabIndex = 24
		Me.Combo5.Text = "1800 (A-I)"
		Me.ToolTip1.SetToolTip(Me.Combo5, " сопротивление арматуры растяжению (хомуты), кг/см2")
		'
		'Combo6
		'
		Me.Combo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo6.ForeColor = System.Drawing.Color.Black
		Me.Combo6.Items.AddRange(New Object() {"2450 (A240)", "3060 (A300)", "4080 (A400)", "5100 (A500)", "5100 (B500)", "2400 (A-I)", "3000 (A-II)", _
            "4000 (A-III6-8)", "4000 (A-III10-40)", "4000 (Aт-IIIC)", "6000 (A-IV)", "6000 (" & _
            "A-IV)", "8000 (A-V)", "8000 (A-V)", "10000 (A-VI)", "10000 (A-VI)", "12000 (A-VII" & _
            ")", "12000 (A-VII)"})
		Me.Combo6.Location = New System.Drawing.Point(90, 42)
		Me.Combo6.Name = "Combo6"
		Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo6.Size = New System.Drawing.Size(106, 20)
		Me.Combo6.TabIndex = 21
		Me.Combo6.Text = "4000 (A-III10-40)"
		Me.ToolTip1.SetToolTip(Me.Combo6, " сопротивление арматуры растяжению по 2-ой группе ПС")
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Items.AddRange(New Object() {"2190 (A240)", "2750 (A300)", "3620 (A400)", "4430 (A500)", "4230 (B500)", "2300 (A-I)", "2850 (A-II" & _
            ")", "3600 (A-III6-8)", "3750 (A-III10-40)", "3750 (Aт-IIIC)", "5200 (A-IV)", "5200" & _
            " (A-IV)", "6950 (A-V)", "6950 (A-V)", "8300 (A-VI)", "8300 (A-VI)", "10000 (A-VII" & _
            ")", "10000 (A-VII)"})
		Me.Combo2.Location = New System.Drawing.Point(72, 18)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(124, 20)
		Me.Combo2.TabIndex = 20
		Me.Combo2.Text = "3750 (A-III10-40)"
		Me.ToolTip1.SetToolTip(Me.Combo2, " сопротивление арматуры растяжению")
		'
		'_Text2_34
		'
		Me._Text2_34.AcceptsReturn = True
		Me._Text2_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_34.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_34.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_34.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_34, CType(34, Short))
		Me._Text2_34.Location = New System.Drawing.Point(69, 93)
		Me._Text2_34.MaxLength = 0
		Me._Text2_34.Name = "_Text2_34"
		Me._Text2_34.ReadOnly = True
		Me._Text2_34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_34.Size = New System.Drawing.Size(34, 18)
		Me._Text2_34.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me._Text2_34, "сопротивление бетона растяжению по 2-ой группе ПС")
		'
		'_Text2_33
		'
		Me._Text2_33.AcceptsReturn = True
		Me._Text2_33.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_33.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_33.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_33.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_33, CType(33, Short))
		Me._Text2_33.Location = New System.Drawing.Point(69, 75)
		Me._Text2_33.MaxLength = 0
		Me._Text2_33.Name = "_Text2_33"
		Me._Text2_33.ReadOnly = True
		Me._Text2_33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_33.Size = New System.Drawing.Size(34, 18)
		Me._Text2_33.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me._Text2_33, " призменная прочность бетона по 2ой группе ПС")
		'
		'_Text2_32
		'
		Me._Text2_32.AcceptsReturn = True
		Me._Text2_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_32.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_32.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_32.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_32, CType(32, Short))
		Me._Text2_32.Location = New System.Drawing.Point(51, 111)
		Me._Text2_32.MaxLength = 0
		Me._Text2_32.Name = "_Text2_32"
		Me._Text2_32.ReadOnly = True
		Me._Text2_32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_32.Size = New System.Drawing.Size(52, 18)
		Me._Text2_32.TabIndex = 11
		Me.ToolTip1.SetToolTip(Me._Text2_32, "Начальный модуль упругости бетона")
		'
		'_Text2_25
		'
		Me._Text2_25.AcceptsReturn = True
		Me._Text2_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_25.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_25.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_25.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_25, CType(25, Short))
		Me._Text2_25.Location = New System.Drawing.Point(57, 57)
		Me._Text2_25.MaxLength = 0
		Me._Text2_25.Name = "_Text2_25"
		Me._Text2_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_25.Size = New System.Drawing.Size(46, 18)
		Me._Text2_25.TabIndex = 10
		Me.ToolTip1.SetToolTip(Me._Text2_25, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" & _
        "ы 0.9")
		'
		'_Text2_24
		'
		Me._Text2_24.AcceptsReturn = True
		Me._Text2_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_24.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_24, CType(24, Short))
		Me._Text2_24.Location = New System.Drawing.Point(57, 39)
		Me._Text2_24.MaxLength = 0
		Me._Text2_24.Name = "_Text2_24"
		Me._Text2_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_24.Size = New System.Drawing.Size(46, 18)
		Me._Text2_24.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me._Text2_24, " призменная прочность бетона по 1ой группе ПС при коэффициенте условий работы 0.9")
		'
		'Label48
		'
		Me.Label48.BackColor = System.Drawing.Color.Yellow
		Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label48.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label48.Location = New System.Drawing.Point(360, 57)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(79, 14)
		Me.Label48.TabIndex = 50
		Me.Label48.Text = "Без полез."
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label48, "Последний расчет выполнен без учета полезной нагрузки")
		Me.Label48.Visible = False
		'
		'TextBox1
		'
		Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox1.Location = New System.Drawing.Point(45, 161)
		Me.TextBox1.MaxLength = 0
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.ReadOnly = True
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(237, 18)
		Me.TextBox1.TabIndex = 71
		Me.TextBox1.Text = "копия - читаем цвет фона"
		Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.TextBox1, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
		Me.TextBox1.Visible = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 1
		'
		'_Text1_5
		'
		Me._Text1_5.AcceptsReturn = True
		Me._Text1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
		Me._Text1_5.Location = New System.Drawing.Point(1009, 144)
		Me._Text1_5.MaxLength = 0
		Me._Text1_5.Multiline = True
		Me._Text1_5.Name = "_Text1_5"
		Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_5.Size = New System.Drawing.Size(33, 201)
		Me._Text1_5.TabIndex = 79
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6.Location = New System.Drawing.Point(1017, 34)
		Me.Text6.MaxLength = 0
		Me.Text6.Multiline = True
		Me.Text6.Name = "Text6"
		Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text6.Size = New System.Drawing.Size(25, 201)
		Me.Text6.TabIndex = 78
		'
		'txtKey
		'
		Me.txtKey.AcceptsReturn = True
		Me.txtKey.BackColor = System.Drawing.SystemColors.Window
		Me.txtKey.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKey.Location = New System.Drawing.Point(38, -2)
		Me.txtKey.MaxLength = 0
		Me.txtKey.Name = "txtKey"
		Me.txtKey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKey.Size = New System.Drawing.Size(112, 20)
		Me.txtKey.TabIndex = 67
		Me.txtKey.Text = "SOFTWARE\Microsoft\Visual Basic\6.0\External Tools"
		Me.txtKey.Visible = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.GroupBox2)
		Me.Frame1.Controls.Add(Me.GroupBox1)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Check5)
		Me.Frame1.Controls.Add(Me.Frame11)
		Me.Frame1.Controls.Add(Me.ProgressBar1)
		Me.Frame1.Controls.Add(Me.Command3)
		Me.Frame1.Controls.Add(Me.Command26)
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Check2)
		Me.Frame1.Controls.Add(Me.Frame10)
		Me.Frame1.Controls.Add(Me.Frame9)
		Me.Frame1.Controls.Add(Me.Combo10)
		Me.Frame1.Controls.Add(Me.Command5)
		Me.Frame1.Controls.Add(Me.Check1)
		Me.Frame1.Controls.Add(Me.Option2)
		Me.Frame1.Controls.Add(Me.Option1)
		Me.Frame1.Controls.Add(Me.Frame7)
		Me.Frame1.Controls.Add(Me.Frame6)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label48)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 20)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(770, 652)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.TextBox1)
		Me.GroupBox2.Controls.Add(Me.Button1)
		Me.GroupBox2.Controls.Add(Me.CheckBox1)
		Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.GroupBox2.Location = New System.Drawing.Point(449, 406)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(307, 239)
		Me.GroupBox2.TabIndex = 33
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Коэффициент надежности по нагрузке"
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Location = New System.Drawing.Point(3, 92)
		Me.Button1.Name = "Button1"
		Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button1.Size = New System.Drawing.Size(21, 24)
		Me.Button1.TabIndex = 49
		Me.Button1.Text = "?"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'CheckBox1
		'
		Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckBox1.Checked = True
		Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.Color.Black
		Me.CheckBox1.Location = New System.Drawing.Point(6, 14)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckBox1.Size = New System.Drawing.Size(285, 141)
		Me.CheckBox1.TabIndex = 48
		Me.CheckBox1.Text = resources.GetString("CheckBox1.Text")
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.RadioButton5)
		Me.GroupBox1.Controls.Add(Me.RadioButton4)
		Me.GroupBox1.Controls.Add(Me.RadioButton3)
		Me.GroupBox1.Controls.Add(Me.RadioButton2)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.RadioButton1)
		Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.GroupBox1.Location = New System.Drawing.Point(449, 9)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(307, 388)
		Me.GroupBox1.TabIndex = 82
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Дополнительный понижающий коэффициент Y'cb"
		'
		'RadioButton5
		'
		Me.RadioButton5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.RadioButton5.Location = New System.Drawing.Point(6, 345)
		Me.RadioButton5.Name = "RadioButton5"
		Me.RadioButton5.Size = New System.Drawing.Size(298, 40)
		Me.RadioButton5.TabIndex = 32
		Me.RadioButton5.Text = "д) другой случай,  Y'cb = 1,0"
		Me.RadioButton5.UseVisualStyleBackColor = True
		'
		'RadioButton4
		'
		Me.RadioButton4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.RadioButton4.Location = New System.Drawing.Point(6, 275)
		Me.RadioButton4.Name = "RadioButton4"
		Me.RadioButton4.Size = New System.Drawing.Size(298, 64)
		Me.RadioButton4.TabIndex = 31
		Me.RadioButton4.Text = "г) в грунтах, бурение скважин и бетонирование в которых выполняют под глинистым р" & _
    "аствором или под избыточным давлением воды (без обсадных труб),  Y'cb = 0,7"
		Me.RadioButton4.UseVisualStyleBackColor = True
		'
		'RadioButton3
		'
		Me.RadioButton3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.RadioButton3.Location = New System.Drawing.Point(6, 205)
		Me.RadioButton3.Name = "RadioButton3"
		Me.RadioButton3.Size = New System.Drawing.Size(298, 64)
		Me.RadioButton3.TabIndex = 30
		Me.RadioButton3.Text = "в) в грунтах, бурение скважин и бетонирование в которых осуществляют при наличии" & _
    " в них воды с применением извлекаемых обсадных труб или полых шнеков,  Y'cb = 0," & _
    "8"
		Me.RadioButton3.UseVisualStyleBackColor = True
		'
		'RadioButton2
		'
		Me.RadioButton2.Checked = True
		Me.RadioButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.RadioButton2.Location = New System.Drawing.Point(6, 135)
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.Size = New System.Drawing.Size(298, 64)
		Me.RadioButton2.TabIndex = 29
		Me.RadioButton2.TabStop = True
		Me.RadioButton2.Text = "б) в грунтах, бурение скважин и бетонирование в которых производят насухо с приме" & _
    "нением извлекаемых обсадных труб или полых шнеков,  Y'cb = 0,9"
		Me.RadioButton2.UseVisualStyleBackColor = True
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(16, 30)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(266, 16)
		Me.Label7.TabIndex = 28
		Me.Label7.Text = "Cпособы производства свайных работ:"
		'
		'RadioButton1
		'
		Me.RadioButton1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.RadioButton1.Location = New System.Drawing.Point(6, 62)
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.Size = New System.Drawing.Size(298, 64)
		Me.RadioButton1.TabIndex = 0
		Me.RadioButton1.Text = "а) в глинистых грунтах, если возможны бурение скважин и бетонирование их насухо б" & _
    "ез крепления стенок при положении уровня подземных вод в период строительства ни" & _
    "же пяты свай,  Y'cb = 1,0"
		Me.RadioButton1.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.DarkRed
		Me.Label4.Location = New System.Drawing.Point(9, 590)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(430, 35)
		Me.Label4.TabIndex = 81
		Me.Label4.Text = "Требуемая анкеровка арматуры сваи в ростверк : в режиме проверки"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Check5
		'
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check5.Location = New System.Drawing.Point(9, 568)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(422, 19)
		Me.Check5.TabIndex = 80
		Me.Check5.Text = "На внецентренное сжатие учитывать сжатые (менее растянутые) стержни"
		Me.Check5.UseVisualStyleBackColor = False
		'
		'Frame11
		'
		Me.Frame11.BackColor = System.Drawing.SystemColors.Control
		Me.Frame11.Controls.Add(Me.Check4)
		Me.Frame11.Controls.Add(Me.Check3)
		Me.Frame11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame11.Location = New System.Drawing.Point(279, 498)
		Me.Frame11.Name = "Frame11"
		Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame11.Size = New System.Drawing.Size(163, 64)
		Me.Frame11.TabIndex = 76
		Me.Frame11.TabStop = False
		Me.Frame11.Text = "Выполнять расчет"
		'
		'Check4
		'
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Checked = True
		Me.Check4.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check4.Location = New System.Drawing.Point(4, 39)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(148, 19)
		Me.Check4.TabIndex = 69
		Me.Check4.Text = "На поперечную силу"
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Check3
		'
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Checked = True
		Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Check3.Location = New System.Drawing.Point(4, 19)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(154, 19)
		Me.Check3.TabIndex = 77
		Me.Check3.Text = "На трещинообразование"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.ProgressBar1.Location = New System.Drawing.Point(9, 629)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.OcxState = CType(resources.GetObject("pb1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ProgressBar1.Size = New System.Drawing.Size(433, 16)
		Me.ProgressBar1.TabIndex = 68
		Me.ProgressBar1.Visible = False
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.Text23)
		Me.Frame5.Controls.Add(Me.Text24)
		Me.Frame5.Controls.Add(Me._Text8_1)
		Me.Frame5.Controls.Add(Me._Text8_0)
		Me.Frame5.Controls.Add(Me._Text8_3)
		Me.Frame5.Controls.Add(Me._Text8_2)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(9, 498)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(268, 64)
		Me.Frame5.TabIndex = 64
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Коэффициенты использования"
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me._Text2_26)
		Me.Frame10.Controls.Add(Me.Text3)
		Me.Frame10.Controls.Add(Me._Text1_2)
		Me.Frame10.Controls.Add(Me.Label26)
		Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame10.Location = New System.Drawing.Point(354, 72)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame10.Size = New System.Drawing.Size(89, 241)
		Me.Frame10.TabIndex = 56
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Продольное"
		'
		'_Text2_26
		'
		Me._Text2_26.AcceptsReturn = True
		Me._Text2_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_26.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_26.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_26.ForeColor = System.Drawing.SystemColors.MenuText
		Me.Text2.SetIndex(Me._Text2_26, CType(26, Short))
		Me._Text2_26.Location = New System.Drawing.Point(8, 32)
		Me._Text2_26.MaxLength = 0
		Me._Text2_26.Multiline = True
		Me._Text2_26.Name = "_Text2_26"
		Me._Text2_26.ReadOnly = True
		Me._Text2_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_26.Size = New System.Drawing.Size(17, 201)
		Me._Text2_26.TabIndex = 59
		Me._Text2_26.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "18" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "22" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "28" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "36" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(24, 32)
		Me.Text3.MaxLength = 0
		Me.Text3.Multiline = True
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(25, 201)
		Me.Text3.TabIndex = 58
		'
		'_Text1_2
		'
		Me._Text1_2.AcceptsReturn = True
		Me._Text1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
		Me._Text1_2.Location = New System.Drawing.Point(48, 32)
		Me._Text1_2.MaxLength = 0
		Me._Text1_2.Multiline = True
		Me._Text1_2.Name = "_Text1_2"
		Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_2.Size = New System.Drawing.Size(33, 201)
		Me._Text1_2.TabIndex = 57
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(8, 16)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(79, 14)
		Me.Label26.TabIndex = 60
		Me.Label26.Text = " d  Кол-во  Шаг"
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.Text4)
		Me.Frame9.Controls.Add(Me.Text5)
		Me.Frame9.Controls.Add(Me._Text2_27)
		Me.Frame9.Controls.Add(Me.Label24)
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(354, 315)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(89, 121)
		Me.Frame9.TabIndex = 51
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "Поперечное"
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(48, 32)
		Me.Text4.MaxLength = 0
		Me.Text4.Multiline = True
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(33, 81)
		Me.Text4.TabIndex = 54
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(24, 32)
		Me.Text5.MaxLength = 0
		Me.Text5.Multiline = True
		Me.Text5.Name = "Text5"
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(25, 81)
		Me.Text5.TabIndex = 53
		'
		'_Text2_27
		'
		Me._Text2_27.AcceptsReturn = True
		Me._Text2_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_27.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_27.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_27.ForeColor = System.Drawing.SystemColors.MenuText
		Me.Text2.SetIndex(Me._Text2_27, CType(27, Short))
		Me._Text2_27.Location = New System.Drawing.Point(8, 32)
		Me._Text2_27.MaxLength = 0
		Me._Text2_27.Multiline = True
		Me._Text2_27.Name = "_Text2_27"
		Me._Text2_27.ReadOnly = True
		Me._Text2_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_27.Size = New System.Drawing.Size(17, 81)
		Me._Text2_27.TabIndex = 52
		Me._Text2_27.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(8, 16)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(79, 14)
		Me.Label24.TabIndex = 55
		Me.Label24.Text = " d  Кол-во  Шаг"
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(324, 477)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(21, 19)
		Me.Command5.TabIndex = 48
		Me.Command5.Text = "?"
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Check1.Location = New System.Drawing.Point(9, 477)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(313, 17)
		Me.Check1.TabIndex = 47
		Me.Check1.Text = "Выполнять расчет армирования при подборе куста"
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Option2
		'
		Me.Option2.AutoSize = True
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Option2.Location = New System.Drawing.Point(159, 204)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(146, 18)
		Me.Option2.TabIndex = 38
		Me.Option2.TabStop = True
		Me.Option2.Text = "Подбор армирования"
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Option1
		'
		Me.Option1.AutoSize = True
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Checked = True
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Option1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Option1.Location = New System.Drawing.Point(159, 186)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(158, 18)
		Me.Option1.TabIndex = 37
		Me.Option1.TabStop = True
		Me.Option1.Text = "Проверка армирования"
		Me.Option1.UseVisualStyleBackColor = False
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.Command4)
		Me.Frame7.Controls.Add(Me._Text2_0)
		Me.Frame7.Controls.Add(Me._Text2_10)
		Me.Frame7.Controls.Add(Me._Text2_3)
		Me.Frame7.Controls.Add(Me.Label2)
		Me.Frame7.Controls.Add(Me.Label11)
		Me.Frame7.Controls.Add(Me.Label5)
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(9, 9)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(340, 52)
		Me.Frame7.TabIndex = 6
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Геометрия"
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(321, 21)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(14, 19)
		Me.Command4.TabIndex = 83
		Me.Command4.Text = "?"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'_Text2_0
		'
		Me._Text2_0.AcceptsReturn = True
		Me._Text2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
		Me._Text2_0.Location = New System.Drawing.Point(288, 21)
		Me._Text2_0.MaxLength = 0
		Me._Text2_0.Name = "_Text2_0"
		Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_0.Size = New System.Drawing.Size(33, 20)
		Me._Text2_0.TabIndex = 81
		'
		'_Text2_10
		'
		Me._Text2_10.AcceptsReturn = True
		Me._Text2_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text2_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_10, CType(10, Short))
		Me._Text2_10.Location = New System.Drawing.Point(198, 21)
		Me._Text2_10.MaxLength = 0
		Me._Text2_10.Name = "_Text2_10"
		Me._Text2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_10.Size = New System.Drawing.Size(33, 20)
		Me._Text2_10.TabIndex = 28
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(225, 11)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(65, 29)
		Me.Label2.TabIndex = 82
		Me.Label2.Text = "Длина факт. (м) :"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(135, 24)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(64, 14)
		Me.Label11.TabIndex = 29
		Me.Label11.Text = "Длина (м) :"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(3, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(92, 14)
		Me.Label5.TabIndex = 27
		Me.Label5.Text = "Сечение d (мм) :"
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.Frame3)
		Me.Frame6.Controls.Add(Me._Text1_0)
		Me.Frame6.Controls.Add(Me.Combo4)
		Me.Frame6.Controls.Add(Me._Text1_3)
		Me.Frame6.Controls.Add(Me._Text1_1)
		Me.Frame6.Controls.Add(Me._Text1_20)
		Me.Frame6.Controls.Add(Me.Combo8)
		Me.Frame6.Controls.Add(Me._Text1_4)
		Me.Frame6.Controls.Add(Me.Image3)
		Me.Frame6.Controls.Add(Me.Image2)
		Me.Frame6.Controls.Add(Me._Label6_6)
		Me.Frame6.Controls.Add(Me._Label6_5)
		Me.Frame6.Controls.Add(Me._Label6_4)
		Me.Frame6.Controls.Add(Me._Label6_1)
		Me.Frame6.Controls.Add(Me._Label3_1)
		Me.Frame6.Controls.Add(Me.Image1)
		Me.Frame6.Controls.Add(Me._Label3_15)
		Me.Frame6.Controls.Add(Me._Label6_3)
		Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(9, 231)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(340, 241)
		Me.Frame6.TabIndex = 2
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Армирование"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Command2)
		Me.Frame3.Controls.Add(Me.Command1)
		Me.Frame3.Controls.Add(Me.Combo3)
		Me.Frame3.Controls.Add(Me._Label6_7)
		Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame3.Location = New System.Drawing.Point(9, 183)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(322, 49)
		Me.Frame3.TabIndex = 43
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Принять сваи  по ГОСТ 19804-91, серия 1.011.1-10"
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(171, 18)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(79, 22)
		Me.Command2.TabIndex = 61
		Me.Command2.Text = "Применить"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(249, 18)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(64, 22)
		Me.Command1.TabIndex = 46
		Me.Command1.Text = "Серия"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'_Label6_7
		'
		Me._Label6_7.AutoSize = True
		Me._Label6_7.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_7, CType(7, Short))
		Me._Label6_7.Location = New System.Drawing.Point(9, 21)
		Me._Label6_7.Name = "_Label6_7"
		Me._Label6_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_7.Size = New System.Drawing.Size(72, 14)
		Me._Label6_7.TabIndex = 45
		Me._Label6_7.Text = "Марка сваи :"
		Me._Label6_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Text1_0
		'
		Me._Text1_0.AcceptsReturn = True
		Me._Text1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_0.ForeColor = System.Drawing.Color.Black
		Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
		Me._Text1_0.Location = New System.Drawing.Point(264, 114)
		Me._Text1_0.MaxLength = 7
		Me._Text1_0.Name = "_Text1_0"
		Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_0.Size = New System.Drawing.Size(62, 20)
		Me._Text1_0.TabIndex = 39
		Me._Text1_0.Text = "2"
		'
		'_Text1_3
		'
		Me._Text1_3.AcceptsReturn = True
		Me._Text1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_3.ForeColor = System.Drawing.Color.Black
		Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
		Me._Text1_3.Location = New System.Drawing.Point(264, 135)
		Me._Text1_3.MaxLength = 7
		Me._Text1_3.Name = "_Text1_3"
		Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_3.Size = New System.Drawing.Size(62, 20)
		Me._Text1_3.TabIndex = 34
		Me._Text1_3.Text = "300"
		'
		'Combo8
		'
		Me.Combo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Combo8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo8.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
		Me.Combo8.Location = New System.Drawing.Point(264, 90)
		Me.Combo8.Name = "Combo8"
		Me.Combo8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo8.Size = New System.Drawing.Size(61, 22)
		Me.Combo8.TabIndex = 4
		'
		'_Text1_4
		'
		Me._Text1_4.AcceptsReturn = True
		Me._Text1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
		Me._Text1_4.Location = New System.Drawing.Point(264, 66)
		Me._Text1_4.MaxLength = 7
		Me._Text1_4.Name = "_Text1_4"
		Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_4.Size = New System.Drawing.Size(38, 20)
		Me._Text1_4.TabIndex = 3
		Me._Text1_4.Text = "2"
		'
		'Image3
		'
		Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
		Me.Image3.Location = New System.Drawing.Point(306, 66)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(19, 19)
		Me.Image3.TabIndex = 44
		Me.Image3.TabStop = False
		Me.Image3.Visible = False
		'
		'Image2
		'
		Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
		Me.Image2.Location = New System.Drawing.Point(306, 66)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(30, 19)
		Me.Image2.TabIndex = 45
		Me.Image2.TabStop = False
		'
		'_Label6_6
		'
		Me._Label6_6.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label6_6.AutoSize = True
		Me._Label6_6.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_6, CType(6, Short))
		Me._Label6_6.Location = New System.Drawing.Point(83, 159)
		Me._Label6_6.Name = "_Label6_6"
		Me._Label6_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_6.Size = New System.Drawing.Size(177, 14)
		Me._Label6_6.TabIndex = 42
		Me._Label6_6.Text = "Диаметр поперечных стержней :"
		Me._Label6_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label6_5
		'
		Me._Label6_5.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label6_5.AutoSize = True
		Me._Label6_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_5, CType(5, Short))
		Me._Label6_5.Location = New System.Drawing.Point(88, 138)
		Me._Label6_5.Name = "_Label6_5"
		Me._Label6_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_5.Size = New System.Drawing.Size(173, 14)
		Me._Label6_5.TabIndex = 41
		Me._Label6_5.Text = "Шаг поперечных стержней, мм :"
		Me._Label6_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label6_4
		'
		Me._Label6_4.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label6_4.AutoSize = True
		Me._Label6_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_4, CType(4, Short))
		Me._Label6_4.Location = New System.Drawing.Point(13, 117)
		Me._Label6_4.Name = "_Label6_4"
		Me._Label6_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_4.Size = New System.Drawing.Size(248, 14)
		Me._Label6_4.TabIndex = 40
		Me._Label6_4.Text = "Количество поперечных стержней в сечении :"
		Me._Label6_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label6_1
		'
		Me._Label6_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label6_1.AutoSize = True
		Me._Label6_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_1, CType(1, Short))
		Me._Label6_1.Location = New System.Drawing.Point(83, 93)
		Me._Label6_1.Name = "_Label6_1"
		Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_1.Size = New System.Drawing.Size(177, 14)
		Me._Label6_1.TabIndex = 36
		Me._Label6_1.Text = "Диаметр продольных стержней :"
		Me._Label6_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label3_1
		'
		Me._Label3_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label3_1.AutoSize = True
		Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
		Me._Label3_1.Location = New System.Drawing.Point(53, 48)
		Me._Label3_1.Name = "_Label3_1"
		Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_1.Size = New System.Drawing.Size(208, 14)
		Me._Label3_1.TabIndex = 33
		Me._Label3_1.Text = "MIN % армирования (0-не учитывать) :"
		Me._Label3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._Label3_1.Visible = False
		'
		'Image1
		'
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(300, 21)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(30, 19)
		Me.Image1.TabIndex = 46
		Me.Image1.TabStop = False
		'
		'_Label3_15
		'
		Me._Label3_15.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label3_15.AutoSize = True
		Me._Label3_15.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_15, CType(15, Short))
		Me._Label3_15.Location = New System.Drawing.Point(13, 24)
		Me._Label3_15.Name = "_Label3_15"
		Me._Label3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_15.Size = New System.Drawing.Size(247, 14)
		Me._Label3_15.TabIndex = 31
		Me._Label3_15.Text = "Расстояние до оси продольной арматуры ,cм :"
		Me._Label3_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label6_3
		'
		Me._Label6_3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label6_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_3, CType(3, Short))
		Me._Label6_3.Location = New System.Drawing.Point(13, 69)
		Me._Label6_3.Name = "_Label6_3"
		Me._Label6_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_3.Size = New System.Drawing.Size(246, 14)
		Me._Label6_3.TabIndex = 5
		Me._Label6_3.Text = "Кол-во продольных стержней по одной грани :"
		Me._Label6_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Frame4)
		Me.Frame2.Controls.Add(Me.Frame8)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(9, 63)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(340, 166)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Материал"
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Combo5)
		Me.Frame4.Controls.Add(Me.Combo6)
		Me.Frame4.Controls.Add(Me.Combo2)
		Me.Frame4.Controls.Add(Me.Label31)
		Me.Frame4.Controls.Add(Me._Label6_2)
		Me.Frame4.Controls.Add(Me._Label6_0)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(126, 18)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(205, 100)
		Me.Frame4.TabIndex = 19
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Арматура"
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(24, 69)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(70, 16)
		Me.Label31.TabIndex = 25
		Me.Label31.Text = "Rsw(кг/см2):"
		'
		'_Label6_2
		'
		Me._Label6_2.AutoSize = True
		Me._Label6_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_2, CType(2, Short))
		Me._Label6_2.Location = New System.Drawing.Point(12, 45)
		Me._Label6_2.Name = "_Label6_2"
		Me._Label6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_2.Size = New System.Drawing.Size(79, 14)
		Me._Label6_2.TabIndex = 23
		Me._Label6_2.Text = "Rs,ser (кг/см2):"
		'
		'_Label6_0
		'
		Me._Label6_0.AutoSize = True
		Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_0, CType(0, Short))
		Me._Label6_0.Location = New System.Drawing.Point(21, 21)
		Me._Label6_0.Name = "_Label6_0"
		Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_0.Size = New System.Drawing.Size(50, 12)
		Me._Label6_0.TabIndex = 22
		Me._Label6_0.Text = "Rs(кг/см2):"
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me._Text2_34)
		Me.Frame8.Controls.Add(Me._Text2_33)
		Me.Frame8.Controls.Add(Me.txtKey)
		Me.Frame8.Controls.Add(Me._Text2_32)
		Me.Frame8.Controls.Add(Me._Text2_25)
		Me.Frame8.Controls.Add(Me._Text2_24)
		Me.Frame8.Controls.Add(Me.Combo1)
		Me.Frame8.Controls.Add(Me.Label34)
		Me.Frame8.Controls.Add(Me.Label33)
		Me.Frame8.Controls.Add(Me.Label32)
		Me.Frame8.Controls.Add(Me.Label23)
		Me.Frame8.Controls.Add(Me.Label22)
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(9, 18)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(112, 139)
		Me.Frame8.TabIndex = 7
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Бетон"
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object() {"B2.5", "B3.5", "B5", "B7.5", "B10", "B12.5", "B15", "B20", "B25", "B30", "B35", "B40", "B45", "B50", "B55", "B60"})
		Me.Combo1.Location = New System.Drawing.Point(12, 18)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(91, 20)
		Me.Combo1.TabIndex = 8
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(9, 75)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(60, 12)
		Me.Label34.TabIndex = 18
		Me.Label34.Text = "Rb,ser(т/м2):"
		'
		'Label33
		'
		Me.Label33.AutoSize = True
		Me.Label33.BackColor = System.Drawing.SystemColors.Control
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(6, 92)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(63, 12)
		Me.Label33.TabIndex = 17
		Me.Label33.Text = "Rbt,ser(т/м2):"
		'
		'Label32
		'
		Me.Label32.AutoSize = True
		Me.Label32.BackColor = System.Drawing.SystemColors.Control
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(9, 111)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(43, 12)
		Me.Label32.TabIndex = 16
		Me.Label32.Text = "Eb(т/м2):"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(6, 57)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(50, 18)
		Me.Label23.TabIndex = 15
		Me.Label23.Text = "Rbt т/м2:"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(15, 42)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(41, 12)
		Me.Label22.TabIndex = 14
		Me.Label22.Text = "Rb т/м2:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(360, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(73, 17)
		Me.Label1.TabIndex = 62
		Me.Label1.Text = "Комбинации :"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'hkhjd
		'
		Me.hkhjd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mksewji1, Me.mksewji, Me.erfer, Me.rfwe})
		Me.hkhjd.Name = "hkhjd"
		Me.hkhjd.Size = New System.Drawing.Size(70, 20)
		Me.hkhjd.Text = "Трещины"
		'
		'mksewji1
		'
		Me.mksewji1.Name = "mksewji1"
		Me.mksewji1.Size = New System.Drawing.Size(506, 22)
		Me.mksewji1.Text = "0.4 (мм) - Допустимая ширина непродолжительного раскрытия"
		'
		'mksewji
		'
		Me.mksewji.Name = "mksewji"
		Me.mksewji.Size = New System.Drawing.Size(506, 22)
		Me.mksewji.Text = "0.3 (мм) - Допустимая ширина продолжительного раскрытия"
		'
		'erfer
		'
		Me.erfer.Name = "erfer"
		Me.erfer.Size = New System.Drawing.Size(503, 6)
		Me.erfer.Visible = False
		'
		'rfwe
		'
		Me.rfwe.Name = "rfwe"
		Me.rfwe.Size = New System.Drawing.Size(506, 22)
		Me.rfwe.Text = "Выполнять расчет на трещинообразование на особое сочетание (сейсмика)"
		Me.rfwe.Visible = False
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.hkhjd})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(791, 24)
		Me.MainMenu1.TabIndex = 80
		'
		'MainForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(791, 684)
		Me.Controls.Add(Me._Text1_5)
		Me.Controls.Add(Me.Text6)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 49)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "MainForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Армирование сваи"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.Frame11.ResumeLayout(False)
		CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame10.ResumeLayout(False)
		Me.Frame10.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text8, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
	Public WithEvents SecondaryTextBox As System.Windows.Forms.RichTextBox
	Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OpenReportItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SaveReportItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileCapItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CapLoadsItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents m_podp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FoundationCostItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents svirme As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PedestalMxItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PedestalMyItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PedestalNdmItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PedestalNdmNminItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CapReinforcementSeparator1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents SlabMxTopItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SlabMxBottomItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CapReinforcementSeparator2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents SlabMyTopItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SlabMyBottomItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents armme As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ConditionalFoundationItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PlaneMxTxItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PlaneMyTyItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileCapacitySeparator As System.Windows.Forms.ToolStripSeparator
	Public WithEvents m_zondo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileCapacityMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileNmaxItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileNminItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileReinforcementSeparator As System.Windows.Forms.ToolStripSeparator
	Public WithEvents PileNmaxNdmItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileNminNdmItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileReinforcementMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.ReportGrid = New System.Windows.Forms.DataGridView
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.SecondaryTextBox = New System.Windows.Forms.RichTextBox
		Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.OpenReportItem = New System.Windows.Forms.ToolStripMenuItem
		Me.SaveReportItem = New System.Windows.Forms.ToolStripMenuItem
		Me.svirme = New System.Windows.Forms.ToolStripMenuItem
		Me.PileCapItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CapLoadsItem = New System.Windows.Forms.ToolStripMenuItem
		Me.m_podp = New System.Windows.Forms.ToolStripMenuItem
		Me.FoundationCostItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.m_rcil = New System.Windows.Forms.ToolStripMenuItem
		Me.armme = New System.Windows.Forms.ToolStripMenuItem
		Me.PedestalMxItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PedestalMyItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PedestalNdmItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PedestalNdmNminItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CapReinforcementSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.SlabMxTopItem = New System.Windows.Forms.ToolStripMenuItem
		Me.SlabMxBottomItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CapReinforcementSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.SlabMyTopItem = New System.Windows.Forms.ToolStripMenuItem
		Me.SlabMyBottomItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ConditionalFoundationItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PileCapacityMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.PlaneMxTxItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PlaneMyTyItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PileCapacitySeparator = New System.Windows.Forms.ToolStripSeparator
		Me.m_zondo = New System.Windows.Forms.ToolStripMenuItem
		Me.PileReinforcementMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.PileNmaxItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PileNminItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PileReinforcementSeparator = New System.Windows.Forms.ToolStripSeparator
		Me.PileNmaxNdmItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PileNminNdmItem = New System.Windows.Forms.ToolStripMenuItem
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Frame1.SuspendLayout()
		CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.ReportGrid)
		Me.Frame1.Controls.Add(Me.SecondaryTextBox)
		Me.Frame1.Controls.Add(Me.RichTextBox1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame1.Location = New System.Drawing.Point(12, 27)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(1054, 619)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Отчет"
		'
		'ReportGrid
		'
		Me.ReportGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.ReportGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.ReportGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.ReportGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column1, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14})
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.ReportGrid.DefaultCellStyle = DataGridViewCellStyle2
		Me.ReportGrid.Location = New System.Drawing.Point(12, 55)
		Me.ReportGrid.MultiSelect = False
		Me.ReportGrid.Name = "ReportGrid"
		Me.ReportGrid.ReadOnly = True
		Me.ReportGrid.RowHeadersVisible = False
		Me.ReportGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.ReportGrid.Size = New System.Drawing.Size(1030, 334)
		Me.ReportGrid.TabIndex = 18
		Me.ReportGrid.Visible = False
		'
		'Column2
		'
		Me.Column2.HeaderText = "ИГЭ"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = True
		'
		'Column3
		'
		Me.Column3.HeaderText = "hj, м"
		Me.Column3.Name = "Column3"
		Me.Column3.ReadOnly = True
		'
		'Column4
		'
		Me.Column4.HeaderText = "cj, т/м2"
		Me.Column4.Name = "Column4"
		Me.Column4.ReadOnly = True
		'
		'Column5
		'
		Me.Column5.HeaderText = "Фj, гр."
		Me.Column5.Name = "Column5"
		Me.Column5.ReadOnly = True
		'
		'Column6
		'
		Me.Column6.HeaderText = "Yj, т/м3"
		Me.Column6.Name = "Column6"
		Me.Column6.ReadOnly = True
		'
		'Column1
		'
		Me.Column1.HeaderText = "cj*hj, т/м"
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = True
		'
		'Column7
		'
		Me.Column7.HeaderText = "Альфа"
		Me.Column7.Name = "Column7"
		Me.Column7.ReadOnly = True
		'
		'Column8
		'
		Me.Column8.HeaderText = "Р0, т/м2"
		Me.Column8.Name = "Column8"
		Me.Column8.ReadOnly = True
		'
		'Column9
		'
		Me.Column9.HeaderText = "Альфа*Р0, т/м2"
		Me.Column9.Name = "Column9"
		Me.Column9.ReadOnly = True
		'
		'Column10
		'
		Me.Column10.HeaderText = "Сумма (Yi*hi), т/м2"
		Me.Column10.Name = "Column10"
		Me.Column10.ReadOnly = True
		'
		'Column11
		'
		Me.Column11.HeaderText = "Yj*hj/2, т/м2"
		Me.Column11.Name = "Column11"
		Me.Column11.ReadOnly = True
		'
		'Column12
		'
		Me.Column12.HeaderText = "Kj"
		Me.Column12.Name = "Column12"
		Me.Column12.ReadOnly = True
		'
		'Column13
		'
		Me.Column13.HeaderText = "tg Фj"
		Me.Column13.Name = "Column13"
		Me.Column13.ReadOnly = True
		'
		'Column14
		'
		Me.Column14.HeaderText = "dfj"
		Me.Column14.Name = "Column14"
		Me.Column14.ReadOnly = True
		'
		'SecondaryTextBox
		'
		Me.SecondaryTextBox.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.SecondaryTextBox.Location = New System.Drawing.Point(237, 345)
		Me.SecondaryTextBox.Name = "SecondaryTextBox"
		Me.SecondaryTextBox.Size = New System.Drawing.Size(67, 73)
		Me.SecondaryTextBox.TabIndex = 2
		Me.SecondaryTextBox.Text = "RichTextBox2"
		Me.SecondaryTextBox.Visible = False
		'
		'RichTextBox1
		'
		Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.RichTextBox1.Location = New System.Drawing.Point(12, 18)
		Me.RichTextBox1.Name = "RichTextBox1"
		Me.RichTextBox1.Size = New System.Drawing.Size(1030, 590)
		Me.RichTextBox1.TabIndex = 1
		Me.RichTextBox1.Text = ""
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.svirme, Me.armme, Me.ConditionalFoundationItem, Me.PileCapacityMenu, Me.PileReinforcementMenu})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(1139, 24)
		Me.MainMenu1.TabIndex = 1
		'
		'FileMenu
		'
		Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenReportItem, Me.SaveReportItem})
		Me.FileMenu.Name = "FileMenu"
		Me.FileMenu.Size = New System.Drawing.Size(49, 20)
		Me.FileMenu.Text = "Файл"
		'
		'OpenReportItem
		'
		Me.OpenReportItem.Name = "OpenReportItem"
		Me.OpenReportItem.Size = New System.Drawing.Size(259, 22)
		Me.OpenReportItem.Text = "Открыть отчет системой (*.rtf)"
		'
		'SaveReportItem
		'
		Me.SaveReportItem.Name = "SaveReportItem"
		Me.SaveReportItem.Size = New System.Drawing.Size(259, 22)
		Me.SaveReportItem.Text = "Сохранить отчет"
		Me.SaveReportItem.Visible = True
		'
		'svirme
		'
		Me.svirme.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PileCapItem, Me.CapLoadsItem, Me.m_podp, Me.FoundationCostItem, Me.ToolStripSeparator1, Me.m_rcil})
		Me.svirme.Name = "svirme"
		Me.svirme.Size = New System.Drawing.Size(165, 20)
		Me.svirme.Text = "Свайный куст и ростверк"
		'
		'PileCapItem
		'
		Me.PileCapItem.Name = "PileCapItem"
		Me.PileCapItem.Size = New System.Drawing.Size(660, 22)
		Me.PileCapItem.Text = "Расчет куста и ростверка"
		'
		'CapLoadsItem
		'
		Me.CapLoadsItem.Name = "CapLoadsItem"
		Me.CapLoadsItem.Size = New System.Drawing.Size(660, 22)
		Me.CapLoadsItem.Text = "Расчет нагрузок на ростверк от заданных дополнительных нагрузок (полезных и на ус" & _
			"тупы ростверка)"
		'
		'm_podp
		'
		Me.m_podp.Name = "m_podp"
		Me.m_podp.Size = New System.Drawing.Size(660, 22)
		Me.m_podp.Text = "Расчет на ростверк (подпорная стена) нагрузок от грунта и полезной"
		'
		'FoundationCostItem
		'
		Me.FoundationCostItem.Name = "FoundationCostItem"
		Me.FoundationCostItem.Size = New System.Drawing.Size(660, 22)
		Me.FoundationCostItem.Text = "Расчет стоимости фундамента"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(657, 6)
		'
		'm_rcil
		'
		Me.m_rcil.Name = "m_rcil"
		Me.m_rcil.Size = New System.Drawing.Size(660, 22)
		Me.m_rcil.Text = "Расчет устойчивости цилиндра грунта в основании свай "
		'
		'armme
		'
		Me.armme.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedestalMxItem, Me.PedestalMyItem, Me.PedestalNdmItem, Me.PedestalNdmNminItem, Me.CapReinforcementSeparator1, Me.SlabMxTopItem, Me.SlabMxBottomItem, Me.CapReinforcementSeparator2, Me.SlabMyTopItem, Me.SlabMyBottomItem})
		Me.armme.Name = "armme"
		Me.armme.Size = New System.Drawing.Size(158, 20)
		Me.armme.Text = "Армирование ростверка"
		'
		'PedestalMxItem
		'
		Me.PedestalMxItem.Name = "PedestalMxItem"
		Me.PedestalMxItem.Size = New System.Drawing.Size(259, 22)
		Me.PedestalMxItem.Text = "Подколонник на Мх"
		'
		'PedestalMyItem
		'
		Me.PedestalMyItem.Name = "PedestalMyItem"
		Me.PedestalMyItem.Size = New System.Drawing.Size(259, 22)
		Me.PedestalMyItem.Text = "Подколонник на Мy"
		'
		'PedestalNdmItem
		'
		Me.PedestalNdmItem.Name = "PedestalNdmItem"
		Me.PedestalNdmItem.Size = New System.Drawing.Size(259, 22)
		Me.PedestalNdmItem.Text = "Подколонник Мх+Му (НДМ)"
		'
		'PedestalNdmNminItem
		'
		Me.PedestalNdmNminItem.Name = "PedestalNdmNminItem"
		Me.PedestalNdmNminItem.Size = New System.Drawing.Size(259, 22)
		Me.PedestalNdmNminItem.Text = "Подколонник Мх+Му (НДМ) Nmin"
		'
		'CapReinforcementSeparator1
		'
		Me.CapReinforcementSeparator1.Name = "CapReinforcementSeparator1"
		Me.CapReinforcementSeparator1.Size = New System.Drawing.Size(256, 6)
		'
		'SlabMxTopItem
		'
		Me.SlabMxTopItem.Name = "SlabMxTopItem"
		Me.SlabMxTopItem.Size = New System.Drawing.Size(259, 22)
		Me.SlabMxTopItem.Text = "Плита Мx верхняя сетка"
		'
		'SlabMxBottomItem
		'
		Me.SlabMxBottomItem.Name = "SlabMxBottomItem"
		Me.SlabMxBottomItem.Size = New System.Drawing.Size(259, 22)
		Me.SlabMxBottomItem.Text = "Плита Мx нижняя сетка"
		'
		'CapReinforcementSeparator2
		'
		Me.CapReinforcementSeparator2.Name = "CapReinforcementSeparator2"
		Me.CapReinforcementSeparator2.Size = New System.Drawing.Size(256, 6)
		'
		'SlabMyTopItem
		'
		Me.SlabMyTopItem.Name = "SlabMyTopItem"
		Me.SlabMyTopItem.Size = New System.Drawing.Size(259, 22)
		Me.SlabMyTopItem.Text = "Плита Мy верхняя сетка"
		'
		'SlabMyBottomItem
		'
		Me.SlabMyBottomItem.Name = "SlabMyBottomItem"
		Me.SlabMyBottomItem.Size = New System.Drawing.Size(259, 22)
		Me.SlabMyBottomItem.Text = "Плита Мy нижняя сетка"
		'
		'ConditionalFoundationItem
		'
		Me.ConditionalFoundationItem.Name = "ConditionalFoundationItem"
		Me.ConditionalFoundationItem.Size = New System.Drawing.Size(193, 20)
		Me.ConditionalFoundationItem.Text = "Расчет условного фундамента"
		'
		'PileCapacityMenu
		'
		Me.PileCapacityMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlaneMxTxItem, Me.PlaneMyTyItem, Me.PileCapacitySeparator, Me.m_zondo})
		Me.PileCapacityMenu.Name = "PileCapacityMenu"
		Me.PileCapacityMenu.Size = New System.Drawing.Size(426, 20)
		Me.PileCapacityMenu.Text = "Расчет несущей способности сваи по грунту и устойчивости основания"
		'
		'PlaneMxTxItem
		'
		Me.PlaneMxTxItem.Name = "PlaneMxTxItem"
		Me.PlaneMxTxItem.Size = New System.Drawing.Size(236, 22)
		Me.PlaneMxTxItem.Text = "В плоскости действия Mx, Tx"
		'
		'PlaneMyTyItem
		'
		Me.PlaneMyTyItem.Name = "PlaneMyTyItem"
		Me.PlaneMyTyItem.Size = New System.Drawing.Size(236, 22)
		Me.PlaneMyTyItem.Text = "В плоскости действия My, Ty"
		'
		'PileCapacitySeparator
		'
		Me.PileCapacitySeparator.Name = "PileCapacitySeparator"
		Me.PileCapacitySeparator.Size = New System.Drawing.Size(233, 6)
		'
		'm_zondo
		'
		Me.m_zondo.Name = "m_zondo"
		Me.m_zondo.Size = New System.Drawing.Size(236, 22)
		Me.m_zondo.Text = "По результам зондирования"
		'
		'PileReinforcementMenu
		'
		Me.PileReinforcementMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PileNmaxItem, Me.PileNminItem, Me.PileReinforcementSeparator, Me.PileNmaxNdmItem, Me.PileNminNdmItem})
		Me.PileReinforcementMenu.Name = "PileReinforcementMenu"
		Me.PileReinforcementMenu.Size = New System.Drawing.Size(123, 20)
		Me.PileReinforcementMenu.Text = "Армирование сваи"
		'
		'PileNmaxItem
		'
		Me.PileNmaxItem.Name = "PileNmaxItem"
		Me.PileNmaxItem.Size = New System.Drawing.Size(204, 22)
		Me.PileNmaxItem.Text = "Расчет на Nmax"
		'
		'PileNminItem
		'
		Me.PileNminItem.Name = "PileNminItem"
		Me.PileNminItem.Size = New System.Drawing.Size(204, 22)
		Me.PileNminItem.Text = "Расчет на Nmin"
		'
		'PileReinforcementSeparator
		'
		Me.PileReinforcementSeparator.Name = "PileReinforcementSeparator"
		Me.PileReinforcementSeparator.Size = New System.Drawing.Size(201, 6)
		'
		'PileNmaxNdmItem
		'
		Me.PileNmaxNdmItem.Name = "PileNmaxNdmItem"
		Me.PileNmaxNdmItem.Size = New System.Drawing.Size(204, 22)
		Me.PileNmaxNdmItem.Text = "Расчет на Nmax (НДМ)"
		'
		'PileNminNdmItem
		'
		Me.PileNminNdmItem.Name = "PileNminNdmItem"
		Me.PileNminNdmItem.Size = New System.Drawing.Size(204, 22)
		Me.PileNminNdmItem.Text = "Расчет на Nmin (НДМ)"
		'
		'Form3
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1139, 656)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 16)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form3"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Frame1.ResumeLayout(False)
		CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents ReportGrid As System.Windows.Forms.DataGridView
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_rcil As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region 
End Class

Partial Friend Class BoreholeForm
    Inherits System.Windows.Forms.Form
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Cdia1Color = New System.Windows.Forms.ColorDialog()
        Me.Frame13 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.SoilGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.SoilGridKn = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.ReferenceGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.Image6 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BoreholeGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.PileBaseGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Image9 = New System.Windows.Forms.PictureBox()
        Me.Image7 = New System.Windows.Forms.PictureBox()
        Me.Image8 = New System.Windows.Forms.PictureBox()
        Me.BoreholeLayerGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Image10 = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MainGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.SecondaryGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.SecondaryGroup = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.DrawingPanel = New System.Windows.Forms.PictureBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar = New AxComctlLib.AxProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame13.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SecondaryGroup.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoilGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoilGridKn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferenceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BoreholeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PileBaseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BoreholeLayerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawingPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'Timer1
        '
        Me.Timer1.Enabled = False
        '
        'Cdia1Color
        '
        '
        'Frame13
        '
        Me.Frame13.Controls.Add(Me.Label17)
        Me.Frame13.Controls.Add(Me.Label6)
        Me.Frame13.Controls.Add(Me.Image3)
        Me.Frame13.Controls.Add(Me.Image4)
        Me.Frame13.Controls.Add(Me.Label12)
        Me.Frame13.Controls.Add(Me.Label18)
        Me.Frame13.Controls.Add(Me.Label16)
        Me.Frame13.Controls.Add(Me.Label25)
        Me.Frame13.Controls.Add(Me.Label31)
        Me.Frame13.Controls.Add(Me.Command6)
        Me.Frame13.Controls.Add(Me.SoilGrid)
        Me.Frame13.Controls.Add(Me.SoilGridKn)
        Me.Frame13.Controls.Add(Me.List1)
        Me.Frame13.Controls.Add(Me.Command3)
        Me.Frame13.Controls.Add(Me.Command4)
        Me.Frame13.Controls.Add(Me.Command5)
        Me.Frame13.Location = New System.Drawing.Point(8, 4)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Size = New System.Drawing.Size(900, 332)
        Me.Frame13.Text = "Набор грунтовых слоев"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Загрузить из файла"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(130, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Удалить слой"
        '
        'Image3
        '
        Me.Image3.Location = New System.Drawing.Point(220, 16)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(22, 22)
        Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image3, "Вставить таблицу")
        '
        'Image4
        '
        Me.Image4.Location = New System.Drawing.Point(246, 16)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(22, 22)
        Me.Image4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image4, "Копировать таблицу")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(280, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Копировать изображение"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(440, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.AutoSize = True
        Me.Label18.Text = "тс, т/м3"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(510, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.AutoSize = True
        Me.Label16.Text = "кН, кПа"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(580, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.AutoSize = True
        Me.Label25.Text = "Справка"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(640, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.AutoSize = True
        Me.Label31.Text = "Выгрузка"
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(716, 15)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(176, 24)
        Me.Command6.Text = "Справочник стоимости"
        '
        'SoilGrid
        '
        Me.SoilGrid.Location = New System.Drawing.Point(8, 44)
        Me.SoilGrid.Name = "SoilGrid"
        Me.SoilGrid.Size = New System.Drawing.Size(700, 280)
        Me.SoilGrid.FormatString = "№|Наименование|2|E|YII|ФII|6|ν|Просадочность|Тип|YI|ФI|12|Цвет|IL|15|16|17|18|19|20|21|22|Esw|Esh|psw"
        Me.SoilGrid.Rows = 2
        Me.SoilGrid.Cols = 26
        '
        'SoilGridKn
        '
        Me.SoilGridKn.Location = New System.Drawing.Point(8, 44)
        Me.SoilGridKn.Name = "SoilGridKn"
        Me.SoilGridKn.Size = New System.Drawing.Size(700, 280)
        Me.SoilGridKn.FormatString = "№|Наименование|2|E|YII|ФII|6|ν|Просадочность|Тип|YI|ФI|12|Цвет|IL|15|16|17|18|19|20|21|22|Esw|Esh|psw"
        Me.SoilGridKn.Rows = 2
        Me.SoilGridKn.Cols = 26
        Me.SoilGridKn.Visible = False
        '
        'List1
        '
        Me.List1.Items.AddRange(New Object() {"Тип 1 - пески", "Тип 2 - пылеватые", "Тип 3 - пылеватые", "Тип 4", "Тип 5 - глинистые", "Тип 6 - глинистые", "Тип 7 - глинистые", "Тип 8 - скальные", "Тип 9 - пески", "Тип 10 - супеси", "Тип 11 - суглинки", "Тип 12 - глины", "Тип 13 - лессы", "Тип 14 - ледниковые", "Тип 15 - озерные", "Тип 16"})
        Me.List1.Location = New System.Drawing.Point(716, 44)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(176, 190)
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(716, 240)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(176, 24)
        Me.Command3.Text = "Засыпка ?"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(716, 268)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(176, 24)
        Me.Command4.Text = "Лессовые грунты ?"
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(716, 296)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(176, 24)
        Me.Command5.Text = "Вечномерзлые грунты ?"
        '
        'Frame10
        '
        Me.Frame10.Controls.Add(Me.ReferenceGrid)
        Me.Frame10.Controls.Add(Me.Label19)
        Me.Frame10.Location = New System.Drawing.Point(8, 16)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(520, 300)
        Me.Frame10.Visible = False
        Me.Frame10.Text = "Справочник"
        '
        'ReferenceGrid
        '
        Me.ReferenceGrid.Location = New System.Drawing.Point(8, 20)
        Me.ReferenceGrid.Name = "ReferenceGrid"
        Me.ReferenceGrid.Size = New System.Drawing.Size(504, 250)
        Me.ReferenceGrid.FormatString = "Тип|1|2|3|4|5"
        Me.ReferenceGrid.Rows = 17
        Me.ReferenceGrid.Cols = 6
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 276)
        Me.Label19.Name = "Label19"
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Закрыть"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Image5)
        Me.Frame1.Controls.Add(Me.Image6)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.BoreholeGrid)
        Me.Frame1.Location = New System.Drawing.Point(8, 340)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(440, 300)
        Me.Frame1.Text = "Скважины"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Копировать"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(90, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Удалить"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(160, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Состав <>"
        '
        'Image5
        '
        Me.Image5.Location = New System.Drawing.Point(240, 16)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(22, 22)
        Me.Image5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image5, "Копировать скважины")
        '
        'Image6
        '
        Me.Image6.Location = New System.Drawing.Point(266, 16)
        Me.Image6.Name = "Image6"
        Me.Image6.Size = New System.Drawing.Size(22, 22)
        Me.Image6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image6, "Вставить скважины")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(296, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 17)
        Me.Label2.Text = "Имя | устье | УГВ | ВУ"
        '
        'BoreholeGrid
        '
        Me.BoreholeGrid.Location = New System.Drawing.Point(8, 44)
        Me.BoreholeGrid.Name = "BoreholeGrid"
        Me.BoreholeGrid.Size = New System.Drawing.Size(424, 248)
        Me.BoreholeGrid.FormatString = "Скважина|Устье, м|УГВ, м|Водоупор, м"
        Me.BoreholeGrid.Rows = 2
        Me.BoreholeGrid.Cols = 4
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.PileBaseGrid)
        Me.Frame4.Location = New System.Drawing.Point(456, 340)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(452, 300)
        Me.Frame4.Text = "Ростверки у скважины"
        '
        'PileBaseGrid
        '
        Me.PileBaseGrid.Location = New System.Drawing.Point(8, 20)
        Me.PileBaseGrid.Name = "PileBaseGrid"
        Me.PileBaseGrid.Size = New System.Drawing.Size(436, 272)
        Me.PileBaseGrid.FormatString = "Ростверк|Высота, м|Заглубление, м|Отметка верха, м|Длина сваи, м"
        Me.PileBaseGrid.Rows = 1
        Me.PileBaseGrid.Cols = 5
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.Label4)
        Me.Frame8.Controls.Add(Me.Label11)
        Me.Frame8.Controls.Add(Me.Label13)
        Me.Frame8.Controls.Add(Me.Image9)
        Me.Frame8.Controls.Add(Me.Image7)
        Me.Frame8.Controls.Add(Me.Image8)
        Me.Frame8.Controls.Add(Me.BoreholeLayerGrid)
        Me.Frame8.Location = New System.Drawing.Point(456, 340)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(452, 300)
        Me.Frame8.Visible = False
        Me.Frame8.Text = "Скважина"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Добавить слой"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(110, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Удалить слой"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(200, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Закрыть"
        '
        'Image9
        '
        Me.Image9.Location = New System.Drawing.Point(270, 16)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(22, 22)
        Me.Image9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image9, "Вставить строку")
        '
        'Image7
        '
        Me.Image7.Location = New System.Drawing.Point(296, 16)
        Me.Image7.Name = "Image7"
        Me.Image7.Size = New System.Drawing.Size(22, 22)
        Me.Image7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image7, "Вставить таблицу")
        '
        'Image8
        '
        Me.Image8.Location = New System.Drawing.Point(322, 16)
        Me.Image8.Name = "Image8"
        Me.Image8.Size = New System.Drawing.Size(22, 22)
        Me.Image8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image8, "Копировать таблицу")
        '
        'BoreholeLayerGrid
        '
        Me.BoreholeLayerGrid.Location = New System.Drawing.Point(8, 44)
        Me.BoreholeLayerGrid.Name = "BoreholeLayerGrid"
        Me.BoreholeLayerGrid.Size = New System.Drawing.Size(436, 248)
        Me.BoreholeLayerGrid.FormatString = "Грунт|Толщина, мм"
        Me.BoreholeLayerGrid.Rows = 2
        Me.BoreholeLayerGrid.Cols = 2
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Option1)
        Me.Frame3.Controls.Add(Me.Option2)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Text3)
        Me.Frame3.Controls.Add(Me.Command10)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Image10)
        Me.Frame3.Controls.Add(Me.Image1)
        Me.Frame3.Controls.Add(Me.Image2)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.MainGrid)
        Me.Frame3.Controls.Add(Me.SecondaryGrid)
        Me.Frame3.Location = New System.Drawing.Point(8, 644)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(900, 150)
        Me.Frame3.Enabled = False
        Me.Frame3.Text = "Просадка"
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(8, 18)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(180, 20)
        Me.Option1.Checked = True
        Me.Option1.Text = "Слои и просадка"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(8, 40)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(180, 20)
        Me.Option2.Text = "Только слои"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.Text = "Число строк:"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(100, 63)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(40, 20)
        Me.Text3.Text = "0"
        '
        'Command10
        '
        Me.Command10.Location = New System.Drawing.Point(146, 61)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(46, 24)
        Me.Command10.Text = "OK"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Удалить строку"
        '
        'Image10
        '
        Me.Image10.Location = New System.Drawing.Point(110, 88)
        Me.Image10.Name = "Image10"
        Me.Image10.Size = New System.Drawing.Size(22, 22)
        Me.Image10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image10, "Вставить строку")
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(136, 88)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(22, 22)
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image1, "Копировать таблицу")
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(162, 88)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(22, 22)
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image2, "Вставить таблицу")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(186, 30)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Visible = False
        '
        'MainGrid
        '
        Me.MainGrid.Location = New System.Drawing.Point(200, 14)
        Me.MainGrid.Name = "MainGrid"
        Me.MainGrid.Size = New System.Drawing.Size(692, 130)
        Me.MainGrid.FormatString = "№|Глубина, м|Psl, тс/м2|εsl 1|εsl 2|εsl 3"
        Me.MainGrid.Rows = 1
        Me.MainGrid.Cols = 6
        '
        'SecondaryGrid
        '
        Me.SecondaryGrid.Location = New System.Drawing.Point(200, 14)
        Me.SecondaryGrid.Name = "SecondaryGrid"
        Me.SecondaryGrid.Size = New System.Drawing.Size(692, 130)
        Me.SecondaryGrid.FormatString = "№|Глубина, м|Psl, кПа|εsl 1|εsl 2|εsl 3"
        Me.SecondaryGrid.Rows = 1
        Me.SecondaryGrid.Cols = 6
        Me.SecondaryGrid.Visible = False
        '
        'SecondaryGroup
        '
        Me.SecondaryGroup.Controls.Add(Me.Label21)
        Me.SecondaryGroup.Controls.Add(Me.Text7)
        Me.SecondaryGroup.Controls.Add(Me.PictureBox1)
        Me.SecondaryGroup.Controls.Add(Me.Label23)
        Me.SecondaryGroup.Controls.Add(Me.Text8)
        Me.SecondaryGroup.Controls.Add(Me.PictureBox2)
        Me.SecondaryGroup.Location = New System.Drawing.Point(916, 739)
        Me.SecondaryGroup.Name = "SecondaryGroup"
        Me.SecondaryGroup.Size = New System.Drawing.Size(330, 90)
        Me.SecondaryGroup.Text = "Подсчет Yч"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(150, 17)
        Me.Label21.Text = "hч, м:"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(160, 17)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(70, 20)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(236, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(150, 17)
        Me.Label23.Text = "Yч, т/м3:"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(160, 41)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(70, 20)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(236, 41)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        '
        'DrawingPanel
        '
        ' DrawProfile draws into Module2.BackgroundImage, the picture made for PileCapacityForm's
        ' DiagramPicture: the panel has its size, border and font scaling.
        Me.DrawingPanel.Location = New System.Drawing.Point(916, 8)
        Me.DrawingPanel.Name = "DrawingPanel"
        Me.DrawingPanel.Size = New System.Drawing.Size(169, 507)
        Me.DrawingPanel.BackColor = System.Drawing.Color.White
        Me.DrawingPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Option3)
        Me.Frame2.Controls.Add(Me.Option5)
        Me.Frame2.Controls.Add(Me.Check2)
        Me.Frame2.Controls.Add(Me.Check4)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Location = New System.Drawing.Point(916, 519)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(330, 92)
        Me.Frame2.Text = "Разрез"
        '
        'Option3
        '
        Me.Option3.Location = New System.Drawing.Point(8, 16)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(150, 20)
        Me.Option3.Checked = True
        Me.Option3.Text = "Абсолютные отметки"
        '
        'Option5
        '
        Me.Option5.Location = New System.Drawing.Point(160, 16)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(160, 20)
        Me.Option5.Text = "Относительные отметки"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(8, 38)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(150, 20)
        Me.Check2.Text = "Ростверк и свая"
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(160, 38)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(160, 20)
        Me.Check4.Text = "Грунтовые воды"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Копировать рисунок"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Text1)
        Me.Frame5.Controls.Add(Me.Frame6)
        Me.Frame5.Controls.Add(Me.Text9)
        Me.Frame5.Controls.Add(Me.Text10)
        Me.Frame5.Controls.Add(Me.Text5)
        Me.Frame5.Controls.Add(Me.Text6)
        Me.Frame5.Controls.Add(Me.Text2)
        Me.Frame5.Controls.Add(Me.Text4)
        Me.Frame5.Location = New System.Drawing.Point(916, 613)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(330, 124)
        Me.Frame5.Text = "Отметки"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 832)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1238, 20)
        Me.Label3.Visible = False
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(160, 16)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(70, 20)
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Command2)
        Me.Frame6.Controls.Add(Me.Command1)
        Me.Frame6.Location = New System.Drawing.Point(236, 10)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(88, 108)
        Me.Frame6.Text = ""
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(6, 12)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(76, 28)
        Me.Command2.Text = "Проверка"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(6, 44)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(76, 28)
        Me.Command1.Text = "Котлован"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(160, 40)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(70, 20)
        '
        'Text10
        '
        Me.Text10.Location = New System.Drawing.Point(160, 64)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(70, 20)
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(8, 90)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(40, 20)
        Me.Text5.Visible = False
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(52, 90)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(40, 20)
        Me.Text6.Visible = False
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(96, 90)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(20, 20)
        Me.Text2.Visible = False
        Me.Text2.Text = "0"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(120, 90)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(20, 20)
        Me.Text4.Visible = False
        Me.Text4.Text = "0"
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.ProgressBar)
        Me.Frame7.Controls.Add(Me.Label7)
        Me.Frame7.Location = New System.Drawing.Point(300, 300)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(320, 80)
        Me.Frame7.Visible = False
        Me.Frame7.Text = "Проверка данных"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 20)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(300, 24)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(300, 17)
        Me.Label7.Text = "0 %"
        '
        'BoreholeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1254, 856)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "BoreholeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Скважины и грунтовые слои"
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.DrawingPanel)
        Me.Controls.Add(Me.SecondaryGroup)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame10)
        Me.Controls.Add(Me.Frame13)
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawingPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BoreholeLayerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PileBaseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BoreholeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferenceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoilGridKn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoilGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.SecondaryGroup.ResumeLayout(False)
        Me.SecondaryGroup.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Friend Class Form44
    Inherits System.Windows.Forms.Form
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveKeyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.argreg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.Command33 = New System.Windows.Forms.Button()
        Me.Command32 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridOne = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Image9 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Command40 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me._Text1_8 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._Text1_9 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Frame19 = New System.Windows.Forms.GroupBox()
        Me.Check9 = New System.Windows.Forms.CheckBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.CalcResultGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.GridFour = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ReportRichText = New System.Windows.Forms.RichTextBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.MainMenu1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridFour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'Text1
        '
        '
        'Timer1
        '
        Me.Timer1.Enabled = False
        Me.Timer1.Interval = 100
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.OtrMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(904, 24)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.SaveMenuItem, Me.SaveKeyMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Text = "Файл"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.Text = "Открыть..."
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Text = "Сохранить"
        '
        'SaveKeyMenuItem
        '
        Me.SaveKeyMenuItem.Name = "SaveKeyMenuItem"
        Me.SaveKeyMenuItem.Text = "Сохранить как..."
        '
        'OtrMenuItem
        '
        Me.OtrMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.argreg, Me.ParametersMenuItem})
        Me.OtrMenuItem.Name = "OtrMenuItem"
        Me.OtrMenuItem.Text = "Отрицательное трение"
        '
        'argreg
        '
        Me.argreg.Name = "argreg"
        Me.argreg.Text = "Учитывать отрицательное трение"
        '
        'ParametersMenuItem
        '
        Me.ParametersMenuItem.Name = "ParametersMenuItem"
        Me.ParametersMenuItem.Text = "Справка"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Combo9)
        Me.Frame3.Controls.Add(Me.Command33)
        Me.Frame3.Controls.Add(Me.Command32)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.GridOne)
        Me.Frame3.Controls.Add(Me.Image9)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Command1)
        Me.Frame3.Controls.Add(Me.Command14)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Combo3)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me._Text1_1)
        Me.Frame3.Controls.Add(Me.List1)
        Me.Frame3.Location = New System.Drawing.Point(8, 28)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(440, 372)
        Me.Frame3.Text = "Точки зондирования"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Text = "Точка:"
        '
        'Combo9
        '
        Me.Combo9.Location = New System.Drawing.Point(110, 19)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(150, 22)
        Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Command33
        '
        Me.Command33.Location = New System.Drawing.Point(266, 17)
        Me.Command33.Name = "Command33"
        Me.Command33.Size = New System.Drawing.Size(80, 25)
        Me.Command33.Text = "Добавить"
        '
        'Command32
        '
        Me.Command32.Location = New System.Drawing.Point(350, 17)
        Me.Command32.Name = "Command32"
        Me.Command32.Size = New System.Drawing.Size(80, 25)
        Me.Command32.Text = "Удалить"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(420, 17)
        Me.Label3.Text = "Результаты зондирования:"
        '
        'GridOne
        '
        Me.GridOne.Location = New System.Drawing.Point(8, 70)
        Me.GridOne.Name = "GridOne"
        Me.GridOne.Size = New System.Drawing.Size(424, 200)
        Me.GridOne.FormatString = "Глубина, м|Сопротивление под наконечником q, кПа|Тип грунта"
        Me.GridOne.Rows = 2
        Me.GridOne.Cols = 3
        '
        'Image9
        '
        Me.Image9.Location = New System.Drawing.Point(8, 276)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(24, 24)
        Me.Image9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolTip1.SetToolTip(Me.Image9, "Вставить строку")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(36, 280)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 17)
        Me.Label9.Text = "Вставить строку"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(130, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Text = "Удалить строку"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(236, 275)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(95, 25)
        Me.Command1.Text = "Очистить"
        '
        'Command14
        '
        Me.Command14.Location = New System.Drawing.Point(336, 275)
        Me.Command14.Name = "Command14"
        Me.Command14.Size = New System.Drawing.Size(95, 25)
        Me.Command14.Text = "Импорт (*.txt)"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 310)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 17)
        Me.Label7.Text = "Тип грунта:"
        '
        'Combo3
        '
        Me.Combo3.Items.AddRange(New Object() {"Песчаный", "Глинистый"})
        Me.Combo3.Location = New System.Drawing.Point(210, 307)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(150, 22)
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 338)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 17)
        Me.Label8.Text = "fs, кПа:"
        '
        '_Text1_1
        '
        Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
        Me._Text1_1.Location = New System.Drawing.Point(210, 335)
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.Size = New System.Drawing.Size(80, 20)
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(370, 310)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(60, 40)
        Me.List1.Visible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Combo2)
        Me.Frame1.Controls.Add(Me.Label19)
        Me.Frame1.Controls.Add(Me.Combo4)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me._Text1_0)
        Me.Frame1.Controls.Add(Me.Command7)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me._Text1_2)
        Me.Frame1.Controls.Add(Me.Command5)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me._Text1_3)
        Me.Frame1.Controls.Add(Me.Command4)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me._Text1_5)
        Me.Frame1.Controls.Add(Me.Command8)
        Me.Frame1.Controls.Add(Me.Command40)
        Me.Frame1.Controls.Add(Me.Button4)
        Me.Frame1.Location = New System.Drawing.Point(456, 28)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(440, 250)
        Me.Frame1.Text = "Свая"
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(8, 20)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(200, 20)
        Me.Option1.Checked = True
        Me.Option1.Text = "Забивная железобетонная"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(220, 20)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(200, 20)
        Me.Option2.Text = "Буронабивная"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(240, 17)
        Me.Label6.Text = "Тип зонда по ГОСТ 19912:"
        '
        'Combo2
        '
        Me.Combo2.Items.AddRange(New Object() {"I", "II", "III"})
        Me.Combo2.Location = New System.Drawing.Point(260, 47)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(80, 22)
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(240, 17)
        Me.Label19.Text = "Способ бетонирования:"
        '
        'Combo4
        '
        Me.Combo4.Items.AddRange(New Object() {"Насухо", "Под водой (глинистым раствором)"})
        Me.Combo4.Location = New System.Drawing.Point(260, 75)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(170, 22)
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Enabled = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 17)
        Me.Label2.Text = "Размер сечения (диаметр) сваи d, мм:"
        '
        '_Text1_0
        '
        Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
        Me._Text1_0.Location = New System.Drawing.Point(260, 103)
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.Size = New System.Drawing.Size(80, 20)
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(346, 101)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(24, 23)
        Me.Command7.Text = "?"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 17)
        Me.Label5.Text = "Длина сваи L, мм:"
        '
        '_Text1_2
        '
        Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
        Me._Text1_2.Location = New System.Drawing.Point(260, 131)
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.Size = New System.Drawing.Size(80, 20)
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(346, 129)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(24, 23)
        Me.Command5.Text = "?"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 162)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(240, 17)
        Me.Label16.Text = "Абс. отметка поверхности, м:"
        '
        '_Text1_3
        '
        Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
        Me._Text1_3.Location = New System.Drawing.Point(260, 159)
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.Size = New System.Drawing.Size(80, 20)
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(346, 157)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(24, 23)
        Me.Command4.Text = "?"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 190)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(240, 17)
        Me.Label15.Text = "Абс. отметка верха сваи, м:"
        '
        '_Text1_5
        '
        Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
        Me._Text1_5.Location = New System.Drawing.Point(260, 187)
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.Size = New System.Drawing.Size(80, 20)
        '
        'Command8
        '
        Me.Command8.Location = New System.Drawing.Point(346, 185)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(24, 23)
        Me.Command8.Text = "?"
        '
        'Command40
        '
        Me.Command40.Location = New System.Drawing.Point(8, 216)
        Me.Command40.Name = "Command40"
        Me.Command40.Size = New System.Drawing.Size(330, 25)
        Me.Command40.Text = "Контакт с грунтом: Сваи висячие"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(346, 216)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 23)
        Me.Button4.Text = "?"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Label11)
        Me.Frame5.Controls.Add(Me._Text1_4)
        Me.Frame5.Controls.Add(Me.Command6)
        Me.Frame5.Controls.Add(Me.Label12)
        Me.Frame5.Controls.Add(Me._Text1_8)
        Me.Frame5.Controls.Add(Me.Combo1)
        Me.Frame5.Controls.Add(Me.Button1)
        Me.Frame5.Controls.Add(Me.Label14)
        Me.Frame5.Controls.Add(Me._Text1_9)
        Me.Frame5.Controls.Add(Me.Button2)
        Me.Frame5.Controls.Add(Me.Frame2)
        Me.Frame5.Controls.Add(Me.Check1)
        Me.Frame5.Controls.Add(Me.Command2)
        Me.Frame5.Location = New System.Drawing.Point(456, 282)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(440, 160)
        Me.Frame5.Text = "Параметры расчета"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 17)
        Me.Label11.Text = "Коэффициент keq:"
        '
        '_Text1_4
        '
        Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
        Me._Text1_4.Location = New System.Drawing.Point(260, 19)
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.Size = New System.Drawing.Size(80, 20)
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(346, 17)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(24, 23)
        Me.Command6.Text = "?"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(240, 17)
        Me.Label12.Text = "Количество свай в кусте:"
        '
        '_Text1_8
        '
        Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
        Me._Text1_8.Location = New System.Drawing.Point(260, 47)
        Me._Text1_8.Name = "_Text1_8"
        Me._Text1_8.Size = New System.Drawing.Size(80, 20)
        '
        'Combo1
        '
        Me.Combo1.Items.AddRange(New Object() {"1", "0.6", "0.8"})
        Me.Combo1.Location = New System.Drawing.Point(346, 47)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(60, 22)
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(410, 46)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 23)
        Me.Button1.Text = "?"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(240, 17)
        Me.Label14.Text = "Коэффициент надежности Yc,g:"
        '
        '_Text1_9
        '
        Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
        Me._Text1_9.Location = New System.Drawing.Point(260, 75)
        Me._Text1_9.Name = "_Text1_9"
        Me._Text1_9.Size = New System.Drawing.Size(80, 20)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(346, 73)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.Text = "?"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Option3)
        Me.Frame2.Controls.Add(Me.Option4)
        Me.Frame2.Controls.Add(Me.Image1)
        Me.Frame2.Controls.Add(Me.Image2)
        Me.Frame2.Location = New System.Drawing.Point(8, 100)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(200, 50)
        Me.Frame2.Text = "Единицы"
        '
        'Option3
        '
        Me.Option3.Location = New System.Drawing.Point(8, 20)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(80, 20)
        Me.Option3.Checked = True
        Me.Option3.Text = "кН"
        '
        'Option4
        '
        Me.Option4.Location = New System.Drawing.Point(100, 20)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(80, 20)
        Me.Option4.Text = "т"
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(170, 14)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(16, 16)
        Me.Image1.Visible = False
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(186, 14)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(16, 16)
        Me.Image2.Visible = False
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(220, 108)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(200, 20)
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Text = "Формировать отчет"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(220, 128)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(120, 26)
        Me.Command2.Text = "Расчет"
        '
        'Frame19
        '
        Me.Frame19.Controls.Add(Me.Check9)
        Me.Frame19.Controls.Add(Me.Command3)
        Me.Frame19.Location = New System.Drawing.Point(456, 446)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.Size = New System.Drawing.Size(440, 56)
        Me.Frame19.Text = "Расчет свайного куста"
        '
        'Check9
        '
        Me.Check9.Location = New System.Drawing.Point(8, 22)
        Me.Check9.Name = "Check9"
        Me.Check9.Size = New System.Drawing.Size(390, 20)
        Me.Check9.Text = "Выполнять расчет по точкам зондирования в основном окне"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(404, 20)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(24, 23)
        Me.Command3.Text = "?"
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.CalcResultGrid)
        Me.Frame4.Controls.Add(Me.GridFour)
        Me.Frame4.Controls.Add(Me.Label10)
        Me.Frame4.Controls.Add(Me.Label13)
        Me.Frame4.Controls.Add(Me.Label18)
        Me.Frame4.Controls.Add(Me.Label100)
        Me.Frame4.Controls.Add(Me.Label130)
        Me.Frame4.Controls.Add(Me.Label180)
        Me.Frame4.Controls.Add(Me.Label17)
        Me.Frame4.Location = New System.Drawing.Point(8, 404)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(440, 300)
        Me.Frame4.Text = "Результаты расчета"
        '
        'CalcResultGrid
        '
        Me.CalcResultGrid.Location = New System.Drawing.Point(8, 20)
        Me.CalcResultGrid.Name = "CalcResultGrid"
        Me.CalcResultGrid.Size = New System.Drawing.Size(424, 170)
        Me.CalcResultGrid.Rows = 2
        Me.CalcResultGrid.Cols = 7
        Me.CalcResultGrid.Visible = False
        '
        'GridFour
        '
        Me.GridFour.Location = New System.Drawing.Point(8, 20)
        Me.GridFour.Name = "GridFour"
        Me.GridFour.Size = New System.Drawing.Size(424, 170)
        Me.GridFour.FormatString = "Ростверк|Высота, м|Заглубление, м|Отметка верха, м|Длина сваи, м"
        Me.GridFour.Rows = 1
        Me.GridFour.Cols = 5
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(210, 17)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 216)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(210, 17)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 236)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(210, 17)
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(222, 196)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(210, 17)
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(222, 216)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(210, 17)
        '
        'Label180
        '
        Me.Label180.Location = New System.Drawing.Point(222, 236)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(210, 17)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 258)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(424, 34)
        '
        'ReportRichText
        '
        Me.ReportRichText.Location = New System.Drawing.Point(456, 506)
        Me.ReportRichText.Name = "ReportRichText"
        Me.ReportRichText.Size = New System.Drawing.Size(440, 198)
        Me.ReportRichText.Visible = False
        '
        'Combo5
        '
        Me.Combo5.Location = New System.Drawing.Point(456, 680)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(60, 22)
        Me.Combo5.Visible = False
        '
        'Combo6
        '
        Me.Combo6.Location = New System.Drawing.Point(520, 680)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(60, 22)
        Me.Combo6.Visible = False
        '
        'Form44
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 712)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form44"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Статическое зондирование"
        Me.Controls.Add(Me.Combo6)
        Me.Controls.Add(Me.Combo5)
        Me.Controls.Add(Me.ReportRichText)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame19)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        CType(Me.GridFour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

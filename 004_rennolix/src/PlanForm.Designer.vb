Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Cdia1Color = New System.Windows.Forms.ColorDialog()
        Me.getfileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.getfileSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton410 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton30 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton31 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton32 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton33 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton34 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton36 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton37 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton38 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton39 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton40 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton41 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton42 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton44 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton45 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton46 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton47 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton48 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton49 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton411 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4111 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton470 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton471 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton501 = New System.Windows.Forms.ToolStripButton()
        Me.DrawingPanel = New System.Windows.Forms.PictureBox()
        Me.GlControl1 = New OpenTK.GLControl()
        Me.ProgressBar = New AxComctlLib.AxProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pb2 = New System.Windows.Forms.ProgressBar()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.SettingsGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBar8 = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackBar10 = New System.Windows.Forms.TrackBar()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Цвет = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FiguresGrid = New System.Windows.Forms.DataGridView()
        Me.MarkComboBox = New System.Windows.Forms.ComboBox()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WellGrid = New System.Windows.Forms.DataGridView()
        Me.PBox1 = New System.Windows.Forms.PictureBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TwoWellSectionCheck = New System.Windows.Forms.CheckBox()
        Me.CapsOnSectionCheck = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrackBar11 = New System.Windows.Forms.TrackBar()
        Me.TrackBar9 = New System.Windows.Forms.TrackBar()
        Me.TrackBar12 = New System.Windows.Forms.TrackBar()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.TrackBar5 = New System.Windows.Forms.TrackBar()
        Me.TrackBar6 = New System.Windows.Forms.TrackBar()
        Me.TrackBar7 = New System.Windows.Forms.TrackBar()
        Me.ToolBar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SettingsGroupBox.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.DrawingPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiguresGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WellGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'Timer2
        '
        Me.Timer2.Interval = 100
        '
        'Timer3
        '
        Me.Timer3.Interval = 100
        '
        'Cdia1Color
        '
        '
        'getfileOpen
        '
        '
        'getfileSave
        '
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton410, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripButton20, Me.ToolStripButton21, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripButton24, Me.ToolStripButton25, Me.ToolStripButton26, Me.ToolStripButton27, Me.ToolStripButton28, Me.ToolStripButton29, Me.ToolStripButton30, Me.ToolStripButton31, Me.ToolStripButton32, Me.ToolStripButton33, Me.ToolStripButton34, Me.ToolStripButton35, Me.ToolStripButton36, Me.ToolStripButton37, Me.ToolStripButton38, Me.ToolStripButton39, Me.ToolStripButton40, Me.ToolStripButton41, Me.ToolStripButton42, Me.ToolStripButton43, Me.ToolStripButton44, Me.ToolStripButton45, Me.ToolStripButton46, Me.ToolStripButton47, Me.ToolStripButton48, Me.ToolStripButton49, Me.ToolStripButton411, Me.ToolStripButton4111, Me.ToolStripButton470, Me.ToolStripButton471, Me.ToolStripButton501})
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.Top
        '
        'ToolStripButton410
        '
        Me.ToolStripButton410.Name = "ToolStripButton410"
        Me.ToolStripButton410.ToolTipText = "Грунтовый массив 3D"
        Me.ToolStripButton410.Text = "3D"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Базовые точки"
        Me.ToolStripButton1.Text = "Точки"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Дополнительные объекты"
        Me.ToolStripButton2.Text = "Объекты"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.ToolTipText = "Таблица скважин"
        Me.ToolStripButton3.Text = "Скважины"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.ToolTipText = "Таблица ростверков"
        Me.ToolStripButton4.Text = "Ростверки"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.ToolTipText = "Кнопка 6"
        Me.ToolStripButton6.Text = "6"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.ToolTipText = "Кнопка 7"
        Me.ToolStripButton7.Text = "7"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Кнопка 8"
        Me.ToolStripButton8.Text = "8"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.ToolTipText = "Кнопка 9"
        Me.ToolStripButton9.Text = "9"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.ToolTipText = "Кнопка 10"
        Me.ToolStripButton10.Text = "10"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.ToolTipText = "Кнопка 11"
        Me.ToolStripButton11.Text = "11"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.ToolTipText = "Кнопка 12"
        Me.ToolStripButton12.Text = "12"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.ToolTipText = "Кнопка 13"
        Me.ToolStripButton13.Text = "13"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.ToolTipText = "Кнопка 14"
        Me.ToolStripButton14.Text = "14"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.ToolTipText = "Кнопка 15"
        Me.ToolStripButton15.Text = "15"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.CheckOnClick = True
        Me.ToolStripButton16.ToolTipText = "Радиус влияния"
        Me.ToolStripButton16.Text = "Зоны влияния"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.ToolTipText = "Перепривязка скважин к фундаментам"
        Me.ToolStripButton17.Text = "Привязка"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.ToolTipText = "Кнопка 18"
        Me.ToolStripButton18.Text = "18"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.ToolTipText = "Кнопка 19"
        Me.ToolStripButton19.Text = "19"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.ToolTipText = "Кнопка 20"
        Me.ToolStripButton20.Text = "20"
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.CheckOnClick = True
        Me.ToolStripButton21.ToolTipText = "Кнопка 21"
        Me.ToolStripButton21.Text = "21"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.ToolTipText = "Кнопка 22"
        Me.ToolStripButton22.Text = "22"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.ToolTipText = "Перерисовать план"
        Me.ToolStripButton23.Text = "План"
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.CheckOnClick = True
        Me.ToolStripButton24.ToolTipText = "Кнопка 24"
        Me.ToolStripButton24.Text = "24"
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.ToolTipText = "Горизонтальный разрез"
        Me.ToolStripButton25.Text = "Разрез 1"
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.ToolTipText = "Горизонтальный разрез по ближайшей скважине"
        Me.ToolStripButton26.Text = "Разрез 2"
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.ToolTipText = "Искусственная скважина"
        Me.ToolStripButton27.Text = "Иск. скважина"
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.ToolTipText = "Разрез между скважинами"
        Me.ToolStripButton28.Text = "Разрез"
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.Name = "ToolStripButton29"
        '
        'ToolStripButton30
        '
        Me.ToolStripButton30.Name = "ToolStripButton30"
        Me.ToolStripButton30.ToolTipText = "Копировать изображение"
        Me.ToolStripButton30.Text = "Снимок"
        '
        'ToolStripButton31
        '
        Me.ToolStripButton31.Name = "ToolStripButton31"
        Me.ToolStripButton31.CheckOnClick = True
        Me.ToolStripButton31.ToolTipText = "Увеличение и отметка в точке"
        Me.ToolStripButton31.Text = "Лупа"
        '
        'ToolStripButton32
        '
        Me.ToolStripButton32.Name = "ToolStripButton32"
        Me.ToolStripButton32.ToolTipText = "Показать рабочую область"
        Me.ToolStripButton32.Text = "Раб. область"
        '
        'ToolStripButton33
        '
        Me.ToolStripButton33.Name = "ToolStripButton33"
        Me.ToolStripButton33.ToolTipText = "Показать весь план"
        Me.ToolStripButton33.Text = "Весь план"
        '
        'ToolStripButton34
        '
        Me.ToolStripButton34.Name = "ToolStripButton34"
        Me.ToolStripButton34.ToolTipText = "Рабочая область"
        Me.ToolStripButton34.Text = "Задать область"
        '
        'ToolStripButton35
        '
        Me.ToolStripButton35.Name = "ToolStripButton35"
        '
        'ToolStripButton36
        '
        Me.ToolStripButton36.Name = "ToolStripButton36"
        Me.ToolStripButton36.ToolTipText = "Вид 1"
        Me.ToolStripButton36.Text = "Вид 1"
        '
        'ToolStripButton37
        '
        Me.ToolStripButton37.Name = "ToolStripButton37"
        Me.ToolStripButton37.ToolTipText = "Вид 2"
        Me.ToolStripButton37.Text = "Вид 2"
        '
        'ToolStripButton38
        '
        Me.ToolStripButton38.Name = "ToolStripButton38"
        '
        'ToolStripButton39
        '
        Me.ToolStripButton39.Name = "ToolStripButton39"
        '
        'ToolStripButton40
        '
        Me.ToolStripButton40.Name = "ToolStripButton40"
        '
        'ToolStripButton41
        '
        Me.ToolStripButton41.Name = "ToolStripButton41"
        Me.ToolStripButton41.ToolTipText = "Кнопка 41"
        Me.ToolStripButton41.Text = "41"
        '
        'ToolStripButton42
        '
        Me.ToolStripButton42.Name = "ToolStripButton42"
        '
        'ToolStripButton43
        '
        Me.ToolStripButton43.Name = "ToolStripButton43"
        '
        'ToolStripButton44
        '
        Me.ToolStripButton44.Name = "ToolStripButton44"
        '
        'ToolStripButton45
        '
        Me.ToolStripButton45.Name = "ToolStripButton45"
        Me.ToolStripButton45.ToolTipText = "Кнопка 45"
        Me.ToolStripButton45.Text = "45"
        '
        'ToolStripButton46
        '
        Me.ToolStripButton46.Name = "ToolStripButton46"
        '
        'ToolStripButton47
        '
        Me.ToolStripButton47.Name = "ToolStripButton47"
        Me.ToolStripButton47.ToolTipText = "Чертеж AutoCAD"
        Me.ToolStripButton47.Text = "AutoCAD"
        '
        'ToolStripButton48
        '
        Me.ToolStripButton48.Name = "ToolStripButton48"
        Me.ToolStripButton48.ToolTipText = "Экспорт в Revit"
        Me.ToolStripButton48.Text = "Revit"
        '
        'ToolStripButton49
        '
        Me.ToolStripButton49.Name = "ToolStripButton49"
        Me.ToolStripButton49.ToolTipText = "Кнопка 49"
        Me.ToolStripButton49.Text = "49"
        '
        'ToolStripButton411
        '
        Me.ToolStripButton411.Name = "ToolStripButton411"
        Me.ToolStripButton411.ToolTipText = "Кнопка 411"
        Me.ToolStripButton411.Text = "411"
        '
        'ToolStripButton4111
        '
        Me.ToolStripButton4111.Name = "ToolStripButton4111"
        Me.ToolStripButton4111.ToolTipText = "Кнопка 4111"
        Me.ToolStripButton4111.Text = "4111"
        '
        'ToolStripButton470
        '
        Me.ToolStripButton470.Name = "ToolStripButton470"
        Me.ToolStripButton470.ToolTipText = "Кнопка 470"
        Me.ToolStripButton470.Text = "470"
        '
        'ToolStripButton471
        '
        Me.ToolStripButton471.Name = "ToolStripButton471"
        Me.ToolStripButton471.ToolTipText = "Кнопка 471"
        Me.ToolStripButton471.Text = "471"
        '
        'ToolStripButton501
        '
        Me.ToolStripButton501.Name = "ToolStripButton501"
        Me.ToolStripButton501.ToolTipText = "Обработка котлована"
        Me.ToolStripButton501.Text = "Котлован"
        '
        'DrawingPanel
        '
        Me.DrawingPanel.Location = New System.Drawing.Point(4, 30)
        Me.DrawingPanel.Name = "DrawingPanel"
        Me.DrawingPanel.Size = New System.Drawing.Size(910, 640)
        Me.DrawingPanel.BackColor = System.Drawing.Color.White
        Me.DrawingPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'GlControl1
        '
        Me.GlControl1.Location = New System.Drawing.Point(4, 30)
        Me.GlControl1.Name = "GlControl1"
        Me.GlControl1.Size = New System.Drawing.Size(910, 640)
        Me.GlControl1.BackColor = System.Drawing.Color.Black
        Me.GlControl1.Visible = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(4, 650)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(910, 20)
        Me.ProgressBar.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.pb2)
        Me.Panel1.Location = New System.Drawing.Point(300, 300)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 70)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 17)
        Me.Label10.Text = "Обработка котлована..."
        '
        'pb2
        '
        Me.pb2.Location = New System.Drawing.Point(8, 32)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(300, 20)
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(830, 640)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 26)
        Me.Button6.Visible = False
        Me.Button6.Text = "Стоп"
        '
        'SettingsGroupBox
        '
        Me.SettingsGroupBox.Controls.Add(Me.Label3)
        Me.SettingsGroupBox.Controls.Add(Me.TextBox1)
        Me.SettingsGroupBox.Controls.Add(Me.Label5)
        Me.SettingsGroupBox.Controls.Add(Me.TextBox2)
        Me.SettingsGroupBox.Controls.Add(Me.Label6)
        Me.SettingsGroupBox.Controls.Add(Me.TextBox3)
        Me.SettingsGroupBox.Controls.Add(Me.Label7)
        Me.SettingsGroupBox.Controls.Add(Me.TextBox4)
        Me.SettingsGroupBox.Controls.Add(Me.Label8)
        Me.SettingsGroupBox.Controls.Add(Me.TextBox5)
        Me.SettingsGroupBox.Controls.Add(Me.Label9)
        Me.SettingsGroupBox.Controls.Add(Me.Button2)
        Me.SettingsGroupBox.Controls.Add(Me.Button3)
        Me.SettingsGroupBox.Controls.Add(Me.Button1)
        Me.SettingsGroupBox.Controls.Add(Me.Button5)
        Me.SettingsGroupBox.Controls.Add(Me.Button4)
        Me.SettingsGroupBox.Controls.Add(Me.CheckBox7)
        Me.SettingsGroupBox.Controls.Add(Me.CheckBox3)
        Me.SettingsGroupBox.Controls.Add(Me.Label1)
        Me.SettingsGroupBox.Controls.Add(Me.TrackBar8)
        Me.SettingsGroupBox.Controls.Add(Me.Label2)
        Me.SettingsGroupBox.Controls.Add(Me.TrackBar10)
        Me.SettingsGroupBox.Controls.Add(Me.FiguresGrid)
        Me.SettingsGroupBox.Controls.Add(Me.MarkComboBox)
        Me.SettingsGroupBox.Controls.Add(Me.WellGrid)
        Me.SettingsGroupBox.Controls.Add(Me.PBox1)
        Me.SettingsGroupBox.Location = New System.Drawing.Point(918, 30)
        Me.SettingsGroupBox.Name = "SettingsGroupBox"
        Me.SettingsGroupBox.Size = New System.Drawing.Size(330, 640)
        Me.SettingsGroupBox.Text = "Грунтовый массив"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 17)
        Me.Label3.Text = "Угол откоса котлована, град:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(250, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(70, 20)
        Me.TextBox1.Text = "45"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 17)
        Me.Label5.Text = "Запас от ростверка, мм:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(250, 41)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(70, 20)
        Me.TextBox2.Text = "300"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 17)
        Me.Label6.Text = "Шаг сканирования, мм:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(250, 65)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(70, 20)
        Me.TextBox3.Text = "5000"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 17)
        Me.Label7.Text = "Толщина слоя, мм:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(250, 89)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(70, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 17)
        Me.Label8.Text = "Запас ниже низа свай, мм:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(250, 113)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(70, 20)
        Me.TextBox5.Text = "1000"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 17)
        Me.Label9.Text = "Грунтовый массив:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 160)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 26)
        Me.Button2.Text = "Загрузить"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(112, 160)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 26)
        Me.Button3.Text = "Сохранить"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(216, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 26)
        Me.Button1.Text = "Объем грунта"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 190)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 26)
        Me.Button5.Text = "Загрузить котлован"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(162, 190)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(158, 26)
        Me.Button4.Text = "Сохранить котлован"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(8, 222)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox7.Text = "Флажок 7"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(162, 222)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox3.Text = "Флажок 3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 248)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 17)
        Me.Label1.Text = "Прозрачность:"
        '
        'TrackBar8
        '
        Me.TrackBar8.Location = New System.Drawing.Point(160, 244)
        Me.TrackBar8.Name = "TrackBar8"
        Me.TrackBar8.Size = New System.Drawing.Size(160, 45)
        Me.TrackBar8.Maximum = 100
        Me.TrackBar8.TickFrequency = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 292)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 17)
        Me.Label2.Text = "Толщина линий:"
        '
        'TrackBar10
        '
        Me.TrackBar10.Location = New System.Drawing.Point(160, 288)
        Me.TrackBar10.Name = "TrackBar10"
        Me.TrackBar10.Size = New System.Drawing.Size(160, 45)
        Me.TrackBar10.Minimum = 1
        Me.TrackBar10.Maximum = 50
        Me.TrackBar10.Value = 10
        Me.TrackBar10.TickFrequency = 5
        '
        'Column1
        '
        Me.Column1.HeaderText = "Грунт"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Показ"
        Me.Column2.Name = "Column2"
        '
        'Цвет
        '
        Me.Цвет.HeaderText = "Цвет"
        Me.Цвет.Name = "Цвет"
        '
        'FiguresGrid
        '
        Me.FiguresGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FiguresGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Цвет})
        Me.FiguresGrid.Location = New System.Drawing.Point(8, 336)
        Me.FiguresGrid.Name = "FiguresGrid"
        Me.FiguresGrid.Size = New System.Drawing.Size(312, 200)
        Me.FiguresGrid.AllowUserToAddRows = False
        Me.FiguresGrid.AllowUserToDeleteRows = False
        Me.FiguresGrid.RowHeadersVisible = False
        Me.FiguresGrid.ReadOnly = True
        '
        'MarkComboBox
        '
        Me.MarkComboBox.Location = New System.Drawing.Point(8, 542)
        Me.MarkComboBox.Name = "MarkComboBox"
        Me.MarkComboBox.Size = New System.Drawing.Size(312, 22)
        '
        'Column3
        '
        Me.Column3.HeaderText = "1"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "2"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "3"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "4"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "5"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "6"
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.HeaderText = "7"
        Me.Column9.Name = "Column9"
        '
        'WellGrid
        '
        Me.WellGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.WellGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        Me.WellGrid.Location = New System.Drawing.Point(8, 568)
        Me.WellGrid.Name = "WellGrid"
        Me.WellGrid.Size = New System.Drawing.Size(250, 66)
        Me.WellGrid.AllowUserToAddRows = False
        Me.WellGrid.RowHeadersVisible = False
        '
        'PBox1
        '
        Me.PBox1.Location = New System.Drawing.Point(262, 568)
        Me.PBox1.Name = "PBox1"
        Me.PBox1.Size = New System.Drawing.Size(58, 66)
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.TwoWellSectionCheck)
        Me.Frame1.Controls.Add(Me.CapsOnSectionCheck)
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.Controls.Add(Me.CheckBox2)
        Me.Frame1.Controls.Add(Me.CheckBox4)
        Me.Frame1.Controls.Add(Me.CheckBox5)
        Me.Frame1.Controls.Add(Me.CheckBox6)
        Me.Frame1.Controls.Add(Me.CheckBox8)
        Me.Frame1.Controls.Add(Me.CheckBox9)
        Me.Frame1.Controls.Add(Me.CheckBox10)
        Me.Frame1.Controls.Add(Me.CheckBox11)
        Me.Frame1.Controls.Add(Me.CheckBox12)
        Me.Frame1.Controls.Add(Me.CheckBox13)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.TrackBar11)
        Me.Frame1.Controls.Add(Me.TrackBar9)
        Me.Frame1.Controls.Add(Me.TrackBar12)
        Me.Frame1.Controls.Add(Me.TrackBar1)
        Me.Frame1.Controls.Add(Me.TrackBar2)
        Me.Frame1.Controls.Add(Me.TrackBar3)
        Me.Frame1.Controls.Add(Me.TrackBar4)
        Me.Frame1.Controls.Add(Me.TrackBar5)
        Me.Frame1.Controls.Add(Me.TrackBar6)
        Me.Frame1.Controls.Add(Me.TrackBar7)
        Me.Frame1.Location = New System.Drawing.Point(4, 674)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(1244, 120)
        Me.Frame1.Text = "Параметры"
        '
        'TwoWellSectionCheck
        '
        Me.TwoWellSectionCheck.Location = New System.Drawing.Point(8, 18)
        Me.TwoWellSectionCheck.Name = "TwoWellSectionCheck"
        Me.TwoWellSectionCheck.Size = New System.Drawing.Size(200, 20)
        Me.TwoWellSectionCheck.Checked = True
        Me.TwoWellSectionCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TwoWellSectionCheck.Text = "Разрез по двум скважинам"
        '
        'CapsOnSectionCheck
        '
        Me.CapsOnSectionCheck.Location = New System.Drawing.Point(8, 40)
        Me.CapsOnSectionCheck.Name = "CapsOnSectionCheck"
        Me.CapsOnSectionCheck.Size = New System.Drawing.Size(200, 20)
        Me.CapsOnSectionCheck.Checked = True
        Me.CapsOnSectionCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CapsOnSectionCheck.Text = "Ростверки на разрезе"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(212, 18)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox1.Text = "Флажок 1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(212, 40)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox2.Text = "Флажок 2"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(212, 62)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox4.Text = "Флажок 4"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(370, 18)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox5.Text = "Флажок 5"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(370, 40)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox6.Text = "Флажок 6"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(370, 62)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox8.Text = "Флажок 8"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(528, 18)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox9.Text = "Флажок 9"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(528, 40)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox10.Text = "Флажок 10"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(528, 62)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox11.Text = "Флажок 11"
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(686, 18)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox12.Text = "Флажок 12"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(686, 40)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox13.Text = "Флажок 13"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(844, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 17)
        Me.Label4.Visible = False
        Me.Label4.Text = "Поворот:"
        '
        'TrackBar11
        '
        Me.TrackBar11.Location = New System.Drawing.Point(928, 12)
        Me.TrackBar11.Name = "TrackBar11"
        Me.TrackBar11.Size = New System.Drawing.Size(150, 45)
        Me.TrackBar11.Minimum = -180
        Me.TrackBar11.Maximum = 180
        Me.TrackBar11.TickFrequency = 30
        Me.TrackBar11.Visible = False
        '
        'TrackBar9
        '
        Me.TrackBar9.Location = New System.Drawing.Point(1084, 12)
        Me.TrackBar9.Name = "TrackBar9"
        Me.TrackBar9.Size = New System.Drawing.Size(150, 45)
        '
        'TrackBar12
        '
        Me.TrackBar12.Location = New System.Drawing.Point(1084, 62)
        Me.TrackBar12.Name = "TrackBar12"
        Me.TrackBar12.Size = New System.Drawing.Size(150, 45)
        Me.TrackBar12.Enabled = False
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(8, 80)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Size = New System.Drawing.Size(110, 30)
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(128, 80)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.Size = New System.Drawing.Size(110, 30)
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(248, 80)
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.Size = New System.Drawing.Size(110, 30)
        '
        'TrackBar4
        '
        Me.TrackBar4.Location = New System.Drawing.Point(368, 80)
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar4.AutoSize = False
        Me.TrackBar4.Size = New System.Drawing.Size(110, 30)
        '
        'TrackBar5
        '
        Me.TrackBar5.Location = New System.Drawing.Point(488, 80)
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar5.AutoSize = False
        Me.TrackBar5.Size = New System.Drawing.Size(110, 30)
        '
        'TrackBar6
        '
        Me.TrackBar6.Location = New System.Drawing.Point(608, 80)
        Me.TrackBar6.Name = "TrackBar6"
        Me.TrackBar6.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar6.AutoSize = False
        Me.TrackBar6.Size = New System.Drawing.Size(110, 30)
        '
        'TrackBar7
        '
        Me.TrackBar7.Location = New System.Drawing.Point(728, 80)
        Me.TrackBar7.Name = "TrackBar7"
        Me.TrackBar7.Size = New System.Drawing.Size(110, 45)
        Me.TrackBar7.AutoSize = False
        Me.TrackBar7.Size = New System.Drawing.Size(110, 30)
        '
        'PlanForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1252, 798)
        Me.Name = "PlanForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Схема"
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SettingsGroupBox)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.GlControl1)
        Me.Controls.Add(Me.DrawingPanel)
        Me.Controls.Add(Me.ToolBar)
        CType(Me.TrackBar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WellGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiguresGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawingPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SettingsGroupBox.ResumeLayout(False)
        Me.SettingsGroupBox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class acad
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me._Combo1_0 = New System.Windows.Forms.ComboBox()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me._Text2_0 = New System.Windows.Forms.TextBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.CaptionLabel3 = New System.Windows.Forms.Label()
        Me._Combo1_1 = New System.Windows.Forms.ComboBox()
        Me.CaptionLabel4 = New System.Windows.Forms.Label()
        Me._Text2_1 = New System.Windows.Forms.TextBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.CaptionLabel5 = New System.Windows.Forms.Label()
        Me._Combo1_2 = New System.Windows.Forms.ComboBox()
        Me.CaptionLabel6 = New System.Windows.Forms.Label()
        Me._Text2_2 = New System.Windows.Forms.TextBox()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me.CaptionLabel7 = New System.Windows.Forms.Label()
        Me._Combo1_3 = New System.Windows.Forms.ComboBox()
        Me.CaptionLabel8 = New System.Windows.Forms.Label()
        Me._Text2_3 = New System.Windows.Forms.TextBox()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._Combo1_6 = New System.Windows.Forms.ComboBox()
        Me._Text2_10 = New System.Windows.Forms.TextBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._Text2_9 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel9 = New System.Windows.Forms.Label()
        Me._Text2_4 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel10 = New System.Windows.Forms.Label()
        Me._Text2_5 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel11 = New System.Windows.Forms.Label()
        Me._Text2_7 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel12 = New System.Windows.Forms.Label()
        Me._Text2_8 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel13 = New System.Windows.Forms.Label()
        Me._Text2_11 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel14 = New System.Windows.Forms.Label()
        Me._Text2_12 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel15 = New System.Windows.Forms.Label()
        Me._Text2_13 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel16 = New System.Windows.Forms.Label()
        Me._Text2_14 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel17 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel18 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel19 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Check6 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._Combo1_4 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Text2_6 = New System.Windows.Forms.TextBox()
        Me._Command1_0 = New System.Windows.Forms.Button()
        Me._Command1_3 = New System.Windows.Forms.Button()
        Me._Command1_4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Combo1 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Label1_0
        '
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 20)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.Size = New System.Drawing.Size(40, 20)
        Me._Label1_0.Text = ""
        Me._Label1_0.BackColor = System.Drawing.Color.White
        Me._Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(54, 20)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(150, 20)
        Me.CaptionLabel1.Text = "Основные линии"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Combo1_0
        '
        Me.Combo1.SetIndex(Me._Combo1_0, CType(0, Short))
        Me._Combo1_0.Location = New System.Drawing.Point(210, 20)
        Me._Combo1_0.Name = "_Combo1_0"
        Me._Combo1_0.Size = New System.Drawing.Size(170, 21)
        Me._Combo1_0.TabIndex = 0
        Me._Combo1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(386, 20)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(80, 20)
        Me.CaptionLabel2.Text = "толщина, мм"
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_0
        '
        Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
        Me._Text2_0.Location = New System.Drawing.Point(472, 20)
        Me._Text2_0.Name = "_Text2_0"
        Me._Text2_0.Size = New System.Drawing.Size(50, 20)
        Me._Text2_0.TabIndex = 1
        Me._Text2_0.Text = "0.5"
        '
        '_Label1_1
        '
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(8, 47)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(40, 20)
        Me._Label1_1.Text = ""
        Me._Label1_1.BackColor = System.Drawing.Color.Red
        Me._Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Location = New System.Drawing.Point(54, 47)
        Me.CaptionLabel3.Name = "CaptionLabel3"
        Me.CaptionLabel3.Size = New System.Drawing.Size(150, 20)
        Me.CaptionLabel3.Text = "Тонкие линии"
        Me.CaptionLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Combo1_1
        '
        Me.Combo1.SetIndex(Me._Combo1_1, CType(1, Short))
        Me._Combo1_1.Location = New System.Drawing.Point(210, 47)
        Me._Combo1_1.Name = "_Combo1_1"
        Me._Combo1_1.Size = New System.Drawing.Size(170, 21)
        Me._Combo1_1.TabIndex = 2
        Me._Combo1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.Location = New System.Drawing.Point(386, 47)
        Me.CaptionLabel4.Name = "CaptionLabel4"
        Me.CaptionLabel4.Size = New System.Drawing.Size(80, 20)
        Me.CaptionLabel4.Text = "толщина, мм"
        Me.CaptionLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_1
        '
        Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
        Me._Text2_1.Location = New System.Drawing.Point(472, 47)
        Me._Text2_1.Name = "_Text2_1"
        Me._Text2_1.Size = New System.Drawing.Size(50, 20)
        Me._Text2_1.TabIndex = 3
        Me._Text2_1.Text = "0.25"
        '
        '_Label1_2
        '
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 74)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.Size = New System.Drawing.Size(40, 20)
        Me._Label1_2.Text = ""
        Me._Label1_2.BackColor = System.Drawing.Color.Yellow
        Me._Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'CaptionLabel5
        '
        Me.CaptionLabel5.Location = New System.Drawing.Point(54, 74)
        Me.CaptionLabel5.Name = "CaptionLabel5"
        Me.CaptionLabel5.Size = New System.Drawing.Size(150, 20)
        Me.CaptionLabel5.Text = "Невидимые линии"
        Me.CaptionLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Combo1_2
        '
        Me.Combo1.SetIndex(Me._Combo1_2, CType(2, Short))
        Me._Combo1_2.Location = New System.Drawing.Point(210, 74)
        Me._Combo1_2.Name = "_Combo1_2"
        Me._Combo1_2.Size = New System.Drawing.Size(170, 21)
        Me._Combo1_2.TabIndex = 4
        Me._Combo1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CaptionLabel6
        '
        Me.CaptionLabel6.Location = New System.Drawing.Point(386, 74)
        Me.CaptionLabel6.Name = "CaptionLabel6"
        Me.CaptionLabel6.Size = New System.Drawing.Size(80, 20)
        Me.CaptionLabel6.Text = "толщина, мм"
        Me.CaptionLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_2
        '
        Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
        Me._Text2_2.Location = New System.Drawing.Point(472, 74)
        Me._Text2_2.Name = "_Text2_2"
        Me._Text2_2.Size = New System.Drawing.Size(50, 20)
        Me._Text2_2.TabIndex = 5
        Me._Text2_2.Text = "0.25"
        '
        '_Label1_3
        '
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(8, 101)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.Size = New System.Drawing.Size(40, 20)
        Me._Label1_3.Text = ""
        Me._Label1_3.BackColor = System.Drawing.Color.Cyan
        Me._Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'CaptionLabel7
        '
        Me.CaptionLabel7.Location = New System.Drawing.Point(54, 101)
        Me.CaptionLabel7.Name = "CaptionLabel7"
        Me.CaptionLabel7.Size = New System.Drawing.Size(150, 20)
        Me.CaptionLabel7.Text = "Отметки уровня"
        Me.CaptionLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Combo1_3
        '
        Me.Combo1.SetIndex(Me._Combo1_3, CType(3, Short))
        Me._Combo1_3.Location = New System.Drawing.Point(210, 101)
        Me._Combo1_3.Name = "_Combo1_3"
        Me._Combo1_3.Size = New System.Drawing.Size(170, 21)
        Me._Combo1_3.TabIndex = 6
        Me._Combo1_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CaptionLabel8
        '
        Me.CaptionLabel8.Location = New System.Drawing.Point(386, 101)
        Me.CaptionLabel8.Name = "CaptionLabel8"
        Me.CaptionLabel8.Size = New System.Drawing.Size(80, 20)
        Me.CaptionLabel8.Text = "толщина, мм"
        Me.CaptionLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_3
        '
        Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
        Me._Text2_3.Location = New System.Drawing.Point(472, 101)
        Me._Text2_3.Name = "_Text2_3"
        Me._Text2_3.Size = New System.Drawing.Size(50, 20)
        Me._Text2_3.TabIndex = 7
        Me._Text2_3.Text = "0.25"
        '
        '_Label1_4
        '
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(8, 128)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.Size = New System.Drawing.Size(40, 20)
        Me._Label1_4.Text = ""
        Me._Label1_4.BackColor = System.Drawing.Color.Magenta
        Me._Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me._Label1_4.Visible = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(54, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Text = "Пунктирные линии"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Visible = False
        '
        '_Combo1_6
        '
        Me.Combo1.SetIndex(Me._Combo1_6, CType(6, Short))
        Me._Combo1_6.Location = New System.Drawing.Point(210, 128)
        Me._Combo1_6.Name = "_Combo1_6"
        Me._Combo1_6.Size = New System.Drawing.Size(170, 21)
        Me._Combo1_6.TabIndex = 8
        Me._Combo1_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._Combo1_6.Visible = False
        '
        '_Text2_10
        '
        Me.Text2.SetIndex(Me._Text2_10, CType(10, Short))
        Me._Text2_10.Location = New System.Drawing.Point(472, 128)
        Me._Text2_10.Name = "_Text2_10"
        Me._Text2_10.Size = New System.Drawing.Size(50, 20)
        Me._Text2_10.TabIndex = 9
        Me._Text2_10.Text = "0.25"
        Me._Text2_10.Visible = False
        '
        '_Label1_5
        '
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(8, 155)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.Size = New System.Drawing.Size(40, 20)
        Me._Label1_5.Text = ""
        Me._Label1_5.BackColor = System.Drawing.Color.Lime
        Me._Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me._Label1_5.Visible = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(54, 155)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Text = "Выноски и надписи"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Visible = False
        '
        '_Text2_9
        '
        Me.Text2.SetIndex(Me._Text2_9, CType(9, Short))
        Me._Text2_9.Location = New System.Drawing.Point(472, 155)
        Me._Text2_9.Name = "_Text2_9"
        Me._Text2_9.Size = New System.Drawing.Size(50, 20)
        Me._Text2_9.TabIndex = 10
        Me._Text2_9.Text = "0.18"
        Me._Text2_9.Visible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me._Label1_0)
        Me.Frame1.Controls.Add(Me.CaptionLabel1)
        Me.Frame1.Controls.Add(Me._Combo1_0)
        Me.Frame1.Controls.Add(Me.CaptionLabel2)
        Me.Frame1.Controls.Add(Me._Text2_0)
        Me.Frame1.Controls.Add(Me._Label1_1)
        Me.Frame1.Controls.Add(Me.CaptionLabel3)
        Me.Frame1.Controls.Add(Me._Combo1_1)
        Me.Frame1.Controls.Add(Me.CaptionLabel4)
        Me.Frame1.Controls.Add(Me._Text2_1)
        Me.Frame1.Controls.Add(Me._Label1_2)
        Me.Frame1.Controls.Add(Me.CaptionLabel5)
        Me.Frame1.Controls.Add(Me._Combo1_2)
        Me.Frame1.Controls.Add(Me.CaptionLabel6)
        Me.Frame1.Controls.Add(Me._Text2_2)
        Me.Frame1.Controls.Add(Me._Label1_3)
        Me.Frame1.Controls.Add(Me.CaptionLabel7)
        Me.Frame1.Controls.Add(Me._Combo1_3)
        Me.Frame1.Controls.Add(Me.CaptionLabel8)
        Me.Frame1.Controls.Add(Me._Text2_3)
        Me.Frame1.Controls.Add(Me._Label1_4)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me._Combo1_6)
        Me.Frame1.Controls.Add(Me._Text2_10)
        Me.Frame1.Controls.Add(Me._Label1_5)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me._Text2_9)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(532, 185)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Цвет, тип и толщина линий (щелчок по цвету меняет его)"
        '
        'CaptionLabel9
        '
        Me.CaptionLabel9.Location = New System.Drawing.Point(8, 20)
        Me.CaptionLabel9.Name = "CaptionLabel9"
        Me.CaptionLabel9.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel9.Text = "Арматура"
        Me.CaptionLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_4
        '
        Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
        Me._Text2_4.Location = New System.Drawing.Point(184, 20)
        Me._Text2_4.Name = "_Text2_4"
        Me._Text2_4.Size = New System.Drawing.Size(50, 20)
        Me._Text2_4.TabIndex = 11
        Me._Text2_4.Text = "0.35"
        '
        'CaptionLabel10
        '
        Me.CaptionLabel10.Location = New System.Drawing.Point(240, 20)
        Me.CaptionLabel10.Name = "CaptionLabel10"
        Me.CaptionLabel10.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel10.Text = "Заголовки, марки"
        Me.CaptionLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_5
        '
        Me.Text2.SetIndex(Me._Text2_5, CType(5, Short))
        Me._Text2_5.Location = New System.Drawing.Point(416, 20)
        Me._Text2_5.Name = "_Text2_5"
        Me._Text2_5.Size = New System.Drawing.Size(50, 20)
        Me._Text2_5.TabIndex = 12
        Me._Text2_5.Text = "0.25"
        '
        'CaptionLabel11
        '
        Me.CaptionLabel11.Location = New System.Drawing.Point(8, 46)
        Me.CaptionLabel11.Name = "CaptionLabel11"
        Me.CaptionLabel11.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel11.Text = "Надписи"
        Me.CaptionLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_7
        '
        Me.Text2.SetIndex(Me._Text2_7, CType(7, Short))
        Me._Text2_7.Location = New System.Drawing.Point(184, 46)
        Me._Text2_7.Name = "_Text2_7"
        Me._Text2_7.Size = New System.Drawing.Size(50, 20)
        Me._Text2_7.TabIndex = 13
        Me._Text2_7.Text = "0.18"
        '
        'CaptionLabel12
        '
        Me.CaptionLabel12.Location = New System.Drawing.Point(240, 46)
        Me.CaptionLabel12.Name = "CaptionLabel12"
        Me.CaptionLabel12.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel12.Text = "Размеры"
        Me.CaptionLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_8
        '
        Me.Text2.SetIndex(Me._Text2_8, CType(8, Short))
        Me._Text2_8.Location = New System.Drawing.Point(416, 46)
        Me._Text2_8.Name = "_Text2_8"
        Me._Text2_8.Size = New System.Drawing.Size(50, 20)
        Me._Text2_8.TabIndex = 14
        Me._Text2_8.Text = "0.18"
        '
        'CaptionLabel13
        '
        Me.CaptionLabel13.Location = New System.Drawing.Point(8, 72)
        Me.CaptionLabel13.Name = "CaptionLabel13"
        Me.CaptionLabel13.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel13.Text = "Разметка"
        Me.CaptionLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_11
        '
        Me.Text2.SetIndex(Me._Text2_11, CType(11, Short))
        Me._Text2_11.Location = New System.Drawing.Point(184, 72)
        Me._Text2_11.Name = "_Text2_11"
        Me._Text2_11.Size = New System.Drawing.Size(50, 20)
        Me._Text2_11.TabIndex = 15
        Me._Text2_11.Text = "0.25"
        '
        'CaptionLabel14
        '
        Me.CaptionLabel14.Location = New System.Drawing.Point(240, 72)
        Me.CaptionLabel14.Name = "CaptionLabel14"
        Me.CaptionLabel14.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel14.Text = "Рамки таблиц"
        Me.CaptionLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_12
        '
        Me.Text2.SetIndex(Me._Text2_12, CType(12, Short))
        Me._Text2_12.Location = New System.Drawing.Point(416, 72)
        Me._Text2_12.Name = "_Text2_12"
        Me._Text2_12.Size = New System.Drawing.Size(50, 20)
        Me._Text2_12.TabIndex = 16
        Me._Text2_12.Text = "0.5"
        '
        'CaptionLabel15
        '
        Me.CaptionLabel15.Location = New System.Drawing.Point(8, 98)
        Me.CaptionLabel15.Name = "CaptionLabel15"
        Me.CaptionLabel15.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel15.Text = "Внутренние линии таблиц"
        Me.CaptionLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_13
        '
        Me.Text2.SetIndex(Me._Text2_13, CType(13, Short))
        Me._Text2_13.Location = New System.Drawing.Point(184, 98)
        Me._Text2_13.Name = "_Text2_13"
        Me._Text2_13.Size = New System.Drawing.Size(50, 20)
        Me._Text2_13.TabIndex = 17
        Me._Text2_13.Text = "0.18"
        '
        'CaptionLabel16
        '
        Me.CaptionLabel16.Location = New System.Drawing.Point(240, 98)
        Me.CaptionLabel16.Name = "CaptionLabel16"
        Me.CaptionLabel16.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel16.Text = "Текст таблиц"
        Me.CaptionLabel16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_14
        '
        Me.Text2.SetIndex(Me._Text2_14, CType(14, Short))
        Me._Text2_14.Location = New System.Drawing.Point(416, 98)
        Me._Text2_14.Name = "_Text2_14"
        Me._Text2_14.Size = New System.Drawing.Size(50, 20)
        Me._Text2_14.TabIndex = 18
        Me._Text2_14.Text = "0.25"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.CaptionLabel9)
        Me.Frame2.Controls.Add(Me._Text2_4)
        Me.Frame2.Controls.Add(Me.CaptionLabel10)
        Me.Frame2.Controls.Add(Me._Text2_5)
        Me.Frame2.Controls.Add(Me.CaptionLabel11)
        Me.Frame2.Controls.Add(Me._Text2_7)
        Me.Frame2.Controls.Add(Me.CaptionLabel12)
        Me.Frame2.Controls.Add(Me._Text2_8)
        Me.Frame2.Controls.Add(Me.CaptionLabel13)
        Me.Frame2.Controls.Add(Me._Text2_11)
        Me.Frame2.Controls.Add(Me.CaptionLabel14)
        Me.Frame2.Controls.Add(Me._Text2_12)
        Me.Frame2.Controls.Add(Me.CaptionLabel15)
        Me.Frame2.Controls.Add(Me._Text2_13)
        Me.Frame2.Controls.Add(Me.CaptionLabel16)
        Me.Frame2.Controls.Add(Me._Text2_14)
        Me.Frame2.Location = New System.Drawing.Point(8, 199)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(476, 128)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Толщины линий, мм"
        '
        'CaptionLabel17
        '
        Me.CaptionLabel17.Location = New System.Drawing.Point(8, 20)
        Me.CaptionLabel17.Name = "CaptionLabel17"
        Me.CaptionLabel17.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel17.Text = "Высота текста, мм"
        Me.CaptionLabel17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(184, 20)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(50, 20)
        Me.Text1.TabIndex = 19
        Me.Text1.Text = "2.5"
        '
        'CaptionLabel18
        '
        Me.CaptionLabel18.Location = New System.Drawing.Point(240, 20)
        Me.CaptionLabel18.Name = "CaptionLabel18"
        Me.CaptionLabel18.Size = New System.Drawing.Size(90, 20)
        Me.CaptionLabel18.Text = "Штриховка"
        Me.CaptionLabel18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(336, 20)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(90, 20)
        Me.Text4.TabIndex = 20
        Me.Text4.Text = "ANSI31"
        '
        'CaptionLabel19
        '
        Me.CaptionLabel19.Location = New System.Drawing.Point(8, 46)
        Me.CaptionLabel19.Name = "CaptionLabel19"
        Me.CaptionLabel19.Size = New System.Drawing.Size(170, 20)
        Me.CaptionLabel19.Text = "Масштаб"
        Me.CaptionLabel19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(184, 46)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(90, 21)
        Me.Combo3.TabIndex = 21
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Items.AddRange(New Object() {"1:50", "1:100", "1:200", "1:500"})
        Me.Combo3.SelectedIndex = 1
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.CaptionLabel17)
        Me.Frame5.Controls.Add(Me.Text1)
        Me.Frame5.Controls.Add(Me.CaptionLabel18)
        Me.Frame5.Controls.Add(Me.Text4)
        Me.Frame5.Controls.Add(Me.CaptionLabel19)
        Me.Frame5.Controls.Add(Me.Combo3)
        Me.Frame5.Location = New System.Drawing.Point(8, 333)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(436, 77)
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Текст и штриховка"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(8, 20)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(260, 20)
        Me.Check2.TabIndex = 22
        Me.Check2.Text = "Размеры"
        Me.Check2.UseVisualStyleBackColor = True
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(8, 46)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(260, 20)
        Me.Check3.TabIndex = 23
        Me.Check3.Text = "Фактические марки"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(8, 72)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(260, 20)
        Me.Check4.TabIndex = 24
        Me.Check4.Text = "Марки ростверков"
        Me.Check4.UseVisualStyleBackColor = True
        Me.Check4.Checked = True
        Me.Check4.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Check2)
        Me.Frame3.Controls.Add(Me.Check3)
        Me.Frame3.Controls.Add(Me.Check4)
        Me.Frame3.Location = New System.Drawing.Point(548, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(278, 102)
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Надписи на схеме"
        '
        'Check5
        '
        Me.Check5.Location = New System.Drawing.Point(8, 20)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(260, 20)
        Me.Check5.TabIndex = 25
        Me.Check5.Text = "Контур подготовки"
        Me.Check5.UseVisualStyleBackColor = True
        '
        'Check6
        '
        Me.Check6.Location = New System.Drawing.Point(8, 46)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(260, 20)
        Me.Check6.TabIndex = 26
        Me.Check6.Text = "Знак ""+"" у положительных отметок"
        Me.Check6.UseVisualStyleBackColor = True
        Me.Check6.Checked = True
        Me.Check6.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Check5)
        Me.Frame4.Controls.Add(Me.Check6)
        Me.Frame4.Location = New System.Drawing.Point(548, 116)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(278, 76)
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Ростверки"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 20)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(260, 20)
        Me.Check1.TabIndex = 27
        Me.Check1.Text = "Выводить оси"
        Me.Check1.UseVisualStyleBackColor = True
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 20)
        Me.Label10.Text = "Ось"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Combo1_4
        '
        Me.Combo1.SetIndex(Me._Combo1_4, CType(4, Short))
        Me._Combo1_4.Location = New System.Drawing.Point(104, 46)
        Me._Combo1_4.Name = "_Combo1_4"
        Me._Combo1_4.Size = New System.Drawing.Size(170, 21)
        Me._Combo1_4.TabIndex = 28
        Me._Combo1_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 20)
        Me.Label6.Text = "Толщина линий осей, мм"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text2_6
        '
        Me.Text2.SetIndex(Me._Text2_6, CType(6, Short))
        Me._Text2_6.Location = New System.Drawing.Point(184, 73)
        Me._Text2_6.Name = "_Text2_6"
        Me._Text2_6.Size = New System.Drawing.Size(50, 20)
        Me._Text2_6.TabIndex = 29
        Me._Text2_6.Text = "0.18"
        '
        '_Command1_0
        '
        Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
        Me._Command1_0.Location = New System.Drawing.Point(8, 99)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.Size = New System.Drawing.Size(80, 25)
        Me._Command1_0.TabIndex = 30
        Me._Command1_0.Text = "План"
        Me._Command1_0.UseVisualStyleBackColor = True
        '
        '_Command1_3
        '
        Me.Command1.SetIndex(Me._Command1_3, CType(3, Short))
        Me._Command1_3.Location = New System.Drawing.Point(94, 99)
        Me._Command1_3.Name = "_Command1_3"
        Me._Command1_3.Size = New System.Drawing.Size(80, 25)
        Me._Command1_3.TabIndex = 31
        Me._Command1_3.Text = "Разрез X"
        Me._Command1_3.UseVisualStyleBackColor = True
        '
        '_Command1_4
        '
        Me.Command1.SetIndex(Me._Command1_4, CType(4, Short))
        Me._Command1_4.Location = New System.Drawing.Point(180, 99)
        Me._Command1_4.Name = "_Command1_4"
        Me._Command1_4.Size = New System.Drawing.Size(80, 25)
        Me._Command1_4.TabIndex = 32
        Me._Command1_4.Text = "Разрез Y"
        Me._Command1_4.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Check1)
        Me.Frame6.Controls.Add(Me.Label10)
        Me.Frame6.Controls.Add(Me._Combo1_4)
        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me._Text2_6)
        Me.Frame6.Controls.Add(Me._Command1_0)
        Me.Frame6.Controls.Add(Me._Command1_3)
        Me.Frame6.Controls.Add(Me._Command1_4)
        Me.Frame6.Location = New System.Drawing.Point(548, 198)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(284, 134)
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Оси"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(556, 338)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 25)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(682, 338)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 25)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'acad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 420)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "acad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройка графики"
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _Label1_0 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _Combo1_0 As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _Text2_0 As System.Windows.Forms.TextBox
    Friend WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _Combo1_1 As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _Text2_1 As System.Windows.Forms.TextBox
    Friend WithEvents _Label1_2 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _Combo1_2 As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _Text2_2 As System.Windows.Forms.TextBox
    Friend WithEvents _Label1_3 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _Combo1_3 As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _Text2_3 As System.Windows.Forms.TextBox
    Friend WithEvents _Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _Combo1_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _Text2_10 As System.Windows.Forms.TextBox
    Friend WithEvents _Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _Text2_9 As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CaptionLabel9 As System.Windows.Forms.Label
    Friend WithEvents _Text2_4 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel10 As System.Windows.Forms.Label
    Friend WithEvents _Text2_5 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel11 As System.Windows.Forms.Label
    Friend WithEvents _Text2_7 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel12 As System.Windows.Forms.Label
    Friend WithEvents _Text2_8 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel13 As System.Windows.Forms.Label
    Friend WithEvents _Text2_11 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel14 As System.Windows.Forms.Label
    Friend WithEvents _Text2_12 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel15 As System.Windows.Forms.Label
    Friend WithEvents _Text2_13 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel16 As System.Windows.Forms.Label
    Friend WithEvents _Text2_14 As System.Windows.Forms.TextBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents CaptionLabel17 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel18 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel19 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents Check6 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _Combo1_4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _Text2_6 As System.Windows.Forms.TextBox
    Friend WithEvents _Command1_0 As System.Windows.Forms.Button
    Friend WithEvents _Command1_3 As System.Windows.Forms.Button
    Friend WithEvents _Command1_4 As System.Windows.Forms.Button
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents Combo1 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Friend WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
End Class

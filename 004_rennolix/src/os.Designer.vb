<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class os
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
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check9 = New System.Windows.Forms.CheckBox()
        Me.Check10 = New System.Windows.Forms.CheckBox()
        Me.Check11 = New System.Windows.Forms.CheckBox()
        Me.Check13 = New System.Windows.Forms.CheckBox()
        Me.Check8 = New System.Windows.Forms.CheckBox()
        Me.Check12 = New System.Windows.Forms.CheckBox()
        Me.Check14 = New System.Windows.Forms.CheckBox()
        Me.Check15 = New System.Windows.Forms.CheckBox()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Check6 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Check7 = New System.Windows.Forms.CheckBox()
        Me.Option7 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Option5_0 = New System.Windows.Forms.RadioButton()
        Me._Text6_0 = New System.Windows.Forms.TextBox()
        Me._Option5_1 = New System.Windows.Forms.RadioButton()
        Me._Text6_1 = New System.Windows.Forms.TextBox()
        Me._Option5_2 = New System.Windows.Forms.RadioButton()
        Me._Text6_2 = New System.Windows.Forms.TextBox()
        Me._Option5_3 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox110 = New System.Windows.Forms.CheckBox()
        Me.CheckBox111 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel3 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel4 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel5 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel6 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.chb1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._Text6_4 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me._Text6_10 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel7 = New System.Windows.Forms.Label()
        Me._Text6_3 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel8 = New System.Windows.Forms.Label()
        Me._Text6_5 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel9 = New System.Windows.Forms.Label()
        Me._Text6_6 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel10 = New System.Windows.Forms.Label()
        Me._Text6_7 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel11 = New System.Windows.Forms.Label()
        Me._Text6_8 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel12 = New System.Windows.Forms.Label()
        Me._Text6_9 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel13 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel14 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.ms1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me._Image5_1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Option5 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Text6 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Image5 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        CType(Me.Option5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ms1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image5_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(8, 20)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(240, 20)
        Me.Check2.TabIndex = 0
        Me.Check2.Text = "Расчет осадки"
        Me.Check2.UseVisualStyleBackColor = True
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(254, 20)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(240, 20)
        Me.Check1.TabIndex = 1
        Me.Check1.Text = "Расчет крена"
        Me.Check1.UseVisualStyleBackColor = True
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Check9
        '
        Me.Check9.Location = New System.Drawing.Point(8, 46)
        Me.Check9.Name = "Check9"
        Me.Check9.Size = New System.Drawing.Size(240, 20)
        Me.Check9.TabIndex = 2
        Me.Check9.Text = "Расчет просадки"
        Me.Check9.UseVisualStyleBackColor = True
        '
        'Check10
        '
        Me.Check10.Location = New System.Drawing.Point(254, 46)
        Me.Check10.Name = "Check10"
        Me.Check10.Size = New System.Drawing.Size(240, 20)
        Me.Check10.TabIndex = 3
        Me.Check10.Text = "Параметр Check10"
        Me.Check10.UseVisualStyleBackColor = True
        '
        'Check11
        '
        Me.Check11.Location = New System.Drawing.Point(8, 72)
        Me.Check11.Name = "Check11"
        Me.Check11.Size = New System.Drawing.Size(240, 20)
        Me.Check11.TabIndex = 4
        Me.Check11.Text = "Учет влияния соседних фундаментов"
        Me.Check11.UseVisualStyleBackColor = True
        '
        'Check13
        '
        Me.Check13.Location = New System.Drawing.Point(254, 72)
        Me.Check13.Name = "Check13"
        Me.Check13.Size = New System.Drawing.Size(240, 20)
        Me.Check13.TabIndex = 5
        Me.Check13.Text = "Фундаменты мелкого заложения"
        Me.Check13.UseVisualStyleBackColor = True
        '
        'Check8
        '
        Me.Check8.Location = New System.Drawing.Point(8, 98)
        Me.Check8.Name = "Check8"
        Me.Check8.Size = New System.Drawing.Size(240, 20)
        Me.Check8.TabIndex = 6
        Me.Check8.Text = "Параметр Check8"
        Me.Check8.UseVisualStyleBackColor = True
        '
        'Check12
        '
        Me.Check12.Location = New System.Drawing.Point(254, 98)
        Me.Check12.Name = "Check12"
        Me.Check12.Size = New System.Drawing.Size(240, 20)
        Me.Check12.TabIndex = 7
        Me.Check12.Text = "Параметр Check12"
        Me.Check12.UseVisualStyleBackColor = True
        '
        'Check14
        '
        Me.Check14.Location = New System.Drawing.Point(8, 124)
        Me.Check14.Name = "Check14"
        Me.Check14.Size = New System.Drawing.Size(240, 20)
        Me.Check14.TabIndex = 8
        Me.Check14.Text = "Параметр Check14"
        Me.Check14.UseVisualStyleBackColor = True
        '
        'Check15
        '
        Me.Check15.Location = New System.Drawing.Point(254, 124)
        Me.Check15.Name = "Check15"
        Me.Check15.Size = New System.Drawing.Size(240, 20)
        Me.Check15.TabIndex = 9
        Me.Check15.Text = "Погружение свай с подмывом"
        Me.Check15.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Check9)
        Me.Frame1.Controls.Add(Me.Check10)
        Me.Frame1.Controls.Add(Me.Check11)
        Me.Frame1.Controls.Add(Me.Check13)
        Me.Frame1.Controls.Add(Me.Check8)
        Me.Frame1.Controls.Add(Me.Check12)
        Me.Frame1.Controls.Add(Me.Check14)
        Me.Frame1.Controls.Add(Me.Check15)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(504, 154)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Расчет"
        '
        'Option4
        '
        Me.Option4.Location = New System.Drawing.Point(8, 20)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(130, 20)
        Me.Option4.TabIndex = 10
        Me.Option4.Text = "Метод 1"
        Me.Option4.UseVisualStyleBackColor = True
        Me.Option4.Checked = True
        '
        'Option3
        '
        Me.Option3.Location = New System.Drawing.Point(144, 20)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(130, 20)
        Me.Option3.TabIndex = 11
        Me.Option3.Text = "Метод 2"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Option6
        '
        Me.Option6.Location = New System.Drawing.Point(280, 20)
        Me.Option6.Name = "Option6"
        Me.Option6.Size = New System.Drawing.Size(130, 20)
        Me.Option6.TabIndex = 12
        Me.Option6.Text = "Метод 3"
        Me.Option6.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.Text = "Параметр Text5"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(184, 46)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(60, 20)
        Me.Text5.TabIndex = 13
        Me.Text5.Text = "0"
        '
        'Check6
        '
        Me.Check6.Location = New System.Drawing.Point(250, 46)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(160, 20)
        Me.Check6.TabIndex = 14
        Me.Check6.Text = "Параметр Check6"
        Me.Check6.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(8, 72)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(130, 20)
        Me.Check3.TabIndex = 15
        Me.Check3.Text = "Параметр Check3"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(144, 72)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(130, 20)
        Me.Check4.TabIndex = 16
        Me.Check4.Text = "Параметр Check4"
        Me.Check4.UseVisualStyleBackColor = True
        '
        'Check5
        '
        Me.Check5.Location = New System.Drawing.Point(280, 72)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(130, 20)
        Me.Check5.TabIndex = 17
        Me.Check5.Text = "Параметр Check5"
        Me.Check5.UseVisualStyleBackColor = True
        '
        'Check7
        '
        Me.Check7.Location = New System.Drawing.Point(8, 98)
        Me.Check7.Name = "Check7"
        Me.Check7.Size = New System.Drawing.Size(130, 20)
        Me.Check7.TabIndex = 18
        Me.Check7.Text = "Параметр Check7"
        Me.Check7.UseVisualStyleBackColor = True
        '
        'Option7
        '
        Me.Option7.Location = New System.Drawing.Point(0, 0)
        Me.Option7.Name = "Option7"
        Me.Option7.Size = New System.Drawing.Size(130, 20)
        Me.Option7.TabIndex = 19
        Me.Option7.Text = "Вариант Option7"
        Me.Option7.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Option7)
        Me.Panel4.Location = New System.Drawing.Point(144, 98)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(130, 20)
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Option4)
        Me.Frame2.Controls.Add(Me.Option3)
        Me.Frame2.Controls.Add(Me.Option6)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Text5)
        Me.Frame2.Controls.Add(Me.Check6)
        Me.Frame2.Controls.Add(Me.Check3)
        Me.Frame2.Controls.Add(Me.Check4)
        Me.Frame2.Controls.Add(Me.Check5)
        Me.Frame2.Controls.Add(Me.Check7)
        Me.Frame2.Controls.Add(Me.Panel4)
        Me.Frame2.Location = New System.Drawing.Point(8, 168)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(420, 128)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Метод расчета"
        '
        'rb1
        '
        Me.rb1.Location = New System.Drawing.Point(0, 0)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(260, 20)
        Me.rb1.TabIndex = 20
        Me.rb1.Text = "по размерам ростверка + отступ, мм"
        Me.rb1.UseVisualStyleBackColor = True
        Me.rb1.Checked = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(266, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 21
        Me.TextBox1.Text = "0"
        '
        'rb2
        '
        Me.rb2.Location = New System.Drawing.Point(0, 26)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(260, 20)
        Me.rb2.TabIndex = 22
        Me.rb2.Text = "по заданным размерам, мм"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(266, 26)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2.TabIndex = 23
        Me.TextBox2.Text = "0"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(332, 26)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(60, 20)
        Me.TextBox3.TabIndex = 24
        Me.TextBox3.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rb1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.rb2)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Location = New System.Drawing.Point(8, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 46)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 20)
        Me.Label2.Text = "Ограничение размеров условного фундамента"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Option5_0
        '
        Me.Option5.SetIndex(Me._Option5_0, CType(0, Short))
        Me._Option5_0.Location = New System.Drawing.Point(0, 0)
        Me._Option5_0.Name = "_Option5_0"
        Me._Option5_0.Size = New System.Drawing.Size(260, 20)
        Me._Option5_0.TabIndex = 25
        Me._Option5_0.Text = "не менее диаметров сваи:"
        Me._Option5_0.UseVisualStyleBackColor = True
        Me._Option5_0.Checked = True
        '
        '_Text6_0
        '
        Me.Text6.SetIndex(Me._Text6_0, CType(0, Short))
        Me._Text6_0.Location = New System.Drawing.Point(266, 0)
        Me._Text6_0.Name = "_Text6_0"
        Me._Text6_0.Size = New System.Drawing.Size(60, 20)
        Me._Text6_0.TabIndex = 26
        Me._Text6_0.Text = "1"
        '
        '_Option5_1
        '
        Me.Option5.SetIndex(Me._Option5_1, CType(1, Short))
        Me._Option5_1.Location = New System.Drawing.Point(0, 26)
        Me._Option5_1.Name = "_Option5_1"
        Me._Option5_1.Size = New System.Drawing.Size(260, 20)
        Me._Option5_1.TabIndex = 27
        Me._Option5_1.Text = "не менее долей длины свайного поля:"
        Me._Option5_1.UseVisualStyleBackColor = True
        '
        '_Text6_1
        '
        Me.Text6.SetIndex(Me._Text6_1, CType(1, Short))
        Me._Text6_1.Location = New System.Drawing.Point(266, 26)
        Me._Text6_1.Name = "_Text6_1"
        Me._Text6_1.Size = New System.Drawing.Size(60, 20)
        Me._Text6_1.TabIndex = 28
        Me._Text6_1.Text = "1"
        '
        '_Option5_2
        '
        Me.Option5.SetIndex(Me._Option5_2, CType(2, Short))
        Me._Option5_2.Location = New System.Drawing.Point(0, 52)
        Me._Option5_2.Name = "_Option5_2"
        Me._Option5_2.Size = New System.Drawing.Size(260, 20)
        Me._Option5_2.TabIndex = 29
        Me._Option5_2.Text = "не менее, м:"
        Me._Option5_2.UseVisualStyleBackColor = True
        '
        '_Text6_2
        '
        Me.Text6.SetIndex(Me._Text6_2, CType(2, Short))
        Me._Text6_2.Location = New System.Drawing.Point(266, 52)
        Me._Text6_2.Name = "_Text6_2"
        Me._Text6_2.Size = New System.Drawing.Size(60, 20)
        Me._Text6_2.TabIndex = 30
        Me._Text6_2.Text = "1"
        '
        '_Option5_3
        '
        Me.Option5.SetIndex(Me._Option5_3, CType(3, Short))
        Me._Option5_3.Location = New System.Drawing.Point(0, 78)
        Me._Option5_3.Name = "_Option5_3"
        Me._Option5_3.Size = New System.Drawing.Size(260, 20)
        Me._Option5_3.TabIndex = 31
        Me._Option5_3.Text = "без ограничения"
        Me._Option5_3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me._Option5_0)
        Me.Panel2.Controls.Add(Me._Text6_0)
        Me.Panel2.Controls.Add(Me._Option5_1)
        Me.Panel2.Controls.Add(Me._Text6_1)
        Me.Panel2.Controls.Add(Me._Option5_2)
        Me.Panel2.Controls.Add(Me._Text6_2)
        Me.Panel2.Controls.Add(Me._Option5_3)
        Me.Panel2.Location = New System.Drawing.Point(8, 98)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(326, 98)
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(0, 0)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(130, 20)
        Me.Option1.TabIndex = 32
        Me.Option1.Text = "Вариант Option1"
        Me.Option1.UseVisualStyleBackColor = True
        Me.Option1.Checked = True
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(136, 0)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(130, 20)
        Me.Option2.TabIndex = 33
        Me.Option2.Text = "Вариант Option2"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Option1)
        Me.Panel3.Controls.Add(Me.Option2)
        Me.Panel3.Location = New System.Drawing.Point(8, 202)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(266, 20)
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Panel1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Panel2)
        Me.Frame3.Controls.Add(Me.Panel3)
        Me.Frame3.Location = New System.Drawing.Point(8, 302)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(410, 232)
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Условный фундамент"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 20)
        Me.Label3.Text = "Предельная осадка Su, мм"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(234, 20)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(60, 20)
        Me.Text3.TabIndex = 34
        Me.Text3.Text = "100"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(220, 20)
        Me.Label4.Text = "Предельный крен iu"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(234, 46)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(60, 20)
        Me.Text4.TabIndex = 35
        Me.Text4.Text = "0.005"
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(8, 72)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(220, 20)
        Me.CaptionLabel1.Text = "Параметр TextBox9"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(234, 72)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 20)
        Me.TextBox9.TabIndex = 36
        Me.TextBox9.Text = "0"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(8, 98)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(140, 25)
        Me.Command4.TabIndex = 37
        Me.Command4.Text = "Применить к ростверку"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(154, 98)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 25)
        Me.Button2.TabIndex = 38
        Me.Button2.Text = "Применить ко всем"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Controls.Add(Me.Text3)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.Text4)
        Me.Frame5.Controls.Add(Me.CaptionLabel1)
        Me.Frame5.Controls.Add(Me.TextBox9)
        Me.Frame5.Controls.Add(Me.Command4)
        Me.Frame5.Controls.Add(Me.Button2)
        Me.Frame5.Location = New System.Drawing.Point(8, 540)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(304, 133)
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Предельные значения для текущего ростверка"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "Проверка сопротивления грунта основания"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(244, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox2.TabIndex = 40
        Me.CheckBox2.Text = "Параметр CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(8, 46)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox3.TabIndex = 41
        Me.CheckBox3.Text = "Условный слой ниже основания"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(244, 46)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox4.TabIndex = 42
        Me.CheckBox4.Text = "Ядро сечения (площадь)"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(8, 72)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox5.TabIndex = 43
        Me.CheckBox5.Text = "Параметр CheckBox5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(244, 72)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox7.TabIndex = 44
        Me.CheckBox7.Text = "Параметр CheckBox7"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(8, 98)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox6.TabIndex = 45
        Me.CheckBox6.Text = "Отрицательное трение полностью"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(244, 98)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox8.TabIndex = 46
        Me.CheckBox8.Text = "Отрицательное трение с учетом типа свай"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(8, 124)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox9.TabIndex = 47
        Me.CheckBox9.Text = "Параметр CheckBox9"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(244, 124)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox10.TabIndex = 48
        Me.CheckBox10.Text = "Параметр CheckBox10"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox110
        '
        Me.CheckBox110.Location = New System.Drawing.Point(8, 150)
        Me.CheckBox110.Name = "CheckBox110"
        Me.CheckBox110.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox110.TabIndex = 49
        Me.CheckBox110.Text = "Параметр CheckBox110"
        Me.CheckBox110.UseVisualStyleBackColor = True
        '
        'CheckBox111
        '
        Me.CheckBox111.Location = New System.Drawing.Point(244, 150)
        Me.CheckBox111.Name = "CheckBox111"
        Me.CheckBox111.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox111.TabIndex = 50
        Me.CheckBox111.Text = "Параметр CheckBox111"
        Me.CheckBox111.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton1.TabIndex = 51
        Me.RadioButton1.Text = "Узел сопряжения: заделка"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Checked = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(206, 0)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton2.TabIndex = 52
        Me.RadioButton2.Text = "Узел сопряжения: шарнир"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.RadioButton1)
        Me.Panel5.Controls.Add(Me.RadioButton2)
        Me.Panel5.Location = New System.Drawing.Point(8, 176)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(406, 20)
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton3.TabIndex = 53
        Me.RadioButton3.Text = "Вариант RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(206, 0)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton4.TabIndex = 54
        Me.RadioButton4.Text = "Иначе"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Checked = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RadioButton3)
        Me.Panel6.Controls.Add(Me.RadioButton4)
        Me.Panel6.Location = New System.Drawing.Point(8, 202)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(406, 20)
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(8, 228)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(70, 20)
        Me.CaptionLabel2.Text = "TextBox4"
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(84, 228)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        Me.TextBox4.TabIndex = 55
        Me.TextBox4.Text = "0"
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Location = New System.Drawing.Point(150, 228)
        Me.CaptionLabel3.Name = "CaptionLabel3"
        Me.CaptionLabel3.Size = New System.Drawing.Size(70, 20)
        Me.CaptionLabel3.Text = "TextBox5"
        Me.CaptionLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(226, 228)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 20)
        Me.TextBox5.TabIndex = 56
        Me.TextBox5.Text = "0"
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.Location = New System.Drawing.Point(292, 228)
        Me.CaptionLabel4.Name = "CaptionLabel4"
        Me.CaptionLabel4.Size = New System.Drawing.Size(70, 20)
        Me.CaptionLabel4.Text = "TextBox6"
        Me.CaptionLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(368, 228)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 20)
        Me.TextBox6.TabIndex = 57
        Me.TextBox6.Text = "0"
        '
        'CaptionLabel5
        '
        Me.CaptionLabel5.Location = New System.Drawing.Point(8, 254)
        Me.CaptionLabel5.Name = "CaptionLabel5"
        Me.CaptionLabel5.Size = New System.Drawing.Size(70, 20)
        Me.CaptionLabel5.Text = "TextBox7"
        Me.CaptionLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(84, 254)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 20)
        Me.TextBox7.TabIndex = 58
        Me.TextBox7.Text = "0"
        '
        'CaptionLabel6
        '
        Me.CaptionLabel6.Location = New System.Drawing.Point(150, 254)
        Me.CaptionLabel6.Name = "CaptionLabel6"
        Me.CaptionLabel6.Size = New System.Drawing.Size(70, 20)
        Me.CaptionLabel6.Text = "TextBox8"
        Me.CaptionLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(226, 254)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(60, 20)
        Me.TextBox8.TabIndex = 59
        Me.TextBox8.Text = "0"
        '
        'chb1
        '
        Me.chb1.Location = New System.Drawing.Point(292, 254)
        Me.chb1.Name = "chb1"
        Me.chb1.Size = New System.Drawing.Size(160, 20)
        Me.chb1.TabIndex = 60
        Me.chb1.Text = "Параметр chb1"
        Me.chb1.UseVisualStyleBackColor = True
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.CheckBox1)
        Me.Frame7.Controls.Add(Me.CheckBox2)
        Me.Frame7.Controls.Add(Me.CheckBox3)
        Me.Frame7.Controls.Add(Me.CheckBox4)
        Me.Frame7.Controls.Add(Me.CheckBox5)
        Me.Frame7.Controls.Add(Me.CheckBox7)
        Me.Frame7.Controls.Add(Me.CheckBox6)
        Me.Frame7.Controls.Add(Me.CheckBox8)
        Me.Frame7.Controls.Add(Me.CheckBox9)
        Me.Frame7.Controls.Add(Me.CheckBox10)
        Me.Frame7.Controls.Add(Me.CheckBox110)
        Me.Frame7.Controls.Add(Me.CheckBox111)
        Me.Frame7.Controls.Add(Me.Panel5)
        Me.Frame7.Controls.Add(Me.Panel6)
        Me.Frame7.Controls.Add(Me.CaptionLabel2)
        Me.Frame7.Controls.Add(Me.TextBox4)
        Me.Frame7.Controls.Add(Me.CaptionLabel3)
        Me.Frame7.Controls.Add(Me.TextBox5)
        Me.Frame7.Controls.Add(Me.CaptionLabel4)
        Me.Frame7.Controls.Add(Me.TextBox6)
        Me.Frame7.Controls.Add(Me.CaptionLabel5)
        Me.Frame7.Controls.Add(Me.TextBox7)
        Me.Frame7.Controls.Add(Me.CaptionLabel6)
        Me.Frame7.Controls.Add(Me.TextBox8)
        Me.Frame7.Controls.Add(Me.chb1)
        Me.Frame7.Location = New System.Drawing.Point(520, 8)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(484, 284)
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Влияние соседних фундаментов"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(330, 20)
        Me.Label14.Text = "Расчетное сопротивление грунта R, т/м2 (0 - вычисляется)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_4
        '
        Me.Text6.SetIndex(Me._Text6_4, CType(4, Short))
        Me._Text6_4.Location = New System.Drawing.Point(344, 20)
        Me._Text6_4.Name = "_Text6_4"
        Me._Text6_4.Size = New System.Drawing.Size(60, 20)
        Me._Text6_4.TabIndex = 61
        Me._Text6_4.Text = "0"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(330, 20)
        Me.Label15.Text = "Объемный вес засыпки, т/м3"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_10
        '
        Me.Text6.SetIndex(Me._Text6_10, CType(10, Short))
        Me._Text6_10.Location = New System.Drawing.Point(344, 46)
        Me._Text6_10.Name = "_Text6_10"
        Me._Text6_10.Size = New System.Drawing.Size(60, 20)
        Me._Text6_10.TabIndex = 62
        Me._Text6_10.Text = "1.8"
        '
        'CaptionLabel7
        '
        Me.CaptionLabel7.Location = New System.Drawing.Point(8, 72)
        Me.CaptionLabel7.Name = "CaptionLabel7"
        Me.CaptionLabel7.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel7.Text = "Text6(3)"
        Me.CaptionLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_3
        '
        Me.Text6.SetIndex(Me._Text6_3, CType(3, Short))
        Me._Text6_3.Location = New System.Drawing.Point(74, 72)
        Me._Text6_3.Name = "_Text6_3"
        Me._Text6_3.Size = New System.Drawing.Size(60, 20)
        Me._Text6_3.TabIndex = 63
        Me._Text6_3.Text = "0"
        '
        'CaptionLabel8
        '
        Me.CaptionLabel8.Location = New System.Drawing.Point(140, 72)
        Me.CaptionLabel8.Name = "CaptionLabel8"
        Me.CaptionLabel8.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel8.Text = "Text6(5)"
        Me.CaptionLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_5
        '
        Me.Text6.SetIndex(Me._Text6_5, CType(5, Short))
        Me._Text6_5.Location = New System.Drawing.Point(206, 72)
        Me._Text6_5.Name = "_Text6_5"
        Me._Text6_5.Size = New System.Drawing.Size(60, 20)
        Me._Text6_5.TabIndex = 64
        Me._Text6_5.Text = "0"
        '
        'CaptionLabel9
        '
        Me.CaptionLabel9.Location = New System.Drawing.Point(272, 72)
        Me.CaptionLabel9.Name = "CaptionLabel9"
        Me.CaptionLabel9.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel9.Text = "Text6(6)"
        Me.CaptionLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_6
        '
        Me.Text6.SetIndex(Me._Text6_6, CType(6, Short))
        Me._Text6_6.Location = New System.Drawing.Point(338, 72)
        Me._Text6_6.Name = "_Text6_6"
        Me._Text6_6.Size = New System.Drawing.Size(60, 20)
        Me._Text6_6.TabIndex = 65
        Me._Text6_6.Text = "0"
        '
        'CaptionLabel10
        '
        Me.CaptionLabel10.Location = New System.Drawing.Point(8, 98)
        Me.CaptionLabel10.Name = "CaptionLabel10"
        Me.CaptionLabel10.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel10.Text = "Text6(7)"
        Me.CaptionLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_7
        '
        Me.Text6.SetIndex(Me._Text6_7, CType(7, Short))
        Me._Text6_7.Location = New System.Drawing.Point(74, 98)
        Me._Text6_7.Name = "_Text6_7"
        Me._Text6_7.Size = New System.Drawing.Size(60, 20)
        Me._Text6_7.TabIndex = 66
        Me._Text6_7.Text = "0"
        '
        'CaptionLabel11
        '
        Me.CaptionLabel11.Location = New System.Drawing.Point(140, 98)
        Me.CaptionLabel11.Name = "CaptionLabel11"
        Me.CaptionLabel11.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel11.Text = "Text6(8)"
        Me.CaptionLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_8
        '
        Me.Text6.SetIndex(Me._Text6_8, CType(8, Short))
        Me._Text6_8.Location = New System.Drawing.Point(206, 98)
        Me._Text6_8.Name = "_Text6_8"
        Me._Text6_8.Size = New System.Drawing.Size(60, 20)
        Me._Text6_8.TabIndex = 67
        Me._Text6_8.Text = "0"
        '
        'CaptionLabel12
        '
        Me.CaptionLabel12.Location = New System.Drawing.Point(272, 98)
        Me.CaptionLabel12.Name = "CaptionLabel12"
        Me.CaptionLabel12.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel12.Text = "Text6(9)"
        Me.CaptionLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Text6_9
        '
        Me.Text6.SetIndex(Me._Text6_9, CType(9, Short))
        Me._Text6_9.Location = New System.Drawing.Point(338, 98)
        Me._Text6_9.Name = "_Text6_9"
        Me._Text6_9.Size = New System.Drawing.Size(60, 20)
        Me._Text6_9.TabIndex = 68
        Me._Text6_9.Text = "0"
        '
        'CaptionLabel13
        '
        Me.CaptionLabel13.Location = New System.Drawing.Point(8, 124)
        Me.CaptionLabel13.Name = "CaptionLabel13"
        Me.CaptionLabel13.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel13.Text = "Text1"
        Me.CaptionLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(74, 124)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(60, 20)
        Me.Text1.TabIndex = 69
        Me.Text1.Text = "0"
        '
        'CaptionLabel14
        '
        Me.CaptionLabel14.Location = New System.Drawing.Point(140, 124)
        Me.CaptionLabel14.Name = "CaptionLabel14"
        Me.CaptionLabel14.Size = New System.Drawing.Size(60, 20)
        Me.CaptionLabel14.Text = "Text2"
        Me.CaptionLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(206, 124)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(60, 20)
        Me.Text2.TabIndex = 70
        Me.Text2.Text = "0"
        '
        'Command10
        '
        Me.Command10.Location = New System.Drawing.Point(272, 124)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(100, 25)
        Me.Command10.TabIndex = 71
        Me.Command10.Text = "Справка"
        Me.Command10.UseVisualStyleBackColor = True
        '
        'Frame11
        '
        Me.Frame11.Controls.Add(Me.Label14)
        Me.Frame11.Controls.Add(Me._Text6_4)
        Me.Frame11.Controls.Add(Me.Label15)
        Me.Frame11.Controls.Add(Me._Text6_10)
        Me.Frame11.Controls.Add(Me.CaptionLabel7)
        Me.Frame11.Controls.Add(Me._Text6_3)
        Me.Frame11.Controls.Add(Me.CaptionLabel8)
        Me.Frame11.Controls.Add(Me._Text6_5)
        Me.Frame11.Controls.Add(Me.CaptionLabel9)
        Me.Frame11.Controls.Add(Me._Text6_6)
        Me.Frame11.Controls.Add(Me.CaptionLabel10)
        Me.Frame11.Controls.Add(Me._Text6_7)
        Me.Frame11.Controls.Add(Me.CaptionLabel11)
        Me.Frame11.Controls.Add(Me._Text6_8)
        Me.Frame11.Controls.Add(Me.CaptionLabel12)
        Me.Frame11.Controls.Add(Me._Text6_9)
        Me.Frame11.Controls.Add(Me.CaptionLabel13)
        Me.Frame11.Controls.Add(Me.Text1)
        Me.Frame11.Controls.Add(Me.CaptionLabel14)
        Me.Frame11.Controls.Add(Me.Text2)
        Me.Frame11.Controls.Add(Me.Command10)
        Me.Frame11.Location = New System.Drawing.Point(520, 298)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(414, 159)
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Грунт"
        '
        'ms1
        '
        Me.ms1.Location = New System.Drawing.Point(8, 20)
        Me.ms1.Name = "ms1"
        Me.ms1.Size = New System.Drawing.Size(520, 120)
        Me.ms1.TabIndex = 72
        Me.ms1.FormatString = "^№|^Грунт|^2|^E, т/м2 (перв./втор.)|^4|^5|^6|^7|^фi, град|^ci, т/м2|^10|^11|^12|^13"
        Me.ms1.Rows = 2
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.ms1)
        Me.Frame8.Location = New System.Drawing.Point(520, 463)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(538, 150)
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Грунты основания"
        '
        'MS2
        '
        Me.MS2.Location = New System.Drawing.Point(8, 20)
        Me.MS2.Name = "MS2"
        Me.MS2.Size = New System.Drawing.Size(520, 80)
        Me.MS2.TabIndex = 73
        Me.MS2.FormatString = "^№|^1|^2|^3|^4|^5"
        Me.MS2.Rows = 1
        '
        '_Image5_1
        '
        Me.Image5.SetIndex(Me._Image5_1, CType(1, Short))
        Me._Image5_1.Location = New System.Drawing.Point(8, 106)
        Me._Image5_1.Name = "_Image5_1"
        Me._Image5_1.Size = New System.Drawing.Size(1, 1)
        Me._Image5_1.Visible = False
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.MS2)
        Me.Frame9.Controls.Add(Me._Image5_1)
        Me.Frame9.Location = New System.Drawing.Point(520, 619)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(538, 117)
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Дополнительные нагрузки"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'os
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1066, 746)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame11)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "os"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Расчет осадки и крена"
        CType(Me.Option5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ms1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image5_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check10 As System.Windows.Forms.CheckBox
    Friend WithEvents Check11 As System.Windows.Forms.CheckBox
    Friend WithEvents Check13 As System.Windows.Forms.CheckBox
    Friend WithEvents Check8 As System.Windows.Forms.CheckBox
    Friend WithEvents Check12 As System.Windows.Forms.CheckBox
    Friend WithEvents Check14 As System.Windows.Forms.CheckBox
    Friend WithEvents Check15 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Check6 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents Check7 As System.Windows.Forms.CheckBox
    Friend WithEvents Option7 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _Option5_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Text6_0 As System.Windows.Forms.TextBox
    Friend WithEvents _Option5_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _Text6_1 As System.Windows.Forms.TextBox
    Friend WithEvents _Option5_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _Text6_2 As System.Windows.Forms.TextBox
    Friend WithEvents _Option5_3 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox110 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox111 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents chb1 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _Text6_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents _Text6_10 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _Text6_3 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _Text6_5 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel9 As System.Windows.Forms.Label
    Friend WithEvents _Text6_6 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel10 As System.Windows.Forms.Label
    Friend WithEvents _Text6_7 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel11 As System.Windows.Forms.Label
    Friend WithEvents _Text6_8 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel12 As System.Windows.Forms.Label
    Friend WithEvents _Text6_9 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel13 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel14 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Frame11 As System.Windows.Forms.GroupBox
    Friend WithEvents ms1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _Image5_1 As System.Windows.Forms.PictureBox
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Option5 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Friend WithEvents Text6 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Friend WithEvents Image5 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
End Class

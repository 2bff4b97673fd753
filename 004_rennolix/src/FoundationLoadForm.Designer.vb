Partial Public Class FoundationLoadForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
    Public WithEvents TextBox9 As System.Windows.Forms.TextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents TextBox15 As System.Windows.Forms.TextBox
    Public WithEvents TextBox16 As System.Windows.Forms.TextBox
    Public WithEvents TextBox17 As System.Windows.Forms.TextBox
    Public WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Public WithEvents TextBox10 As System.Windows.Forms.TextBox
    Public WithEvents TextBox11 As System.Windows.Forms.TextBox
    Public WithEvents TextBox12 As System.Windows.Forms.TextBox
    Public WithEvents TextBox13 As System.Windows.Forms.TextBox
    Public WithEvents TextBox14 As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me._Text1_6 = New System.Windows.Forms.TextBox()
        Me._Text1_7 = New System.Windows.Forms.TextBox()
        Me._Text1_8 = New System.Windows.Forms.TextBox()
        Me._Text1_9 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadGrid = New System.Windows.Forms.DataGridView()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.LoadGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me._Text1_5)
        Me.GroupBox10.Controls.Add(Me._Text1_6)
        Me.GroupBox10.Controls.Add(Me._Text1_7)
        Me.GroupBox10.Controls.Add(Me._Text1_8)
        Me.GroupBox10.Controls.Add(Me._Text1_9)
        Me.GroupBox10.Controls.Add(Me.TextBox9)
        Me.GroupBox10.Controls.Add(Me.Button1)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(430, 120)
        Me.GroupBox10.Text = "Расчетные статические нагрузки"
        '
        '_Text1_5
        '
        Me._Text1_5.Location = New System.Drawing.Point(8, 40)
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.Size = New System.Drawing.Size(76, 20)
        '
        '_Text1_6
        '
        Me._Text1_6.Location = New System.Drawing.Point(92, 40)
        Me._Text1_6.Name = "_Text1_6"
        Me._Text1_6.Size = New System.Drawing.Size(76, 20)
        '
        '_Text1_7
        '
        Me._Text1_7.Location = New System.Drawing.Point(176, 40)
        Me._Text1_7.Name = "_Text1_7"
        Me._Text1_7.Size = New System.Drawing.Size(76, 20)
        '
        '_Text1_8
        '
        Me._Text1_8.Location = New System.Drawing.Point(260, 40)
        Me._Text1_8.Name = "_Text1_8"
        Me._Text1_8.Size = New System.Drawing.Size(76, 20)
        '
        '_Text1_9
        '
        Me._Text1_9.Location = New System.Drawing.Point(344, 40)
        Me._Text1_9.Name = "_Text1_9"
        Me._Text1_9.Size = New System.Drawing.Size(76, 20)
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(8, 80)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(76, 20)
        Me.TextBox9.Text = "1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(92, 78)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 23)
        Me.Button1.Text = "?"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label21)
        Me.GroupBox11.Controls.Add(Me.TextBox20)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.TextBox21)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.TextBox22)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Controls.Add(Me.TextBox23)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.TextBox24)
        Me.GroupBox11.Controls.Add(Me.TextBox15)
        Me.GroupBox11.Controls.Add(Me.TextBox16)
        Me.GroupBox11.Controls.Add(Me.TextBox17)
        Me.GroupBox11.Controls.Add(Me.TextBox18)
        Me.GroupBox11.Controls.Add(Me.TextBox19)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Controls.Add(Me.TextBox25)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.TextBox26)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.TextBox27)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.TextBox28)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.TextBox29)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.TextBox30)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 132)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(430, 250)
        Me.GroupBox11.Text = "Расчетные эквивалентные статические нагрузки"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 17)
        Me.Label21.Text = "P"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(8, 36)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(76, 20)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(92, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(76, 17)
        Me.Label22.Text = "Ma"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(92, 36)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(76, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(176, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(76, 17)
        Me.Label23.Text = "Mb"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(176, 36)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(76, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(260, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(76, 17)
        Me.Label24.Text = "Ta"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(260, 36)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(76, 20)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(344, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 17)
        Me.Label25.Text = "Tb"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(344, 36)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(76, 20)
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(8, 64)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(76, 20)
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(92, 64)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(76, 20)
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(176, 64)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(76, 20)
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(260, 64)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(76, 20)
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(344, 64)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(76, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 17)
        Me.Label19.Text = "Сочетание 2"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(176, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 17)
        Me.Label20.Text = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 112)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(76, 17)
        Me.Label26.Text = "k P"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(8, 130)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(76, 20)
        Me.TextBox25.Text = "1"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(92, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 17)
        Me.Label27.Text = "k Ma"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(92, 130)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(76, 20)
        Me.TextBox26.Text = "1"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(176, 112)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(76, 17)
        Me.Label28.Text = "k Mb"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(176, 130)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(76, 20)
        Me.TextBox27.Text = "1"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(260, 112)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(76, 17)
        Me.Label29.Text = "k Ta"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(260, 130)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(76, 20)
        Me.TextBox28.Text = "1"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(344, 112)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(76, 17)
        Me.Label30.Text = "k Tb"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(344, 130)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(76, 20)
        Me.TextBox29.Text = "1"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 160)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(160, 17)
        Me.Label32.Text = ""
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(176, 157)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(76, 20)
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(446, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 22)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(446, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 17)
        Me.Label7.Text = "Обороты в минуту:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(600, 43)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(446, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 17)
        Me.Label8.Text = ""
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(600, 67)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 20)
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(446, 94)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton3.Text = "кН"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(550, 94)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton4.Text = "т"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(446, 118)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton5.Text = "По оси a"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(550, 118)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton6.Text = "По оси b"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(446, 146)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(510, 146)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(574, 146)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(638, 146)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(702, 146)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(446, 172)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(510, 172)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(574, 172)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(638, 172)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(60, 20)
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(702, 172)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(60, 20)
        '
        'Column1
        '
        Me.Column1.HeaderText = "1"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "3"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "4"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "5"
        Me.Column5.Name = "Column5"
        '
        'LoadGrid
        '
        Me.LoadGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LoadGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.LoadGrid.Location = New System.Drawing.Point(8, 390)
        Me.LoadGrid.Name = "LoadGrid"
        Me.LoadGrid.Size = New System.Drawing.Size(760, 160)
        Me.LoadGrid.AllowUserToAddRows = False
        Me.LoadGrid.RowCount = 5
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 556)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 26)
        Me.Button5.Text = "5"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(104, 556)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 26)
        Me.Button6.Text = "6"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(200, 556)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 26)
        Me.Button7.Text = "7"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(296, 556)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 26)
        Me.Button8.Text = "8"
        '
        'FoundationLoadForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 590)
        Me.Name = "FoundationLoadForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Нагрузки на фундамент"
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LoadGrid)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RadioButton6)
        Me.Controls.Add(Me.RadioButton5)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox10)
        CType(Me.LoadGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class karst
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(karst))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.LowerRightCheck = New System.Windows.Forms.CheckBox()
        Me.BottomEdgeCheck = New System.Windows.Forms.CheckBox()
        Me.LowerLeftCheck = New System.Windows.Forms.CheckBox()
        Me.RightEdgeCheck = New System.Windows.Forms.CheckBox()
        Me.CenterCheck = New System.Windows.Forms.CheckBox()
        Me.LeftEdgeCheck = New System.Windows.Forms.CheckBox()
        Me.UpperRightCheck = New System.Windows.Forms.CheckBox()
        Me.TopEdgeCheck = New System.Windows.Forms.CheckBox()
        Me.UpperLeftCheck = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MinDistanceTextBox = New System.Windows.Forms.TextBox()
        Me.DiameterTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AllCapsRadio = New System.Windows.Forms.RadioButton()
        Me.RockCapsRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RockCylinderCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 489)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Варианты расположения зоны участка с карстовой деформацией"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Левый верхний угол", "Верхняя грань", "Правый верхний угол", "Левая грань", "Центральная часть", "Правая грань", "Левый нижний угол", "Нижняя грань", "Правый нижний угол"})
        Me.ComboBox1.Location = New System.Drawing.Point(134, 459)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(337, 21)
        Me.ComboBox1.TabIndex = 19
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.LowerRightCheck)
        Me.GroupBox2.Controls.Add(Me.BottomEdgeCheck)
        Me.GroupBox2.Controls.Add(Me.LowerLeftCheck)
        Me.GroupBox2.Controls.Add(Me.RightEdgeCheck)
        Me.GroupBox2.Controls.Add(Me.CenterCheck)
        Me.GroupBox2.Controls.Add(Me.LeftEdgeCheck)
        Me.GroupBox2.Controls.Add(Me.UpperRightCheck)
        Me.GroupBox2.Controls.Add(Me.TopEdgeCheck)
        Me.GroupBox2.Controls.Add(Me.UpperLeftCheck)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 322)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(453, 127)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Используемые варианты"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(300, 97)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(115, 23)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "Убрать флажки"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(16, 98)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(115, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Выделить все"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'LowerRightCheck
        '
        Me.LowerRightCheck.AutoSize = True
        Me.LowerRightCheck.Location = New System.Drawing.Point(312, 74)
        Me.LowerRightCheck.Name = "LowerRightCheck"
        Me.LowerRightCheck.Size = New System.Drawing.Size(132, 17)
        Me.LowerRightCheck.TabIndex = 8
        Me.LowerRightCheck.Text = "Правый нижний угол"
        Me.LowerRightCheck.UseVisualStyleBackColor = True
        '
        'BottomEdgeCheck
        '
        Me.BottomEdgeCheck.AutoSize = True
        Me.BottomEdgeCheck.Location = New System.Drawing.Point(162, 74)
        Me.BottomEdgeCheck.Name = "BottomEdgeCheck"
        Me.BottomEdgeCheck.Size = New System.Drawing.Size(98, 17)
        Me.BottomEdgeCheck.TabIndex = 7
        Me.BottomEdgeCheck.Text = "Нижняя грань"
        Me.BottomEdgeCheck.UseVisualStyleBackColor = True
        '
        'LowerLeftCheck
        '
        Me.LowerLeftCheck.AutoSize = True
        Me.LowerLeftCheck.Location = New System.Drawing.Point(18, 74)
        Me.LowerLeftCheck.Name = "LowerLeftCheck"
        Me.LowerLeftCheck.Size = New System.Drawing.Size(126, 17)
        Me.LowerLeftCheck.TabIndex = 6
        Me.LowerLeftCheck.Text = "Левый нижний угол"
        Me.LowerLeftCheck.UseVisualStyleBackColor = True
        '
        'RightEdgeCheck
        '
        Me.RightEdgeCheck.AutoSize = True
        Me.RightEdgeCheck.Location = New System.Drawing.Point(312, 51)
        Me.RightEdgeCheck.Name = "RightEdgeCheck"
        Me.RightEdgeCheck.Size = New System.Drawing.Size(96, 17)
        Me.RightEdgeCheck.TabIndex = 5
        Me.RightEdgeCheck.Text = "Правая грань"
        Me.RightEdgeCheck.UseVisualStyleBackColor = True
        '
        'CenterCheck
        '
        Me.CenterCheck.AutoSize = True
        Me.CenterCheck.Location = New System.Drawing.Point(162, 51)
        Me.CenterCheck.Name = "CenterCheck"
        Me.CenterCheck.Size = New System.Drawing.Size(124, 17)
        Me.CenterCheck.TabIndex = 4
        Me.CenterCheck.Text = "Центральная часть"
        Me.CenterCheck.UseVisualStyleBackColor = True
        '
        'LeftEdgeCheck
        '
        Me.LeftEdgeCheck.AutoSize = True
        Me.LeftEdgeCheck.Location = New System.Drawing.Point(18, 51)
        Me.LeftEdgeCheck.Name = "LeftEdgeCheck"
        Me.LeftEdgeCheck.Size = New System.Drawing.Size(90, 17)
        Me.LeftEdgeCheck.TabIndex = 3
        Me.LeftEdgeCheck.Text = "Левая грань"
        Me.LeftEdgeCheck.UseVisualStyleBackColor = True
        '
        'UpperRightCheck
        '
        Me.UpperRightCheck.AutoSize = True
        Me.UpperRightCheck.Location = New System.Drawing.Point(312, 28)
        Me.UpperRightCheck.Name = "UpperRightCheck"
        Me.UpperRightCheck.Size = New System.Drawing.Size(135, 17)
        Me.UpperRightCheck.TabIndex = 2
        Me.UpperRightCheck.Text = "Правый верхний угол"
        Me.UpperRightCheck.UseVisualStyleBackColor = True
        '
        'TopEdgeCheck
        '
        Me.TopEdgeCheck.AutoSize = True
        Me.TopEdgeCheck.Location = New System.Drawing.Point(162, 28)
        Me.TopEdgeCheck.Name = "TopEdgeCheck"
        Me.TopEdgeCheck.Size = New System.Drawing.Size(100, 17)
        Me.TopEdgeCheck.TabIndex = 1
        Me.TopEdgeCheck.Text = "Верхняя грань"
        Me.TopEdgeCheck.UseVisualStyleBackColor = True
        '
        'UpperLeftCheck
        '
        Me.UpperLeftCheck.AutoSize = True
        Me.UpperLeftCheck.Location = New System.Drawing.Point(18, 28)
        Me.UpperLeftCheck.Name = "UpperLeftCheck"
        Me.UpperLeftCheck.Size = New System.Drawing.Size(129, 17)
        Me.UpperLeftCheck.TabIndex = 0
        Me.UpperLeftCheck.Text = "Левый верхний угол"
        Me.UpperLeftCheck.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 462)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Вариант в отчет :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(324, 221)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(147, 95)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Правый нижний угол"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(171, 221)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(147, 95)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Нижняя грань"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(18, 221)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(147, 95)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Левый нижний угол"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(324, 120)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(147, 95)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Правая грань"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(171, 120)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(147, 95)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Центральная часть"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(18, 120)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(147, 95)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Левая грань"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(324, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(147, 95)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Правый верхний угол"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.karst2
        Me.Button2.Location = New System.Drawing.Point(171, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(147, 95)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Верхняя грань"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.karst1
        Me.Button1.Location = New System.Drawing.Point(18, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(147, 95)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Левый верхний угол"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(31, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 31)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Минимальное расстояние от края свая до границы участка, м :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MinDistanceTextBox
        '
        Me.MinDistanceTextBox.Location = New System.Drawing.Point(227, 74)
        Me.MinDistanceTextBox.Name = "MinDistanceTextBox"
        Me.MinDistanceTextBox.Size = New System.Drawing.Size(64, 20)
        Me.MinDistanceTextBox.TabIndex = 11
        '
        'DiameterTextBox
        '
        Me.DiameterTextBox.Location = New System.Drawing.Point(227, 43)
        Me.DiameterTextBox.Name = "DiameterTextBox"
        Me.DiameterTextBox.Size = New System.Drawing.Size(64, 20)
        Me.DiameterTextBox.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 33)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Диаметр участка карстовой деформации (полости), м :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Timer1
        '
        '
        'AllCapsRadio
        '
        Me.AllCapsRadio.Location = New System.Drawing.Point(41, 120)
        Me.AllCapsRadio.Name = "AllCapsRadio"
        Me.AllCapsRadio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AllCapsRadio.Size = New System.Drawing.Size(250, 48)
        Me.AllCapsRadio.TabIndex = 14
        Me.AllCapsRadio.Text = "Учитывать заданный размер участка для всех ростверков"
        Me.AllCapsRadio.UseVisualStyleBackColor = True
        '
        'RockCapsRadio
        '
        Me.RockCapsRadio.Checked = True
        Me.RockCapsRadio.Location = New System.Drawing.Point(18, 174)
        Me.RockCapsRadio.Name = "RockCapsRadio"
        Me.RockCapsRadio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RockCapsRadio.Size = New System.Drawing.Size(273, 47)
        Me.RockCapsRadio.TabIndex = 15
        Me.RockCapsRadio.TabStop = True
        Me.RockCapsRadio.Text = "Учитывать заданный размер участка для всех ростверков с опиранием свай на скалу"
        Me.RockCapsRadio.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.RockCylinderCheck)
        Me.GroupBox3.Controls.Add(Me.RockCapsRadio)
        Me.GroupBox3.Controls.Add(Me.DiameterTextBox)
        Me.GroupBox3.Controls.Add(Me.AllCapsRadio)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.MinDistanceTextBox)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(506, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(308, 489)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Параметры расчета"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Coral
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(273, 48)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Внимание! Не включен расчет осадки."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RockCylinderCheck
        '
        Me.RockCylinderCheck.Checked = True
        Me.RockCylinderCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RockCylinderCheck.Location = New System.Drawing.Point(18, 227)
        Me.RockCylinderCheck.Name = "RockCylinderCheck"
        Me.RockCylinderCheck.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RockCylinderCheck.Size = New System.Drawing.Size(273, 67)
        Me.RockCylinderCheck.TabIndex = 16
        Me.RockCylinderCheck.Text = "Выполнять расчет устойчивости цилиндра грунта в основании свай над карстовой полос" & _
    "тью в скальном грунте"
        Me.RockCylinderCheck.UseVisualStyleBackColor = True
        '
        'karst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 513)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "karst"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Карсты"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DiameterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MinDistanceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents LowerRightCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BottomEdgeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LowerLeftCheck As System.Windows.Forms.CheckBox
    Friend WithEvents RightEdgeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CenterCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LeftEdgeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents UpperRightCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TopEdgeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents UpperLeftCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RockCapsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AllCapsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RockCylinderCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sort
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Ø6"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(104, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Ø8"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(8, 46)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Ø10"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(104, 46)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Ø12"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(8, 72)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "Ø14"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(104, 72)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "Ø16"
        Me.CheckBox6.UseVisualStyleBackColor = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(8, 98)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "Ø18"
        Me.CheckBox7.UseVisualStyleBackColor = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(104, 98)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "Ø20"
        Me.CheckBox8.UseVisualStyleBackColor = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(8, 124)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Text = "Ø22"
        Me.CheckBox9.UseVisualStyleBackColor = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(104, 124)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Text = "Ø25"
        Me.CheckBox10.UseVisualStyleBackColor = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(8, 150)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox11.TabIndex = 10
        Me.CheckBox11.Text = "Ø28"
        Me.CheckBox11.UseVisualStyleBackColor = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(104, 150)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.Text = "Ø32"
        Me.CheckBox12.UseVisualStyleBackColor = True
        Me.CheckBox12.Checked = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(8, 176)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox13.TabIndex = 12
        Me.CheckBox13.Text = "Ø36"
        Me.CheckBox13.UseVisualStyleBackColor = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(104, 176)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox14.TabIndex = 13
        Me.CheckBox14.Text = "Ø40"
        Me.CheckBox14.UseVisualStyleBackColor = True
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.Controls.Add(Me.CheckBox2)
        Me.Frame1.Controls.Add(Me.CheckBox3)
        Me.Frame1.Controls.Add(Me.CheckBox4)
        Me.Frame1.Controls.Add(Me.CheckBox5)
        Me.Frame1.Controls.Add(Me.CheckBox6)
        Me.Frame1.Controls.Add(Me.CheckBox7)
        Me.Frame1.Controls.Add(Me.CheckBox8)
        Me.Frame1.Controls.Add(Me.CheckBox9)
        Me.Frame1.Controls.Add(Me.CheckBox10)
        Me.Frame1.Controls.Add(Me.CheckBox11)
        Me.Frame1.Controls.Add(Me.CheckBox12)
        Me.Frame1.Controls.Add(Me.CheckBox13)
        Me.Frame1.Controls.Add(Me.CheckBox14)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(204, 206)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Диаметры арматуры, мм"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(116, 220)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 25)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'sort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 265)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "sort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Используемый сортамент арматуры по диаметрам"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ispitan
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
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Frame1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.Location = New System.Drawing.Point(16, 8)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(900, 300)
        Me.dgv1.TabIndex = 0
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "Параметр 1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(224, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Параметр 2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(440, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox3.TabIndex = 3
        Me.CheckBox3.Text = "Параметр 3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(656, 20)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox4.TabIndex = 4
        Me.CheckBox4.Text = "Параметр 4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(8, 46)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox5.TabIndex = 5
        Me.CheckBox5.Text = "Параметр 5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(224, 46)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox11.TabIndex = 6
        Me.CheckBox11.Text = "Параметр 11"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(440, 46)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox12.TabIndex = 7
        Me.CheckBox12.Text = "Параметр 12"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(656, 46)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox13.TabIndex = 8
        Me.CheckBox13.Text = "Параметр 13"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(8, 72)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox15.TabIndex = 9
        Me.CheckBox15.Text = "Параметр 15"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.Location = New System.Drawing.Point(224, 72)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(210, 20)
        Me.rb1.TabIndex = 10
        Me.rb1.Text = "Вариант 1"
        Me.rb1.UseVisualStyleBackColor = True
        Me.rb1.Checked = True
        '
        'rb2
        '
        Me.rb2.Location = New System.Drawing.Point(440, 72)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(210, 20)
        Me.rb2.TabIndex = 11
        Me.rb2.Text = "Вариант 2"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(8, 98)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(90, 20)
        Me.CaptionLabel1.Text = "Значение 1"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(104, 98)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(70, 20)
        Me.TextBox1.TabIndex = 12
        Me.TextBox1.Text = "0"
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(180, 98)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(90, 20)
        Me.CaptionLabel2.Text = "Значение 2"
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(276, 98)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(70, 20)
        Me.TextBox2.TabIndex = 13
        Me.TextBox2.Text = "0"
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Location = New System.Drawing.Point(352, 98)
        Me.CaptionLabel3.Name = "CaptionLabel3"
        Me.CaptionLabel3.Size = New System.Drawing.Size(90, 20)
        Me.CaptionLabel3.Text = "Значение 3"
        Me.CaptionLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(448, 98)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(70, 20)
        Me.TextBox3.TabIndex = 14
        Me.TextBox3.Text = "0"
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.Location = New System.Drawing.Point(524, 98)
        Me.CaptionLabel4.Name = "CaptionLabel4"
        Me.CaptionLabel4.Size = New System.Drawing.Size(90, 20)
        Me.CaptionLabel4.Text = "Значение 4"
        Me.CaptionLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(620, 98)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(70, 20)
        Me.TextBox4.TabIndex = 15
        Me.TextBox4.Text = "0"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.Controls.Add(Me.CheckBox2)
        Me.Frame1.Controls.Add(Me.CheckBox3)
        Me.Frame1.Controls.Add(Me.CheckBox4)
        Me.Frame1.Controls.Add(Me.CheckBox5)
        Me.Frame1.Controls.Add(Me.CheckBox11)
        Me.Frame1.Controls.Add(Me.CheckBox12)
        Me.Frame1.Controls.Add(Me.CheckBox13)
        Me.Frame1.Controls.Add(Me.CheckBox15)
        Me.Frame1.Controls.Add(Me.rb1)
        Me.Frame1.Controls.Add(Me.rb2)
        Me.Frame1.Controls.Add(Me.CaptionLabel1)
        Me.Frame1.Controls.Add(Me.TextBox1)
        Me.Frame1.Controls.Add(Me.CaptionLabel2)
        Me.Frame1.Controls.Add(Me.TextBox2)
        Me.Frame1.Controls.Add(Me.CaptionLabel3)
        Me.Frame1.Controls.Add(Me.TextBox3)
        Me.Frame1.Controls.Add(Me.CaptionLabel4)
        Me.Frame1.Controls.Add(Me.TextBox4)
        Me.Frame1.Location = New System.Drawing.Point(8, 324)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(876, 128)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Параметры"
        '
        'ispitan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 462)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.Name = "ispitan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Определение количества испытаний свай"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class jest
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
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me.Option7 = New System.Windows.Forms.RadioButton()
        Me.Option8 = New System.Windows.Forms.RadioButton()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(16, 8)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(120, 20)
        Me.CaptionLabel1.Text = "Значение"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(142, 8)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(80, 20)
        Me.Text1.TabIndex = 0
        Me.Text1.Text = "0"
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(8, 20)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(120, 20)
        Me.Option1.TabIndex = 1
        Me.Option1.Text = "A1"
        Me.Option1.UseVisualStyleBackColor = True
        Me.Option1.Checked = True
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(134, 20)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(120, 20)
        Me.Option2.TabIndex = 2
        Me.Option2.Text = "A2"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Option3
        '
        Me.Option3.Location = New System.Drawing.Point(8, 46)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(120, 20)
        Me.Option3.TabIndex = 3
        Me.Option3.Text = "A3"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Option4
        '
        Me.Option4.Location = New System.Drawing.Point(134, 46)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(120, 20)
        Me.Option4.TabIndex = 4
        Me.Option4.Text = "A4"
        Me.Option4.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option3)
        Me.Frame1.Controls.Add(Me.Option4)
        Me.Frame1.Location = New System.Drawing.Point(8, 44)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(264, 76)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Вариант A"
        '
        'Option5
        '
        Me.Option5.Location = New System.Drawing.Point(8, 20)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(120, 20)
        Me.Option5.TabIndex = 5
        Me.Option5.Text = "B1"
        Me.Option5.UseVisualStyleBackColor = True
        Me.Option5.Checked = True
        '
        'Option6
        '
        Me.Option6.Location = New System.Drawing.Point(134, 20)
        Me.Option6.Name = "Option6"
        Me.Option6.Size = New System.Drawing.Size(120, 20)
        Me.Option6.TabIndex = 6
        Me.Option6.Text = "B2"
        Me.Option6.UseVisualStyleBackColor = True
        '
        'Option7
        '
        Me.Option7.Location = New System.Drawing.Point(8, 46)
        Me.Option7.Name = "Option7"
        Me.Option7.Size = New System.Drawing.Size(120, 20)
        Me.Option7.TabIndex = 7
        Me.Option7.Text = "B3"
        Me.Option7.UseVisualStyleBackColor = True
        '
        'Option8
        '
        Me.Option8.Location = New System.Drawing.Point(134, 46)
        Me.Option8.Name = "Option8"
        Me.Option8.Size = New System.Drawing.Size(120, 20)
        Me.Option8.TabIndex = 8
        Me.Option8.Text = "B4"
        Me.Option8.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Option5)
        Me.Frame2.Controls.Add(Me.Option6)
        Me.Frame2.Controls.Add(Me.Option7)
        Me.Frame2.Controls.Add(Me.Option8)
        Me.Frame2.Location = New System.Drawing.Point(8, 126)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(264, 76)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Вариант B"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(16, 208)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(260, 20)
        Me.Check1.TabIndex = 9
        Me.Check1.Text = "Параметр 1"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(16, 234)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(260, 20)
        Me.Check2.TabIndex = 10
        Me.Check2.Text = "Параметр 2"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(16, 260)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(260, 20)
        Me.Check3.TabIndex = 11
        Me.Check3.Text = "Параметр 3"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(16, 286)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(260, 20)
        Me.Check4.TabIndex = 12
        Me.Check4.Text = "Параметр 4"
        Me.Check4.UseVisualStyleBackColor = True
        '
        'Check5
        '
        Me.Check5.Location = New System.Drawing.Point(16, 312)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(260, 20)
        Me.Check5.TabIndex = 13
        Me.Check5.Text = "Параметр 5"
        Me.Check5.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(186, 338)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(80, 25)
        Me.Command1.TabIndex = 14
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'jest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 383)
        Me.Controls.Add(Me.CaptionLabel1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Check3)
        Me.Controls.Add(Me.Check4)
        Me.Controls.Add(Me.Check5)
        Me.Controls.Add(Me.Command1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "jest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Жесткость"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Option5 As System.Windows.Forms.RadioButton
    Friend WithEvents Option6 As System.Windows.Forms.RadioButton
    Friend WithEvents Option7 As System.Windows.Forms.RadioButton
    Friend WithEvents Option8 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class kolpod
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
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.MS3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.MS3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(8, 20)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel1.Text = "по X"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(64, 20)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(70, 20)
        Me.Text1.TabIndex = 0
        Me.Text1.Text = "0"
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(140, 20)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel2.Text = "по Y"
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(196, 20)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(70, 20)
        Me.Text2.TabIndex = 1
        Me.Text2.Text = "0"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.CaptionLabel1)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.CaptionLabel2)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(276, 50)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Расстояние между подколонниками, мм"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 20)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(300, 20)
        Me.Check1.TabIndex = 2
        Me.Check1.Text = "Учитывать крайние сочетания"
        Me.Check1.UseVisualStyleBackColor = True
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(8, 46)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(300, 20)
        Me.Check2.TabIndex = 3
        Me.Check2.Text = "Учитывать нагрузки на подколонники по таблице"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(8, 72)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(140, 20)
        Me.Option1.TabIndex = 4
        Me.Option1.Text = "Вариант 1"
        Me.Option1.UseVisualStyleBackColor = True
        Me.Option1.Checked = True
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(154, 72)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(140, 20)
        Me.Option2.TabIndex = 5
        Me.Option2.Text = "Вариант 2"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Check1)
        Me.Frame2.Controls.Add(Me.Check2)
        Me.Frame2.Controls.Add(Me.Option1)
        Me.Frame2.Controls.Add(Me.Option2)
        Me.Frame2.Location = New System.Drawing.Point(8, 64)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(318, 102)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Сочетания"
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 20)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(300, 95)
        Me.List1.TabIndex = 6
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.List1)
        Me.Frame3.Location = New System.Drawing.Point(8, 172)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(318, 125)
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Список"
        '
        'MS3
        '
        Me.MS3.Location = New System.Drawing.Point(8, 20)
        Me.MS3.Name = "MS3"
        Me.MS3.Size = New System.Drawing.Size(460, 300)
        Me.MS3.TabIndex = 7
        Me.MS3.FormatString = "^N, т|^Mx, тм|^My, тм|^Qx, т|^Qy, т|^Учет (+)"
        Me.MS3.FixedCols = 0
        Me.MS3.LeftCol = 0
        Me.MS3.Rows = 2
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.MS3)
        Me.Frame4.Location = New System.Drawing.Point(334, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(478, 330)
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Нагрузки на подколонники (значение/коэффициент)"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'kolpod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 348)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "kolpod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Несколько подколонников"
        CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents MS3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sh_skv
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
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MS4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.MS3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MS1
        '
        Me.MS1.Location = New System.Drawing.Point(8, 20)
        Me.MS1.Name = "MS1"
        Me.MS1.Size = New System.Drawing.Size(480, 170)
        Me.MS1.TabIndex = 0
        Me.MS1.FormatString = "^№ скважины|^Базовая точка|^Привязка X, мм|^Привязка Y, мм"
        Me.MS1.Rows = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 196)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Добавить скважину"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(164, 196)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 25)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Указать на схеме"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.MS1)
        Me.Frame1.Controls.Add(Me.Button1)
        Me.Frame1.Controls.Add(Me.Button2)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(498, 230)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Скважины"
        '
        'MS4
        '
        Me.MS4.Location = New System.Drawing.Point(8, 20)
        Me.MS4.Name = "MS4"
        Me.MS4.Size = New System.Drawing.Size(480, 150)
        Me.MS4.TabIndex = 1
        Me.MS4.FormatString = "^№ точки|^Базовая точка|^Привязка X, мм|^Привязка Y, мм"
        Me.MS4.Rows = 1
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.MS4)
        Me.Frame2.Location = New System.Drawing.Point(8, 244)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(498, 180)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Точки статического зондирования"
        '
        'MS3
        '
        Me.MS3.Location = New System.Drawing.Point(8, 20)
        Me.MS3.Name = "MS3"
        Me.MS3.Size = New System.Drawing.Size(400, 200)
        Me.MS3.TabIndex = 2
        Me.MS3.FormatString = "^0|^1|^2|^3|^4"
        Me.MS3.Rows = 1
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 226)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(190, 20)
        Me.Check1.TabIndex = 3
        Me.Check1.Text = "Параметр 1"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(204, 226)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(190, 20)
        Me.Check2.TabIndex = 4
        Me.Check2.Text = "Параметр 2"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.MS3)
        Me.Frame3.Controls.Add(Me.Check1)
        Me.Frame3.Controls.Add(Me.Check2)
        Me.Frame3.Location = New System.Drawing.Point(514, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(418, 256)
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Дополнительно"
        '
        'sh_skv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 434)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sh_skv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Скважины на схеме"
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents MS3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
End Class

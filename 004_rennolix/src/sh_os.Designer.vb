<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sh_os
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
        Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.List4 = New System.Windows.Forms.ListBox()
        Me.List5 = New System.Windows.Forms.ListBox()
        Me.List6 = New System.Windows.Forms.ListBox()
        Me.List7 = New System.Windows.Forms.ListBox()
        Me.List8 = New System.Windows.Forms.ListBox()
        Me.Frame1.SuspendLayout()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MS1
        '
        Me.MS1.Location = New System.Drawing.Point(16, 8)
        Me.MS1.Name = "MS1"
        Me.MS1.Size = New System.Drawing.Size(680, 260)
        Me.MS1.TabIndex = 0
        Me.MS1.FormatString = "^Имя|^Базовая точка|^Привязка, мм|^Расположение|^4"
        Me.MS1.Rows = 2
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 20)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(80, 120)
        Me.List1.TabIndex = 1
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(94, 20)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(80, 120)
        Me.List2.TabIndex = 2
        '
        'List3
        '
        Me.List3.Location = New System.Drawing.Point(180, 20)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(80, 120)
        Me.List3.TabIndex = 3
        '
        'List4
        '
        Me.List4.Location = New System.Drawing.Point(266, 20)
        Me.List4.Name = "List4"
        Me.List4.Size = New System.Drawing.Size(80, 120)
        Me.List4.TabIndex = 4
        '
        'List5
        '
        Me.List5.Location = New System.Drawing.Point(352, 20)
        Me.List5.Name = "List5"
        Me.List5.Size = New System.Drawing.Size(80, 120)
        Me.List5.TabIndex = 5
        '
        'List6
        '
        Me.List6.Location = New System.Drawing.Point(438, 20)
        Me.List6.Name = "List6"
        Me.List6.Size = New System.Drawing.Size(80, 120)
        Me.List6.TabIndex = 6
        '
        'List7
        '
        Me.List7.Location = New System.Drawing.Point(524, 20)
        Me.List7.Name = "List7"
        Me.List7.Size = New System.Drawing.Size(80, 120)
        Me.List7.TabIndex = 7
        '
        'List8
        '
        Me.List8.Location = New System.Drawing.Point(610, 20)
        Me.List8.Name = "List8"
        Me.List8.Size = New System.Drawing.Size(80, 120)
        Me.List8.TabIndex = 8
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.List1)
        Me.Frame1.Controls.Add(Me.List2)
        Me.Frame1.Controls.Add(Me.List3)
        Me.Frame1.Controls.Add(Me.List4)
        Me.Frame1.Controls.Add(Me.List5)
        Me.Frame1.Controls.Add(Me.List6)
        Me.Frame1.Controls.Add(Me.List7)
        Me.Frame1.Controls.Add(Me.List8)
        Me.Frame1.Location = New System.Drawing.Point(8, 284)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(700, 150)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Списки осей"
        '
        'sh_os
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 444)
        Me.Controls.Add(Me.MS1)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sh_os"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Оси"
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents List3 As System.Windows.Forms.ListBox
    Friend WithEvents List4 As System.Windows.Forms.ListBox
    Friend WithEvents List5 As System.Windows.Forms.ListBox
    Friend WithEvents List6 As System.Windows.Forms.ListBox
    Friend WithEvents List7 As System.Windows.Forms.ListBox
    Friend WithEvents List8 As System.Windows.Forms.ListBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
End Class

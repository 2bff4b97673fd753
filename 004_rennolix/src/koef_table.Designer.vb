<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class koef_table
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
        Me.chlb1 = New System.Windows.Forms.CheckedListBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Frame1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chlb1
        '
        Me.chlb1.Location = New System.Drawing.Point(8, 20)
        Me.chlb1.Name = "chlb1"
        Me.chlb1.Size = New System.Drawing.Size(330, 420)
        Me.chlb1.TabIndex = 0
        Me.chlb1.CheckOnClick = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.chlb1)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(348, 450)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Проверки"
        '
        'dgv1
        '
        Me.dgv1.Location = New System.Drawing.Point(372, 8)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(760, 440)
        Me.dgv1.TabIndex = 1
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.ReadOnly = True
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.Add("k1", "Ростверк")
        Me.dgv1.Columns("k1").SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'koef_table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1150, 468)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.dgv1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.Name = "koef_table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Коэффициенты использования (сводная таблица)"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chlb1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
End Class

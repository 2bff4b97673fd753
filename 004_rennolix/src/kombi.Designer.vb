<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class kombi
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
        Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(8, 20)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(150, 20)
        Me.CaptionLabel1.Text = "Количество сочетаний"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(164, 20)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(60, 20)
        Me.Text1.TabIndex = 0
        Me.Text1.Text = "1"
        '
        'MS1
        '
        Me.MS1.Location = New System.Drawing.Point(8, 46)
        Me.MS1.Name = "MS1"
        Me.MS1.Size = New System.Drawing.Size(560, 260)
        Me.MS1.TabIndex = 1
        Me.MS1.FormatString = "^№|^N, т|^Mx, тм|^My, тм|^Qx, т|^Qy, т|^Особое (с/карст)"
        Me.MS1.Rows = 2
        '
        'MS2
        '
        Me.MS2.Location = New System.Drawing.Point(8, 46)
        Me.MS2.Name = "MS2"
        Me.MS2.Size = New System.Drawing.Size(560, 260)
        Me.MS2.TabIndex = 2
        Me.MS2.FormatString = "^№|^N, т|^Mx, тм|^My, тм|^Qx, т|^Qy, т|^Особое (с/карст)"
        Me.MS2.Rows = 2
        Me.MS2.Visible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.CaptionLabel1)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.MS1)
        Me.Frame1.Controls.Add(Me.MS2)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(578, 316)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Таблица сочетаний нагрузок"
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(8, 20)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(380, 20)
        Me.CaptionLabel2.Text = "Дополнительная отрицательная сила трения по свае Pnd, т"
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(394, 20)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(70, 20)
        Me.Text2.TabIndex = 3
        Me.Text2.Text = "0"
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Location = New System.Drawing.Point(8, 46)
        Me.CaptionLabel3.Name = "CaptionLabel3"
        Me.CaptionLabel3.Size = New System.Drawing.Size(380, 20)
        Me.CaptionLabel3.Text = "Отрицательное трение по боковой поверхности ростверка, т/м2"
        Me.CaptionLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(394, 46)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(70, 20)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "0"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 72)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(270, 20)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "на глубину заложения ростверка"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(284, 72)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(270, 20)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "на высоту ростверка без подколонника"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(8, 98)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(270, 20)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.Text = "Учитывать всегда"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(284, 98)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(270, 20)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.Text = "Учитывать при отрицательном трении по сваям"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Checked = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.CaptionLabel2)
        Me.Frame2.Controls.Add(Me.Text2)
        Me.Frame2.Controls.Add(Me.CaptionLabel3)
        Me.Frame2.Controls.Add(Me.TextBox1)
        Me.Frame2.Controls.Add(Me.CheckBox1)
        Me.Frame2.Controls.Add(Me.CheckBox2)
        Me.Frame2.Controls.Add(Me.RadioButton1)
        Me.Frame2.Controls.Add(Me.RadioButton2)
        Me.Frame2.Location = New System.Drawing.Point(8, 330)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(564, 128)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Отрицательное трение"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(16, 464)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(300, 20)
        Me.Check2.TabIndex = 9
        Me.Check2.Text = "Наличие плиты подошвы"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'kombi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 504)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Check2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "kombi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Сочетания нагрузок"
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

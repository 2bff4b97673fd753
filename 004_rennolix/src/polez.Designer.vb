<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class polez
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.CaptionLabel3 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel4 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.CaptionLabel5 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel6 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.CaptionLabel7 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.CaptionLabel8 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Check6 = New System.Windows.Forms.CheckBox()
        Me.Check7 = New System.Windows.Forms.CheckBox()
        Me.p1 = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Image6 = New System.Windows.Forms.PictureBox()
        Me.Image9 = New System.Windows.Forms.PictureBox()
        Me.Image10 = New System.Windows.Forms.PictureBox()
        Me.Image11 = New System.Windows.Forms.PictureBox()
        Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.MS4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.MS5 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Text13 = New System.Windows.Forms.RichTextBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 20
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 20)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(60, 20)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "qп1"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(74, 20)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel1.Text = "da, мм"
        Me.CaptionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(130, 20)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(70, 20)
        Me.Text7.TabIndex = 1
        Me.Text7.Text = "0"
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(206, 20)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel2.Text = "A, мм"
        Me.CaptionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(262, 20)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(70, 20)
        Me.Text8.TabIndex = 2
        Me.Text8.Text = "0"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(8, 46)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(60, 20)
        Me.Check2.TabIndex = 3
        Me.Check2.Text = "qп2"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Location = New System.Drawing.Point(74, 46)
        Me.CaptionLabel3.Name = "CaptionLabel3"
        Me.CaptionLabel3.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel3.Text = "db, мм"
        Me.CaptionLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(130, 46)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(70, 20)
        Me.Text3.TabIndex = 4
        Me.Text3.Text = "0"
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.Location = New System.Drawing.Point(206, 46)
        Me.CaptionLabel4.Name = "CaptionLabel4"
        Me.CaptionLabel4.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel4.Text = "B, мм"
        Me.CaptionLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(262, 46)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(70, 20)
        Me.Text4.TabIndex = 5
        Me.Text4.Text = "0"
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(8, 72)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(60, 20)
        Me.Check3.TabIndex = 6
        Me.Check3.Text = "qп3"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'CaptionLabel5
        '
        Me.CaptionLabel5.Location = New System.Drawing.Point(74, 72)
        Me.CaptionLabel5.Name = "CaptionLabel5"
        Me.CaptionLabel5.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel5.Text = "da, мм"
        Me.CaptionLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(130, 72)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(70, 20)
        Me.Text5.TabIndex = 7
        Me.Text5.Text = "0"
        '
        'CaptionLabel6
        '
        Me.CaptionLabel6.Location = New System.Drawing.Point(206, 72)
        Me.CaptionLabel6.Name = "CaptionLabel6"
        Me.CaptionLabel6.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel6.Text = "A, мм"
        Me.CaptionLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(262, 72)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(70, 20)
        Me.Text6.TabIndex = 8
        Me.Text6.Text = "0"
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(8, 98)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(60, 20)
        Me.Check4.TabIndex = 9
        Me.Check4.Text = "qп4"
        Me.Check4.UseVisualStyleBackColor = True
        '
        'CaptionLabel7
        '
        Me.CaptionLabel7.Location = New System.Drawing.Point(74, 98)
        Me.CaptionLabel7.Name = "CaptionLabel7"
        Me.CaptionLabel7.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel7.Text = "db, мм"
        Me.CaptionLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(130, 98)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(70, 20)
        Me.Text1.TabIndex = 10
        Me.Text1.Text = "0"
        '
        'CaptionLabel8
        '
        Me.CaptionLabel8.Location = New System.Drawing.Point(206, 98)
        Me.CaptionLabel8.Name = "CaptionLabel8"
        Me.CaptionLabel8.Size = New System.Drawing.Size(50, 20)
        Me.CaptionLabel8.Text = "B, мм"
        Me.CaptionLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(262, 98)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(70, 20)
        Me.Text2.TabIndex = 11
        Me.Text2.Text = "0"
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(8, 124)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(160, 20)
        Me.Option1.TabIndex = 12
        Me.Option1.Text = "Вариант 1"
        Me.Option1.UseVisualStyleBackColor = True
        Me.Option1.Checked = True
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(174, 124)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(160, 20)
        Me.Option2.TabIndex = 13
        Me.Option2.Text = "Вариант 2"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Check6
        '
        Me.Check6.Location = New System.Drawing.Point(8, 150)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(160, 20)
        Me.Check6.TabIndex = 14
        Me.Check6.Text = "Выводить в отчет"
        Me.Check6.UseVisualStyleBackColor = True
        '
        'Check7
        '
        Me.Check7.Location = New System.Drawing.Point(174, 150)
        Me.Check7.Name = "Check7"
        Me.Check7.Size = New System.Drawing.Size(160, 20)
        Me.Check7.TabIndex = 15
        Me.Check7.Text = "Плита"
        Me.Check7.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.CaptionLabel1)
        Me.Frame1.Controls.Add(Me.Text7)
        Me.Frame1.Controls.Add(Me.CaptionLabel2)
        Me.Frame1.Controls.Add(Me.Text8)
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.CaptionLabel3)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.CaptionLabel4)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Check3)
        Me.Frame1.Controls.Add(Me.CaptionLabel5)
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Controls.Add(Me.CaptionLabel6)
        Me.Frame1.Controls.Add(Me.Text6)
        Me.Frame1.Controls.Add(Me.Check4)
        Me.Frame1.Controls.Add(Me.CaptionLabel7)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.CaptionLabel8)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Check6)
        Me.Frame1.Controls.Add(Me.Check7)
        Me.Frame1.Location = New System.Drawing.Point(8, 35)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(344, 180)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Полезные нагрузки на поверхности"
        '
        'p1
        '
        Me.p1.Location = New System.Drawing.Point(8, 20)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(340, 300)
        Me.p1.BackColor = System.Drawing.Color.White
        Me.p1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(8, 326)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(50, 30)
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(64, 326)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(50, 30)
        '
        'Image6
        '
        Me.Image6.Location = New System.Drawing.Point(120, 326)
        Me.Image6.Name = "Image6"
        Me.Image6.Size = New System.Drawing.Size(50, 30)
        '
        'Image9
        '
        Me.Image9.Location = New System.Drawing.Point(176, 326)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(50, 30)
        '
        'Image10
        '
        Me.Image10.Location = New System.Drawing.Point(232, 326)
        Me.Image10.Name = "Image10"
        Me.Image10.Size = New System.Drawing.Size(50, 30)
        '
        'Image11
        '
        Me.Image11.Location = New System.Drawing.Point(288, 326)
        Me.Image11.Name = "Image11"
        Me.Image11.Size = New System.Drawing.Size(50, 30)
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.p1)
        Me.Frame2.Controls.Add(Me.Image1)
        Me.Frame2.Controls.Add(Me.Image2)
        Me.Frame2.Controls.Add(Me.Image6)
        Me.Frame2.Controls.Add(Me.Image9)
        Me.Frame2.Controls.Add(Me.Image10)
        Me.Frame2.Controls.Add(Me.Image11)
        Me.Frame2.Location = New System.Drawing.Point(8, 221)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(358, 366)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Схема"
        '
        'MS2
        '
        Me.MS2.Location = New System.Drawing.Point(8, 20)
        Me.MS2.Name = "MS2"
        Me.MS2.Size = New System.Drawing.Size(640, 140)
        Me.MS2.TabIndex = 16
        Me.MS2.FormatString = "^0|^1|^2|^3|^4|^5|^Марка|^qп1..qп4|^qп|^9|^10|^11|^12|^13|^14|^15|^16|^17|^18|^19|^20|^21|^22|^23|^24|^25|^26|^27"
        Me.MS2.Rows = 1
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.MS2)
        Me.Frame3.Location = New System.Drawing.Point(374, 35)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(658, 170)
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Полезные нагрузки по маркам"
        '
        'MS4
        '
        Me.MS4.Location = New System.Drawing.Point(8, 20)
        Me.MS4.Name = "MS4"
        Me.MS4.Size = New System.Drawing.Size(640, 120)
        Me.MS4.TabIndex = 17
        Me.MS4.FormatString = "^№|^N, т|^Mx, тм|^My, тм|^Qx, т|^Qy, т|^x, мм|^y, мм|^Kn|^Описание"
        Me.MS4.Rows = 1
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.MS4)
        Me.Frame4.Location = New System.Drawing.Point(374, 211)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(658, 150)
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Нагрузки на уступы ростверка"
        '
        'MS5
        '
        Me.MS5.Location = New System.Drawing.Point(8, 20)
        Me.MS5.Name = "MS5"
        Me.MS5.Size = New System.Drawing.Size(640, 120)
        Me.MS5.TabIndex = 18
        Me.MS5.FormatString = "^№|^N, т|^Mx, тм|^My, тм|^Qx, т|^Qy, т|^x, мм|^y, мм|^Kn|^Описание"
        Me.MS5.Rows = 1
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.MS5)
        Me.Frame5.Location = New System.Drawing.Point(374, 367)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(658, 150)
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Дополнительные нагрузки на ростверк, приведенные к осям симметрии подошвы"
        '
        'Text13
        '
        Me.Text13.Location = New System.Drawing.Point(8, 20)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(640, 130)
        Me.Text13.TabIndex = 19
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Text13)
        Me.Frame6.Location = New System.Drawing.Point(374, 523)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(658, 160)
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Отчет"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Text = "qп1"
        Me.ToolStripButton1.CheckOnClick = True
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Text = "qп2"
        Me.ToolStripButton2.CheckOnClick = True
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Text = "qп3"
        Me.ToolStripButton3.CheckOnClick = True
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Text = "qп4"
        Me.ToolStripButton4.CheckOnClick = True
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'polez
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 693)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.MinimizeBox = True
        Me.Name = "polez"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Полезные нагрузки"
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Check6 As System.Windows.Forms.CheckBox
    Friend WithEvents Check7 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents Image6 As System.Windows.Forms.PictureBox
    Friend WithEvents Image9 As System.Windows.Forms.PictureBox
    Friend WithEvents Image10 As System.Windows.Forms.PictureBox
    Friend WithEvents Image11 As System.Windows.Forms.PictureBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents MS5 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Text13 As System.Windows.Forms.RichTextBox
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class

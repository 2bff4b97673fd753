Partial Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me._Combo12_1.Name = "_Combo12_1"
        Me._Combo12_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Combo12_1.Size = New System.Drawing.Size(64, 22)
        Me._Combo12_1.TabIndex = 274
        Me._Combo12_1.Visible = False
        Me.Command44.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.Command44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command44.Location = New System.Drawing.Point(194, 318)
        Me.Command44.Name = "Command44"
        Me.Command44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command44.Size = New System.Drawing.Size(21, 24)
        Me.Command44.TabIndex = 257
        Me.Command44.Text = "?"
        Me.Command44.UseVisualStyleBackColor = False
        Me.Rb3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Rb3.Location = New System.Drawing.Point(33, 198)
        Me.Rb3.Name = "Rb3"
        Me.Rb3.Size = New System.Drawing.Size(85, 28)
        Me.Rb3.TabIndex = 253
        Me.Rb3.Text = "Rb3"
        Me.Rb3.Visible = False
        Me.Frame24.BackColor = System.Drawing.SystemColors.Control
        Me.Frame24.Controls.Add(Me.Combo11)
        Me.Frame24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame24.Location = New System.Drawing.Point(128, 343)
        Me.Frame24.Name = "Frame24"
        Me.Frame24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame24.Size = New System.Drawing.Size(86, 49)
        Me.Frame24.TabIndex = 249
        Me.Frame24.TabStop = False
        Me.Frame24.Text = "Бетон сваи"
        Me.Combo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo11.Items.AddRange(New Object() {"B2.5", "B3.5", "B5", "B7.5", "B10", "B12.5", "B15", "B20", "B25", "B30", "B35", "B40", "B45", "B50", "B55", "B60"})
        Me.Combo11.Location = New System.Drawing.Point(7, 18)
        Me.Combo11.Name = "Combo11"
        Me.Combo11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo11.Size = New System.Drawing.Size(67, 24)
        Me.Combo11.TabIndex = 250
        Me.Check4_4.BackColor = System.Drawing.SystemColors.Control
        Me.Check4_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check4_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check4_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check4_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check4_4.Location = New System.Drawing.Point(21, 228)
        Me.Check4_4.Name = "Check4_4"
        Me.Check4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check4_4.Size = New System.Drawing.Size(97, 28)
        Me.Check4_4.TabIndex = 246
        Me.Check4_4.Text = "Грунтовые воды"
        Me.Check4_4.UseVisualStyleBackColor = False
        Me.Check4_4.Visible = False
        Me.Text19.AcceptsReturn = True
        Me.Text19.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Text19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text19.Location = New System.Drawing.Point(21, 165)
        Me.Text19.MaxLength = 0
        Me.Text19.Name = "Text19"
        Me.Text19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text19.Size = New System.Drawing.Size(181, 23)
        Me.Text19.TabIndex = 243
        Me.Text19.Text = "DDE"
        Me.Text19.Visible = False
        Me.Frame23.BackColor = System.Drawing.SystemColors.Control
        Me.Frame23.Controls.Add(Me.TextBox1)
        Me.Frame23.Controls.Add(Me.Button2)
        Me.Frame23.Controls.Add(Me.KarstTextBox)
        Me.Frame23.Controls.Add(Me.Command43)
        Me.Frame23.Controls.Add(Me._Text71_2)
        Me.Frame23.Controls.Add(Me._Text71_0)
        Me.Frame23.Controls.Add(Me._Text71_1)
        Me.Frame23.Controls.Add(Me._Text71_8)
        Me.Frame23.Controls.Add(Me._Text71_9)
        Me.Frame23.Controls.Add(Me.Label58)
        Me.Frame23.Controls.Add(Me.Label43)
        Me.Frame23.Controls.Add(Me.Label45)
        Me.Frame23.Controls.Add(Me.Label44)
        Me.Frame23.Controls.Add(Me.PlotBox)
        Me.Frame23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame23.Location = New System.Drawing.Point(8, 398)
        Me.Frame23.Name = "Frame23"
        Me.Frame23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame23.Size = New System.Drawing.Size(208, 234)
        Me.Frame23.TabIndex = 222
        Me.Frame23.TabStop = False
        Me.Frame23.Text = "Коэффициенты использования"
        Me.Button2.BackColor = System.Drawing.Color.Lime
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(13, 180)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(53, 20)
        Me.Button2.TabIndex = 301
        Me.Button2.TabStop = False
        Me.Button2.Text = "Таблица"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = False
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label58.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(71, 172)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(68, 30)
        Me.Label58.TabIndex = 293
        Me.Label58.Text = "Label58" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vrtvrtb"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label58.Visible = False
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label43.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(71, 143)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(68, 33)
        Me.Label43.TabIndex = 292
        Me.Label43.Text = "Label43" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "stgrt"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label43.Visible = False
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label45.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(90, 26)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(45, 15)
        Me.Label45.TabIndex = 291
        Me.Label45.Text = "Label45"
        Me.Label45.Visible = False
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label44.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(23, 102)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(167, 29)
        Me.Label44.TabIndex = 290
        Me.Label44.Text = "Label44" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "yujyuj"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label44.Visible = False
        Me.PlotBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PlotBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PlotBox.Location = New System.Drawing.Point(12, 18)
        Me.PlotBox.Name = "P2"
        Me.PlotBox.Size = New System.Drawing.Size(185, 179)
        Me.PlotBox.TabIndex = 257
        Me.PlotBox.TabStop = False
        Me.Frame22.BackColor = System.Drawing.SystemColors.Control
        Me.Frame22.Controls.Add(Me.Combo9)
        Me.Frame22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame22.Location = New System.Drawing.Point(8, 343)
        Me.Frame22.Name = "Frame22"
        Me.Frame22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame22.Size = New System.Drawing.Size(114, 49)
        Me.Frame22.TabIndex = 219
        Me.Frame22.TabStop = False
        Me.Frame22.Text = "Скважина"
        Me.Combo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo9.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo9.Location = New System.Drawing.Point(9, 18)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo9.Size = New System.Drawing.Size(99, 23)
        Me.Combo9.TabIndex = 220
        Me.Frame21.BackColor = System.Drawing.SystemColors.Control
        Me.Frame21.Controls.Add(Me.Command42)
        Me.Frame21.Controls.Add(Me.Command34)
        Me.Frame21.Controls.Add(Me.Command33)
        Me.Frame21.Controls.Add(Me.Command32)
        Me.Frame21.Controls.Add(Me._Command46_1)
        Me.Frame21.Controls.Add(Me._Command46_0)
        Me.Frame21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame21.Location = New System.Drawing.Point(12, 15)
        Me.Frame21.Name = "Frame21"
        Me.Frame21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame21.Size = New System.Drawing.Size(202, 85)
        Me.Frame21.TabIndex = 213
        Me.Frame21.TabStop = False
        Me.Frame21.Text = "Команды"
        Me._Command46_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Command46_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command46_1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command46_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Command46_1.Image = CType(resources.GetObject("_Command46_1.Image"), System.Drawing.Image)
        Me._Command46_1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command46.SetIndex(Me._Command46_1, CType(1, Short))
        Me._Command46_1.Location = New System.Drawing.Point(6, 15)
        Me._Command46_1.Name = "_Command46_1"
        Me._Command46_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command46_1.Size = New System.Drawing.Size(79, 61)
        Me._Command46_1.TabIndex = 268
        Me._Command46_1.Text = "Подбор всех кустов"
        Me._Command46_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._Command46_1.UseVisualStyleBackColor = False
        Me._Command46_1.Visible = True
        Me._Command46_0.BackColor = System.Drawing.Color.White
        Me._Command46_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command46_0.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command46_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Command46_0.Image = CType(resources.GetObject("_Command46_0.Image"), System.Drawing.Image)
        Me._Command46_0.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command46.SetIndex(Me._Command46_0, CType(0, Short))
        Me._Command46_0.Location = New System.Drawing.Point(84, 15)
        Me._Command46_0.Name = "_Command46_0"
        Me._Command46_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command46_0.Size = New System.Drawing.Size(85, 60)
        Me._Command46_0.TabIndex = 265
        Me._Command46_0.Text = "Расчет всех марок"
        Me._Command46_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._Command46_0.UseVisualStyleBackColor = False
        Me._Command46_0.Visible = False
        Me.PileGrid.Location = New System.Drawing.Point(9, 129)
        Me.PileGrid.Name = "MS1"
        Me.PileGrid.OcxState = CType(resources.GetObject("MS1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PileGrid.Size = New System.Drawing.Size(206, 159)
        Me.PileGrid.TabIndex = 212
        Me.PileGrid.Rows = 1
        Me.Combo13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo13.Location = New System.Drawing.Point(125, 294)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo13.Size = New System.Drawing.Size(88, 24)
        Me.Combo13.TabIndex = 284
        Me.Timer17.SetIndex(Me._Timer17_3, CType(3, Short))
        Me._Timer17_3.Interval = 3000
        Me.Timer17.SetIndex(Me._Timer17_2, CType(2, Short))
        Me.Timer17.SetIndex(Me._Timer17_0, CType(0, Short))
        Me.Timer16.Interval = 500
        Me.Timer13.Interval = 10
        Me.Timer12.Interval = 1000
        Me.Timer11.Interval = 40000
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Command16)
        Me.Frame3.Controls.Add(Me.Command15)
        Me.Frame3.Controls.Add(Me.Command14)
        Me.Frame3.Controls.Add(Me.Command36)
        Me.Frame3.Controls.Add(Me._Command48_2)
        Me.Frame3.Controls.Add(Me._Command30_3)
        Me.Frame3.Controls.Add(Me._Command30_2)
        Me.Frame3.Controls.Add(Me._Combo12_0)
        Me.Frame3.Controls.Add(Me._Command30_1)
        Me.Frame3.Controls.Add(Me.Command39)
        Me.Frame3.Controls.Add(Me._Text1_5)
        Me.Frame3.Controls.Add(Me._Text1_4)
        Me.Frame3.Controls.Add(Me._Command30_0)
        Me.Frame3.Controls.Add(Me._Text2_46)
        Me.Frame3.Controls.Add(Me._Text2_45)
        Me.Frame3.Controls.Add(Me.Command19)
        Me.Frame3.Controls.Add(Me.Command25)
        Me.Frame3.Controls.Add(Me.Frame18)
        Me.Frame3.Controls.Add(Me.Combo8)
        Me.Frame3.Controls.Add(Me.Combo7)
        Me.Frame3.Controls.Add(Me.Combo6)
        Me.Frame3.Controls.Add(Me._Text2_34)
        Me.Frame3.Controls.Add(Me._Text2_33)
        Me.Frame3.Controls.Add(Me._Text2_32)
        Me.Frame3.Controls.Add(Me.Check3)
        Me.Frame3.Controls.Add(Me.Combo5)
        Me.Frame3.Controls.Add(Me.Combo4)
        Me.Frame3.Controls.Add(Me._Text1_3)
        Me.Frame3.Controls.Add(Me._Option1_3)
        Me.Frame3.Controls.Add(Me._Option1_2)
        Me.Frame3.Controls.Add(Me._Option1_1)
        Me.Frame3.Controls.Add(Me._Option1_0)
        Me.Frame3.Controls.Add(Me.Combo3)
        Me.Frame3.Controls.Add(Me._Text1_2)
        Me.Frame3.Controls.Add(Me._Text1_1)
        Me.Frame3.Controls.Add(Me.Command28)
        Me.Frame3.Controls.Add(Me.Command27)
        Me.Frame3.Controls.Add(Me.pb1)
        Me.Frame3.Controls.Add(Me.Command18)
        Me.Frame3.Controls.Add(Me._Text1_20)
        Me.Frame3.Controls.Add(Me.Combo2)
        Me.Frame3.Controls.Add(Me.Frame7)
        Me.Frame3.Controls.Add(Me.Frame6)
        Me.Frame3.Controls.Add(Me.Frame5)
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me._Text2_25)
        Me.Frame3.Controls.Add(Me._Text2_24)
        Me.Frame3.Controls.Add(Me.Combo1)
        Me.Frame3.Controls.Add(Me._Text2_23)
        Me.Frame3.Controls.Add(Me._Text2_22)
        Me.Frame3.Controls.Add(Me._Text2_21)
        Me.Frame3.Controls.Add(Me._Text2_20)
        Me.Frame3.Controls.Add(Me.Command13)
        Me.Frame3.Controls.Add(Me.ReportBox)
        Me.Frame3.Controls.Add(Me._Label37_1)
        Me.Frame3.Controls.Add(Me._Label18_4)
        Me.Frame3.Controls.Add(Me.Label47)
        Me.Frame3.Controls.Add(Me.Label46)
        Me.Frame3.Controls.Add(Me._Label6_5)
        Me.Frame3.Controls.Add(Me._Label6_4)
        Me.Frame3.Controls.Add(Me._Label6_3)
        Me.Frame3.Controls.Add(Me.Label39)
        Me.Frame3.Controls.Add(Me.Label38)
        Me.Frame3.Controls.Add(Me._Label37_0)
        Me.Frame3.Controls.Add(Me._Label6_2)
        Me.Frame3.Controls.Add(Me.Label34)
        Me.Frame3.Controls.Add(Me.Label33)
        Me.Frame3.Controls.Add(Me.Label32)
        Me.Frame3.Controls.Add(Me.Image1)
        Me.Frame3.Controls.Add(Me.Label31)
        Me.Frame3.Controls.Add(Me._Label3_3)
        Me.Frame3.Controls.Add(Me.Label30)
        Me.Frame3.Controls.Add(Me._Label3_1)
        Me.Frame3.Controls.Add(Me._Label3_15)
        Me.Frame3.Controls.Add(Me.Label23)
        Me.Frame3.Controls.Add(Me.Label22)
        Me.Frame3.Controls.Add(Me._Label18_3)
        Me.Frame3.Controls.Add(Me._Label18_2)
        Me.Frame3.Controls.Add(Me._Label18_1)
        Me.Frame3.Controls.Add(Me._Label18_0)
        Me.Frame3.Controls.Add(Me._Label6_0)
        Me.Frame3.Controls.Add(Me.Check1)
        Me.Frame3.Enabled = False
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 470)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(820, 286)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Ростверк (расчет)"
        Me._Command48_2.BackColor = System.Drawing.Color.RoyalBlue
        Me._Command48_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command48_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command48_2.ForeColor = System.Drawing.Color.White
        Me._Command48_2.Location = New System.Drawing.Point(477, 9)
        Me._Command48_2.Name = "_Command48_2"
        Me._Command48_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command48_2.Size = New System.Drawing.Size(53, 20)
        Me._Command48_2.TabIndex = 279
        Me._Command48_2.TabStop = False
        Me._Command48_2.Text = "Редактор"
        Me._Command48_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._Command48_2.UseVisualStyleBackColor = False
        Me._Combo12_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._Combo12_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Combo12_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._Combo12_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Combo12_0.ForeColor = System.Drawing.Color.White
        Me.Combo12.SetIndex(Me._Combo12_0, CType(0, Short))
        Me._Combo12_0.Location = New System.Drawing.Point(560, 58)
        Me._Combo12_0.Name = "_Combo12_0"
        Me._Combo12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Combo12_0.Size = New System.Drawing.Size(57, 22)
        Me._Combo12_0.TabIndex = 270
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.Command26)
        Me.Frame18.Controls.Add(Me.Command24)
        Me.Frame18.Controls.Add(Me._Image2_0)
        Me.Frame18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame18.Location = New System.Drawing.Point(660, 9)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame18.Size = New System.Drawing.Size(148, 115)
        Me.Frame18.TabIndex = 171
        Me.Frame18.TabStop = False
        Me._Image2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image2_0.Image = CType(resources.GetObject("_Image2_0.Image"), System.Drawing.Image)
        Me.Image2.SetIndex(Me._Image2_0, CType(0, Short))
        Me._Image2_0.Location = New System.Drawing.Point(6, 15)
        Me._Image2_0.Name = "_Image2_0"
        Me._Image2_0.Size = New System.Drawing.Size(135, 90)
        Me._Image2_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image2_0.TabIndex = 0
        Me._Image2_0.TabStop = False
        Me.pb1.Location = New System.Drawing.Point(9, 260)
        Me.pb1.Name = "pb1"
        Me.pb1.OcxState = CType(resources.GetObject("pb1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.pb1.Size = New System.Drawing.Size(465, 18)
        Me.pb1.TabIndex = 67
        Me.pb1.Visible = False
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Text13)
        Me.Frame7.Controls.Add(Me.Text11)
        Me.Frame7.Controls.Add(Me.Text9)
        Me.Frame7.Controls.Add(Me.Text8)
        Me.Frame7.Controls.Add(Me._Text2_29)
        Me.Frame7.Controls.Add(Me.Label27)
        Me.Frame7.Controls.Add(Me.Command17)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(330, 16)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(144, 241)
        Me.Frame7.TabIndex = 46
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Плита My"
        Me.Frame7.Visible = False
        Me.Text13.AcceptsReturn = True
        Me.Text13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text13.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text13.Location = New System.Drawing.Point(110, 32)
        Me.Text13.MaxLength = 0
        Me.Text13.Multiline = True
        Me.Text13.Name = "Text13"
        Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text13.Size = New System.Drawing.Size(30, 201)
        Me.Text13.TabIndex = 74
        Me.Text11.AcceptsReturn = True
        Me.Text11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11.Location = New System.Drawing.Point(81, 32)
        Me.Text11.MaxLength = 0
        Me.Text11.Multiline = True
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(30, 201)
        Me.Text11.TabIndex = 58
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.Location = New System.Drawing.Point(49, 32)
        Me.Text9.MaxLength = 0
        Me.Text9.Multiline = True
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(32, 201)
        Me.Text9.TabIndex = 49
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(20, 32)
        Me.Text8.MaxLength = 0
        Me.Text8.Multiline = True
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(30, 201)
        Me.Text8.TabIndex = 48
        Me._Text2_29.AcceptsReturn = True
        Me._Text2_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_29.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_29.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Text2.SetIndex(Me._Text2_29, CType(29, Short))
        Me._Text2_29.Location = New System.Drawing.Point(4, 32)
        Me._Text2_29.MaxLength = 0
        Me._Text2_29.Multiline = True
        Me._Text2_29.Name = "_Text2_29"
        Me._Text2_29.ReadOnly = True
        Me._Text2_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_29.Size = New System.Drawing.Size(17, 201)
        Me._Text2_29.TabIndex = 47
        Me._Text2_29.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "18" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "22" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "28" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "36" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(7, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(130, 17)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = " d  Верх  Шаг    Низ   Шаг"
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Text12)
        Me.Frame6.Controls.Add(Me.Text10)
        Me.Frame6.Controls.Add(Me._Text2_28)
        Me.Frame6.Controls.Add(Me.Text7)
        Me.Frame6.Controls.Add(Me.Text6)
        Me.Frame6.Controls.Add(Me.Label25)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(184, 16)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(147, 241)
        Me.Frame6.TabIndex = 41
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Плита Mx"
        Me.Frame6.Visible = False
        Me.Text12.AcceptsReturn = True
        Me.Text12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text12.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text12.Location = New System.Drawing.Point(110, 32)
        Me.Text12.MaxLength = 0
        Me.Text12.Multiline = True
        Me.Text12.Name = "Text12"
        Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text12.Size = New System.Drawing.Size(32, 201)
        Me.Text12.TabIndex = 73
        Me.Text10.AcceptsReturn = True
        Me.Text10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text10.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.Location = New System.Drawing.Point(81, 32)
        Me.Text10.MaxLength = 0
        Me.Text10.Multiline = True
        Me.Text10.Name = "Text10"
        Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text10.Size = New System.Drawing.Size(30, 201)
        Me.Text10.TabIndex = 57
        Me._Text2_28.AcceptsReturn = True
        Me._Text2_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_28.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_28.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Text2.SetIndex(Me._Text2_28, CType(28, Short))
        Me._Text2_28.Location = New System.Drawing.Point(4, 32)
        Me._Text2_28.MaxLength = 0
        Me._Text2_28.Multiline = True
        Me._Text2_28.Name = "_Text2_28"
        Me._Text2_28.ReadOnly = True
        Me._Text2_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_28.Size = New System.Drawing.Size(17, 201)
        Me._Text2_28.TabIndex = 44
        Me._Text2_28.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "18" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "22" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "28" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "36" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Text7.AcceptsReturn = True
        Me.Text7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text7.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.Location = New System.Drawing.Point(20, 32)
        Me.Text7.MaxLength = 0
        Me.Text7.Multiline = True
        Me.Text7.Name = "Text7"
        Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text7.Size = New System.Drawing.Size(30, 201)
        Me.Text7.TabIndex = 43
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.Location = New System.Drawing.Point(49, 32)
        Me.Text6.MaxLength = 0
        Me.Text6.Multiline = True
        Me.Text6.Name = "Text6"
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.Size = New System.Drawing.Size(32, 201)
        Me.Text6.TabIndex = 42
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(7, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(127, 17)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = " d  Верх Шаг    Низ  Шаг"
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._Text2_27)
        Me.Frame5.Controls.Add(Me.Text5)
        Me.Frame5.Controls.Add(Me.Text4)
        Me.Frame5.Controls.Add(Me.Label24)
        Me.Frame5.Controls.Add(Me.Command21)
        Me.Frame5.Controls.Add(Me.Command20)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(96, 16)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(89, 241)
        Me.Frame5.TabIndex = 36
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Подклонн. My"
        Me.Frame5.Visible = False
        Me._Text2_27.AcceptsReturn = True
        Me._Text2_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_27.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_27.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Text2.SetIndex(Me._Text2_27, CType(27, Short))
        Me._Text2_27.Location = New System.Drawing.Point(8, 32)
        Me._Text2_27.MaxLength = 0
        Me._Text2_27.Multiline = True
        Me._Text2_27.Name = "_Text2_27"
        Me._Text2_27.ReadOnly = True
        Me._Text2_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_27.Size = New System.Drawing.Size(17, 201)
        Me._Text2_27.TabIndex = 39
        Me._Text2_27.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "18" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "22" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "28" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "36" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(24, 32)
        Me.Text5.MaxLength = 0
        Me.Text5.Multiline = True
        Me.Text5.Name = "Text5"
        Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5.Size = New System.Drawing.Size(25, 201)
        Me.Text5.TabIndex = 38
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(48, 32)
        Me.Text4.MaxLength = 0
        Me.Text4.Multiline = True
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(37, 201)
        Me.Text4.TabIndex = 37
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(5, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(101, 16)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = " d  Кол-во  Шаг"
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._Text1_0)
        Me.Frame4.Controls.Add(Me.Text3)
        Me.Frame4.Controls.Add(Me._Text2_26)
        Me.Frame4.Controls.Add(Me.Label26)
        Me.Frame4.Controls.Add(Me.Command23)
        Me.Frame4.Controls.Add(Me.Command22)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(89, 241)
        Me.Frame4.TabIndex = 31
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Подклонн. Mx"
        Me.Frame4.Visible = False
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
        Me._Text1_0.Location = New System.Drawing.Point(48, 32)
        Me._Text1_0.MaxLength = 0
        Me._Text1_0.Multiline = True
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(37, 201)
        Me._Text1_0.TabIndex = 34
        Me._Text1_0.Text = "< 25+d"
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(24, 32)
        Me.Text3.MaxLength = 0
        Me.Text3.Multiline = True
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(25, 201)
        Me.Text3.TabIndex = 33
        Me._Text2_26.AcceptsReturn = True
        Me._Text2_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_26.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_26.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_26.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Text2.SetIndex(Me._Text2_26, CType(26, Short))
        Me._Text2_26.Location = New System.Drawing.Point(8, 32)
        Me._Text2_26.MaxLength = 0
        Me._Text2_26.Multiline = True
        Me._Text2_26.Name = "_Text2_26"
        Me._Text2_26.ReadOnly = True
        Me._Text2_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_26.Size = New System.Drawing.Size(17, 201)
        Me._Text2_26.TabIndex = 32
        Me._Text2_26.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "18" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "22" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "28" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "36" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(5, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(101, 16)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = " d  Кол-во  Шаг"
        Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Items.AddRange(New Object() {"B2.5", "B3.5", "B5", "B7.5", "B10", "B12.5", "B15", "B20", "B25", "B30", "B35", "B40", "B45", "B50", "B55", "B60", "Задать"})
        Me.Combo1.Location = New System.Drawing.Point(486, 160)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(91, 22)
        Me.Combo1.TabIndex = 25
        Me.ReportBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ReportBox.Location = New System.Drawing.Point(8, 18)
        Me.ReportBox.Name = "Rb2"
        Me.ReportBox.Size = New System.Drawing.Size(464, 237)
        Me.ReportBox.TabIndex = 12
        Me.ReportBox.Text = ""
        Me._Label37_1.AutoSize = True
        Me._Label37_1.BackColor = System.Drawing.Color.Red
        Me._Label37_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label37_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label37_1.ForeColor = System.Drawing.Color.White
        Me.Label37.SetIndex(Me._Label37_1, CType(1, Short))
        Me._Label37_1.Location = New System.Drawing.Point(249, 264)
        Me._Label37_1.Name = "_Label37_1"
        Me._Label37_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label37_1.Size = New System.Drawing.Size(262, 18)
        Me._Label37_1.TabIndex = 277
        Me._Label37_1.Text = "  Расчет по анкеровке отключен !  "
        Me._Label37_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._Label37_1.Visible = False
        Me.Label47.BackColor = System.Drawing.Color.Red
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(303, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(169, 16)
        Me.Label47.TabIndex = 238
        Me.Label47.Text = " В плите поперечка по расчету !"
        Me.Label47.Visible = False
        Me.Label46.BackColor = System.Drawing.Color.Red
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(120, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(190, 16)
        Me.Label46.TabIndex = 237
        Me.Label46.Text = " В подколон. поперечка по расчету !"
        Me.Label46.Visible = False
        Me._Label6_5.AutoSize = True
        Me._Label6_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_5, CType(5, Short))
        Me._Label6_5.Location = New System.Drawing.Point(675, 261)
        Me._Label6_5.Name = "_Label6_5"
        Me._Label6_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_5.Size = New System.Drawing.Size(19, 16)
        Me._Label6_5.TabIndex = 203
        Me._Label6_5.Text = "Y:"
        Me._Label6_4.AutoSize = True
        Me._Label6_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_4, CType(4, Short))
        Me._Label6_4.Location = New System.Drawing.Point(675, 240)
        Me._Label6_4.Name = "_Label6_4"
        Me._Label6_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_4.Size = New System.Drawing.Size(21, 16)
        Me._Label6_4.TabIndex = 202
        Me._Label6_4.Text = "Х:"
        Me._Label6_3.AutoSize = True
        Me._Label6_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_3, CType(3, Short))
        Me._Label6_3.Location = New System.Drawing.Point(681, 225)
        Me._Label6_3.Name = "_Label6_3"
        Me._Label6_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_3.Size = New System.Drawing.Size(52, 16)
        Me._Label6_3.TabIndex = 201
        Me._Label6_3.Text = "Кол-во:"
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(699, 135)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(42, 17)
        Me.Label39.TabIndex = 190
        Me.Label39.Text = "Yп(мм):"
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(617, 135)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(42, 17)
        Me.Label38.TabIndex = 189
        Me.Label38.Text = "Хп(мм):"
        Me._Label37_0.AutoSize = True
        Me._Label37_0.BackColor = System.Drawing.Color.Red
        Me._Label37_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label37_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label37_0.ForeColor = System.Drawing.Color.White
        Me.Label37.SetIndex(Me._Label37_0, CType(0, Short))
        Me._Label37_0.Location = New System.Drawing.Point(9, 264)
        Me._Label37_0.Name = "_Label37_0"
        Me._Label37_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label37_0.Size = New System.Drawing.Size(257, 18)
        Me._Label37_0.TabIndex = 186
        Me._Label37_0.Text = "  Расчет по трещинам отключен !  "
        Me._Label37_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._Label37_0.Visible = False
        Me._Label6_2.AutoSize = True
        Me._Label6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_2.Enabled = False
        Me._Label6_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_2, CType(2, Short))
        Me._Label6_2.Location = New System.Drawing.Point(591, 222)
        Me._Label6_2.Name = "_Label6_2"
        Me._Label6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_2.Size = New System.Drawing.Size(101, 16)
        Me._Label6_2.TabIndex = 122
        Me._Label6_2.Text = "Rs,ser (кг/см2):"
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(480, 224)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(63, 17)
        Me.Label34.TabIndex = 119
        Me.Label34.Text = "Rb,ser(т/м2):"
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(477, 242)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(63, 17)
        Me.Label33.TabIndex = 118
        Me.Label33.Text = "Rbt,ser(т/м2):"
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(480, 260)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(45, 17)
        Me.Label32.TabIndex = 117
        Me.Label32.Text = "Eb(т/м2):"
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(696, 204)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(30, 20)
        Me.Image1.TabIndex = 280
        Me.Image1.TabStop = False
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(732, 222)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(70, 16)
        Me.Label31.TabIndex = 107
        Me.Label31.Text = "Rsw(кг/см2):"
        Me._Label3_3.AutoSize = True
        Me._Label3_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
        Me._Label3_3.Location = New System.Drawing.Point(591, 186)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(60, 15)
        Me._Label3_3.TabIndex = 101
        Me._Label3_3.Text = "Шаг2,мм:"
        Me._Label3_1.AutoSize = True
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(755, 168)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(68, 16)
        Me._Label3_1.TabIndex = 70
        Me._Label3_1.Text = "%/% арм:"
        Me._Label3_1.Visible = False
        Me._Label3_15.AutoSize = True
        Me._Label3_15.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_15, CType(15, Short))
        Me._Label3_15.Location = New System.Drawing.Point(597, 201)
        Me._Label3_15.Name = "_Label3_15"
        Me._Label3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_15.Size = New System.Drawing.Size(51, 16)
        Me._Label3_15.TabIndex = 54
        Me._Label3_15.Text = "a (cм):"
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(486, 201)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(56, 15)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "Rbt т/м2:"
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(489, 186)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(53, 15)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "Rb т/м2:"
        Me._Label6_0.AutoSize = True

    End Sub


#End Region
End Class

Partial Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_0, CType(0, Short))
		Me._Label6_0.Location = New System.Drawing.Point(588, 165)
		Me._Label6_0.Name = "_Label6_0"
		Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_0.Size = New System.Drawing.Size(63, 15)
		Me._Label6_0.TabIndex = 52
		Me._Label6_0.Text = "Rs(кг/см2):"
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Command12)
        Me.Frame2.Controls.Add(Me.ProgressBar)
		Me.Frame2.Controls.Add(Me._Image2_4)
		Me.Frame2.Controls.Add(Me.Command35)
		Me.Frame2.Controls.Add(Me.Command2)
		Me.Frame2.Controls.Add(Me.Command7)
		Me.Frame2.Controls.Add(Me.Command9)
		Me.Frame2.Controls.Add(Me.Command10)
		Me.Frame2.Controls.Add(Me.Text18)
		Me.Frame2.Controls.Add(Me._Text17_3)
		Me.Frame2.Controls.Add(Me._Text17_2)
		Me.Frame2.Controls.Add(Me._Text17_1)
		Me.Frame2.Controls.Add(Me._Text17_0)
		Me.Frame2.Controls.Add(Me.File1)
		Me.Frame2.Controls.Add(Me._Frame16_1)
		Me.Frame2.Controls.Add(Me.Frame8)
		Me.Frame2.Controls.Add(Me.HelpText)
		Me.Frame2.Controls.Add(Me.Label40)
		Me.Frame2.Enabled = False
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 235)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(820, 230)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Свайный куст (расчет) / Комментарий"
        Me.ProgressBar.Location = New System.Drawing.Point(8, 211)
        Me.ProgressBar.Name = "pb"
        Me.ProgressBar.OcxState = CType(resources.GetObject("pb.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ProgressBar.Size = New System.Drawing.Size(465, 13)
        Me.ProgressBar.TabIndex = 238
        Me.ProgressBar.Visible = False
        Me._Image2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_4.Enabled = False
		Me._Image2_4.Image = CType(resources.GetObject("_Image2_4.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_4, CType(4, Short))
		Me._Image2_4.Location = New System.Drawing.Point(105, 58)
		Me._Image2_4.Name = "_Image2_4"
		Me._Image2_4.Size = New System.Drawing.Size(135, 90)
		Me._Image2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_4.TabIndex = 234
		Me._Image2_4.TabStop = False
		Me._Image2_4.Visible = False
		Me.Text18.AcceptsReturn = True
		Me.Text18.BackColor = System.Drawing.SystemColors.Window
		Me.Text18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text18.Location = New System.Drawing.Point(204, 159)
		Me.Text18.MaxLength = 0
		Me.Text18.Name = "Text18"
		Me.Text18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text18.Size = New System.Drawing.Size(58, 23)
		Me.Text18.TabIndex = 205
		Me.Text18.Text = "Text18"
		Me.Text18.Visible = False
		Me._Text17_3.AcceptsReturn = True
		Me._Text17_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text17_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text17_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text17.SetIndex(Me._Text17_3, CType(3, Short))
		Me._Text17_3.Location = New System.Drawing.Point(33, 114)
		Me._Text17_3.MaxLength = 0
		Me._Text17_3.Name = "_Text17_3"
		Me._Text17_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text17_3.Size = New System.Drawing.Size(112, 23)
		Me._Text17_3.TabIndex = 196
		Me._Text17_3.Text = "false"
		Me._Text17_3.Visible = False
		Me._Text17_2.AcceptsReturn = True
		Me._Text17_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text17_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text17_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text17.SetIndex(Me._Text17_2, CType(2, Short))
		Me._Text17_2.Location = New System.Drawing.Point(18, 138)
		Me._Text17_2.MaxLength = 0
		Me._Text17_2.Name = "_Text17_2"
		Me._Text17_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text17_2.Size = New System.Drawing.Size(112, 23)
		Me._Text17_2.TabIndex = 195
		Me._Text17_2.Text = "true"
		Me._Text17_2.Visible = False
		Me._Text17_1.AcceptsReturn = True
		Me._Text17_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text17_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text17_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text17.SetIndex(Me._Text17_1, CType(1, Short))
		Me._Text17_1.Location = New System.Drawing.Point(18, 165)
		Me._Text17_1.MaxLength = 0
		Me._Text17_1.Name = "_Text17_1"
		Me._Text17_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text17_1.Size = New System.Drawing.Size(112, 23)
		Me._Text17_1.TabIndex = 194
		Me._Text17_1.Text = "60"
		Me._Text17_1.Visible = False
		Me._Text17_0.AcceptsReturn = True
		Me._Text17_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text17_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text17_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text17.SetIndex(Me._Text17_0, CType(0, Short))
		Me._Text17_0.Location = New System.Drawing.Point(225, 126)
		Me._Text17_0.MaxLength = 0
		Me._Text17_0.Name = "_Text17_0"
		Me._Text17_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text17_0.Size = New System.Drawing.Size(112, 23)
		Me._Text17_0.TabIndex = 193
		Me._Text17_0.Text = "0"
		Me._Text17_0.Visible = False
		Me.File1.BackColor = System.Drawing.SystemColors.Window
		Me.File1.Cursor = System.Windows.Forms.Cursors.Default
		Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.File1.FormattingEnabled = True
		Me.File1.Location = New System.Drawing.Point(141, 141)
		Me.File1.Name = "File1"
		Me.File1.Pattern = "*.*"
		Me.File1.Size = New System.Drawing.Size(43, 4)
		Me.File1.TabIndex = 185
		Me.File1.Visible = False
		Me._Frame16_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame16_1.Controls.Add(Me.Label48)
		Me._Frame16_1.Controls.Add(Me.Button3)
		Me._Frame16_1.Controls.Add(Me.Command37)
		Me._Frame16_1.Controls.Add(Me._Text2_47)
		Me._Frame16_1.Controls.Add(Me._Text2_13)
		Me._Frame16_1.Controls.Add(Me.Combo10)
		Me._Frame16_1.Controls.Add(Me.Command38)
		Me._Frame16_1.Controls.Add(Me.Check5)
		Me._Frame16_1.Controls.Add(Me.Check4)
		Me._Frame16_1.Controls.Add(Me.Command31)
		Me._Frame16_1.Controls.Add(Me._Text2_40)
		Me._Frame16_1.Controls.Add(Me._Text2_41)
		Me._Frame16_1.Controls.Add(Me._Text2_42)
		Me._Frame16_1.Controls.Add(Me._Text2_43)
		Me._Frame16_1.Controls.Add(Me._Text2_44)
		Me._Frame16_1.Controls.Add(Me._Text2_35)
		Me._Frame16_1.Controls.Add(Me._Text2_36)
		Me._Frame16_1.Controls.Add(Me._Text2_37)
		Me._Frame16_1.Controls.Add(Me._Text2_38)
		Me._Frame16_1.Controls.Add(Me._Text2_39)
		Me._Frame16_1.Controls.Add(Me._Text2_18)
		Me._Frame16_1.Controls.Add(Me._Text2_17)
		Me._Frame16_1.Controls.Add(Me._Text2_16)
		Me._Frame16_1.Controls.Add(Me._Text2_15)
		Me._Frame16_1.Controls.Add(Me._Text2_14)
		Me._Frame16_1.Controls.Add(Me._Text2_31)
		Me._Frame16_1.Controls.Add(Me._Text2_30)
		Me._Frame16_1.Controls.Add(Me._Text2_10)
		Me._Frame16_1.Controls.Add(Me._Text2_9)
		Me._Frame16_1.Controls.Add(Me._Text2_8)
		Me._Frame16_1.Controls.Add(Me._Text2_7)
		Me._Frame16_1.Controls.Add(Me._Text2_2)
		Me._Frame16_1.Controls.Add(Me._Text2_1)
		Me._Frame16_1.Controls.Add(Me.Image5)
		Me._Frame16_1.Controls.Add(Me._Label57_0)
		Me._Frame16_1.Controls.Add(Me.Image3)
		Me._Frame16_1.Controls.Add(Me.Label41)
		Me._Frame16_1.Controls.Add(Me.Label36)
		Me._Frame16_1.Controls.Add(Me.Label35)
		Me._Frame16_1.Controls.Add(Me.Label16)
		Me._Frame16_1.Controls.Add(Me.Label15)
		Me._Frame16_1.Controls.Add(Me.Label29)
		Me._Frame16_1.Controls.Add(Me.Label28)
		Me._Frame16_1.Controls.Add(Me.Label14)
		Me._Frame16_1.Controls.Add(Me.Label11)
		Me._Frame16_1.Controls.Add(Me.Label10)
		Me._Frame16_1.Controls.Add(Me.Label9)
		Me._Frame16_1.Controls.Add(Me.Label8)
		Me._Frame16_1.Controls.Add(Me.Label7)
		Me._Frame16_1.Controls.Add(Me._Label6_1)
		Me._Frame16_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Frame16_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame16.SetIndex(Me._Frame16_1, CType(1, Short))
		Me._Frame16_1.Location = New System.Drawing.Point(480, 9)
		Me._Frame16_1.Name = "_Frame16_1"
		Me._Frame16_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame16_1.Size = New System.Drawing.Size(328, 214)
		Me._Frame16_1.TabIndex = 143
		Me._Frame16_1.TabStop = False
		Me.Command37.BackColor = System.Drawing.Color.FromArgb(255, 192, 128)
		Me.Command37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command37.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command37.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command37.Location = New System.Drawing.Point(6, 150)
		Me.Command37.Name = "Command37"
		Me.Command37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command37.Size = New System.Drawing.Size(98, 25)
		Me.Command37.TabIndex = 231
		Me.Command37.Text = "Проверить плиту"
		Me.Command37.UseVisualStyleBackColor = False
		Me.Command38.BackColor = System.Drawing.Color.FromArgb(255, 192, 128)
		Me.Command38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command38.Enabled = False
		Me.Command38.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command38.Location = New System.Drawing.Point(6, 150)
		Me.Command38.Name = "Command38"
		Me.Command38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command38.Size = New System.Drawing.Size(98, 36)
		Me.Command38.TabIndex = 232
		Me.Command38.Text = "Проверить плиту XY"
		Me.Command38.UseVisualStyleBackColor = False
		Me.Command38.Visible = False
		Me.Check5.AutoSize = True
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check5.Location = New System.Drawing.Point(219, 15)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(64, 19)
		Me.Check5.TabIndex = 210
		Me.Check5.Text = "сейсм"
		Me.Check5.UseVisualStyleBackColor = False
		Me.Check4.AutoSize = True
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(78, 15)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(64, 19)
		Me.Check4.TabIndex = 208
		Me.Check4.Text = "сейсм"
		Me.Check4.UseVisualStyleBackColor = False
		Me.Label41.AutoSize = True
		Me.Label41.BackColor = System.Drawing.SystemColors.Control
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label41.ForeColor = System.Drawing.Color.Blue
		Me.Label41.Location = New System.Drawing.Point(130, 171)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(100, 16)
		Me.Label41.TabIndex = 207
		Me.Label41.Text = "R/Q/N/M(eq.):"
		Me.Label36.AutoSize = True
		Me.Label36.BackColor = System.Drawing.SystemColors.Control
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label36.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me.Label36.Location = New System.Drawing.Point(273, 15)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(58, 16)
		Me.Label36.TabIndex = 183
		Me.Label36.Text = "Кф.д.ч."
		Me.Label35.AutoSize = True
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label35.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me.Label35.Location = New System.Drawing.Point(132, 15)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(58, 16)
		Me.Label35.TabIndex = 182
		Me.Label35.Text = "Кф.д.ч."
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me.Label16.Location = New System.Drawing.Point(186, 15)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(43, 16)
		Me.Label16.TabIndex = 168
		Me.Label16.Text = "Nmin"
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me.Label15.Location = New System.Drawing.Point(42, 15)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(46, 16)
		Me.Label15.TabIndex = 167
		Me.Label15.Text = "Nmax"
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(224, 195)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(76, 13)
		Me.Label29.TabIndex = 166
		Me.Label29.Text = "Полез (т/м2):"
		Me.Label28.AutoSize = True
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(47, 197)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(149, 15)
		Me.Label28.TabIndex = 165
		Me.Label28.Text = "Грунт Y (т/м3) / ф,градус:"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me.Label14.Location = New System.Drawing.Point(155, 152)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(68, 16)
		Me.Label14.TabIndex = 164
		Me.Label14.Text = "R/Q/N/M:"
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(160, 132)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(115, 16)
		Me.Label11.TabIndex = 163
		Me.Label11.Text = "hрос/h/hсв (м):"
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(7, 106)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(41, 13)
		Me.Label10.TabIndex = 162
		Me.Label10.Text = "Ty (т):"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(7, 88)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(41, 13)
		Me.Label9.TabIndex = 161
		Me.Label9.Text = "Tx (т):"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(1, 73)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(59, 16)
		Me.Label8.TabIndex = 160
		Me.Label8.Text = "My(тм):"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(1, 55)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(60, 16)
		Me.Label7.TabIndex = 159
		Me.Label7.Text = "Mx(тм):"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label6_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.SetIndex(Me._Label6_1, CType(1, Short))
		Me._Label6_1.Location = New System.Drawing.Point(7, 37)
		Me._Label6_1.Name = "_Label6_1"
		Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_1.Size = New System.Drawing.Size(41, 17)
		Me._Label6_1.TabIndex = 158
		Me._Label6_1.Text = "N (т):"
		Me._Label6_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.Command11)
		Me.Frame8.Controls.Add(Me.Check2)
		Me.Frame8.Controls.Add(Me._Image2_1)
		Me.Frame8.Controls.Add(Me._Image2_2)
		Me.Frame8.Controls.Add(Me._Image2_3)
		Me.Frame8.Controls.Add(Me.Command29)
		Me.Frame8.Controls.Add(Me.Text15)
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(8, 32)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(425, 73)
		Me.Frame8.TabIndex = 79
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Ответный ключ"
		Me.Frame8.Visible = False
		Me._Image2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_1.Image = CType(resources.GetObject("_Image2_1.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_1, CType(1, Short))
		Me._Image2_1.Location = New System.Drawing.Point(201, 16)
		Me._Image2_1.Name = "_Image2_1"
		Me._Image2_1.Size = New System.Drawing.Size(135, 90)
		Me._Image2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_1.TabIndex = 237
		Me._Image2_1.TabStop = False
		Me._Image2_1.Visible = False
		Me._Image2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_2.Image = CType(resources.GetObject("_Image2_2.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_2, CType(2, Short))
		Me._Image2_2.Location = New System.Drawing.Point(189, 13)
		Me._Image2_2.Name = "_Image2_2"
		Me._Image2_2.Size = New System.Drawing.Size(135, 90)
		Me._Image2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_2.TabIndex = 236
		Me._Image2_2.TabStop = False
		Me._Image2_2.Visible = False
		Me._Image2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_3.Image = CType(resources.GetObject("_Image2_3.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_3, CType(3, Short))
		Me._Image2_3.Location = New System.Drawing.Point(1, -4)
		Me._Image2_3.Name = "_Image2_3"
		Me._Image2_3.Size = New System.Drawing.Size(135, 90)
		Me._Image2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_3.TabIndex = 235
		Me._Image2_3.TabStop = False
		Me._Image2_3.Visible = False
		Me.Command29.BackColor = System.Drawing.SystemColors.Control
		Me.Command29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command29.Location = New System.Drawing.Point(8, 40)
		Me.Command29.Name = "Command29"
		Me.Command29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command29.Size = New System.Drawing.Size(401, 25)
		Me.Command29.TabIndex = 81
		Me.Command29.Text = "Ввести ответный ключ"
		Me.Command29.UseVisualStyleBackColor = False
		Me.Text15.AcceptsReturn = True
		Me.Text15.BackColor = System.Drawing.SystemColors.Window
		Me.Text15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text15.Location = New System.Drawing.Point(8, 16)
		Me.Text15.MaxLength = 0
		Me.Text15.Name = "Text15"
		Me.Text15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text15.Size = New System.Drawing.Size(401, 23)
		Me.Text15.TabIndex = 80
		Me.HelpText.BackColor = System.Drawing.Color.White
		Me.HelpText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.HelpText.Location = New System.Drawing.Point(8, 16)
		Me.HelpText.Name = "Rb1"
		Me.HelpText.Size = New System.Drawing.Size(463, 194)
		Me.HelpText.TabIndex = 4
		Me.HelpText.Text = ""
		Me.Label40.BackColor = System.Drawing.SystemColors.Control
		Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(264, 174)
		Me.Label40.Name = "Label40"
		Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label40.Size = New System.Drawing.Size(88, 13)
		Me.Label40.TabIndex = 197
		Me.Label40.Text = "Label40"
		Me.Label40.Visible = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._Frame16_0)
		Me.Frame1.Controls.Add(Me._Text16_14)
		Me.Frame1.Controls.Add(Me._Text16_13)
		Me.Frame1.Controls.Add(Me._Text16_12)
		Me.Frame1.Controls.Add(Me._Text16_11)
		Me.Frame1.Controls.Add(Me._Text16_10)
		Me.Frame1.Controls.Add(Me._Text16_9)
		Me.Frame1.Controls.Add(Me._Text16_8)
		Me.Frame1.Controls.Add(Me._Text16_7)
		Me.Frame1.Controls.Add(Me._Text16_6)
		Me.Frame1.Controls.Add(Me._Text16_5)
		Me.Frame1.Controls.Add(Me._Text16_4)
		Me.Frame1.Controls.Add(Me._Text16_3)
		Me.Frame1.Controls.Add(Me._Text16_2)
		Me.Frame1.Controls.Add(Me._Text16_1)
		Me.Frame1.Controls.Add(Me.Picture1_)
		Me.Frame1.Enabled = False
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 30)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(818, 205)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Свайный куст - ростверк (схема)"
		Me._Frame16_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame16_0.Controls.Add(Me.Button1)
		Me._Frame16_0.Controls.Add(Me.btn1)
		Me._Frame16_0.Controls.Add(Me._Command48_0)
		Me._Frame16_0.Controls.Add(Me.Command47)
		Me._Frame16_0.Controls.Add(Me.Command49)
		Me._Frame16_0.Controls.Add(Me.Command45)
		Me._Frame16_0.Controls.Add(Me.Command4)
		Me._Frame16_0.Controls.Add(Me._Text2_48)
		Me._Frame16_0.Controls.Add(Me.Command3)
		Me._Frame16_0.Controls.Add(Me._Text2_0)
		Me._Frame16_0.Controls.Add(Me._Text2_3)
		Me._Frame16_0.Controls.Add(Me._Text2_4)
		Me._Frame16_0.Controls.Add(Me._Text2_5)
		Me._Frame16_0.Controls.Add(Me._Text2_6)
		Me._Frame16_0.Controls.Add(Me._Text2_11)
		Me._Frame16_0.Controls.Add(Me._Text2_12)
		Me._Frame16_0.Controls.Add(Me.Command1)
		Me._Frame16_0.Controls.Add(Me.Command5)
		Me._Frame16_0.Controls.Add(Me._Text2_19)
		Me._Frame16_0.Controls.Add(Me._Label57_1)
		Me._Frame16_0.Controls.Add(Me.Label42)
		Me._Frame16_0.Controls.Add(Me.Label1)
		Me._Frame16_0.Controls.Add(Me.Label2)
		Me._Frame16_0.Controls.Add(Me._Label3_0)
		Me._Frame16_0.Controls.Add(Me.Label4)
		Me._Frame16_0.Controls.Add(Me.Label5)
		Me._Frame16_0.Controls.Add(Me.Label12)
		Me._Frame16_0.Controls.Add(Me.Label13)
		Me._Frame16_0.Controls.Add(Me.Label17)
		Me._Frame16_0.Controls.Add(Me.MS7)
		Me._Frame16_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame16.SetIndex(Me._Frame16_0, CType(0, Short))
		Me._Frame16_0.Location = New System.Drawing.Point(468, 9)
		Me._Frame16_0.Name = "_Frame16_0"
		Me._Frame16_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame16_0.Size = New System.Drawing.Size(337, 187)
		Me._Frame16_0.TabIndex = 123
		Me._Frame16_0.TabStop = False
		Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(79, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 27)
        Me.Button1.TabIndex = 290
        Me.Button1.UseVisualStyleBackColor = False
        Me.btn1.BackColor = System.Drawing.Color.Orange
        Me.btn1.Location = New System.Drawing.Point(79, 9)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(31, 27)
        Me.btn1.TabIndex = 289
        Me.btn1.Text = "3D"
        Me.btn1.UseVisualStyleBackColor = False
        Me._Command48_0.BackColor = System.Drawing.Color.RoyalBlue
		Me._Command48_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command48_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command48_0.ForeColor = System.Drawing.Color.White
		Me.Command48.SetIndex(Me._Command48_0, CType(0, Short))
		Me._Command48_0.Location = New System.Drawing.Point(6, 8)
		Me._Command48_0.Name = "_Command48_0"
		Me._Command48_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command48_0.Size = New System.Drawing.Size(70, 20)
		Me._Command48_0.TabIndex = 278
		Me._Command48_0.TabStop = False
		Me._Command48_0.Text = "Редактор"
		Me._Command48_0.UseVisualStyleBackColor = False
		Me.Label42.BackColor = System.Drawing.SystemColors.Control
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(109, 60)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(197, 17)
		Me.Label42.TabIndex = 218
		Me.Label42.Text = "Отн. отм. верха ростверка (м):"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(134, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.TabIndex = 141
		Me.Label1.Text = "Кол-во свай:"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(121, 39)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(92, 17)
		Me.Label2.TabIndex = 140
		Me.Label2.Text = "Ростверк Х (м):"
		Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
		Me._Label3_0.Location = New System.Drawing.Point(251, 38)
		Me._Label3_0.Name = "_Label3_0"
		Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_0.Size = New System.Drawing.Size(42, 13)
		Me._Label3_0.TabIndex = 139
		Me._Label3_0.Text = "Y(м):"
		Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(137, 81)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(110, 16)
		Me.Label4.TabIndex = 138
		Me.Label4.Text = "Кол-во рядов:"
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(137, 101)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(113, 16)
		Me.Label5.TabIndex = 137
		Me.Label5.Text = "Сторона d (м) :"
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(155, 125)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(42, 17)
		Me.Label12.TabIndex = 136
		Me.Label12.Text = "Хк (м):"
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(240, 126)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(43, 13)
		Me.Label13.TabIndex = 135
		Me.Label13.Text = "Yк (м):"
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label17.ForeColor = System.Drawing.Color.Blue
		Me.Label17.Location = New System.Drawing.Point(158, 144)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(157, 35)
		Me.Label17.TabIndex = 134
		Me.Label17.Text = "Мах допустимое расстояние между осями свай (м):"
        Me.MS7.Location = New System.Drawing.Point(120, 18)
        Me.MS7.Name = "MS7"
        Me.MS7.OcxState = CType(resources.GetObject("MS7.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MS7.Size = New System.Drawing.Size(49, 48)
        Me.MS7.TabIndex = 221
        Me.MS7.Visible = False
        Me._Text16_14.AcceptsReturn = True
		Me._Text16_14.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_14, CType(14, Short))
		Me._Text16_14.Location = New System.Drawing.Point(93, 66)
		Me._Text16_14.MaxLength = 0
		Me._Text16_14.Name = "_Text16_14"
		Me._Text16_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_14.Size = New System.Drawing.Size(82, 23)
		Me._Text16_14.TabIndex = 104
		Me._Text16_14.Visible = False
		Me._Text16_13.AcceptsReturn = True
		Me._Text16_13.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_13, CType(13, Short))
		Me._Text16_13.Location = New System.Drawing.Point(93, 66)
		Me._Text16_13.MaxLength = 0
		Me._Text16_13.Name = "_Text16_13"
		Me._Text16_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_13.Size = New System.Drawing.Size(82, 23)
		Me._Text16_13.TabIndex = 103
		Me._Text16_13.Visible = False
		Me._Text16_12.AcceptsReturn = True
		Me._Text16_12.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_12, CType(12, Short))
		Me._Text16_12.Location = New System.Drawing.Point(93, 66)
		Me._Text16_12.MaxLength = 0
		Me._Text16_12.Name = "_Text16_12"
		Me._Text16_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_12.Size = New System.Drawing.Size(82, 23)
		Me._Text16_12.TabIndex = 102
		Me._Text16_12.Visible = False
		Me._Text16_11.AcceptsReturn = True
		Me._Text16_11.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_11, CType(11, Short))
		Me._Text16_11.Location = New System.Drawing.Point(93, 66)
		Me._Text16_11.MaxLength = 0
		Me._Text16_11.Name = "_Text16_11"
		Me._Text16_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_11.Size = New System.Drawing.Size(82, 23)
		Me._Text16_11.TabIndex = 99
		Me._Text16_11.Visible = False
		Me._Text16_10.AcceptsReturn = True
		Me._Text16_10.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_10, CType(10, Short))
		Me._Text16_10.Location = New System.Drawing.Point(24, 30)
		Me._Text16_10.MaxLength = 0
		Me._Text16_10.Name = "_Text16_10"
		Me._Text16_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_10.Size = New System.Drawing.Size(82, 23)
		Me._Text16_10.TabIndex = 98
		Me._Text16_10.Visible = False
		Me._Text16_9.AcceptsReturn = True
		Me._Text16_9.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_9, CType(9, Short))
		Me._Text16_9.Location = New System.Drawing.Point(18, 27)
		Me._Text16_9.MaxLength = 0
		Me._Text16_9.Name = "_Text16_9"
		Me._Text16_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_9.Size = New System.Drawing.Size(82, 23)
		Me._Text16_9.TabIndex = 97
		Me._Text16_9.Visible = False
		Me._Text16_8.AcceptsReturn = True
		Me._Text16_8.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_8, CType(8, Short))
		Me._Text16_8.Location = New System.Drawing.Point(24, 33)
		Me._Text16_8.MaxLength = 0
		Me._Text16_8.Name = "_Text16_8"
		Me._Text16_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_8.Size = New System.Drawing.Size(82, 23)
		Me._Text16_8.TabIndex = 96
		Me._Text16_8.Visible = False
		Me._Text16_7.AcceptsReturn = True
		Me._Text16_7.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_7, CType(7, Short))
		Me._Text16_7.Location = New System.Drawing.Point(15, 21)
		Me._Text16_7.MaxLength = 0
		Me._Text16_7.Name = "_Text16_7"
		Me._Text16_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_7.Size = New System.Drawing.Size(82, 23)
		Me._Text16_7.TabIndex = 95
		Me._Text16_7.Visible = False
		Me._Text16_6.AcceptsReturn = True
		Me._Text16_6.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_6, CType(6, Short))
		Me._Text16_6.Location = New System.Drawing.Point(21, 27)
		Me._Text16_6.MaxLength = 0
		Me._Text16_6.Name = "_Text16_6"
		Me._Text16_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_6.Size = New System.Drawing.Size(82, 23)
		Me._Text16_6.TabIndex = 94
		Me._Text16_6.Visible = False
		Me._Text16_5.AcceptsReturn = True
		Me._Text16_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_5, CType(5, Short))
		Me._Text16_5.Location = New System.Drawing.Point(18, 24)
		Me._Text16_5.MaxLength = 0
		Me._Text16_5.Name = "_Text16_5"
		Me._Text16_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_5.Size = New System.Drawing.Size(82, 23)
		Me._Text16_5.TabIndex = 93
		Me._Text16_5.Visible = False
		Me._Text16_4.AcceptsReturn = True
		Me._Text16_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_4, CType(4, Short))
		Me._Text16_4.Location = New System.Drawing.Point(21, 30)
		Me._Text16_4.MaxLength = 0
		Me._Text16_4.Name = "_Text16_4"
		Me._Text16_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_4.Size = New System.Drawing.Size(82, 23)
		Me._Text16_4.TabIndex = 92
		Me._Text16_4.Visible = False
		Me._Text16_3.AcceptsReturn = True
		Me._Text16_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_3, CType(3, Short))
		Me._Text16_3.Location = New System.Drawing.Point(24, 27)
		Me._Text16_3.MaxLength = 0
		Me._Text16_3.Name = "_Text16_3"
		Me._Text16_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_3.Size = New System.Drawing.Size(82, 23)
		Me._Text16_3.TabIndex = 91
		Me._Text16_3.Visible = False
		Me._Text16_2.AcceptsReturn = True
		Me._Text16_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_2, CType(2, Short))
		Me._Text16_2.Location = New System.Drawing.Point(24, 30)
		Me._Text16_2.MaxLength = 0
		Me._Text16_2.Name = "_Text16_2"
		Me._Text16_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_2.Size = New System.Drawing.Size(82, 23)
		Me._Text16_2.TabIndex = 90
		Me._Text16_2.Visible = False
		Me._Text16_1.AcceptsReturn = True
		Me._Text16_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_1, CType(1, Short))
		Me._Text16_1.Location = New System.Drawing.Point(206, 124)
		Me._Text16_1.MaxLength = 0
		Me._Text16_1.Name = "_Text16_1"
		Me._Text16_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_1.Size = New System.Drawing.Size(82, 23)
		Me._Text16_1.TabIndex = 89
		Me._Text16_1.Visible = False
		Me.Timer10.Interval = 1000
		Me.Timer8.Enabled = True
		Me.Timer8.Interval = 5000
        Me.Timer7.Interval = 5000
        Me.Timer6.Interval = 5000
        Me.Timer5.Interval = 10000
        Me.Timer4.Interval = 1
        Me.Timer3.Interval = 1
        Me.Timer2.Interval = 1000
        Me.Timer1.Interval = 1000
		Me._Label3_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_4, CType(4, Short))
		Me._Label3_4.Location = New System.Drawing.Point(13, 52)
		Me._Label3_4.Name = "_Label3_4"
		Me._Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_4.Size = New System.Drawing.Size(81, 13)
		Me._Label3_4.TabIndex = 142
		Me._Label3_4.Text = "Ростверк Y:"
		Me.erfeh.SetIndex(Me._erfeh_1, CType(1, Short))
		Me._erfeh_1.Name = "_erfeh_1"
		Me._erfeh_1.Size = New System.Drawing.Size(738, 26)
		Me._erfeh_1.Text = "Настройки"
		Me.erfeh.SetIndex(Me._erfeh_3, CType(3, Short))
		Me._erfeh_3.Name = "_erfeh_3"
		Me._erfeh_3.Size = New System.Drawing.Size(738, 26)
		Me._erfeh_3.Text = "Просмотр отчета по расчету осадки (экспорт данных в ZENMETRO-осадка)"
		Me.erfeh.SetIndex(Me._erfeh_4, CType(4, Short))
		Me._erfeh_4.Name = "_erfeh_4"
		Me._erfeh_4.Size = New System.Drawing.Size(738, 26)
		Me._erfeh_4.Text = "Просмотр отчета по расчету осадки околосвайного грунта (экспорт данных в ZENMETRO-ос" & _
		"адка)"
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem0, CType(0, Short))
		Me.GbfdsMenuItem0.Name = "_gbfds_0"
		Me.GbfdsMenuItem0.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem0.Text = "Открыть СНиП 2.02.03-85 Свайные фундаменты"
		Me.GbfdsMenuItem0.Visible = False
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem1, CType(1, Short))
		Me.GbfdsMenuItem1.Name = "_gbfds_1"
		Me.GbfdsMenuItem1.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem1.Text = "Открыть СП 50-102-2003 Проектирование и устройство свайных оснований"
		Me.GbfdsMenuItem1.Visible = False
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem2, CType(2, Short))
		Me.GbfdsMenuItem2.Name = "_gbfds_2"
		Me.GbfdsMenuItem2.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem2.Text = "Открыть СП 24.13330.201 Свайные фундаменты"
		Me.GbfdsMenuItem2.Visible = False
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem4, CType(4, Short))
		Me.GbfdsMenuItem4.Name = "_gbfds_4"
		Me.GbfdsMenuItem4.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem4.Text = "Помощь по работе с программой"
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem5, CType(5, Short))
		Me.GbfdsMenuItem5.Name = "_gbfds_5"
		Me.GbfdsMenuItem5.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem5.Text = "О программе"
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem7, CType(7, Short))
		Me.GbfdsMenuItem7.Name = "_gbfds_7"
		Me.GbfdsMenuItem7.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem7.Text = "На сайт ELDERIA"
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem8, CType(8, Short))
		Me.GbfdsMenuItem8.Name = "_gbfds_8"
		Me.GbfdsMenuItem8.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem8.Text = "История версий программ ZENMETRO"
		Me.GbfdsMenuArray.SetIndex(Me.GbfdsMenuItem10, CType(10, Short))
		Me.GbfdsMenuItem10.Name = "_gbfds_10"
		Me.GbfdsMenuItem10.Size = New System.Drawing.Size(623, 26)
		Me.GbfdsMenuItem10.Text = "Проверить наличие обновлений"
		Me.FileMenuArray.SetIndex(Me.FdMenuOne, CType(1, Short))
		Me.FdMenuOne.Name = "_m_fd_1"
		Me.FdMenuOne.Size = New System.Drawing.Size(1077, 26)
		Me.FdMenuOne.Text = "Не учитывать при расчете значения Fd (по скважине)"
		Me.FileMenuArray.SetIndex(Me.FdMenuTwo, CType(2, Short))
		Me.FdMenuTwo.Name = "_m_fd_2"
		Me.FdMenuTwo.Size = New System.Drawing.Size(1077, 26)
		Me.FdMenuTwo.Text = "Не учитывать при расчете значения Fdu (по скважине)"
		Me.FileMenuArray.SetIndex(Me.FdMenuItem, CType(6, Short))
		Me.FdMenuItem.Name = "_m_fd_6"
		Me.FdMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.FdMenuItem.Text = "Перезагрузить модуль расчета армирования"
		Me.m_podbor1.SetIndex(Me._m_podbor1_1, CType(1, Short))
		Me._m_podbor1_1.Name = "_m_podbor1_1"
		Me._m_podbor1_1.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_1.Text = "30 - MAX количество свай"
		Me.m_podbor1.SetIndex(Me._m_podbor1_2, CType(2, Short))
		Me._m_podbor1_2.Name = "_m_podbor1_2"
		Me._m_podbor1_2.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_2.Text = "6.0 - MAX размер Х, м"
		Me.m_podbor1.SetIndex(Me._m_podbor1_3, CType(3, Short))
		Me._m_podbor1_3.Name = "_m_podbor1_3"
		Me._m_podbor1_3.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_3.Text = "6.0 - MAX размер Y, м"
		Me.m_podbor1.SetIndex(Me._m_podbor1_4, CType(4, Short))
		Me._m_podbor1_4.Name = "_m_podbor1_4"
		Me._m_podbor1_4.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_4.Text = "10 - MAX количество рядов"
		Me.m_podbor1.SetIndex(Me._m_podbor1_6, CType(6, Short))
		Me._m_podbor1_6.Name = "_m_podbor1_6"
		Me._m_podbor1_6.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_6.Text = "Подбирать кусты с двумя сваями"
		Me._m_podbor1_8.Checked = True
		Me._m_podbor1_8.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_podbor1.SetIndex(Me._m_podbor1_8, CType(8, Short))
		Me._m_podbor1_8.Name = "_m_podbor1_8"
		Me._m_podbor1_8.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_8.Text = "Подбирать кусты по наименьшему расходу бетона на ростверк и сваи"
		Me.m_podbor1.SetIndex(Me._m_podbor1_9, CType(9, Short))
		Me._m_podbor1_9.Name = "_m_podbor1_9"
		Me._m_podbor1_9.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_9.Text = "Подбирать кусты по наименьшей площади подошвы ростверка"
		Me.m_podbor1.SetIndex(Me._m_podbor1_10, CType(10, Short))
		Me._m_podbor1_10.Name = "_m_podbor1_10"
		Me._m_podbor1_10.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_10.Text = "Подбирать кусты по наименьшей стоимости свайного фундамента (куст + ростверк)"
		Me.m_podbor1.SetIndex(Me._m_podbor1_12, CType(12, Short))
		Me._m_podbor1_12.Name = "_m_podbor1_12"
		Me._m_podbor1_12.Size = New System.Drawing.Size(684, 26)
		Me._m_podbor1_12.Text = "Стоимость материалов и работ"
		Me.SpSubMenuItem0.Checked = True
		Me.SpSubMenuItem0.CheckState = System.Windows.Forms.CheckState.Checked
		Me.SpecialMenuArray.SetIndex(Me.SpSubMenuItem0, CType(0, Short))
		Me.SpSubMenuItem0.Name = "_m_sp1_0"
		Me.SpSubMenuItem0.Size = New System.Drawing.Size(206, 26)
		Me.SpSubMenuItem0.Text = "СП63.13330.2018"
		Me.SpecialMenuArray.SetIndex(Me.SpSubMenuItem1, CType(1, Short))
		Me.SpSubMenuItem1.Name = "_m_sp1_1"
		Me.SpSubMenuItem1.Size = New System.Drawing.Size(206, 26)
		Me.SpSubMenuItem1.Text = "СП52-101-2003"
		Me.of_Renamed.SetIndex(Me.OfFirstMenuItem, CType(1, Short))
		Me.OfFirstMenuItem.Name = "_of_1"
		Me.OfFirstMenuItem.Size = New System.Drawing.Size(533, 26)
		Me.OfFirstMenuItem.Text = "Открыть файл"
		Me.of_Renamed.SetIndex(Me.FilterMenuItem, CType(3, Short))
		Me.FilterMenuItem.Name = "_of_3"
		Me.FilterMenuItem.Size = New System.Drawing.Size(533, 26)
		Me.FilterMenuItem.Text = "Сохранить файл"
		Me.of_Renamed.SetIndex(Me.OfFourthMenuItem, CType(4, Short))
		Me.OfFourthMenuItem.Name = "_of_4"
		Me.OfFourthMenuItem.Size = New System.Drawing.Size(533, 26)
		Me.OfFourthMenuItem.Text = "Сохранить как"
		Me.of_Renamed.SetIndex(Me.OfSixthMenuItem, CType(6, Short))
		Me.OfSixthMenuItem.Name = "_of_6"
		Me.OfSixthMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
		Me.OfSixthMenuItem.Size = New System.Drawing.Size(533, 26)
		Me.OfSixthMenuItem.Text = "Назначение фактических марок и расход материалов"
		Me.MenuItems.SetIndex(Me.ProfileFirstMenuItem, CType(0, Short))
		Me.ProfileFirstMenuItem.Name = "_pro_0"
		Me.ProfileFirstMenuItem.Size = New System.Drawing.Size(237, 26)
		Me.ProfileFirstMenuItem.Text = "Произвольно"
		Me.MenuItems.SetIndex(Me.ProfileSecondMenuItem, CType(1, Short))
		Me.ProfileSecondMenuItem.Name = "_pro_1"
		Me.ProfileSecondMenuItem.Size = New System.Drawing.Size(237, 26)
		Me.ProfileSecondMenuItem.Text = "Не более 1 (квадрат)"
		Me.MenuItems.SetIndex(Me.ProfileThirdMenuItem, CType(2, Short))
		Me.ProfileThirdMenuItem.Name = "_pro_2"
		Me.ProfileThirdMenuItem.Size = New System.Drawing.Size(237, 26)
		Me.ProfileThirdMenuItem.Text = "Не более 1.5"
		Me.ProfileFourthMenuItem.Checked = True
		Me.ProfileFourthMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.MenuItems.SetIndex(Me.ProfileFourthMenuItem, CType(3, Short))
		Me.ProfileFourthMenuItem.Name = "_pro_3"
		Me.ProfileFourthMenuItem.Size = New System.Drawing.Size(237, 26)
		Me.ProfileFourthMenuItem.Text = "Не более 2"
		Me.ShowFirstMenuItem.Checked = True
		Me.ShowFirstMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ArrangementMenuItems.SetIndex(Me.ShowFirstMenuItem, CType(0, Short))
		Me.ShowFirstMenuItem.Name = "_sh_0"
		Me.ShowFirstMenuItem.Size = New System.Drawing.Size(531, 26)
		Me.ShowFirstMenuItem.Text = "Обычный"
		Me.ArrangementMenuItems.SetIndex(Me.ShowSecondMenuItem, CType(1, Short))
		Me.ShowSecondMenuItem.Name = "_sh_1"
		Me.ShowSecondMenuItem.Size = New System.Drawing.Size(531, 26)
		Me.ShowSecondMenuItem.Text = "Шахматный"
		Me.ShowFourthMenuItem.Checked = True
		Me.ShowFourthMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ArrangementMenuItems.SetIndex(Me.ShowFourthMenuItem, CType(3, Short))
		Me.ShowFourthMenuItem.Name = "_sh_3"
		Me.ShowFourthMenuItem.Size = New System.Drawing.Size(531, 26)
		Me.ShowFourthMenuItem.Text = "При подборе куста учитывать обычный и шахматный порядок"
		Me.LayerMenuArray.SetIndex(Me.LayerFirstMenuItem, CType(0, Short))
	End Sub
#End Region 
End Class

Partial Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Form1))
        Me._Text2_41.Size = New System.Drawing.Size(44, 23)
		Me._Text2_41.TabIndex = 180
		Me._Text2_41.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_41, "Коэффициент длительной части")
        Me._Text2_42.AcceptsReturn = True
		Me._Text2_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_42.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_42.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_42, CType(42, Short))
		Me._Text2_42.Location = New System.Drawing.Point(273, 70)
		Me._Text2_42.MaxLength = 0
		Me._Text2_42.Name = "_Text2_42"
		Me._Text2_42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_42.Size = New System.Drawing.Size(44, 23)
		Me._Text2_42.TabIndex = 179
		Me._Text2_42.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_42, "Коэффициент длительной части")
        Me._Text2_43.AcceptsReturn = True
		Me._Text2_43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_43.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_43.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_43, CType(43, Short))
		Me._Text2_43.Location = New System.Drawing.Point(273, 88)
		Me._Text2_43.MaxLength = 0
		Me._Text2_43.Name = "_Text2_43"
		Me._Text2_43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_43.Size = New System.Drawing.Size(44, 23)
		Me._Text2_43.TabIndex = 178
		Me._Text2_43.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_43, "Коэффициент длительной части")
        Me._Text2_44.AcceptsReturn = True
		Me._Text2_44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_44.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_44.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_44, CType(44, Short))
		Me._Text2_44.Location = New System.Drawing.Point(273, 106)
		Me._Text2_44.MaxLength = 0
		Me._Text2_44.Name = "_Text2_44"
		Me._Text2_44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_44.Size = New System.Drawing.Size(44, 23)
		Me._Text2_44.TabIndex = 177
		Me._Text2_44.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_44, "Коэффициент длительной части")
        Me._Text2_35.AcceptsReturn = True
		Me._Text2_35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_35.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_35.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_35, CType(35, Short))
		Me._Text2_35.Location = New System.Drawing.Point(132, 33)
		Me._Text2_35.MaxLength = 0
		Me._Text2_35.Name = "_Text2_35"
		Me._Text2_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_35.Size = New System.Drawing.Size(47, 23)
		Me._Text2_35.TabIndex = 176
		Me._Text2_35.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_35, "Коэффициент длительной части")
        Me._Text2_36.AcceptsReturn = True
		Me._Text2_36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_36.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_36.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_36, CType(36, Short))
		Me._Text2_36.Location = New System.Drawing.Point(132, 52)
		Me._Text2_36.MaxLength = 0
		Me._Text2_36.Name = "_Text2_36"
		Me._Text2_36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_36.Size = New System.Drawing.Size(47, 23)
		Me._Text2_36.TabIndex = 175
		Me._Text2_36.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_36, "Коэффициент длительной части")
        Me._Text2_37.AcceptsReturn = True
		Me._Text2_37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_37.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_37.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_37, CType(37, Short))
		Me._Text2_37.Location = New System.Drawing.Point(132, 70)
		Me._Text2_37.MaxLength = 0
		Me._Text2_37.Name = "_Text2_37"
		Me._Text2_37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_37.Size = New System.Drawing.Size(47, 23)
		Me._Text2_37.TabIndex = 174
		Me._Text2_37.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_37, "Коэффициент длительной части")
        Me._Text2_38.AcceptsReturn = True
		Me._Text2_38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_38.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_38.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_38, CType(38, Short))
		Me._Text2_38.Location = New System.Drawing.Point(132, 87)
		Me._Text2_38.MaxLength = 0
		Me._Text2_38.Name = "_Text2_38"
		Me._Text2_38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_38.Size = New System.Drawing.Size(47, 23)
		Me._Text2_38.TabIndex = 173
		Me._Text2_38.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_38, "Коэффициент длительной части")
        Me._Text2_39.AcceptsReturn = True
		Me._Text2_39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text2_39.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_39.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_39, CType(39, Short))
		Me._Text2_39.Location = New System.Drawing.Point(132, 106)
		Me._Text2_39.MaxLength = 0
		Me._Text2_39.Name = "_Text2_39"
		Me._Text2_39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_39.Size = New System.Drawing.Size(47, 23)
		Me._Text2_39.TabIndex = 172
		Me._Text2_39.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_39, "Коэффициент длительной части")
        Me._Text2_18.AcceptsReturn = True
		Me._Text2_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_18, CType(18, Short))
		Me._Text2_18.Location = New System.Drawing.Point(189, 106)
		Me._Text2_18.MaxLength = 0
		Me._Text2_18.Name = "_Text2_18"
		Me._Text2_18.ReadOnly = True
		Me._Text2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_18.Size = New System.Drawing.Size(84, 23)
		Me._Text2_18.TabIndex = 157
		Me.ToolTip1.SetToolTip(Me._Text2_18, "горизонтальная сила на уровне верха оголовка вдоль оси Y")
        Me._Text2_17.AcceptsReturn = True
		Me._Text2_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_17, CType(17, Short))
		Me._Text2_17.Location = New System.Drawing.Point(189, 88)
		Me._Text2_17.MaxLength = 0
		Me._Text2_17.Name = "_Text2_17"
		Me._Text2_17.ReadOnly = True
		Me._Text2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_17.Size = New System.Drawing.Size(84, 23)
		Me._Text2_17.TabIndex = 156
		Me.ToolTip1.SetToolTip(Me._Text2_17, "горизонтальная сила на уровне верха оголовка вдоль оси Х")
        Me._Text2_16.AcceptsReturn = True
		Me._Text2_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_16, CType(16, Short))
		Me._Text2_16.Location = New System.Drawing.Point(189, 70)
		Me._Text2_16.MaxLength = 0
		Me._Text2_16.Name = "_Text2_16"
		Me._Text2_16.ReadOnly = True
		Me._Text2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_16.Size = New System.Drawing.Size(84, 23)
		Me._Text2_16.TabIndex = 155
		Me.ToolTip1.SetToolTip(Me._Text2_16, "момент вдоль оси Y")
        Me._Text2_15.AcceptsReturn = True
		Me._Text2_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_15, CType(15, Short))
		Me._Text2_15.Location = New System.Drawing.Point(189, 51)
		Me._Text2_15.MaxLength = 0
		Me._Text2_15.Name = "_Text2_15"
		Me._Text2_15.ReadOnly = True
		Me._Text2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_15.Size = New System.Drawing.Size(84, 23)
		Me._Text2_15.TabIndex = 154
		Me.ToolTip1.SetToolTip(Me._Text2_15, "момент вдоль оси Х")
        Me._Text2_14.AcceptsReturn = True
		Me._Text2_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_14, CType(14, Short))
		Me._Text2_14.Location = New System.Drawing.Point(189, 33)
		Me._Text2_14.MaxLength = 0
		Me._Text2_14.Name = "_Text2_14"
		Me._Text2_14.ReadOnly = True
		Me._Text2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_14.Size = New System.Drawing.Size(84, 23)
		Me._Text2_14.TabIndex = 153
		Me.ToolTip1.SetToolTip(Me._Text2_14, "вертикальная нагрузка на центр оголовка")
        Me._Text2_31.AcceptsReturn = True
		Me._Text2_31.BackColor = System.Drawing.Color.White
		Me._Text2_31.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_31.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_31, CType(31, Short))
		Me._Text2_31.Location = New System.Drawing.Point(288, 190)
		Me._Text2_31.MaxLength = 0
		Me._Text2_31.Name = "_Text2_31"
		Me._Text2_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_31.Size = New System.Drawing.Size(30, 23)
		Me._Text2_31.TabIndex = 152
		Me._Text2_31.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text2_31, "Расчетная полезная нагрузка на поверхности, т/м2")
        Me._Text2_30.AcceptsReturn = True
		Me._Text2_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(100, Byte), Integer))
		Me._Text2_30.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_30.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_30, CType(30, Short))
		Me._Text2_30.Location = New System.Drawing.Point(172, 192)
		Me._Text2_30.MaxLength = 0
		Me._Text2_30.Name = "_Text2_30"
		Me._Text2_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_30.Size = New System.Drawing.Size(50, 23)
		Me._Text2_30.TabIndex = 151
		Me._Text2_30.Text = "2/30"
		Me.ToolTip1.SetToolTip(Me._Text2_30, "Объемный вес грунта засыпки на свесах, т/м3 и угол внутреннего трения, градусы")
        Me._Text2_13.AcceptsReturn = True
		Me._Text2_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_13, CType(13, Short))
		Me._Text2_13.Location = New System.Drawing.Point(206, 150)
		Me._Text2_13.MaxLength = 0
		Me._Text2_13.Name = "_Text2_13"
		Me._Text2_13.ReadOnly = True
		Me._Text2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_13.Size = New System.Drawing.Size(62, 23)
		Me._Text2_13.TabIndex = 150
		Me.ToolTip1.SetToolTip(Me._Text2_13, "допустимая мах вертикальная сила на сваю /мах боковая сила/max выдергивающая сила" & _
				"/момент - являются кретериями при расчете - например: 100/6/15/2")
        Me._Text2_10.AcceptsReturn = True
		Me._Text2_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text2_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_10, CType(10, Short))
		Me._Text2_10.Location = New System.Drawing.Point(246, 128)
		Me._Text2_10.MaxLength = 0
		Me._Text2_10.Name = "_Text2_10"
		Me._Text2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_10.Size = New System.Drawing.Size(72, 23)
		Me._Text2_10.TabIndex = 149
		Me.ToolTip1.SetToolTip(Me._Text2_10, "высота ростверка/глубина/длина сваи - например: 3/2.7/10")
        Me._Text2_9.AcceptsReturn = True
		Me._Text2_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_9, CType(9, Short))
		Me._Text2_9.Location = New System.Drawing.Point(51, 106)
		Me._Text2_9.MaxLength = 0
		Me._Text2_9.Name = "_Text2_9"
		Me._Text2_9.ReadOnly = True
		Me._Text2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_9.Size = New System.Drawing.Size(81, 23)
		Me._Text2_9.TabIndex = 148
		Me.ToolTip1.SetToolTip(Me._Text2_9, "горизонтальная сила на уровне верха оголовка вдоль оси Y")
        Me._Text2_8.AcceptsReturn = True
		Me._Text2_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_8, CType(8, Short))
		Me._Text2_8.Location = New System.Drawing.Point(51, 88)
		Me._Text2_8.MaxLength = 0
		Me._Text2_8.Name = "_Text2_8"
		Me._Text2_8.ReadOnly = True
		Me._Text2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_8.Size = New System.Drawing.Size(81, 23)
		Me._Text2_8.TabIndex = 147
		Me.ToolTip1.SetToolTip(Me._Text2_8, "горизонтальная сила на уровне верха оголовка вдоль оси Х")
        Me._Text2_7.AcceptsReturn = True
		Me._Text2_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_7, CType(7, Short))
		Me._Text2_7.Location = New System.Drawing.Point(51, 70)
		Me._Text2_7.MaxLength = 0
		Me._Text2_7.Name = "_Text2_7"
		Me._Text2_7.ReadOnly = True
		Me._Text2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_7.Size = New System.Drawing.Size(81, 23)
		Me._Text2_7.TabIndex = 146
		Me.ToolTip1.SetToolTip(Me._Text2_7, "момент вдоль оси Y")
        Me._Text2_2.AcceptsReturn = True
		Me._Text2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
		Me._Text2_2.Location = New System.Drawing.Point(51, 52)
		Me._Text2_2.MaxLength = 0
		Me._Text2_2.Name = "_Text2_2"
		Me._Text2_2.ReadOnly = True
		Me._Text2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_2.Size = New System.Drawing.Size(81, 23)
		Me._Text2_2.TabIndex = 145
		Me.ToolTip1.SetToolTip(Me._Text2_2, "момент вдоль оси Х")
        Me._Text2_1.AcceptsReturn = True
		Me._Text2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
		Me._Text2_1.Location = New System.Drawing.Point(51, 33)
		Me._Text2_1.MaxLength = 0
		Me._Text2_1.Name = "_Text2_1"
		Me._Text2_1.ReadOnly = True
		Me._Text2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_1.Size = New System.Drawing.Size(81, 23)
		Me._Text2_1.TabIndex = 144
		Me.ToolTip1.SetToolTip(Me._Text2_1, "вертикальная нагрузка на центр оголовка")
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
		Me.Image5.Location = New System.Drawing.Point(9, 9)
		Me.Image5.Name = "Image5"
		Me.Image5.Size = New System.Drawing.Size(24, 24)
		Me.Image5.TabIndex = 235
		Me.Image5.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Image5, "Наихудшие комбинации не подобраны")
		Me.Image5.Visible = False
		Me._Label57_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Label57_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Label57_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label57_0.ForeColor = System.Drawing.Color.Black
		Me.Label57.SetIndex(Me._Label57_0, CType(0, Short))
		Me._Label57_0.Location = New System.Drawing.Point(10, 189)
		Me._Label57_0.Name = "_Label57_0"
		Me._Label57_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label57_0.Size = New System.Drawing.Size(28, 19)
		Me._Label57_0.TabIndex = 254
		Me._Label57_0.Text = " Y"
		Me.ToolTip1.SetToolTip(Me._Label57_0, "Подсчет средневзвешенного значения Y засыпки")
		Me.Label48.BackColor = System.Drawing.Color.Yellow
		Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label48.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label48.Location = New System.Drawing.Point(105, 150)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(52, 14)
		Me.Label48.TabIndex = 239
		Me.Label48.Text = "Без полез."
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.Label48, "Последний расчет выполнен без учета полезной нагрузки")
		Me.Label48.Visible = False
		Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
		Me.Image3.Location = New System.Drawing.Point(9, 10)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(24, 24)
		Me.Image3.TabIndex = 255
		Me.Image3.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Image3, "Наихудшие комбинации подобраны")
		Me.Image3.Visible = False
		Me.Command49.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.Command49.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command49.Image = CType(resources.GetObject("Command49.Image"), System.Drawing.Image)
		Me.Command49.Location = New System.Drawing.Point(115, 118)
		Me.Command49.Name = "Command49"
		Me.Command49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command49.Size = New System.Drawing.Size(37, 37)
		Me.Command49.TabIndex = 282
		Me.Command49.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command49, "Расчет несущей способности сваи по грунту")
		Me.Command49.UseVisualStyleBackColor = False
		Me.Command45.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.Command45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command45.Image = CType(resources.GetObject("Command45.Image"), System.Drawing.Image)
		Me.Command45.Location = New System.Drawing.Point(77, 80)
		Me.Command45.Name = "Command45"
		Me.Command45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command45.Size = New System.Drawing.Size(37, 37)
		Me.Command45.TabIndex = 260
		Me.Command45.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command45, "Расчет армирования сваи")
		Me.Command45.UseVisualStyleBackColor = False
		Me.Command4.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Image = CType(resources.GetObject("Command4.Image"), System.Drawing.Image)
		Me.Command4.Location = New System.Drawing.Point(77, 118)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(37, 37)
		Me.Command4.TabIndex = 259
		Me.Command4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command4, "Расчет несущей способности сваи по грунту")
		Me.Command4.UseVisualStyleBackColor = False
        Me._Text2_48.AcceptsReturn = True
		Me._Text2_48.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text2_48.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_48.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_48, CType(48, Short))
		Me._Text2_48.Location = New System.Drawing.Point(285, 57)
		Me._Text2_48.MaxLength = 0
		Me._Text2_48.Name = "_Text2_48"
		Me._Text2_48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_48.Size = New System.Drawing.Size(41, 23)
		Me._Text2_48.TabIndex = 217
		Me.ToolTip1.SetToolTip(Me._Text2_48, "Относительная отметка верха ростверка")
        Me._Text2_0.AcceptsReturn = True
		Me._Text2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
		Me._Text2_0.Location = New System.Drawing.Point(211, 15)
		Me._Text2_0.MaxLength = 0
		Me._Text2_0.Name = "_Text2_0"
		Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_0.Size = New System.Drawing.Size(114, 23)
		Me._Text2_0.TabIndex = 133
		Me.ToolTip1.SetToolTip(Me._Text2_0, "количество свай в ростверке (МАХ/MIN допустимое при подборе)")
        Me._Text2_3.AcceptsReturn = True
		Me._Text2_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
		Me._Text2_3.Location = New System.Drawing.Point(224, 99)
		Me._Text2_3.MaxLength = 0
		Me._Text2_3.Name = "_Text2_3"
		Me._Text2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_3.Size = New System.Drawing.Size(44, 23)
		Me._Text2_3.TabIndex = 132
		Me.ToolTip1.SetToolTip(Me._Text2_3, "сторона сваи (забивная) или диаметр (буронабивная)")
        Me._Text2_4.AcceptsReturn = True
		Me._Text2_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
		Me._Text2_4.Location = New System.Drawing.Point(224, 78)
		Me._Text2_4.MaxLength = 0
		Me._Text2_4.Name = "_Text2_4"
		Me._Text2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_4.Size = New System.Drawing.Size(101, 23)
		Me._Text2_4.TabIndex = 131
		Me.ToolTip1.SetToolTip(Me._Text2_4, "количество рядов свай в ростверке (МАХ/MIN допустимое при подборе)")
        Me._Text2_5.AcceptsReturn = True
		Me._Text2_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_5, CType(5, Short))
		Me._Text2_5.Location = New System.Drawing.Point(285, 36)
		Me._Text2_5.MaxLength = 0
		Me._Text2_5.Name = "_Text2_5"
		Me._Text2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_5.Size = New System.Drawing.Size(41, 23)
		Me._Text2_5.TabIndex = 130
		Me.ToolTip1.SetToolTip(Me._Text2_5, "размер ростверка; (Max/Min допустимое - при подборе)")
        Me._Text2_6.AcceptsReturn = True
		Me._Text2_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_6, CType(6, Short))
		Me._Text2_6.Location = New System.Drawing.Point(211, 36)
		Me._Text2_6.MaxLength = 0
		Me._Text2_6.Name = "_Text2_6"
		Me._Text2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_6.Size = New System.Drawing.Size(41, 23)
		Me._Text2_6.TabIndex = 129
		Me.ToolTip1.SetToolTip(Me._Text2_6, "размер ростверка; (Max/Min допустимое - при подборе)")
        Me._Text2_11.AcceptsReturn = True
		Me._Text2_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_11, CType(11, Short))
		Me._Text2_11.Location = New System.Drawing.Point(285, 123)
		Me._Text2_11.MaxLength = 0
		Me._Text2_11.Name = "_Text2_11"
		Me._Text2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_11.Size = New System.Drawing.Size(41, 23)
		Me._Text2_11.TabIndex = 128
		Me.ToolTip1.SetToolTip(Me._Text2_11, "расстояние от края ростверка до центра крайней сваи")
        Me._Text2_12.AcceptsReturn = True
		Me._Text2_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text2_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_12, CType(12, Short))
		Me._Text2_12.Location = New System.Drawing.Point(201, 123)
		Me._Text2_12.MaxLength = 0
		Me._Text2_12.Name = "_Text2_12"
		Me._Text2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_12.Size = New System.Drawing.Size(35, 23)
		Me._Text2_12.TabIndex = 127
		Me.ToolTip1.SetToolTip(Me._Text2_12, "расстояние от края ростверка до центра крайней сваи")
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Image = CType(resources.GetObject("Command1.Image"), System.Drawing.Image)
		Me.Command1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command1.Location = New System.Drawing.Point(6, 72)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(70, 46)
		Me.Command1.TabIndex = 126
		Me.Command1.Text = "Куст"
		Me.Command1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command1, "Построить куст")
		Me.Command1.UseVisualStyleBackColor = False
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.Enabled = False
		Me.Command5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Image = CType(resources.GetObject("Command5.Image"), System.Drawing.Image)
		Me.Command5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command5.Location = New System.Drawing.Point(6, 28)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(70, 43)
		Me.Command5.TabIndex = 125
		Me.Command5.Text = "X-Y"
		Me.Command5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command5, "Заполнить таблицу данными куста")
		Me.Command5.UseVisualStyleBackColor = False
        Me._Text2_19.AcceptsReturn = True
		Me._Text2_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Text2.SetIndex(Me._Text2_19, CType(19, Short))
		Me._Text2_19.Location = New System.Drawing.Point(284, 161)
		Me._Text2_19.MaxLength = 0
		Me._Text2_19.Name = "_Text2_19"
		Me._Text2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_19.Size = New System.Drawing.Size(43, 23)
		Me._Text2_19.TabIndex = 124
		Me._Text2_19.Text = "10"
		Me.ToolTip1.SetToolTip(Me._Text2_19, "Мах допустимое расстояние между осями свай  ( при подборе)")
        Me._Label57_1.BackColor = System.Drawing.Color.Red
		Me._Label57_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Label57_1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label57_1.ForeColor = System.Drawing.Color.Black
		Me.Label57.SetIndex(Me._Label57_1, CType(1, Short))
		Me._Label57_1.Location = New System.Drawing.Point(274, 100)
		Me._Label57_1.Name = "_Label57_1"
		Me._Label57_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label57_1.Size = New System.Drawing.Size(48, 17)
		Me._Label57_1.TabIndex = 288
		Me._Label57_1.Text = "100 мм !"
		Me._Label57_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._Label57_1, "Расстояние от края сваи до края ростверка менее указанного размера")
        Me.Picture1_.BackColor = System.Drawing.SystemColors.Control
		Me.Picture1_.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture1_.Controls.Add(Me._Image2_6)
		Me.Picture1_.Controls.Add(Me._Image2_5)
		Me.Picture1_.Controls.Add(Me.Command6)
		Me.Picture1_.Controls.Add(Me.Command8)
        Me.Picture1_.Controls.Add(Me.Grid1)
		Me.Picture1_.Controls.Add(Me.Picture1)
		Me.Picture1_.Controls.Add(Me._Text16_0)
		Me.Picture1_.Controls.Add(Me.txtSubkey)
		Me.Picture1_.Controls.Add(Me.cboHKey)
		Me.Picture1_.Controls.Add(Me.Text14)
		Me.Picture1_.Controls.Add(Me._Image2_7)
		Me.Picture1_.Controls.Add(Me.Dir1)
		Me.Picture1_.Controls.Add(Me.SysInfo1)
		Me.Picture1_.Controls.Add(Me._Image4_5)
		Me.Picture1_.Controls.Add(Me._Image4_4)
		Me.Picture1_.Controls.Add(Me._Image4_3)
		Me.Picture1_.Controls.Add(Me._Image4_2)
		Me.Picture1_.Controls.Add(Me._Image4_1)
		Me.Picture1_.Controls.Add(Me._Image4_0)
		Me.Picture1_.Controls.Add(Me.lblValue)
		Me.Picture1_.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1_.Location = New System.Drawing.Point(6, 15)
		Me.Picture1_.Name = "Picture1_"
		Me.Picture1_.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1_.Size = New System.Drawing.Size(453, 175)
		Me.Picture1_.TabIndex = 1
		Me.Picture1_.TabStop = True
		Me.ToolTip1.SetToolTip(Me.Picture1_, "Клик мыши - таблица координат")
        Me._Image2_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_6.Image = CType(resources.GetObject("_Image2_6.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_6, CType(6, Short))
		Me._Image2_6.Location = New System.Drawing.Point(163, 28)
		Me._Image2_6.Name = "_Image2_6"
		Me._Image2_6.Size = New System.Drawing.Size(135, 90)
		Me._Image2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_6.TabIndex = 269
		Me._Image2_6.TabStop = False
		Me._Image2_6.Visible = False
        Me._Image2_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_5.Image = CType(resources.GetObject("_Image2_5.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_5, CType(5, Short))
		Me._Image2_5.Location = New System.Drawing.Point(12, 58)
		Me._Image2_5.Name = "_Image2_5"
		Me._Image2_5.Size = New System.Drawing.Size(135, 90)
		Me._Image2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_5.TabIndex = 270
		Me._Image2_5.TabStop = False
		Me._Image2_5.Visible = False
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
		Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command6.Location = New System.Drawing.Point(387, 149)
		Me.Command6.Name = "Command6"
		Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command6.Size = New System.Drawing.Size(62, 21)
		Me.Command6.TabIndex = 7
		Me.Command6.Text = "Куст X-Y"
		Me.ToolTip1.SetToolTip(Me.Command6, "Построить куст по таблице")
		Me.Command6.UseVisualStyleBackColor = False
		Me.Command6.Visible = False
		Me.Command8.BackColor = System.Drawing.SystemColors.Control
		Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command8.Location = New System.Drawing.Point(322, 149)
		Me.Command8.Name = "Command8"
		Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command8.Size = New System.Drawing.Size(65, 21)
		Me.Command8.TabIndex = 8
		Me.Command8.Text = "Колонка"
		Me.ToolTip1.SetToolTip(Me.Command8, "Менять координаты ряда или колонки")
		Me.Command8.UseVisualStyleBackColor = False
		Me.Command8.Visible = False
		Me.Grid1.Location = New System.Drawing.Point(324, 0)
		Me.Grid1.Name = "Grid1"
		Me.Grid1.OcxState = CType(resources.GetObject("Grid1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Grid1.Size = New System.Drawing.Size(127, 146)
		Me.Grid1.TabIndex = 6
		Me.Grid1.Visible = False
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Picture1.Location = New System.Drawing.Point(-2, -4)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(453, 175)
		Me.Picture1.TabIndex = 271
		Me.Picture1.TabStop = False
        Me._Text16_0.AcceptsReturn = True
		Me._Text16_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text16_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text16_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.SetIndex(Me._Text16_0, CType(0, Short))
		Me._Text16_0.Location = New System.Drawing.Point(201, 102)
		Me._Text16_0.MaxLength = 0
		Me._Text16_0.Name = "_Text16_0"
		Me._Text16_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text16_0.Size = New System.Drawing.Size(82, 23)
		Me._Text16_0.TabIndex = 88
		Me._Text16_0.Visible = False
        Me.txtSubkey.AcceptsReturn = True
		Me.txtSubkey.BackColor = System.Drawing.SystemColors.Window
		Me.txtSubkey.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSubkey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSubkey.Location = New System.Drawing.Point(0, 88)
		Me.txtSubkey.MaxLength = 0
		Me.txtSubkey.Name = "txtSubkey"
		Me.txtSubkey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSubkey.Size = New System.Drawing.Size(433, 23)
		Me.txtSubkey.TabIndex = 77
		Me.txtSubkey.Text = "HTML Editor"
		Me.txtSubkey.Visible = False
        Me.cboHKey.BackColor = System.Drawing.SystemColors.Window
		Me.cboHKey.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHKey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHKey.Items.AddRange(New Object() {"EHBV\IL@>I\J>@EFKB"})
		Me.cboHKey.Location = New System.Drawing.Point(88, 144)
		Me.cboHKey.Name = "cboHKey"
		Me.cboHKey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHKey.Size = New System.Drawing.Size(193, 24)
		Me.cboHKey.TabIndex = 76
		Me.cboHKey.Text = "EHBV\IL@>I\J>@EFKB"
		Me.cboHKey.Visible = False
        Me.Text14.AcceptsReturn = True
		Me.Text14.BackColor = System.Drawing.SystemColors.Window
		Me.Text14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text14.Location = New System.Drawing.Point(128, 32)
		Me.Text14.MaxLength = 0
		Me.Text14.Name = "Text14"
		Me.Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text14.Size = New System.Drawing.Size(49, 23)
		Me.Text14.TabIndex = 75
		Me.Text14.Visible = False
        Me._Image2_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image2_7.Image = CType(resources.GetObject("_Image2_7.Image"), System.Drawing.Image)
		Me.Image2.SetIndex(Me._Image2_7, CType(7, Short))
		Me._Image2_7.Location = New System.Drawing.Point(-4, -5)
		Me._Image2_7.Name = "_Image2_7"
		Me._Image2_7.Size = New System.Drawing.Size(135, 90)
		Me._Image2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image2_7.TabIndex = 268
		Me._Image2_7.TabStop = False
		Me._Image2_7.Visible = False
        Me.Dir1.BackColor = System.Drawing.SystemColors.Window
		Me.Dir1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Dir1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Dir1.FormattingEnabled = True
        Me.Dir1.IntegralHeight = False
		Me.Dir1.Location = New System.Drawing.Point(208, 72)
		Me.Dir1.Name = "Dir1"
		Me.Dir1.Size = New System.Drawing.Size(57, 20)
		Me.Dir1.TabIndex = 5
		Me.Dir1.Visible = False
		Me.SysInfo1.Enabled = True
		Me.SysInfo1.Location = New System.Drawing.Point(132, 104)
		Me.SysInfo1.Name = "SysInfo1"
		Me.SysInfo1.OcxState = CType(resources.GetObject("SysInfo1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.SysInfo1.Size = New System.Drawing.Size(38, 38)
		Me.SysInfo1.TabIndex = 89
        Me._Image4_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image4_5.Image = CType(resources.GetObject("_Image4_5.Image"), System.Drawing.Image)
		Me.Image4.SetIndex(Me._Image4_5, CType(5, Short))
		Me._Image4_5.Location = New System.Drawing.Point(3, 105)
		Me._Image4_5.Name = "_Image4_5"
		Me._Image4_5.Size = New System.Drawing.Size(49, 67)
		Me._Image4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image4_5.TabIndex = 90
		Me._Image4_5.TabStop = False
		Me._Image4_5.Visible = False
        Me._Image4_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image4_4.Image = CType(resources.GetObject("_Image4_4.Image"), System.Drawing.Image)
		Me.Image4.SetIndex(Me._Image4_4, CType(4, Short))
		Me._Image4_4.Location = New System.Drawing.Point(72, 108)
		Me._Image4_4.Name = "_Image4_4"
		Me._Image4_4.Size = New System.Drawing.Size(49, 22)
		Me._Image4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image4_4.TabIndex = 91
		Me._Image4_4.TabStop = False
		Me._Image4_4.Visible = False
        Me._Image4_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image4_3.Image = CType(resources.GetObject("_Image4_3.Image"), System.Drawing.Image)
		Me.Image4.SetIndex(Me._Image4_3, CType(3, Short))
		Me._Image4_3.Location = New System.Drawing.Point(272, 0)
		Me._Image4_3.Name = "_Image4_3"
		Me._Image4_3.Size = New System.Drawing.Size(49, 67)
		Me._Image4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image4_3.TabIndex = 92
		Me._Image4_3.TabStop = False
		Me._Image4_3.Visible = False
        Me._Image4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image4_2.Image = CType(resources.GetObject("_Image4_2.Image"), System.Drawing.Image)
		Me.Image4.SetIndex(Me._Image4_2, CType(2, Short))
		Me._Image4_2.Location = New System.Drawing.Point(216, 0)
		Me._Image4_2.Name = "_Image4_2"
		Me._Image4_2.Size = New System.Drawing.Size(49, 64)
		Me._Image4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image4_2.TabIndex = 93
		Me._Image4_2.TabStop = False
		Me._Image4_2.Visible = False
        Me._Image4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image4_1.Image = CType(resources.GetObject("_Image4_1.Image"), System.Drawing.Image)
		Me.Image4.SetIndex(Me._Image4_1, CType(1, Short))
		Me._Image4_1.Location = New System.Drawing.Point(162, 3)
		Me._Image4_1.Name = "_Image4_1"
		Me._Image4_1.Size = New System.Drawing.Size(49, 55)
		Me._Image4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image4_1.TabIndex = 94
		Me._Image4_1.TabStop = False
		Me._Image4_1.Visible = False
        Me._Image4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Image4_0.Image = CType(resources.GetObject("_Image4_0.Image"), System.Drawing.Image)
		Me.Image4.SetIndex(Me._Image4_0, CType(0, Short))
		Me._Image4_0.Location = New System.Drawing.Point(108, 3)
		Me._Image4_0.Name = "_Image4_0"
		Me._Image4_0.Size = New System.Drawing.Size(49, 55)
		Me._Image4_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._Image4_0.TabIndex = 95
		Me._Image4_0.TabStop = False
		Me._Image4_0.Visible = False
        Me.lblValue.BackColor = System.Drawing.SystemColors.Control
		Me.lblValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblValue.Location = New System.Drawing.Point(0, 128)
		Me.lblValue.Name = "lblValue"
		Me.lblValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblValue.Size = New System.Drawing.Size(292, 17)
		Me.lblValue.TabIndex = 78
		Me.lblValue.Visible = False
        Me._Text71_2.AcceptsReturn = True
		Me._Text71_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text71_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text71_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Text71_2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text71_2.ForeColor = System.Drawing.Color.White
		Me._Text71_2.Location = New System.Drawing.Point(12, 74)
		Me._Text71_2.MaxLength = 0
		Me._Text71_2.Name = "_Text71_2"
		Me._Text71_2.ReadOnly = True
		Me._Text71_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text71_2.Size = New System.Drawing.Size(61, 20)
		Me._Text71_2.TabIndex = 298
		Me._Text71_2.Text = "C:"
		Me.ToolTip1.SetToolTip(Me._Text71_2, "Стоимость в тыс.руб")
        Me._Text71_0.AcceptsReturn = True
		Me._Text71_0.BackColor = System.Drawing.SystemColors.Control
		Me._Text71_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text71_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text71_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text71_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text71_0.Location = New System.Drawing.Point(12, 38)
		Me._Text71_0.MaxLength = 0
		Me._Text71_0.Name = "_Text71_0"
		Me._Text71_0.ReadOnly = True
		Me._Text71_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text71_0.Size = New System.Drawing.Size(61, 20)
		Me._Text71_0.TabIndex = 297
		Me._Text71_0.Text = "Yпд:"
		Me.ToolTip1.SetToolTip(Me._Text71_0, "Требуемая анкеровка")
        Me._Text71_1.AcceptsReturn = True
		Me._Text71_1.BackColor = System.Drawing.SystemColors.Control
		Me._Text71_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text71_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text71_1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text71_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text71_1.Location = New System.Drawing.Point(12, 23)
		Me._Text71_1.MaxLength = 0
		Me._Text71_1.Name = "_Text71_1"
		Me._Text71_1.ReadOnly = True
		Me._Text71_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text71_1.Size = New System.Drawing.Size(61, 20)
		Me._Text71_1.TabIndex = 296
		Me._Text71_1.Text = "Yпп:"
		Me.ToolTip1.SetToolTip(Me._Text71_1, "Требуемая анкеровка")
        Me._Text71_8.AcceptsReturn = True
		Me._Text71_8.BackColor = System.Drawing.SystemColors.Control
		Me._Text71_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text71_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text71_8.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text71_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text71_8.Location = New System.Drawing.Point(138, 23)
		Me._Text71_8.MaxLength = 0
		Me._Text71_8.Name = "_Text71_8"
		Me._Text71_8.ReadOnly = True
		Me._Text71_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text71_8.Size = New System.Drawing.Size(58, 20)
		Me._Text71_8.TabIndex = 295
		Me._Text71_8.Text = "Xпп:"
		Me.ToolTip1.SetToolTip(Me._Text71_8, "Требуемая анкеровка")
        Me._Text71_9.AcceptsReturn = True
		Me._Text71_9.BackColor = System.Drawing.SystemColors.Control
		Me._Text71_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text71_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text71_9.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text71_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text71_9.Location = New System.Drawing.Point(138, 38)
		Me._Text71_9.MaxLength = 0
		Me._Text71_9.Name = "_Text71_9"
		Me._Text71_9.ReadOnly = True
		Me._Text71_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text71_9.Size = New System.Drawing.Size(58, 20)
		Me._Text71_9.TabIndex = 294
		Me._Text71_9.Text = "Xпд:"
		Me.ToolTip1.SetToolTip(Me._Text71_9, "Требуемая анкеровка")
        Me.KarstTextBox.AcceptsReturn = True
		Me.KarstTextBox.BackColor = System.Drawing.Color.Aquamarine
		Me.KarstTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.KarstTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.KarstTextBox.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.KarstTextBox.ForeColor = System.Drawing.Color.Black
		Me.KarstTextBox.Location = New System.Drawing.Point(146, 179)
		Me.KarstTextBox.MaxLength = 0
		Me.KarstTextBox.Name = "KarstTextBox"
		Me.KarstTextBox.ReadOnly = True
		Me.KarstTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.KarstTextBox.Size = New System.Drawing.Size(48, 20)
		Me.KarstTextBox.TabIndex = 300
		Me.KarstTextBox.Text = "Ц:"
		Me.ToolTip1.SetToolTip(Me.KarstTextBox, "устойчивости цилиндра грунта в основании свай")
        Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.Color.White
		Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox1.ForeColor = System.Drawing.Color.Black
		Me.TextBox1.Location = New System.Drawing.Point(135, 74)
		Me.TextBox1.MaxLength = 0
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.ReadOnly = True
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(61, 20)
		Me.TextBox1.TabIndex = 302
		Me.TextBox1.Text = "K:"
		Me.ToolTip1.SetToolTip(Me.TextBox1, "Коэф. использования по горизонтальным колебаниям")
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
		Me.Button3.Location = New System.Drawing.Point(270, 150)
		Me.Button3.Name = "Button3"
		Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button3.Size = New System.Drawing.Size(49, 40)
		Me.Button3.TabIndex = 256
		Me.ToolTip1.SetToolTip(Me.Button3, "Результаты испытаний")
		Me.Button3.UseVisualStyleBackColor = False
		Me.Command47.BackColor = System.Drawing.Color.Yellow
		Me.Command47.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command47.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command47.Location = New System.Drawing.Point(7, 157)
		Me.Command47.Name = "Command47"
		Me.Command47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command47.Size = New System.Drawing.Size(145, 26)
		Me.Command47.TabIndex = 267
		Me.Command47.Text = " Подбор куста (авт.)"
		Me.Command47.UseVisualStyleBackColor = False
		Me.Command3.BackColor = System.Drawing.Color.SpringGreen
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(6, 118)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(70, 37)
		Me.Command3.TabIndex = 184
		Me.Command3.Text = " Подбор куста"
		Me.Command3.UseVisualStyleBackColor = False
        Me.Timer17.SetIndex(Me._Timer17_1, CType(1, Short))
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
		Me.Frame13.Controls.Add(Me.Text20)
		Me.Frame13.Controls.Add(Me.Combo14)
		Me.Frame13.Controls.Add(Me._Text2_50)
		Me.Frame13.Controls.Add(Me._Text2_49)
		Me.Frame13.Controls.Add(Me._Combo12_3)
		Me.Frame13.Controls.Add(Me._Combo12_2)
		Me.Frame13.Controls.Add(Me._Combo12_1)
		Me.Frame13.Controls.Add(Me.Command41)
		Me.Frame13.Controls.Add(Me.Command44)
		Me.Frame13.Controls.Add(Me.Rb3)
		Me.Frame13.Controls.Add(Me.Command40)
		Me.Frame13.Controls.Add(Me.Frame24)
		Me.Frame13.Controls.Add(Me.Check4_4)
		Me.Frame13.Controls.Add(Me.Text19)
		Me.Frame13.Controls.Add(Me.Frame23)
		Me.Frame13.Controls.Add(Me.Frame22)
		Me.Frame13.Controls.Add(Me.Frame21)
		Me.Frame13.Controls.Add(Me.PileGrid)
		Me.Frame13.Controls.Add(Me.Combo13)
		Me.Frame13.Controls.Add(Me._Label18_6)
		Me.Frame13.Controls.Add(Me._Label18_5)
		Me.Frame13.Controls.Add(Me.Label56)
		Me.Frame13.Controls.Add(Me.Label55)
		Me.Frame13.Controls.Add(Me.Label54)
		Me.Frame13.Controls.Add(Me.Label53)
		Me.Frame13.Controls.Add(Me.Label52)
		Me.Frame13.Controls.Add(Me.Label51)
		Me.Frame13.Controls.Add(Me.Label50)
		Me.Frame13.Controls.Add(Me.Label49)
		Me.Frame13.Enabled = False
		Me.Frame13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame13.Location = New System.Drawing.Point(837, 30)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame13.Size = New System.Drawing.Size(226, 726)
		Me.Frame13.TabIndex = 211
		Me.Frame13.TabStop = False
		Me.Frame13.Text = "Список ростверков"
        Me.Text20.AcceptsReturn = True
		Me.Text20.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.Text20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text20.Location = New System.Drawing.Point(21, 186)
		Me.Text20.MaxLength = 0
		Me.Text20.Name = "Text20"
		Me.Text20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text20.Size = New System.Drawing.Size(181, 23)
		Me.Text20.TabIndex = 287
		Me.Text20.Text = "DDE-балка"
		Me.Text20.Visible = False
		Me.Combo14.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(202, Byte), Integer))
		Me.Combo14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo14.ForeColor = System.Drawing.Color.White
		Me.Combo14.Items.AddRange(New Object() {"под колонну (к)", "подпорная стена (с) по X", "подпорная стена (с) по Y", "ленточный (л) по Х", "ленточный (л) по Y", "под оборудование (о)"})
		Me.Combo14.Location = New System.Drawing.Point(60, 102)
		Me.Combo14.Name = "Combo14"
		Me.Combo14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo14.Size = New System.Drawing.Size(154, 24)
		Me.Combo14.TabIndex = 286
        Me._Combo12_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Combo12_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo12_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo12_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Combo12_3.ForeColor = System.Drawing.Color.White
		Me.Combo12.SetIndex(Me._Combo12_3, CType(3, Short))
		Me._Combo12_3.Location = New System.Drawing.Point(87, 282)
		Me._Combo12_3.Name = "_Combo12_3"
		Me._Combo12_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo12_3.Size = New System.Drawing.Size(64, 22)
		Me._Combo12_3.TabIndex = 276
		Me._Combo12_3.Visible = False
        Me._Combo12_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Combo12_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo12_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo12_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Combo12_2.ForeColor = System.Drawing.Color.White
		Me.Combo12.SetIndex(Me._Combo12_2, CType(2, Short))
		Me._Combo12_2.Location = New System.Drawing.Point(87, 258)
		Me._Combo12_2.Name = "_Combo12_2"
		Me._Combo12_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo12_2.Size = New System.Drawing.Size(64, 22)
		Me._Combo12_2.Sorted = True
		Me._Combo12_2.TabIndex = 275
		Me._Combo12_2.Visible = False
        Me._Combo12_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Combo12_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo12_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo12_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Combo12_1.ForeColor = System.Drawing.Color.White
		Me.Combo12.SetIndex(Me._Combo12_1, CType(1, Short))
		Me._Combo12_1.Location = New System.Drawing.Point(84, 201)
	End Sub
#End Region 
End Class

Friend Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(34, 29)
        Me.Check1.TabIndex = 209
        Me.Check1.Text = "Отчет"
        Me.Check1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Check1, "После выполнения расчета создать отчет")
        Me.Check1.UseVisualStyleBackColor = False
        Me._Text1_5.AcceptsReturn = True
        Me._Text1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
        Me._Text1_5.Location = New System.Drawing.Point(690, 261)
        Me._Text1_5.MaxLength = 7
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_5.Size = New System.Drawing.Size(29, 23)
        Me._Text1_5.TabIndex = 200
        Me._Text1_5.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text1_5, "Количество сетржней в подколоннике по грани Y, шт")
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
        Me._Text1_4.Location = New System.Drawing.Point(690, 240)
        Me._Text1_4.MaxLength = 7
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.Size = New System.Drawing.Size(29, 23)
        Me._Text1_4.TabIndex = 198
        Me._Text1_4.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text1_4, "Количество сетржней в подколоннике по грани Х, шт")
        Me._Command30_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(235, Byte), Integer))
        Me._Command30_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command30_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Command30_0.Image = CType(resources.GetObject("_Command30_0.Image"), System.Drawing.Image)
        Me.Command30.SetIndex(Me._Command30_0, CType(0, Short))
        Me._Command30_0.Location = New System.Drawing.Point(780, 128)
        Me._Command30_0.Name = "_Command30_0"
        Me._Command30_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command30_0.Size = New System.Drawing.Size(28, 23)
        Me._Command30_0.TabIndex = 192
        Me._Command30_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Command30_0, "Косвенное армирование оголовка под опорной пластиной")
        Me._Command30_0.UseVisualStyleBackColor = False
        Me._Text2_46.AcceptsReturn = True
        Me._Text2_46.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(235, Byte), Integer))
        Me._Text2_46.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_46.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_46.ForeColor = System.Drawing.Color.White
        Me.Text2.SetIndex(Me._Text2_46, CType(46, Short))
        Me._Text2_46.Location = New System.Drawing.Point(654, 133)
        Me._Text2_46.MaxLength = 0
        Me._Text2_46.Name = "_Text2_46"
        Me._Text2_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_46.Size = New System.Drawing.Size(39, 20)
        Me._Text2_46.TabIndex = 188
        Me.ToolTip1.SetToolTip(Me._Text2_46, "Размер опорной пластины металлоконструкции")
        Me._Text2_45.AcceptsReturn = True
        Me._Text2_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(235, Byte), Integer))
        Me._Text2_45.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_45.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_45.ForeColor = System.Drawing.Color.White
        Me.Text2.SetIndex(Me._Text2_45, CType(45, Short))
        Me._Text2_45.Location = New System.Drawing.Point(735, 133)
        Me._Text2_45.MaxLength = 0
        Me._Text2_45.Name = "_Text2_45"
        Me._Text2_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_45.Size = New System.Drawing.Size(39, 20)
        Me._Text2_45.TabIndex = 187
        Me.ToolTip1.SetToolTip(Me._Text2_45, "Размер опорной пластины металлоконструкции")
        Me.Command19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command19.Location = New System.Drawing.Point(384, 168)
        Me.Command19.Name = "Command19"
        Me.Command19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command19.Size = New System.Drawing.Size(77, 17)
        Me.Command19.TabIndex = 56
        Me.Command19.Text = "Арм My"
        Me.ToolTip1.SetToolTip(Me.Command19, "Расчет армирования")
        Me.Command19.UseVisualStyleBackColor = False
        Me.Command19.Visible = False
        Me.Command24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command24.Enabled = False
        Me.Command24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command24.Location = New System.Drawing.Point(3, 15)
        Me.Command24.Name = "Command24"
        Me.Command24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command24.Size = New System.Drawing.Size(139, 92)
        Me.Command24.TabIndex = 63
        Me.Command24.Text = "Армир XY"
        Me.ToolTip1.SetToolTip(Me.Command24, "Расчет армирования при заданном кусте")
        Me.Command24.UseVisualStyleBackColor = False
        Me.Command24.Visible = False
        Me.Command25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command25.Enabled = False
        Me.Command25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command25.Location = New System.Drawing.Point(387, 201)
        Me.Command25.Name = "Command25"
        Me.Command25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command25.Size = New System.Drawing.Size(77, 17)
        Me.Command25.TabIndex = 64
        Me.Command25.Text = "АрмXY My"
        Me.ToolTip1.SetToolTip(Me.Command25, "Расчет армирования")
        Me.Command25.UseVisualStyleBackColor = False
        Me.Command25.Visible = False
        Me.Command26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command26.Location = New System.Drawing.Point(3, 15)
        Me.Command26.Name = "Command26"
        Me.Command26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command26.Size = New System.Drawing.Size(119, 92)
        Me.Command26.TabIndex = 66
        Me.Command26.Text = "Армир"
        Me.ToolTip1.SetToolTip(Me.Command26, "Расчет армирования")
        Me.Command26.UseVisualStyleBackColor = False
        Me.Command12.BackColor = System.Drawing.SystemColors.Control
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command12.Enabled = False
        Me.Command12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command12.Image = CType(resources.GetObject("Command12.Image"), System.Drawing.Image)
        Me.Command12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command12.Location = New System.Drawing.Point(29, 114)
        Me.Command12.Name = "Command12"
        Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command12.Size = New System.Drawing.Size(77, 84)
        Me.Command12.TabIndex = 11
        Me.Command12.Text = "Направление Мy (на себя)"
        Me.Command12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command12, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command12.UseVisualStyleBackColor = False
        Me.Command12.Visible = False
        Me.Command11.BackColor = System.Drawing.SystemColors.Control
        Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command11.Enabled = False
        Me.Command11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Image = CType(resources.GetObject("Command11.Image"), System.Drawing.Image)
        Me.Command11.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command11.Location = New System.Drawing.Point(41, 20)
        Me.Command11.Name = "Command11"
        Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command11.Size = New System.Drawing.Size(78, 84)
        Me.Command11.TabIndex = 10
        Me.Command11.Text = "Направление Мх  (вправо)"
        Me.Command11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command11, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command11.UseVisualStyleBackColor = False
        Me.Command11.Visible = False
        Me.Combo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo8.Enabled = False
        Me.Combo8.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo8.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
        Me.Combo8.Location = New System.Drawing.Point(630, 258)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo8.Size = New System.Drawing.Size(43, 22)
        Me.Combo8.TabIndex = 170
        Me.ToolTip1.SetToolTip(Me.Combo8, "Принятый диаметр в подколоннике")
        Me.Combo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7.Enabled = False
        Me.Combo7.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo7.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
        Me.Combo7.Location = New System.Drawing.Point(582, 258)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo7.Size = New System.Drawing.Size(46, 22)
        Me.Combo7.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.Combo7, "Принятый диаметр верхней сетки по Мх и Му - для проверки трещинообразования")
        Me.Combo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo6.ForeColor = System.Drawing.Color.Black
        Me.Combo6.Items.AddRange(New Object() {"2447 (A240)", "3060 (A300)", "3976 (A400)", "5098 (A500)", "5098 (B500)", "2447 (A-I)", "3000 (A-II)", "4078 (A-III6-8)", "4078 (A-III10-40)", "4000 (Aт-IIIC)", "6118 (A600)", "6118 (A600)", "8157 (A800)", "8157 (A800", "10197 (A1000)", "10197 (A1000)", "12000 (A-VII)", "12000 (A-VII)"})
        Me.Combo6.Location = New System.Drawing.Point(582, 237)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo6.Size = New System.Drawing.Size(91, 22)
        Me.Combo6.TabIndex = 120
        Me.Combo6.Text = "3976 (A400)"
        Me.ToolTip1.SetToolTip(Me.Combo6, " сопротивление арматуры растяжению по 2-ой группе ПС")
        Me._Text2_34.AcceptsReturn = True
        Me._Text2_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text2_34.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_34.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_34, CType(34, Short))
        Me._Text2_34.Location = New System.Drawing.Point(540, 242)
        Me._Text2_34.MaxLength = 0
        Me._Text2_34.Name = "_Text2_34"
        Me._Text2_34.ReadOnly = True
        Me._Text2_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_34.Size = New System.Drawing.Size(34, 20)
        Me._Text2_34.TabIndex = 116
        Me.ToolTip1.SetToolTip(Me._Text2_34, "сопротивление бетона растяжению по 2-ой группе ПС")
        Me._Text2_33.AcceptsReturn = True
        Me._Text2_33.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text2_33.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_33.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_33, CType(33, Short))
        Me._Text2_33.Location = New System.Drawing.Point(540, 224)
        Me._Text2_33.MaxLength = 0
        Me._Text2_33.Name = "_Text2_33"
        Me._Text2_33.ReadOnly = True
        Me._Text2_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_33.Size = New System.Drawing.Size(34, 20)
        Me._Text2_33.TabIndex = 115
        Me.ToolTip1.SetToolTip(Me._Text2_33, " призменная прочность бетона по 2ой группе ПС")
        Me._Text2_32.AcceptsReturn = True
        Me._Text2_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text2_32.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_32.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_32, CType(32, Short))
        Me._Text2_32.Location = New System.Drawing.Point(522, 260)
        Me._Text2_32.MaxLength = 0
        Me._Text2_32.Name = "_Text2_32"
        Me._Text2_32.ReadOnly = True
        Me._Text2_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_32.Size = New System.Drawing.Size(52, 20)
        Me._Text2_32.TabIndex = 114
        Me.ToolTip1.SetToolTip(Me._Text2_32, "Начальный модуль упругости бетона")
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.SystemColors.Control
        Me.Check3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(751, 205)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(79, 19)
        Me.Check3.TabIndex = 113
        Me.Check3.Text = "Диаметр"
        Me.ToolTip1.SetToolTip(Me.Check3, "Указать диаметр стержней продольной арматуры для расчета (в отчете)")
        Me.Check3.UseVisualStyleBackColor = False
        Me.Combo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo5.ForeColor = System.Drawing.Color.Black
        Me.Combo5.Items.AddRange(New Object() {"1734 (A240)", "2190 (A300)", "2854 (A400)", "3059 (A500)", "3059 (B500)", "1734 (A-I)", "2300 (A-II)", "2854 (A-III)", "2600 (Aт-IIIC)", "3000 (Aт-IIIC)", "3059 (A600)", "3059 (A800)", "3059 (A1000)", "3059 (A-VII)"})
        Me.Combo5.Location = New System.Drawing.Point(729, 237)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo5.Size = New System.Drawing.Size(82, 22)
        Me.Combo5.TabIndex = 106
        Me.Combo5.Text = "1800 (A-I)"
        Me.ToolTip1.SetToolTip(Me.Combo5, " сопротивление арматуры растяжению (хомуты), кг/см2")
        Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo4.ForeColor = System.Drawing.Color.Black
        Me.Combo4.Items.AddRange(New Object() {"6", "8", "10", "12"})
        Me.Combo4.Location = New System.Drawing.Point(765, 258)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(46, 22)
        Me.Combo4.TabIndex = 105
        Me.ToolTip1.SetToolTip(Me.Combo4, "Диаметр хомутов в подколоннике")
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.ForeColor = System.Drawing.Color.Black
        Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
        Me._Text1_3.Location = New System.Drawing.Point(729, 258)
        Me._Text1_3.MaxLength = 7
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.Size = New System.Drawing.Size(35, 23)
        Me._Text1_3.TabIndex = 100
        Me._Text1_3.Text = "300"
        Me.ToolTip1.SetToolTip(Me._Text1_3, "Шаг поперечной арматуры в подколоннике, мм")
        Me._Option1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_3.Enabled = False
        Me._Option1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_3, CType(3, Short))
        Me._Option1_3.Location = New System.Drawing.Point(447, 144)
        Me._Option1_3.Name = "_Option1_3"
        Me._Option1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_3.Size = New System.Drawing.Size(17, 17)
        Me._Option1_3.TabIndex = 87
        Me._Option1_3.TabStop = True
        Me._Option1_3.Text = "Option1"
        Me.ToolTip1.SetToolTip(Me._Option1_3, "Сочетание, на которое подбирать высоту оголовка")
        Me._Option1_3.UseVisualStyleBackColor = False
        Me._Option1_3.Visible = False
        Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.Enabled = False
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
        Me._Option1_2.Location = New System.Drawing.Point(447, 117)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(17, 17)
        Me._Option1_2.TabIndex = 86
        Me._Option1_2.TabStop = True
        Me._Option1_2.Text = "Option1"
        Me.ToolTip1.SetToolTip(Me._Option1_2, "Сочетание, на которое подбирать высоту оголовка")
        Me._Option1_2.UseVisualStyleBackColor = False
        Me._Option1_2.Visible = False
        Me._Option1_1.AutoSize = True
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.Enabled = False
        Me._Option1_1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
        Me._Option1_1.Location = New System.Drawing.Point(480, 69)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(45, 19)
        Me._Option1_1.TabIndex = 85
        Me._Option1_1.TabStop = True
        Me._Option1_1.Text = "ХY"
        Me.ToolTip1.SetToolTip(Me._Option1_1, "Вариант расстановки свай, на который подбирать высоту подколонника")
        Me._Option1_1.UseVisualStyleBackColor = False
        Me._Option1_0.AutoSize = True
        Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_0.Checked = True
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
        Me._Option1_0.Location = New System.Drawing.Point(480, 54)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(65, 19)
        Me._Option1_0.TabIndex = 84
        Me._Option1_0.TabStop = True
        Me._Option1_0.Text = "Без XY"
        Me.ToolTip1.SetToolTip(Me._Option1_0, "Вариант расстановки свай, на который подбирать высоту подколонника")
        Me._Option1_0.UseVisualStyleBackColor = False
        Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
        Me.Combo3.Location = New System.Drawing.Point(690, 183)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(49, 22)
        Me.Combo3.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.Combo3, "Принятый диаметр нижней сетки по Мх и Му - для проверки анкеровки")
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
        Me._Text1_2.Location = New System.Drawing.Point(639, 183)
        Me._Text1_2.MaxLength = 7
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.Size = New System.Drawing.Size(47, 20)
        Me._Text1_2.TabIndex = 72
        Me._Text1_2.Text = "200"
        Me.ToolTip1.SetToolTip(Me._Text1_2, "Шаг арматуры в плитной части ростверка, мм (>0)")
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
        Me._Text1_1.Location = New System.Drawing.Point(755, 183)
        Me._Text1_1.MaxLength = 10
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(56, 20)
        Me._Text1_1.TabIndex = 71
        Me._Text1_1.Text = "0.1/0.1"
        Me.ToolTip1.SetToolTip(Me._Text1_1, "MIN процент армирования (подколонник(стена)/плита), 0 - без учета")
        Me._Text1_1.Visible = False
        Me.Command28.BackColor = System.Drawing.SystemColors.Control
        Me.Command28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command28.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command28.Image = CType(resources.GetObject("Command28.Image"), System.Drawing.Image)
        Me.Command28.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command28.Location = New System.Drawing.Point(78, 75)
        Me.Command28.Name = "Command28"
        Me.Command28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command28.Size = New System.Drawing.Size(81, 81)
        Me.Command28.TabIndex = 69
        Me.Command28.Text = "Направление Мх  (вправо)"
        Me.Command28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command28, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command28.UseVisualStyleBackColor = False
        Me.Command28.Visible = False
        Me.Command27.BackColor = System.Drawing.SystemColors.Control
        Me.Command27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command27.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command27.Image = CType(resources.GetObject("Command27.Image"), System.Drawing.Image)
        Me.Command27.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command27.Location = New System.Drawing.Point(84, 156)
        Me.Command27.Name = "Command27"
        Me.Command27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command27.Size = New System.Drawing.Size(81, 81)
        Me.Command27.TabIndex = 68
        Me.Command27.Text = "Направление Мх  (вправо)"
        Me.Command27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command27, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command27.UseVisualStyleBackColor = False
        Me.Command27.Visible = False
        Me.Command23.BackColor = System.Drawing.SystemColors.Control
        Me.Command23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command23.Image = CType(resources.GetObject("Command23.Image"), System.Drawing.Image)
        Me.Command23.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command23.Location = New System.Drawing.Point(39, 33)
        Me.Command23.Name = "Command23"
        Me.Command23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command23.Size = New System.Drawing.Size(81, 81)
        Me.Command23.TabIndex = 62
        Me.Command23.Text = "Направление Мх (влево)"
        Me.Command23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command23, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command23.UseVisualStyleBackColor = False
        Me.Command23.Visible = False
        Me.Command22.BackColor = System.Drawing.SystemColors.Control
        Me.Command22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command22.Image = CType(resources.GetObject("Command22.Image"), System.Drawing.Image)
        Me.Command22.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command22.Location = New System.Drawing.Point(40, 147)
        Me.Command22.Name = "Command22"
        Me.Command22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command22.Size = New System.Drawing.Size(81, 81)
        Me.Command22.TabIndex = 61
        Me.Command22.Text = "Направление Мх  (вправо)"
        Me.Command22.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command22, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command22.UseVisualStyleBackColor = False
        Me.Command22.Visible = False
        Me.Command21.BackColor = System.Drawing.SystemColors.Control
        Me.Command21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command21.Image = CType(resources.GetObject("Command21.Image"), System.Drawing.Image)
        Me.Command21.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command21.Location = New System.Drawing.Point(9, 37)
        Me.Command21.Name = "Command21"
        Me.Command21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command21.Size = New System.Drawing.Size(81, 81)
        Me.Command21.TabIndex = 60
        Me.Command21.Text = "Направление Мy (от себя)"
        Me.Command21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command21, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command21.UseVisualStyleBackColor = False
        Me.Command21.Visible = False
        Me.Command20.BackColor = System.Drawing.SystemColors.Control
        Me.Command20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command20.Image = CType(resources.GetObject("Command20.Image"), System.Drawing.Image)
        Me.Command20.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command20.Location = New System.Drawing.Point(19, 139)
        Me.Command20.Name = "Command20"
        Me.Command20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command20.Size = New System.Drawing.Size(81, 81)
        Me.Command20.TabIndex = 59
        Me.Command20.Text = "Направление Мy (на себя)"
        Me.Command20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command20, "Учитывается при простановке нагрузок и расчете на поперечку и армирования!")
        Me.Command20.UseVisualStyleBackColor = False
        Me.Command20.Visible = False
        Me.Command18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command18.Image = CType(resources.GetObject("Command18.Image"), System.Drawing.Image)
        Me.Command18.Location = New System.Drawing.Point(480, 30)
        Me.Command18.Name = "Command18"
        Me.Command18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command18.Size = New System.Drawing.Size(17, 21)
        Me.Command18.TabIndex = 55
        Me.Command18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command18, "Переключатель окон")
        Me.Command18.UseVisualStyleBackColor = False
        Me._Text1_20.AcceptsReturn = True
        Me._Text1_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_20, CType(20, Short))
        Me._Text1_20.Location = New System.Drawing.Point(639, 201)
        Me._Text1_20.MaxLength = 7
        Me._Text1_20.Name = "_Text1_20"
        Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_20.Size = New System.Drawing.Size(47, 23)
        Me._Text1_20.TabIndex = 53
        Me._Text1_20.Text = "5"
        Me.ToolTip1.SetToolTip(Me._Text1_20, "Расстояние от грани сечения до усилия в арматуре (подколонник, верхняя сетка плит" & _
        "ы)")
        Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Items.AddRange(New Object() {"2140 (A240)", "2750 (A300)", "3465 (A400)", "4435 (A500)", "3874 (B500)", "2140 (A-I)", "2850 (A-II)", "3567 (A-III6-8)", "3567 (A-III10-40)", "3750 (Aт-IIIC)", "5302 (A600)", "5302 (A600)", "7087 (A800)", "7087 (A800)", "8871 (A1000)", "8871 (A1000)", "10000 (A-VII)", "10000 (A-VII)"})
        Me.Combo2.Location = New System.Drawing.Point(639, 162)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(100, 22)
        Me.Combo2.TabIndex = 51
        Me.Combo2.Text = "3465 (A400)"
        Me.ToolTip1.SetToolTip(Me.Combo2, " сопротивление арматуры растяжению")
        Me.Command17.BackColor = System.Drawing.Color.Blue
        Me.Command17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command17.Location = New System.Drawing.Point(23, -6)
        Me.Command17.Name = "Command17"
        Me.Command17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command17.Size = New System.Drawing.Size(105, 20)
        Me.Command17.TabIndex = 30
        Me.Command17.Text = "АрмMAX"
        Me.ToolTip1.SetToolTip(Me.Command17, "Расчет армирования")
        Me.Command17.UseVisualStyleBackColor = False
        Me.Command17.Visible = False
        Me._Text2_25.AcceptsReturn = True
        Me._Text2_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text2_25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_25.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_25, CType(25, Short))
        Me._Text2_25.Location = New System.Drawing.Point(531, 201)
        Me._Text2_25.MaxLength = 0
        Me._Text2_25.Name = "_Text2_25"
        Me._Text2_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_25.Size = New System.Drawing.Size(46, 20)
        Me._Text2_25.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me._Text2_25, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работы" & _
        " 0.9")
        Me._Text2_24.AcceptsReturn = True
        Me._Text2_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text2_24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_24.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_24, CType(24, Short))
        Me._Text2_24.Location = New System.Drawing.Point(531, 183)
        Me._Text2_24.MaxLength = 0
        Me._Text2_24.Name = "_Text2_24"
        Me._Text2_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_24.Size = New System.Drawing.Size(46, 20)
        Me._Text2_24.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me._Text2_24, " призменная прочность бетона по 1ой группе ПС при коэффициенте условий работы 0." & _
        "9")
        Me._Text2_23.AcceptsReturn = True
        Me._Text2_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_23, CType(23, Short))
        Me._Text2_23.Location = New System.Drawing.Point(567, 138)
        Me._Text2_23.MaxLength = 0
        Me._Text2_23.Name = "_Text2_23"
        Me._Text2_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_23.Size = New System.Drawing.Size(39, 20)
        Me._Text2_23.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me._Text2_23, "Заделка сваи в плиту, м")
        Me._Text2_22.AcceptsReturn = True
        Me._Text2_22.BackColor = System.Drawing.Color.Green
        Me._Text2_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_22.ForeColor = System.Drawing.Color.White
        Me.Text2.SetIndex(Me._Text2_22, CType(22, Short))
        Me._Text2_22.Location = New System.Drawing.Point(567, 119)
        Me._Text2_22.MaxLength = 0
        Me._Text2_22.Name = "_Text2_22"
        Me._Text2_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_22.Size = New System.Drawing.Size(28, 20)
        Me._Text2_22.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me._Text2_22, "Высота подколонника от плиты, м")
        Me._Text2_21.AcceptsReturn = True
        Me._Text2_21.BackColor = System.Drawing.Color.Green
        Me._Text2_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_21.ForeColor = System.Drawing.Color.White
        Me.Text2.SetIndex(Me._Text2_21, CType(21, Short))
        Me._Text2_21.Location = New System.Drawing.Point(561, 101)
        Me._Text2_21.MaxLength = 0
        Me._Text2_21.Name = "_Text2_21"
        Me._Text2_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_21.Size = New System.Drawing.Size(45, 20)
        Me._Text2_21.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me._Text2_21, "Размер подколонника/смещение, м - например: 0.6/0")
        Me._Text2_20.AcceptsReturn = True
        Me._Text2_20.BackColor = System.Drawing.Color.Green
        Me._Text2_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_20.ForeColor = System.Drawing.Color.White
        Me.Text2.SetIndex(Me._Text2_20, CType(20, Short))
        Me._Text2_20.Location = New System.Drawing.Point(561, 84)
        Me._Text2_20.MaxLength = 0
        Me._Text2_20.Name = "_Text2_20"
        Me._Text2_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_20.Size = New System.Drawing.Size(45, 20)
        Me._Text2_20.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me._Text2_20, "Размер подколонника/смещение, м - например: 0.6/0")
        Me.Command16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command16.Enabled = False
        Me.Command16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command16.Location = New System.Drawing.Point(534, 31)
        Me.Command16.Name = "Command16"
        Me.Command16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command16.Size = New System.Drawing.Size(43, 20)
        Me.Command16.TabIndex = 16
        Me.Command16.Text = "СваиXY МIN"
        Me.ToolTip1.SetToolTip(Me.Command16, "Выполнить проверку плиты на РСУ с MIN вертикальную нагрузкой на сваю с отображен" & _
        "ием нагрузок на сваи")
        Me.Command16.UseVisualStyleBackColor = False
        Me.Command16.Visible = False
        Me.Command15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command15.Enabled = False
        Me.Command15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command15.Location = New System.Drawing.Point(534, 11)
        Me.Command15.Name = "Command15"
        Me.Command15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command15.Size = New System.Drawing.Size(44, 20)
        Me.Command15.TabIndex = 15
        Me.Command15.Text = "СваиXY МАХ"
        Me.ToolTip1.SetToolTip(Me.Command15, "Выполнить проверку плиты на РСУ с MAX вертикальную нагрузкой на сваю с отображен" & _
        "ием нагрузок на сваи")
        Me.Command15.UseVisualStyleBackColor = False
        Me.Command15.Visible = False
        Me.Command14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14.Location = New System.Drawing.Point(534, 31)
        Me.Command14.Name = "Command14"
        Me.Command14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command14.Size = New System.Drawing.Size(88, 20)
        Me.Command14.TabIndex = 14
        Me.Command14.Text = "Сваи МIN"
        Me.ToolTip1.SetToolTip(Me.Command14, "Выполнить проверку плиты на РСУ с MIN вертикальную нагрузкой на сваю с отображен" & _
        "ием нагрузок на сваи")
        Me.Command14.UseVisualStyleBackColor = False
        Me.Command13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13.Location = New System.Drawing.Point(534, 10)
        Me.Command13.Name = "Command13"
        Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command13.Size = New System.Drawing.Size(88, 20)
        Me.Command13.TabIndex = 13
        Me.Command13.Text = "Сваи МАХ"
        Me.ToolTip1.SetToolTip(Me.Command13, "Выполнить проверку плиты на РСУ с MAX вертикальную нагрузкой на сваю с отображен" & _
        "ием нагрузок на сваи")
        Me.Command13.UseVisualStyleBackColor = False
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Enabled = False
        Me.Check2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(216, 39)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(122, 34)
        Me.Check2.TabIndex = 65
        Me.Check2.Text = "Мх и Му в обеих направлениях"
        Me.ToolTip1.SetToolTip(Me.Check2, "Результат армирования по наихудшей комбинации")
        Me.Check2.UseVisualStyleBackColor = False
        Me.Check2.Visible = False
        Me._Label18_4.AutoSize = True
        Me._Label18_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_4, CType(4, Short))
        Me._Label18_4.Location = New System.Drawing.Point(530, 60)
        Me._Label18_4.Name = "_Label18_4"
        Me._Label18_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_4.Size = New System.Drawing.Size(37, 16)
        Me._Label18_4.TabIndex = 271
        Me._Label18_4.Text = "База:"
        Me._Label18_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._Label18_4, "Размер оголовка/смещение, м")
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(596, 119)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(9, 17)
        Me.Label30.TabIndex = 83
        Me.Label30.Text = "?"
        Me.ToolTip1.SetToolTip(Me.Label30, "Подобрать высоту подколонника (по MIN толщине плиты)")
        Me._Label18_3.AutoSize = True
        Me._Label18_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_3, CType(3, Short))
        Me._Label18_3.Location = New System.Drawing.Point(475, 138)
        Me._Label18_3.Name = "_Label18_3"
        Me._Label18_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_3.Size = New System.Drawing.Size(118, 16)
        Me._Label18_3.TabIndex = 24
        Me._Label18_3.Text = "Заделка сваи h(м):"
        Me.ToolTip1.SetToolTip(Me._Label18_3, "Заделка сваи в плиту, м")
        Me._Label18_2.AutoSize = True
        Me._Label18_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_2, CType(2, Short))
        Me._Label18_2.Location = New System.Drawing.Point(476, 120)
        Me._Label18_2.Name = "_Label18_2"
        Me._Label18_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_2.Size = New System.Drawing.Size(115, 16)
        Me._Label18_2.TabIndex = 21
        Me._Label18_2.Text = "Подколон. hог(м):"
        Me.ToolTip1.SetToolTip(Me._Label18_2, "Высота подколонника от плиты, м")
        Me._Label18_1.AutoSize = True
        Me._Label18_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_1, CType(1, Short))
        Me._Label18_1.Location = New System.Drawing.Point(477, 102)
        Me._Label18_1.Name = "_Label18_1"
        Me._Label18_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_1.Size = New System.Drawing.Size(108, 16)
        Me._Label18_1.TabIndex = 19
        Me._Label18_1.Text = "Подкол. Y/dy(м):"
        Me.ToolTip1.SetToolTip(Me._Label18_1, "Размер оголовка/смещение, м")
        Me._Label18_0.AutoSize = True
        Me._Label18_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_0.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_0, CType(0, Short))
        Me._Label18_0.Location = New System.Drawing.Point(477, 84)
        Me._Label18_0.Name = "_Label18_0"
        Me._Label18_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_0.Size = New System.Drawing.Size(109, 16)
        Me._Label18_0.TabIndex = 17
        Me._Label18_0.Text = "Подкол. Х/dx(м):"
        Me.ToolTip1.SetToolTip(Me._Label18_0, "Размер оголовка/смещение, м")
        Me.Command35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command35.Location = New System.Drawing.Point(276, 171)
        Me.Command35.Name = "Command35"
        Me.Command35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command35.Size = New System.Drawing.Size(45, 27)
        Me.Command35.TabIndex = 233
        Me.Command35.Text = "Н"
        Me.ToolTip1.SetToolTip(Me.Command35, "Показать нагрузки на сочетание Nmax и Nmin")
        Me.Command35.UseVisualStyleBackColor = False
        Me.Command35.Visible = True
        Me.Command2.BackColor = System.Drawing.Color.Blue
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(330, 135)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(98, 17)
        Me.Command2.TabIndex = 230
        Me.Command2.Text = "Плита Max"
        Me.ToolTip1.SetToolTip(Me.Command2, "Проверка плитой части в направлении Mx")
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command2.Visible = False
        Me.Command7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.Enabled = False
        Me.Command7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(330, 168)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(119, 17)
        Me.Command7.TabIndex = 229
        Me.Command7.Text = "ПлитаXY Max"
        Me.ToolTip1.SetToolTip(Me.Command7, "Проверка плитой части в направлении Mx")
        Me.Command7.UseVisualStyleBackColor = False
        Me.Command7.Visible = False
        Me.Command9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.Location = New System.Drawing.Point(330, 150)
        Me.Command9.Name = "Command9"
        Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command9.Size = New System.Drawing.Size(98, 17)
        Me.Command9.TabIndex = 228
        Me.Command9.Text = "Плита Min"
        Me.ToolTip1.SetToolTip(Me.Command9, "Проверка плитой части в направлении My")
        Me.Command9.UseVisualStyleBackColor = False
        Me.Command9.Visible = False
        Me.Command10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command10.Enabled = False
        Me.Command10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(330, 185)
        Me.Command10.Name = "Command10"
        Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command10.Size = New System.Drawing.Size(119, 17)
        Me.Command10.TabIndex = 227
        Me.Command10.Text = "ПлитаXY Min"
        Me.ToolTip1.SetToolTip(Me.Command10, "Проверка плитой части в направлении My")
        Me.Command10.UseVisualStyleBackColor = False
        Me.Command10.Visible = False
        Me.Combo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.Combo10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo10.Items.AddRange(New Object() {"Все"})
        Me.Combo10.Location = New System.Drawing.Point(105, 126)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo10.Size = New System.Drawing.Size(52, 24)
        Me.Combo10.TabIndex = 234
        Me.ToolTip1.SetToolTip(Me.Combo10, "Комбинации, на которые выполнять расчет")
        Me._Text2_47.AcceptsReturn = True
        Me._Text2_47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_47.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_47.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_47, CType(47, Short))
        Me._Text2_47.Location = New System.Drawing.Point(206, 169)
        Me._Text2_47.MaxLength = 0
        Me._Text2_47.Name = "_Text2_47"
        Me._Text2_47.ReadOnly = True
        Me._Text2_47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_47.Size = New System.Drawing.Size(62, 23)
        Me._Text2_47.TabIndex = 206
        Me.ToolTip1.SetToolTip(Me._Text2_47, "допустимая мах вертикальная сила на сваю /мах боковая сила/max выдергивающая сил" & _
        "а/момент - являются кретериями при расчете - например: 100/6/15/2")
        Me.Command31.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.Command31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command31.Location = New System.Drawing.Point(6, 126)
        Me.Command31.Name = "Command31"
        Me.Command31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command31.Size = New System.Drawing.Size(98, 24)
        Me.Command31.TabIndex = 204
        Me.Command31.Text = "Нагрузки"
        Me.ToolTip1.SetToolTip(Me.Command31, "Комбинации нагрузок")
        Me.Command31.UseVisualStyleBackColor = False
        Me._Text2_40.AcceptsReturn = True
        Me._Text2_40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_40.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_40, CType(40, Short))
        Me._Text2_40.Location = New System.Drawing.Point(273, 33)
        Me._Text2_40.MaxLength = 0
        Me._Text2_40.Name = "_Text2_40"
        Me._Text2_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_40.Size = New System.Drawing.Size(44, 23)
        Me._Text2_40.TabIndex = 181
        Me._Text2_40.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text2_40, "Коэффициент длительной части")
        Me._Text2_41.AcceptsReturn = True
        Me._Text2_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text2_41.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_41, CType(41, Short))
        Me._Text2_41.Location = New System.Drawing.Point(273, 52)
        Me._Text2_41.MaxLength = 0
        Me._Text2_41.Name = "_Text2_41"
        Me._Text2_41.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
#End Region
End Class

Partial Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.LayerFirstMenuItem.Name = "_vrstv_0"
		Me.LayerFirstMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.LayerFirstMenuItem.Text = "2.5 (т/м3) - Объемный вес ж/б ростверка"
		Me.LayerMenuArray.SetIndex(Me.LayerSecondMenuItem, CType(1, Short))
		Me.LayerSecondMenuItem.Name = "_vrstv_1"
		Me.LayerSecondMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.LayerSecondMenuItem.Text = "2.5 (т/м3) - Объемный вес ж/б сваи"
		Me.LayerMenuArray.SetIndex(Me.LayerFourthMenuItem, CType(3, Short))
		Me.LayerFourthMenuItem.Name = "_vrstv_3"
		Me.LayerFourthMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.LayerFourthMenuItem.Text = "Показать комментарий"
		Me.LayerMenuArray.SetIndex(Me.LayerFifthMenuItem, CType(4, Short))
		Me.LayerFifthMenuItem.Name = "_vrstv_4"
		Me.LayerFifthMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.LayerFifthMenuItem.Text = "Запомнить комментарий"
		Me.LayerMenuArray.SetIndex(Me.LayerSeventhMenuItem, CType(6, Short))
		Me.LayerSeventhMenuItem.Name = "_vrstv_6"
		Me.LayerSeventhMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.LayerSeventhMenuItem.Text = "300 (мм) - Шаг сетки"
		Me.ViewMenuArray.SetIndex(Me.ViewFirstMenuItem, CType(0, Short))
		Me.ViewFirstMenuItem.Name = "_vvv_0"
		Me.ViewFirstMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.ViewFirstMenuItem.Text = "Вычисление Fu и Fd сваи при динамических испытаниях"
		Me.ViewMenuArray.SetIndex(Me.ViewSecondMenuItem, CType(1, Short))
		Me.ViewSecondMenuItem.Name = "_vvv_1"
		Me.ViewSecondMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.ViewSecondMenuItem.Text = "Вычисление Fu и Fd сваи по результатам зондирования"
		Me.UtilityMenuArray.SetIndex(Me._yuty_1, CType(1, Short))
		Me._yuty_1.Name = "_yuty_1"
		Me._yuty_1.ShortcutKeys = CType(System.Windows.Forms.Keys.Control + System.Windows.Forms.Keys.D, System.Windows.Forms.Keys)
		Me._yuty_1.Size = New System.Drawing.Size(533, 26)
		Me._yuty_1.Text = "Открыть DWG Конструктор "
		Me.UtilityMenuArray.SetIndex(Me._yuty_3, CType(3, Short))
		Me._yuty_3.Name = "_yuty_3"
		Me._yuty_3.Size = New System.Drawing.Size(533, 26)
		Me._yuty_3.Text = "Жесткостные характеристики"
		Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.MainMenu1.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.file_, Me.PsMenuItem, Me.OstMenuItem, Me.DopMenuItem, Me.m_svai, Me.HkhjdMenuItem, Me.SkvvaaMenuItem, Me.erfeh1, Me.shema, Me.m_podbor, Me.FgbrMenuItem, Me.KeyMenuItem, Me.SpMenuItem, Me.StopCalculationItem})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(1124, 28)
		Me.MainMenu1.TabIndex = 271
		Me.file_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.OfFirstMenuItem, Me.m_save_rezerv, Me.OfFirstSeparator, Me.FilterMenuItem, Me.OfFourthMenuItem, Me.OfFifthSeparator, Me.OfSixthMenuItem, Me.OfSeventhSeparator, Me.nagru, Me._yuty_0, Me._yuty_1, Me._yuty_2, Me._yuty_3, Me.ToolStripSeparator3, Me.WordMenu, Me.ToolStripSeparator6, Me.m_torev19, Me.ToolStripSeparator11, Me.m_papka, Me.m_papka1})
		Me.file_.Name = "file_"
		Me.file_.Size = New System.Drawing.Size(59, 24)
		Me.file_.Text = "Файл"
		Me.m_save_rezerv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.m_save_r0, Me.m_save_r1, Me.m_save_r2, Me.m_save_r3, Me.m_save_r4, Me.m_save_r5, Me.m_save_r6, Me.m_save_r7, Me.m_save_r8, Me.m_save_r9, Me.ToolStripSeparator17, Me.rezrv})
		Me.m_save_rezerv.Image = CType(resources.GetObject("m_save_rezerv.Image"), System.Drawing.Image)
		Me.m_save_rezerv.Name = "m_save_rezerv"
		Me.m_save_rezerv.Size = New System.Drawing.Size(533, 26)
		Me.m_save_rezerv.Text = "Резервные копии"
		Me.m_save_r0.Name = "m_save_r0"
		Me.m_save_r0.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r0.Text = "ToolStripMenuItem4"
		Me.m_save_r1.Name = "m_save_r1"
		Me.m_save_r1.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r1.Text = "ToolStripMenuItem5"
		Me.m_save_r2.Name = "m_save_r2"
		Me.m_save_r2.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r2.Text = "ToolStripMenuItem6"
		Me.m_save_r3.Name = "m_save_r3"
		Me.m_save_r3.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r3.Text = "ToolStripMenuItem7"
		Me.m_save_r4.Name = "m_save_r4"
		Me.m_save_r4.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r4.Text = "ToolStripMenuItem8"
		Me.m_save_r5.Name = "m_save_r5"
		Me.m_save_r5.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r5.Text = "ToolStripMenuItem9"
		Me.m_save_r6.Name = "m_save_r6"
		Me.m_save_r6.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r6.Text = "ToolStripMenuItem10"
		Me.m_save_r7.Name = "m_save_r7"
		Me.m_save_r7.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r7.Text = "ToolStripMenuItem11"
		Me.m_save_r8.Name = "m_save_r8"
		Me.m_save_r8.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r8.Text = "ToolStripMenuItem12"
		Me.m_save_r9.Name = "m_save_r9"
		Me.m_save_r9.Size = New System.Drawing.Size(673, 26)
		Me.m_save_r9.Text = "ToolStripMenuItem13"
		Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
		Me.ToolStripSeparator17.Size = New System.Drawing.Size(670, 6)
		Me.rezrv.Name = "rezrv"
		Me.rezrv.Size = New System.Drawing.Size(673, 26)
		Me.rezrv.Text = "9 - количество резервных копирований при сохранении файлов с расчетом (*.sv#)"
		Me.OfFirstSeparator.Name = "_of_2"
		Me.OfFirstSeparator.Size = New System.Drawing.Size(530, 6)
		Me.OfFifthSeparator.Name = "_of_5"
		Me.OfFifthSeparator.Size = New System.Drawing.Size(530, 6)
		Me.OfSeventhSeparator.Name = "_of_7"
		Me.OfSeventhSeparator.Size = New System.Drawing.Size(530, 6)
		Me.nagru.Name = "nagru"
		Me.nagru.Size = New System.Drawing.Size(533, 26)
		Me.nagru.Text = "Вставить таблицу нагрузок в автокад"
		Me._yuty_0.Name = "_yuty_0"
		Me._yuty_0.Size = New System.Drawing.Size(530, 6)
		Me._yuty_2.Name = "_yuty_2"
		Me._yuty_2.Size = New System.Drawing.Size(530, 6)
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(530, 6)
		Me.WordMenu.Image = CType(resources.GetObject("m_wrd.Image"), System.Drawing.Image)
		Me.WordMenu.Name = "m_wrd"
		Me.WordMenu.ShortcutKeys = CType(System.Windows.Forms.Keys.Control + System.Windows.Forms.Keys.W, System.Windows.Forms.Keys)
		Me.WordMenu.Size = New System.Drawing.Size(533, 26)
		Me.WordMenu.Text = "Полный отчет в WORD"
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(530, 6)
		Me.m_torev19.Image = CType(resources.GetObject("m_torev19.Image"), System.Drawing.Image)
		Me.m_torev19.Name = "m_torev19"
		Me.m_torev19.Size = New System.Drawing.Size(533, 26)
		Me.m_torev19.Text = "Установить плагин для Revit"
		Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
		Me.ToolStripSeparator11.Size = New System.Drawing.Size(530, 6)
		Me.m_papka.Image = CType(resources.GetObject("m_papka.Image"), System.Drawing.Image)
		Me.m_papka.Name = "m_papka"
		Me.m_papka.Size = New System.Drawing.Size(533, 26)
		Me.m_papka.Text = "Открыть рабочую папку программы"
		Me.m_papka1.Image = CType(resources.GetObject("m_papka1.Image"), System.Drawing.Image)
		Me.m_papka1.Name = "m_papka1"
		Me.m_papka1.Size = New System.Drawing.Size(533, 26)
		Me.m_papka1.Text = "Открыть общую рабочую папку программ ZENMETRO"
		Me.PsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ShowFirstMenuItem, Me.ShowSecondMenuItem, Me.ShowThirdSeparator, Me.ShowFourthMenuItem, Me.m_neviden, Me.m_neviden1})
		Me.PsMenuItem.Name = "ps"
		Me.PsMenuItem.Size = New System.Drawing.Size(120, 24)
		Me.PsMenuItem.Text = "Порядок свай"
		Me.ShowThirdSeparator.Name = "_sh_2"
		Me.ShowThirdSeparator.Size = New System.Drawing.Size(528, 6)
		Me.m_neviden.Image = CType(resources.GetObject("m_neviden.Image"), System.Drawing.Image)
		Me.m_neviden.Name = "m_neviden"
		Me.m_neviden.Size = New System.Drawing.Size(531, 26)
		Me.m_neviden.Text = "не видем - храним картинку"
		Me.m_neviden.Visible = False
		Me.m_neviden1.Image = CType(resources.GetObject("m_neviden1.Image"), System.Drawing.Image)
		Me.m_neviden1.Name = "m_neviden1"
		Me.m_neviden1.Size = New System.Drawing.Size(531, 26)
		Me.m_neviden1.Text = "не видем - храним картинку"
		Me.m_neviden1.Visible = False
		Me.OstMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ProfileFirstMenuItem, Me.ProfileSecondMenuItem, Me.ProfileThirdMenuItem, Me.ProfileFourthMenuItem})
		Me.OstMenuItem.Name = "ost"
		Me.OstMenuItem.Size = New System.Drawing.Size(157, 24)
		Me.OstMenuItem.Text = "Отношение сторон"
		Me.DopMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.LayerFirstMenuItem, Me.LayerSecondMenuItem, Me.LayerThirdSeparator, Me.LayerFourthMenuItem, Me.LayerFifthMenuItem, Me.LayerSixthSeparator, Me.LayerSeventhMenuItem, Me.LayerEighthSeparator, Me.ViewFirstMenuItem, Me.ViewSecondMenuItem, Me.rferfer, Me.m_anker, Me.IndirectReinforcementItem, Me.chistizgib, Me.ererw, Me.FgdafgSeparator, Me.CheckedMenuItem, Me.HrthrSeparator, Me.PzychMenuItem, Me.RgrtgrhySeparator, Me.KprMenuItem, Me.UyjySeparator, Me.CombinedModeItem, Me.FileFirstSeparator, Me.FdMenuOne, Me.FdMenuTwo, Me.FileFourthSeparator, Me.FdMenuItem, Me.ToolStripSeparator1, Me.m_sort, Me.ToolStripSeparator2, Me.m_vich, Me.m_vich1, Me.ToolStripSeparator12, Me.m_jestk, Me.m_moment_plita, Me.m_q_sp63, Me.ToolStripSeparator5, Me.m_pr63})
		Me.DopMenuItem.Name = "dop"
		Me.DopMenuItem.Size = New System.Drawing.Size(134, 24)
		Me.DopMenuItem.Text = "Дополнительно"
		Me.LayerThirdSeparator.Name = "_vrstv_2"
		Me.LayerThirdSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.LayerSixthSeparator.Name = "_vrstv_5"
		Me.LayerSixthSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.LayerEighthSeparator.Name = "_vrstv_7"
		Me.LayerEighthSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.rferfer.Name = "rferfer"
		Me.rferfer.Size = New System.Drawing.Size(1074, 6)
		Me.m_anker.Checked = True
		Me.m_anker.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_anker.Name = "m_anker"
		Me.m_anker.Size = New System.Drawing.Size(1077, 26)
		Me.m_anker.Text = "Выполнять расчет достаточности анкеровки нижней сетки в плитной части"
		Me.IndirectReinforcementItem.Checked = True
		Me.IndirectReinforcementItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.IndirectReinforcementItem.Name = "kkkaaa"
		Me.IndirectReinforcementItem.Size = New System.Drawing.Size(1077, 26)
		Me.IndirectReinforcementItem.Text = "Выполнять расчет на косвенное армирование подколонника"
		Me.chistizgib.Name = "chistizgib"
		Me.chistizgib.Size = New System.Drawing.Size(1077, 26)
		Me.chistizgib.Text = "Выполнять расчет внецентренно сжатого подколонника на чистый изгиб"
		Me.chistizgib.Visible = False
		Me.ererw.Checked = True
		Me.ererw.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ererw.Name = "ererw"
		Me.ererw.Size = New System.Drawing.Size(1077, 26)
		Me.ererw.Text = "Всегда армировать подколонник (исключать бетонные сечения)"
		Me.FgdafgSeparator.Name = "fgdafg"
		Me.FgdafgSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.CheckedMenuItem.Checked = True
		Me.CheckedMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckedMenuItem.Name = "iejj"
		Me.CheckedMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.CheckedMenuItem.Text = "Полезная нагрузка может иметь нулевое значение"
		Me.HrthrSeparator.Name = "hrthr"
		Me.HrthrSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.PzychMenuItem.Name = "pzych"
		Me.PzychMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.PzychMenuItem.Text = "Просмотр расчета значения Yч для текущей марки ростверка (как для условного фундамента)"
		Me.RgrtgrhySeparator.Name = "rgrtgrhy"
		Me.RgrtgrhySeparator.Size = New System.Drawing.Size(1074, 6)
		Me.KprMenuItem.Name = "kpr"
		Me.KprMenuItem.Size = New System.Drawing.Size(1077, 26)
		Me.KprMenuItem.Text = "1.15/1.15/1.15/1.15 - Коэффициенты привидения расчетной нагрузки к нормативной (N/M/T/Полез.)"
		Me.UyjySeparator.Name = "uyjy"
		Me.UyjySeparator.Size = New System.Drawing.Size(1074, 6)
		Me.CombinedModeItem.Checked = True
		Me.CombinedModeItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CombinedModeItem.Name = "woeiwe"
		Me.CombinedModeItem.Size = New System.Drawing.Size(1077, 26)
		Me.CombinedModeItem.Text = "Учитывать разнонаправленность момента и боковой силы"
		Me.CombinedModeItem.Visible = False
		Me.FileFirstSeparator.Name = "_m_fd_0"
		Me.FileFirstSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.FileFirstSeparator.Visible = False
		Me.FileFourthSeparator.Name = "_m_fd_3"
		Me.FileFourthSeparator.Size = New System.Drawing.Size(1074, 6)
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(1074, 6)
		Me.m_sort.Image = CType(resources.GetObject("m_sort.Image"), System.Drawing.Image)
		Me.m_sort.Name = "m_sort"
		Me.m_sort.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.D, System.Windows.Forms.Keys)
		Me.m_sort.Size = New System.Drawing.Size(1077, 26)
		Me.m_sort.Text = "Используемый сортамент арматуры по диаметрам"
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(1074, 6)
		Me.m_vich.CheckOnClick = True
		Me.m_vich.Name = "m_vich"
		Me.m_vich.Size = New System.Drawing.Size(1077, 26)
		Me.m_vich.Text = "Вычитать из заданного значения R значение отрицательной силы трения от осадки околосвайного грунта, полученное расчетом ( Pn  / 1.2 )"
		Me.m_vich1.CheckOnClick = True
		Me.m_vich1.Name = "m_vich1"
		Me.m_vich1.Size = New System.Drawing.Size(1077, 26)
		Me.m_vich1.Text = "Вычитать из заданного значения R значение ( 0.5 * fi  / 1.2 ) для набухающих грунтов"
		Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
		Me.ToolStripSeparator12.Size = New System.Drawing.Size(1074, 6)
		Me.m_jestk.Checked = True
		Me.m_jestk.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_jestk.Image = CType(resources.GetObject("m_jestk.Image"), System.Drawing.Image)
		Me.m_jestk.Name = "m_jestk"
		Me.m_jestk.Size = New System.Drawing.Size(1077, 26)
		Me.m_jestk.Text = "Контролировать жесткость плитной части ростверка"
		Me.m_moment_plita.Image = CType(resources.GetObject("m_moment_plita.Image"), System.Drawing.Image)
		Me.m_moment_plita.Name = "m_moment_plita"
		Me.m_moment_plita.Size = New System.Drawing.Size(1077, 26)
		Me.m_moment_plita.Text = "Изгибающий момент в плитной части всегда вычислять по оси подколонника"
		Me.m_q_sp63.Checked = True
		Me.m_q_sp63.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_q_sp63.Name = "m_q_sp63"
		Me.m_q_sp63.Size = New System.Drawing.Size(1077, 26)
		Me.m_q_sp63.Text = "Выполнять для плитной части проверку Qx/Qx,ult + Qy/Qy,ult <=1 (СП63.13330.2018 п.8.1.55)"
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(1074, 6)
		Me.m_pr63.Checked = True
		Me.m_pr63.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_pr63.Name = "m_pr63"
		Me.m_pr63.Size = New System.Drawing.Size(1077, 26)
		Me.m_pr63.Text = "Принимать MIN % армирования по СП63.13330.2018"
		Me.m_svai.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.DrivenPileItem, Me.BoredPileItem, Me.WellCrushMenu, Me.ToolStripSeparator13, Me.rfefwe, Me.ToolStripSeparator14, Me.m_contr_zasch, Me.m_contr_zadel, Me.ToolStripSeparator18, Me.m_ispitan})
		Me.m_svai.Name = "m_svai"
		Me.m_svai.Size = New System.Drawing.Size(57, 24)
		Me.m_svai.Text = "Сваи"
		Me.DrivenPileItem.Checked = True
		Me.DrivenPileItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.DrivenPileItem.Name = "svkv"
		Me.DrivenPileItem.Size = New System.Drawing.Size(914, 26)
		Me.DrivenPileItem.Text = "Сваи квадратные забивные"
		Me.BoredPileItem.Name = "svkr"
		Me.BoredPileItem.Size = New System.Drawing.Size(914, 26)
		Me.BoredPileItem.Text = "Сваи круглые буронабивные"
		Me.WellCrushMenu.CheckOnClick = True
		Me.WellCrushMenu.Name = "m_svkv_vdavl"
		Me.WellCrushMenu.Size = New System.Drawing.Size(914, 26)
		Me.WellCrushMenu.Text = "Погружение забивных свай вдавливанием"
		Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
		Me.ToolStripSeparator13.Size = New System.Drawing.Size(911, 6)
		Me.rfefwe.Name = "rfefwe"
		Me.rfefwe.Size = New System.Drawing.Size(914, 26)
		Me.rfefwe.Text = "Допускать MIN расстояние между осями забивных свай-стоек 1.5d"
		Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
		Me.ToolStripSeparator14.Size = New System.Drawing.Size(911, 6)
		Me.m_contr_zasch.Checked = True
		Me.m_contr_zasch.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_contr_zasch.Name = "m_contr_zasch"
		Me.m_contr_zasch.Size = New System.Drawing.Size(914, 26)
		Me.m_contr_zasch.Text = "Контролировать защемление сваи в грунте (L1 < Длина сваи)        [ L1 вычисляется по формуле 7.1 СП24.13333.2021 ] "
		Me.m_contr_zadel.Checked = True
		Me.m_contr_zadel.CheckState = System.Windows.Forms.CheckState.Checked
		Me.m_contr_zadel.Name = "m_contr_zadel"
		Me.m_contr_zadel.Size = New System.Drawing.Size(914, 26)
		Me.m_contr_zadel.Text = "Контролировать защемление сваи в грунте по построению эпюры усилий в теле сваи"
		Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
		Me.ToolStripSeparator18.Size = New System.Drawing.Size(911, 6)
		Me.m_ispitan.Image = CType(resources.GetObject("m_ispitan.Image"), System.Drawing.Image)
		Me.m_ispitan.Name = "m_ispitan"
		Me.m_ispitan.Size = New System.Drawing.Size(914, 26)
		Me.m_ispitan.Text = "Определить количество испытаний"
		Me.HkhjdMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.MksewjiMenuItem1, Me.MksewjiMenuItem, Me.JhbjhSeparator, Me.DetailMenuItem, Me.TgrtSeparator, Me.RfweMenuItem})
		Me.HkhjdMenuItem.Name = "hkhjd"
		Me.HkhjdMenuItem.Size = New System.Drawing.Size(89, 24)
		Me.HkhjdMenuItem.Text = "Трещины"
		Me.MksewjiMenuItem1.Name = "mksewji1"
		Me.MksewjiMenuItem1.Size = New System.Drawing.Size(631, 26)
		Me.MksewjiMenuItem1.Text = "0.4 (мм) - Допустимая ширина непродолжительного раскрытия"
		Me.MksewjiMenuItem.Name = "mksewji"
		Me.MksewjiMenuItem.Size = New System.Drawing.Size(631, 26)
		Me.MksewjiMenuItem.Text = "0.3 (мм) - Допустимая ширина продолжительного раскрытия"
		Me.JhbjhSeparator.Name = "jhbjh"
		Me.JhbjhSeparator.Size = New System.Drawing.Size(628, 6)
		Me.DetailMenuItem.Checked = True
		Me.DetailMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.DetailMenuItem.Name = "tyjt"
		Me.DetailMenuItem.Size = New System.Drawing.Size(631, 26)
		Me.DetailMenuItem.Text = "Выполнять расчет на трещинообразование"
		Me.TgrtSeparator.Name = "tgrt"
		Me.TgrtSeparator.Size = New System.Drawing.Size(628, 6)
		Me.RfweMenuItem.Name = "rfwe"
		Me.RfweMenuItem.Size = New System.Drawing.Size(631, 26)
		Me.RfweMenuItem.Text = "Выполнять расчет на трещинообразование на особое сочетание (сейсмика)"
		Me.SkvvaaMenuItem.Name = "skvvaa"
		Me.SkvvaaMenuItem.Size = New System.Drawing.Size(95, 24)
		Me.SkvvaaMenuItem.Text = "Скважины"
		Me.erfeh1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me._erfeh_1, Me._erfeh_2, Me._erfeh_3, Me._erfeh_4})
		Me.erfeh1.Name = "erfeh1"
		Me.erfeh1.Size = New System.Drawing.Size(72, 24)
		Me.erfeh1.Text = "Осадка"
		Me._erfeh_2.Name = "_erfeh_2"
		Me._erfeh_2.Size = New System.Drawing.Size(735, 6)
		Me.shema.Name = "shema"
		Me.shema.Size = New System.Drawing.Size(66, 24)
		Me.shema.Text = "Схема"
		Me.m_podbor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me._m_podbor1_1, Me._m_podbor1_2, Me._m_podbor1_3, Me._m_podbor1_4, Me._m_podbor1_5, Me._m_podbor1_6, Me._m_podbor1_7, Me._m_podbor1_8, Me._m_podbor1_9, Me._m_podbor1_10, Me._m_podbor1_11, Me._m_podbor1_12, Me.ToolStripSeparator10, Me.m_karst, Me.m_karst_d, Me.m_karst_r, Me.m_karst_cil})
		Me.m_podbor.Name = "m_podbor"
		Me.m_podbor.Size = New System.Drawing.Size(117, 24)
		Me.m_podbor.Text = "Подбор куста"
		Me._m_podbor1_5.Name = "_m_podbor1_5"
		Me._m_podbor1_5.Size = New System.Drawing.Size(681, 6)
		Me._m_podbor1_7.Name = "_m_podbor1_7"
		Me._m_podbor1_7.Size = New System.Drawing.Size(681, 6)
		Me._m_podbor1_11.Name = "_m_podbor1_11"
		Me._m_podbor1_11.Size = New System.Drawing.Size(681, 6)
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		Me.ToolStripSeparator10.Size = New System.Drawing.Size(681, 6)
		Me.m_karst.Name = "m_karst"
		Me.m_karst.Size = New System.Drawing.Size(684, 26)
		Me.m_karst.Text = "Подбирать куст с учетом заданного размера участка карстовой деформации"
		Me.m_karst_d.Name = "m_karst_d"
		Me.m_karst_d.Size = New System.Drawing.Size(684, 26)
		Me.m_karst_d.Text = "2.0 - Диаметр участка карстовой деформации, м"
		Me.m_karst_r.Name = "m_karst_r"
		Me.m_karst_r.Size = New System.Drawing.Size(684, 26)
		Me.m_karst_r.Text = "0.5 - Минимальное расстояние от края свая до границы участка, м"
		Me.m_karst_cil.Name = "m_karst_cil"
		Me.m_karst_cil.Size = New System.Drawing.Size(684, 26)
		Me.m_karst_cil.Text = "Подбирать куст с учетом расчета устойчивости цилиндра грунта"
		Me.m_karst_cil.Visible = False
		Me.FgbrMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.GbfdsMenuItem0, Me.GbfdsMenuItem1, Me.GbfdsMenuItem2, Me.GbfdsSeparator3, Me.GbfdsMenuItem4, Me.GbfdsMenuItem5, Me.GbfdsSeparator6, Me.GbfdsMenuItem7, Me.GbfdsMenuItem8, Me.GbfdsSeparator9, Me.GbfdsMenuItem10, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator4, Me.ToolStripMenuItem3, Me.m_info_lic, Me.ToolStripSeparator15, Me.m_astra, Me.ToolStripSeparator16, Me.m_proxy, Me.ToolStripSeparator19, Me.m_color, Me.ToolStripSeparator20, Me.m_telegram})
		Me.FgbrMenuItem.Name = "fgbr"
		Me.FgbrMenuItem.Size = New System.Drawing.Size(83, 24)
		Me.FgbrMenuItem.Text = "Помощь"
		Me.GbfdsSeparator3.Name = "_gbfds_3"
		Me.GbfdsSeparator3.Size = New System.Drawing.Size(620, 6)
		Me.GbfdsSeparator3.Visible = False
		Me.GbfdsSeparator6.Name = "_gbfds_6"
		Me.GbfdsSeparator6.Size = New System.Drawing.Size(620, 6)
		Me.GbfdsSeparator9.Name = "_gbfds_9"
		Me.GbfdsSeparator9.Size = New System.Drawing.Size(620, 6)
		Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(623, 26)
		Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Visible = False
		Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(623, 26)
		Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Visible = False
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(620, 6)
		Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
		Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
		Me.ToolStripMenuItem3.Size = New System.Drawing.Size(623, 26)
		Me.ToolStripMenuItem3.Text = "Лицензионное соглашение"
		Me.m_info_lic.Image = CType(resources.GetObject("m_info_lic.Image"), System.Drawing.Image)
		Me.m_info_lic.Name = "m_info_lic"
		Me.m_info_lic.Size = New System.Drawing.Size(623, 26)
		Me.m_info_lic.Text = "Информация о лицензии"
		Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
		Me.ToolStripSeparator15.Size = New System.Drawing.Size(620, 6)
		Me.m_astra.CheckOnClick = True
		Me.m_astra.Image = CType(resources.GetObject("m_astra.Image"), System.Drawing.Image)
		Me.m_astra.Name = "m_astra"
		Me.m_astra.Size = New System.Drawing.Size(623, 26)
		Me.m_astra.Text = "Работаю на ОС Astra Linux"
		Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
		Me.ToolStripSeparator16.Size = New System.Drawing.Size(620, 6)
		Me.m_proxy.Image = CType(resources.GetObject("m_proxy.Image"), System.Drawing.Image)
		Me.m_proxy.Name = "m_proxy"
		Me.m_proxy.Size = New System.Drawing.Size(623, 26)
		Me.m_proxy.Text = "Настройки прокси-сервера"
		Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
		Me.ToolStripSeparator19.Size = New System.Drawing.Size(620, 6)
		Me.m_color.Image = CType(resources.GetObject("m_color.Image"), System.Drawing.Image)
		Me.m_color.Name = "m_color"
		Me.m_color.Size = New System.Drawing.Size(623, 26)
		Me.m_color.Text = "Изменение цветовой гаммы главного окна"
		Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
		Me.ToolStripSeparator20.Size = New System.Drawing.Size(620, 6)
		Me.m_telegram.Image = CType(resources.GetObject("m_telegram.Image"), System.Drawing.Image)
		Me.m_telegram.Name = "m_telegram"
		Me.m_telegram.Size = New System.Drawing.Size(623, 26)
		Me.m_telegram.Text = "Чат пользователей в Telegram"
		Me.KeyMenuItem.BackColor = System.Drawing.Color.Red
		Me.KeyMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.m_kl_ish, Me.ToolStripSeparator7, Me.m_kl_loc, Me.ToolStripSeparator9, Me.m_kl_reg, Me.ToolStripSeparator8, Me.m_kl_dir})
		Me.KeyMenuItem.Name = "kl"
		Me.KeyMenuItem.Size = New System.Drawing.Size(60, 24)
		Me.KeyMenuItem.Text = "Ключ"
		Me.m_kl_ish.Image = My.Resources.Resources.file_new
		Me.m_kl_ish.Name = "m_kl_ish"
		Me.m_kl_ish.Size = New System.Drawing.Size(328, 26)
		Me.m_kl_ish.Text = "Исходящий ключ"
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(325, 6)
		Me.m_kl_loc.Image = My.Resources.Resources.password_key_9431
		Me.m_kl_loc.Name = "m_kl_loc"
		Me.m_kl_loc.Size = New System.Drawing.Size(328, 26)
		Me.m_kl_loc.Text = "Регистрация локального ключа"
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		Me.ToolStripSeparator9.Size = New System.Drawing.Size(325, 6)
		Me.m_kl_reg.Image = My.Resources.Resources.www_link
		Me.m_kl_reg.Name = "m_kl_reg"
		Me.m_kl_reg.Size = New System.Drawing.Size(328, 26)
		Me.m_kl_reg.Text = "Регистрация интернет-ключа"
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		Me.ToolStripSeparator8.Size = New System.Drawing.Size(325, 6)
		Me.m_kl_dir.Image = My.Resources.Resources.folder
		Me.m_kl_dir.Name = "m_kl_dir"
		Me.m_kl_dir.Size = New System.Drawing.Size(328, 26)
		Me.m_kl_dir.Text = "Открыть папку с файлами ключей"
		Me.SpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.SpSubMenuItem0, Me.SpSubMenuItem1})
		Me.SpMenuItem.Image = CType(resources.GetObject("m_sp.Image"), System.Drawing.Image)
		Me.SpMenuItem.Name = "m_sp"
		Me.SpMenuItem.Size = New System.Drawing.Size(79, 24)
		Me.SpMenuItem.Text = "СП63"
		Me.SpMenuItem.Visible = False
		Me.StopCalculationItem.Name = "Stop_1"
		Me.StopCalculationItem.Size = New System.Drawing.Size(127, 24)
		Me.StopCalculationItem.Text = "СТОП РАСЧЕТ !"
		Me.Timer20.Interval = 5000
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1124, 763)
		Me.Controls.Add(Me.Frame13)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me._Label3_4)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(15, -81)
		Me.MaximizeBox = False
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "ZENMETRO - Ростверк"
		CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1_.ResumeLayout(False)
		Me.Picture1_.PerformLayout()
		CType(Me._Image2_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image2_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image2_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SysInfo1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image4_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image4_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image4_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image4_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image4_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image4_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame13.ResumeLayout(False)
		Me.Frame13.PerformLayout()
		Me.Frame24.ResumeLayout(False)
		Me.Frame23.ResumeLayout(False)
		Me.Frame23.PerformLayout()
		CType(Me.PlotBox, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame22.ResumeLayout(False)
		Me.Frame21.ResumeLayout(False)
		CType(Me.PileGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame18.ResumeLayout(False)
		CType(Me._Image2_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image2_4, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Frame16_1.ResumeLayout(False)
		Me._Frame16_1.PerformLayout()
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		CType(Me._Image2_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image2_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._Image2_3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me._Frame16_0.ResumeLayout(False)
		Me._Frame16_0.PerformLayout()
		CType(Me.MS7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Combo12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command30, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command46, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command48, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Frame16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text71, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Timer17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.erfeh, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GbfdsMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FileMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.m_podbor1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RecentMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SpecialMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.of_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MenuItems, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ArrangementMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayerMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ViewMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.UtilityMenuArray, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class

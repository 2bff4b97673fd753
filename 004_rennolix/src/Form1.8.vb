Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PileGrid.Row selects the row of nkif that supplies the compressible depth shown for info6 =
    ''' 5. The figure therefore follows whichever grid row is current when the messages appear.
    ''' </summary>
    Public WithEvents PileGrid As AxMSFlexGridLib.AxMSFlexGrid


    ''' <summary>
    ''' Вывод информации
    ''' </summary>
    Private Sub Command43_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command43.Click
        ' The flags are read one after another in a fixed order: info3, info1, info4, info5,
        ' NnZIndex, NnWIndex, info6, info7, info8, info9, info10, info11. Each MsgBox is modal, so
        ' the user closes them one at a time in that order. A flag value with no matching Case
        ' shows nothing.
        Select Case info3
            ' The handler only reads the flags and never resets them, so clicking the button again
            ' repeats the same messages until other code changes the values. A value of 0 matches
            ' no Case in any block and is silent. For info3, value 1 means the borehole layers
            ' stop too shallow for the settlement of the soil around the pile, and the text asks
            ' the user to add deeper layers.
            Case 1
                MsgBox("Заданный набор грунтовых слоев в скважине недостаточен по глубине для выполнения расчета осадки околосвайного грунта, необходимо дополнить состав скважины на большую глубину.", MsgBoxStyle.Exclamation, "Осадка околосвайного грунта")
            Case 2
                ' Value 2 is a general failure of the same settlement calculation. Its Critical
                ' style gives an error icon, while the shortfall above uses the Exclamation
                ' warning icon.
                MsgBox("Ошибка при расчете осадки околосвайного грунта.", MsgBoxStyle.Critical, "Ошибка")
        End Select
        ' The norm-dependent cases test PileCapacityForm.SnipStandardItem and PileCapacityForm.AltHelpMenuItem separately, not as an either-or
        ' choice. If both are checked, both texts are shown. If neither is checked, such a case
        ' shows no message at all.
        Select Case info1
            ' Flag 1 reports that a bored friction pile is not embedded far enough into its
            ' bearing layer. The required depth is at least one pile diameter, or the enlargement
            ' diameter if there is one, and never less than 2 m. For example, a 0.8 m pile still
            ' needs 2 m, while a 2.5 m enlargement needs 2.5 m.
            Case 1
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Не соблюдены требования примечания к п.4.7 СНиП 2.02.03-85: заглубление висячих буровых (буронабивных) свай в грунт, принятый за основание их нижних концов, не менее чем на диаметр сваи (или уширения для сваи с уширением), но не менее чем на 2 м", MsgBoxStyle.Exclamation, "Требования СНиП") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Не соблюдены требования примечания 1 к п.7.2.11 СП 24.13330.2021: заглубление висячих буровых (буронабивных) свай в грунт, принятый за основание их нижних концов, не менее чем на диаметр сваи (или уширения для сваи с уширением), но не менее чем на 2 м", MsgBoxStyle.Exclamation, "Требования СП24") '- НОРМОЗАВИСИМО
            Case 2
                ' Flag 2 is a geometry error: the pile toe lies above the borehole head. It is
                ' reported under any norm.
                MsgBox("Низ свай выше устья скважины.", MsgBoxStyle.Critical, "Ошибка")
            Case 3
                ' The GoTo jumps to the label at the end of this Case block. With SP24 selected,
                ' the SP50-102-2003 text is skipped and flag 3 shows nothing. Labels must be
                ' unique within a procedure, which is why cases 30 and 31 use different names.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then GoTo M370
                ' This requirement covers piles in rows with cluster loads up to 3 MN, where
                ' exploration must reach at least 5 m below the pile toes. Flags 30 and 31 cover
                ' the larger pile fields and loads.
                MsgBox("Нарушено требование СП50-102-2003 п.5.12: Глубина инженерно-геологических выработок должна быть не менее чем на 5м ниже проектируемой глубины заложения нижних концов свай при их рядовом расположении и нагрузках на куст свай до 3МН.", MsgBoxStyle.Critical, "Нарушение требований СП50-102-2003")
' A Case block in VB never falls through, so control that reaches this empty label goes on to End
' Select and not into Case 4.
M370:
            Case 4
                ' Flags 4 and 5 mean a required choice for a bored pile, its type or its
                ' concreting method, was left unset.
                MsgBox("Не задан тип буронабивной сваи.", MsgBoxStyle.Critical, "Ошибка")
            Case 5
                MsgBox("Не задан способ бетонирования буронабивной сваи.", MsgBoxStyle.Critical, "Ошибка")
            Case 6
                ' The pile is reported when its length is equal to or greater than the borehole
                ' depth, not only when it is longer.
                MsgBox("Длина сваи превысила или равна глубине скважины.", MsgBoxStyle.Critical, "Ошибка")
            Case 7
                ' Flags 7 to 9 concern how the pile is classed. A pile resting on rock cannot be a
                ' friction pile, R must be entered by hand when it cannot be found automatically,
                ' and forcing end-bearing behaviour is allowed only for driven piles.
                MsgBox("Свая опирается в скальный грунт и не может быть висячей.", MsgBoxStyle.Critical, "Висячая свая")
            Case 8
                MsgBox("Автоматическое определение R невозможно. Задайте значение R грунта под нижним концом сваи.", MsgBoxStyle.Critical, "Свая-стойка")
            Case 9
                MsgBox("Принудительно задавать сваи-стойки можно только для забивных свай.", MsgBoxStyle.Critical, "Свая-стойка")
            Case 10
                ' Flags 10 to 15 are the seismic checks. Each norm cites its own clause for the
                ' same limit, which here is a minimum embedment of 4 m.
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.11.11 СНиП 2.02.03-85 при сейсмике заглубление сваи в грунт должно быть не менее 4м.", MsgBoxStyle.Critical, "Заглубление свай") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.12.13 СП 24.13330.2021 при сейсмике заглубление сваи в грунт должно быть не менее 4м.", MsgBoxStyle.Critical, "Заглубление свай") '- НОРМОЗАВИСИМО
            Case 11
                ' Under seismic loading the pile may not bear on silty clay soils with a liquidity
                ' index IL above 0.5.
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.11.10 СНиП 2.02.03-85 при сейсмике не допускается опирание свай на пылевато-глинистые грунты с IL>0.5.", MsgBoxStyle.Critical, "Опирание свай") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.12.12 СП 24.13330.2021 при сейсмике не допускается опирание свай на пылевато-глинистые грунты с IL>0.5.", MsgBoxStyle.Critical, "Опирание свай") '- НОРМОЗАВИСИМО
            ' Values 12 and 13 produce the same text, and so do 14 and 15.
            Case 12, 13
                ' This pair forbids bearing on loose water-saturated sand under seismic loading.
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.11.10 СНиП 2.02.03-85 при сейсмике не допускается опирание свай на рыхлые водонасыщенные песчаные грунты.", MsgBoxStyle.Critical, "Опирание свай") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.12.12 СП 24.13330.2021 при сейсмике не допускается опирание свай на рыхлые водонасыщенные песчаные грунты.", MsgBoxStyle.Critical, "Опирание свай") '- НОРМОЗАВИСИМО
            Case 14, 15
                ' When the toe rests on water-saturated sand of medium density under seismic
                ' loading, the minimum embedment rises from 4 m to 8 m.
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.11.11 СНиП 2.02.03-85 при сейсмике заглубление сваи в грунт с опиранием на водонасыщенные песчаные грунты средней плотности должно быть не менее 8м.", MsgBoxStyle.Critical, "Заглубление свай") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.12.13 СП 24.13330.2021 при сейсмике заглубление сваи в грунт с опиранием на водонасыщенные песчаные грунты средней плотности должно быть не менее 8м.", MsgBoxStyle.Critical, "Заглубление свай") '- НОРМОЗАВИСИМО
            Case 16
                ' The SNiP text appears whatever pile type is checked. Under SP24 the cited clause
                ' differs: driven piles get a static-test requirement, bored piles get a
                ' prohibition.
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.4.3 для забивных свай, опирающихся нижним концом на рыхлые песчаные грунты, несущую способность следует определять по результатам статических испытаний свай.", MsgBoxStyle.Information, "Рыхлые пески") '- НОРМОЗАВИСИМО
                ' DrivenPileItem and BoredPileItem are named without the PileCapacityForm prefix,
                ' unlike the norm items. VB's And evaluates both operands, and on these Boolean
                ' comparisons it gives the same result as AndAlso. If both pile items are checked,
                ' both SP24 texts appear.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True And DrivenPileItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.7.2.5 СП24.13330.2021 для забивных свай, опирающихся нижним концом на рыхлые песчаные грунты, несущую способность следует определять по результатам статических испытаний свай.", MsgBoxStyle.Information, "Рыхлые пески") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True And BoredPileItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.8.14 СП24.13330.2021 опирание нижних концов буровых свай на рыхлые пески не допускается.", MsgBoxStyle.Information, "Рыхлые пески") '- НОРМОЗАВИСИМО
            Case 17
                ' Flag 17 repeats the pattern of flag 16 for silty clay soils with IL above 0.6.
                ' Under SP24 the bored-pile text joins two clauses: a static-test requirement and
                ' a recommendation against such bearing.
                If (PileCapacityForm.SnipStandardItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.4.3 для забивных свай, опирающихся нижним концом на пылевато-глинистые грунты с IL>0.6, несущую способность следует определять по результатам статических испытаний свай.", MsgBoxStyle.Information, "Пылевато-глинистые грунты") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True And DrivenPileItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.7.2.5 СП24.13330.2021 для забивных свай, опирающихся нижним концом на пылевато-глинистые грунты с IL>0.6, несущую способность следует определять по результатам статических испытаний свай.", MsgBoxStyle.Information, "Пылевато-глинистые грунты") '- НОРМОЗАВИСИМО
                If (PileCapacityForm.AltHelpMenuItem.Checked = True And BoredPileItem.Checked = True) Then MsgBox("Внимание! Согласно требований п.7.2.14 СП24.13330.2021 для набивных и буровых сввай, опирающихся нижним концом на пылевато-глинистые грунты с IL>0.6, несущую способность следует определять по результатам статических испытаний свай. Согласно требований п.8.14 СП24.13330.2021 опирание нижних концов буровых свай на глинистые грунты с IL>0.6 не рекомендуется.", MsgBoxStyle.Information, "Пылевато-глинистые грунты") '- НОРМОЗАВИСИМО
            Case 18
                ' Flag 18 is a general runtime failure of the capacity calculation, and the text
                ' asks the user to check the input data.
                MsgBox("Ошибка во время вычислений несущей способности сваи по грунту, проверьте корректность исходных данных.", MsgBoxStyle.Critical, "Ошибка исполнения")
            Case 19
                ' The stability check of the soil around the pile needs the last load combination
                ' to be the permanent-load case. Flag 19 reports that it is missing.
                MsgBox("В комбинациях нагрузок не задана последняя от постоянных нагрузок - необходима для корректного расчета устойчивости грунтового основания вокруг сваи.", MsgBoxStyle.Critical, "Проверка устойчивости основания")
            Case 20
                ' Flags 20 and 21 both concern boreholes: 20 means their data is invalid, and 21
                ' means none was defined.
                MsgBox("Неверные исходные данные по скважинам !", MsgBoxStyle.Exclamation, "Скважины")
            Case 21
                MsgBox("Не задано ни одной скважины !", MsgBoxStyle.Exclamation, "Скважины")
            Case 22
                ' The level of the cap's base must lie within the artificial fill layer.
                MsgBox("Отметка подошвы ростверка должна находиться в искусственной засыпке.", MsgBoxStyle.Critical, "Искуственная засыпка")
            Case 23
                ' When the reduced embedment depth is below 0.5, the coefficients A0, B0 and C0
                ' are taken at 0.5. For example, a reduced depth of 0.3 is treated as 0.5 when
                ' reading them.
                MsgBox("Внимание! Приведенная глубина погружения сваи меньше 0.5. Значения коэффициентов А0, В0 и С0 приняты по таблице 5 приложения 1 к СНиП 2.02.03-85 для глубины 0.5.", MsgBoxStyle.Critical, "Приведенная глубина")
            Case 24
                MsgBox("Внимание! Расчетом получено нулевое значение коэффициента пропорциональности.", MsgBoxStyle.Critical, "Коэффициент пропорциональности") '- НОРМОЗАВИСИМО
            ' Flag 25 combines flags 24 and 23 and shows both texts, the zero coefficient first.
            Case 25
                MsgBox("Внимание! Расчетом получено нулевое значение коэффициента пропорциональности.", MsgBoxStyle.Critical, "Коэффициент пропорциональности") '- НОРМОЗАВИСИМО
                MsgBox("Внимание! Приведенная глубина погружения сваи меньше 0.5. Значения коэффициентов А0, В0 и С0 приняты по таблице 5 приложения 1 к СНиП 2.02.03-85 для глубины 0.5.", MsgBoxStyle.Critical, "Приведенная глубина") '- НОРМОЗАВИСИМО
            Case 26
                ' Flags 26 and 27 reject an invalid leader-hole depth and an invalid depth for
                ' counting negative skin friction.
                MsgBox("Неверное значение глубины лидерной скважины.", MsgBoxStyle.Critical, "Лидерные скважины")
            Case 27
                MsgBox("Неверное заданное значение глубины учета отрицательного трения.", MsgBoxStyle.Critical, "Отрицательное трение")
            Case 28
                ' This is the SP25 form of the 4 m seismic embedment rule, and unlike flag 10 it
                ' has no menu check.
                MsgBox("Внимание! Согласно требований п.11.3 СП 25.13330.2012 при сейсмике заглубление висячих сваи в грунт должно быть не менее 4м.", MsgBoxStyle.Critical, "Заглубление свай") '- НОРМОЗАВИСИМО
            Case 29
                ' For structures of the first responsibility level on permafrost, the capacity may
                ' not be calculated from the tabulated data of appendix B.
                MsgBox("Для сооружений I уровня ответственности в условиях вечномерзых грунтов не допускается расчет по табличным данным приложения 'В' СП25.13330.2020.", MsgBoxStyle.Critical, "Нормативные требования")
            Case 30
                ' As with case 3, this SP50-102-2003 requirement is not reported under SP24.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then GoTo M3700
                ' This band covers pile fields up to 10x10 m with cluster loads over 3 MN, where
                ' exploration must reach 10 m below the pile toes.
                MsgBox("Нарушено требование СП50-102-2003 п.5.12: Глубина инженерно-геологических выработок должна быть не менее чем на 10м ниже - при свайных полях размером до 10x10м и при нагрузках на куст более 3МН.", MsgBoxStyle.Critical, "Нарушение требований СП50-102-2003")
' Reaching this label also ends the Case, in the same way as M370.
M3700:
            Case 31
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then GoTo M3800
                ' For fields larger than 10x10 m, the exploration must exceed the pile embedment
                ' by at least the field width and by at least 15 m. A field 20 m wide needs 20 m,
                ' and a field 12 m wide needs 15 m.
                MsgBox("Нарушено требование СП50-102-2003 п.5.12: При свайных полях размером более 10х10м глубина выработок должна превышать предполагаемое заглубление свай не менее чем на ширину свайного поля, но не менее чем на 15м.", MsgBoxStyle.Critical, "Нарушение требований СП50-102-2003")
M3800:
            Case 32
                ' Flag 32 reports that, with the computed proportionality coefficient, the pile
                ' has no fixity in the soil.
                MsgBox("Внимание! При расчетном коэффициенте пропорциональности отсутствует защемление сваи в грунте!", MsgBoxStyle.Critical, "Нарушение требований") '- НОРМОЗАВИСИМО
            Case 33
                ' Flags 33 and 34 cite the same SP24 clause with different minimum embedments into
                ' the bearing layer, 0.5 m and 1 m. Neither is gated by a norm menu item.
                MsgBox("Согласно требований п.8.14 СП24.13330.2021 не обеспечено заглубление сваи в грунт, принятый за основание, не менее чем на 0.5 метра.", MsgBoxStyle.Exclamation, "Требования") '- НОРМОЗАВИСИМО
            Case 34
                MsgBox("Согласно требований п.8.14 СП24.13330.2021 не обеспечено заглубление сваи в грунт, принятый за основание, не менее чем на 1 метр.", MsgBoxStyle.Exclamation, "Требования") '- НОРМОЗАВИСИМО
        End Select
        ' These flags are tested with If rather than Select Case, so only the value 1 produces a
        ' message and any other value is silent.
        If info4 = 1 Then MsgBox("Внимание! Согласно примечания 5 к таблице 7.8 СП 24.13330.2021: Расчетное сопротивление R для крупнообломочных грунтов с глинистым заполнителем определяется по результатам раздельных испытаний по боковой поверхности натурной сваи и под ее нижним концом.", MsgBoxStyle.Exclamation, "Расчетное сопротивление")
        ' Piles longer than 40 m must be rated from a settlement-load curve, taking the capacity
        ' as the load at a settlement of 4 cm. The message is information only.
        If info5 = 1 Then MsgBox("Согласно требований СП24.13330.2021, несущую способность свай длиной более 40 м следует определять компьютерными расчетами на основании построения кривой 'осадка-нагрузка'. При этом за величину несущей способности свай следует принимать нагрузку на сваю при расчетной величине осадки, равной 4 см. Для построения графика используйте программу ZENMETRO-Осадка.", MsgBoxStyle.Information, "Справка")
        ' NnZIndex and NnWIndex are independent of info1. A sounding or retaining wall message can
        ' therefore follow a pile message in the same pass.
        Select Case NnZIndex 'сообщения зондирования
            Case 1
                MsgBox("Не выбран тип зонда.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 2
                MsgBox("Не выбрана технология изготовления сваи.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 3
                MsgBox("Не заданы типы грунта.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 4
                ' Flags 4 to 7 for sounding are range and order checks on the input. They cover
                ' pile diameters from 600 to 1200 mm, embedment of at least 5 m, depths entered in
                ' increasing order, and layers no thicker than 2 m.
                MsgBox("Диаметр сваи за пределами 600...1200мм.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 5
                MsgBox("Заглубление сваи должно быть не менее 5м.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 6
                MsgBox("Задайте в таблице глубину по возрастанию.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 7
                MsgBox("Толщина слоя не должна превышать 2м.", MsgBoxStyle.Exclamation, "Зондирование")
            Case 8
                ' Flags 8 and 9 differ in the zone of sounding points they require. Square piles
                ' need points from d above the toe to 4d below it, and round piles from d above to
                ' 2d below. A 0.3 m square pile needs 0.3 m above and 1.2 m below; a 0.8 m round
                ' pile needs 0.8 m above and 1.6 m below.
                MsgBox("Расчет по зондированию не может быть выполнен, так как не заданы точки зондирования на участке, расположенном в пределах одного диаметра d выше и четырех диаметров ниже отметки острия проектируемой сваи (где d - сторона квадратного сечения сваи).", MsgBoxStyle.Exclamation, "Зондирование")
            Case 9
                MsgBox("Расчет по зондированию не может быть выполнен, так как не заданы точки зондирования на участке, расположенном в пределах одного диаметра d выше и двух диаметров ниже отметки низа проектируемой сваи (где d - диаметр сваи).", MsgBoxStyle.Exclamation, "Зондирование")
            Case 10
                ' Flag 10 means the file holding the sounding data could not be read.
                MsgBox("Ошибка чтения файла с данными по зондированию", MsgBoxStyle.Exclamation, "Зондирование")
            Case 11
                ' Flags 11 and 12 report a coefficient Yc that does not match the embedment, one
                ' for embedments of 4 m or more and one for embedments under 4 m.
                MsgBox("Неверно определен коэффициент Yc, заданное заглубление сваи больше либо равно 4м.", MsgBoxStyle.Exclamation, "Зондирование") '- НОРМОЗАВИСИМО
            Case 12
                MsgBox("Неверно определен коэффициент Yc, заданное заглубление сваи больше меньше 4м.", MsgBoxStyle.Exclamation, "Зондирование") '- НОРМОЗАВИСИМО
            Case 13
                ' For an end-bearing pile, the pile-cluster calculation was not set to compute the
                ' capacity from the soil.
                MsgBox("Для сваи-стойки не задан расчет несущей способности сваи по грунту при расчете свайного куста.", MsgBoxStyle.Exclamation, "Зондирование")
        End Select
        Select Case NnWIndex 'сообщения подпорных стен
            Case 1
                ' Retaining wall flags 1 to 3 check the geometry. The angle rho may not exceed
                ' phi', the right-hand soil height must fit the vertical part of the wall, and the
                ' left-hand height must be less than the right-hand one.
                MsgBox("Значения угла ро не должно превышать значение угла ф'!", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 2
                MsgBox("Значение высоты грунтового слоя справа превышает вертикальную часть стены !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 3
                MsgBox("Значение высоты грунтового слоя слева должно быть меньше чем справа !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 4
                ' Flags 4 to 7 each name a single missing dimension: the width over which load Q2
                ' acts, the wall thickness, the base slab thickness, and the wall overhang.
                MsgBox("Задайте ширину приложения нагрузки Q2 !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 5
                MsgBox("Задайте толщину стены !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 6
                MsgBox("Задайте толщину плитной части !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 7
                MsgBox("Задайте вылет стены !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 8
                ' Flag 8 is raised when b plus B1 exceeds B.
                MsgBox("Ошибка ! b+B1 > B !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 9
                ' Flag 9 is a failure computing the loads from soil and live load, and the user is
                ' pointed to the wall load window.
                MsgBox("Ошибка вычислений нагрузок от грунта и полезной ! Проверьте корректность заданных исходных данных в окне нагрузок на подпорную стену", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 10
                ' Flags 10 to 12 reject a negative backfill on the left and a missing unit weight
                ' YII' or friction angle ФII' for the backfill soil.
                MsgBox("Отрицательное значение засыпки слева !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 11
                MsgBox("Задайте значение YII' грунта засыпки !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 12
                MsgBox("Задайте значение ФII' грунта засыпки !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
        End Select
        ' Cases 1 to 4 report only when SP24 is selected. Case 5 has no PileCapacityForm check and is shown
        ' under any norm.
        Select Case info6 'заглубление скважин ниже расчетной глубины сжимаемой толщи, свая на устройство свеса, и т.д.
            Case 1
                ' Each of flags 1 to 4 cites the same clause for a different borehole depth rule.
                ' Flag 1 requires at least 5 m below the pile toes for piles in rows or clusters
                ' in dispersed soils.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Нарушено требование СП 446.1325800.2019 п.7.2.11: Глубину инженерно-геологических скважин для свайных фундаментов в дисперсных грунтах следует принимать не менее чем на 5м ниже проектируемой глубины заложения нижних концов свай при их рядовом или кустовом расположении.", MsgBoxStyle.Critical, "Нарушение требований")
            Case 2
                ' Flag 2 requires 10 m for pile fields up to 10 m wide.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Нарушено требование СП 446.1325800.2019 п.7.2.11: Глубину инженерно-геологических скважин для свайных фундаментов в дисперсных грунтах следует принимать не менее чем на 10 м ниже при свайных полях шириной до 10 м.", MsgBoxStyle.Critical, "Нарушение требований")
            Case 3
                ' Flag 3 requires that, in fields larger than 10x10 m, half of the boreholes go at
                ' least 15 m deeper than the pile embedment.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Нарушено требование СП 446.1325800.2019 п.7.2.11: При свайных полях размерами более 10x10 м глубина 50% скважин должна превышать предполагаемое заглубление свай не менее чем на глубину 15 м.", MsgBoxStyle.Critical, "Нарушение требований")
            Case 4
                ' For low-deformation soils above 50 MPa, piles under uplift only, or rock, the
                ' depth is three pile diameters below the toe, but not less than 1 m. A 0.4 m pile
                ' needs 1.2 m, and a 0.2 m pile still needs 1 m.
                If (PileCapacityForm.AltHelpMenuItem.Checked = True) Then MsgBox("Нарушено требование СП 446.1325800.2019 п.7.2.11: Глубину инженерно-геологических скважин при опирании свай на дисперсные слабодеформируемые ( >50 МПа) грунты, а также для свай, воспринимающих только выдергивающие нагрузки, следует назначать на три диаметра свай ниже проектируемой глубины погружения нижнего конца сваи, но не менее 1 м. Глубину инженерно-геологических скважин при опирании или заглублении свай в скальные грунты следует принимать ниже проектируемой глубины погружения нижнего конца свай на 3 диаметра свай ниже подошвы слабых скальных грунтов (сильно трещиноватых и очень сильно трещиноватых в соответствии с приложением П), но не менее чем на 1м.", MsgBoxStyle.Critical, "Нарушение требований")
            Case 5
                ' The "0.0##" format keeps at least one and at most three decimals. For example,
                ' 12 becomes "12.0", 12.5 stays "12.5", and 12.34567 becomes "12.346".
                MsgBox("Нарушено требование СП 446.1325800.2019 п.7.2.11: При свайных полях размерами более 10x10 м глубина 50% скважин должна превышать предполагаемое заглубление свай не менее чем глубину сжимаемой толщи. Сжимаяемая толща hc = " & Format(nkif(PileGrid.Row, 34), "0.0##") & "м.", MsgBoxStyle.Critical, "Нарушение требований")
        End Select
        ' info7 picks one of two wordings of the end-bearing pile test requirement. The SP24
        ' clause is used for value 1 and the SP25 clause for value 2, and the clause appears in
        ' the title.
        Select Case info7
            ' Only the SP24 wording limits the static-test requirement to structures of classes
            ' KS-3 and KS-2. The SP25 wording applies it to all structures.
            Case 1
                MsgBox("Для окончательных расчетов оснований сооружений классов КС-3 и КС-2, а также оснований, сложенных выветрелыми, размягчаемыми, со слабыми прослойками скальными грунтами, несущую способность сваи-стойки Fd следует принимать по результатам испытаний свай статической нагрузкой.", MsgBoxStyle.Exclamation, "Требование СП24.13330.2021 п.7.2.3")
            Case 2
                MsgBox("Для окончательных расчетов оснований сооружений, а также оснований, сложенных выветрелыми, размягчаемыми, со слабыми прослойками скальными грунтами, несущую способность сваи-стойки Fd следует принимать по результатам испытаний свай статической нагрузкой.", MsgBoxStyle.Exclamation, "Требование СП25.13330.2012 п.7.3.15")
        End Select

        ' info8, info9 and info10 each define only the value 1. Any other nonzero value passes
        ' without a message.
        Select Case info8
            ' Flag 1 of info8 means the loads set on the cap's steps lie outside the cap itself.
            Case 1
                MsgBox("Заданные нагрузки на уступы ростверка за пределами самого ростверка.", MsgBoxStyle.Exclamation, "Нагрузки")
        End Select
        Select Case info9
            Case 1
                ' The anchorage length needed for the pile's reinforcement is greater than the
                ' thickness of the cap's slab.
                MsgBox("Требуемая длина анкеровки сваи в ростверк больше толщины плитной части ростверка!", MsgBoxStyle.Exclamation, "Заделка арматуры сваи в ростверк")
        End Select

        Select Case info10
            Case 1
                ' The message reports that the pile is shorter than the section over which its
                ' internal force diagram is built. It uses the same window title as the info9
                ' message above.
                MsgBox("Внимание! Недостаточное защемление сваи в грунте! Длина сваи меньше длины участка построения эпюры усилий в теле сваи.", MsgBoxStyle.Exclamation, "Заделка арматуры сваи в ростверк") '- НОРМОЗАВИСИМО
        End Select

        ' This message has no PileCapacityForm check and is shown under any selected norm.
        If info11 = 1 Then MsgBox("Внимание! Согласно СП26.1330.2012 п.6.6.1: В случае опирания свай на грунты: пески рыхлые любой крупности и влажности; мелкие и пылеватые водонасыщенные любой плотности; глинистые грунты с показателем текучести  IL>0.6, несущую способность свай следует определять по результатам полевых испытаний длительно действующими динамическими нагрузками.", MsgBoxStyle.Exclamation, "Заделка арматуры сваи в ростверк")
    End Sub

End Class

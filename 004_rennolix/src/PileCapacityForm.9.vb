' Computes pile end-bearing capacity from the inputs in Text2 and the soil table grid Form1.MS7,
' writes the result into Text2 and appends the working to ReportText. It also picks
' working-condition and reliability coefficients (_soilFactor, EquivalentCoefficient,
' _seismicFactor1) from soil codes in MS7. All of these methods share the grid's Row/Col cursor.
' Most of them set only Col and then read the current row, so the caller must position Row first;
' otric_uchet moves Row itself and leaves it changed. The remaining handlers run a one-shot
' recalculation from a timer and keep three level menu items mutually exclusive.
Option Strict Off
Option Explicit On
#Region "Imports directives"
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
#End Region
Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Combo1's index chooses the coefficient row; once it is 2 or more, Combo2 or Combo3 decides,
    ''' depending on where the fill lies relative to the groundwater level.
    ''' </summary>
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its Tick handler disables it on first tick, so each Enabled = True gives exactly one
    ''' recalculation.
    ''' </summary>
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' itsv selects the pile case and irasfd = 0 turns on report output, but Text2(1) and its copy
    ''' in Text2(6) are recalculated whatever irasfd is. Text2(3) holds the size in millimetres and
    ''' Text2(4) holds R in т/м2.
    ''' </summary>
    Private Sub ComputeDrivenPileCapacity()
        ' забивная опускная

        If itsv = 1 Or itsv = 2 Or itsv = 5 And (Option2.Checked) Or itsv = 6 Then
            ' Check3 only changes the wording of the report; the computed value does not depend on
            ' it.
            If Check3.CheckState = System.Windows.Forms.CheckState.Checked And irasfd = 0 Then ReportText = ReportText & NewLine & "Согласно требований п.4.1 принимаем расчетное сопротивление" & NewLine
            If Check3.CheckState = System.Windows.Forms.CheckState.Unchecked And irasfd = 0 Then ReportText = ReportText & NewLine & "Принимаем расчетное сопротивление" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "под нижним концом сваи R = " & Text2.Item(4).Text & "т/м2" & NewLine
            ' The square section gives A = side² / 1e6 m², e.g. a 300 mm side gives 0.09 м2.
            If irasfd = 0 Then ReportText = ReportText & "Площадь опирания сваи на грунт А = " & Format(Val(Text2.Item(3).Text) ^ 2 / 1000000, "0.00#####") & "м2" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Коэффициент условий работы сваи в грунте Yc = 1" & NewLine
            ' Fd = R·side²/1e6, e.g. R = 1000 and side 300 give 90 т, shown as "90.00". Val turns
            ' non-numeric text into 0, which gives a result of "0.00".
            Text2.Item(1).Text = Format(Val(Text2.Item(4).Text) * Val(Text2.Item(3).Text) ^ 2 / 1000000, "0.00#")
            ' Text2(6) mirrors the capacity so that later steps reading it see the same
            ' end-bearing value.
            Text2.Item(6).Text = Text2.Item(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи по формуле (5) Fd = Yc*R*A = " & Text2.Item(1).Text & "т" & NewLine
        End If
        ' Bored piles use a circular base, A = π·d²/4 with d in millimetres, instead of the square
        ' area above.
        If itsv = 5 And (Option4.Checked) Then ' буронабивная скважинная
            If Check3.CheckState = System.Windows.Forms.CheckState.Checked And irasfd = 0 Then ReportText = ReportText & NewLine & "Согласно требований п.4.1 принимаем расчетное сопротивление" & NewLine
            If Check3.CheckState = System.Windows.Forms.CheckState.Unchecked And irasfd = 0 Then ReportText = ReportText & NewLine & "Принимаем расчетное сопротивление" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "под нижним концом сваи R = " & Text2.Item(4).Text & "т/м2" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Площадь опирания сваи на грунт А = " & Format(3.1415 * (Val(Text2.Item(3).Text) ^ 2) / 4 / 1000000, "0.0##") & "м2" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Коэффициент условий работы сваи в грунте Yc = 1" & NewLine
            ' Example: d = 600 and R = 500 give A ≈ 0.2827 м2 and Fd ≈ 141.37 т.
            Text2.Item(1).Text = Format(Val(Text2.Item(4).Text) * 3.1415 * (Val(Text2.Item(3).Text) ^ 2) / 4 / 1000000, "0.00#")
            Text2.Item(6).Text = Text2.Item(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи по формуле (5) Fd = Yc*R*A = " & Text2.Item(1).Text & "т" & NewLine
        End If
        'БУРОНАБИВНЫЕ ВЫСОКОНАПОРНЫХ НИЗКООПУСКНЫХ В-А ГРУНТЫ
        If itsv = 3 Then
            ' Column 9 holds the strength Rc,n. Row is not set here, so the value comes from
            ' whatever row the grid is on when this method is called.
            Form1.MS7.Col = 9
            If irasfd = 0 Then
                ReportText = ReportText & NewLine & "Нормативное значение предела прочности на одноосное сжатие" & NewLine
                ReportText = ReportText & "скального грунта в водонасыщенном состоянии Rс,n = " & Form1.MS7.Text & "т/м2" & NewLine
                ReportText = ReportText & "Коэффициент надежности по грунту Yg = 1.4" & NewLine
                ReportText = ReportText & "Расчетная глубина заделки сваи в скальный грунт ld = " & Format(_ldValue, "0.0##") & "м" & NewLine
                ReportText = ReportText & "Диаметр сваи df = " & Format(Val(Text2.Item(3).Text) / 1000, "0.0##") & "м" & NewLine
            End If
            If irasfd = 0 Then ReportText = ReportText & "Расчетное сопротивление грунта под нижним концом сваи по формуле (6):" & NewLine
            ' R = Rc,n/1.4·(ld/df + 1.5) with df = d/1000 in metres, e.g. Rc,n = 1400, ld = 1.2
            ' and d = 600 give 1000·(2 + 1.5) = 3500.
            If irasfd = 0 Then ReportText = ReportText & "R = Rc,n/Yg*(ld/df+1.5) = " & Format(Val(Form1.MS7.Text) / 1.4 * (_ldValue / (Val(Text2.Item(3).Text) / 1000) + 1.5), "0.00#") & "т" & NewLine
            If irasfd = 0 Then Label4.Text = "При наличии в основании набивных, буровых свай выветрелых, а также размягчаемых скальных грунтов их предел прочности на одноосное сжатие следует принимать по результатам испытаний штампами или по результатам испытаний свай статической нагрузкой. "
            If irasfd = 0 Then ReportText = ReportText & "Площадь опирания сваи на грунт А = " & Format(3.1415 * (Val(Text2.Item(3).Text) ^ 2) / 4 / 1000000, "0.0##") & "м2" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Коэффициент условий работы сваи в грунте Yc = 1" & NewLine
            ' Recomputes the same R as the report line and multiplies it by the circular area;
            ' with the example above, 3500 × 0.2827 ≈ 989.6 т.
            Text2.Item(1).Text = Format(Val(Form1.MS7.Text) / 1.4 * (_ldValue / (Val(Text2.Item(3).Text) / 1000) + 1.5) * (3.1415 * (Val(Text2.Item(3).Text) ^ 2) / 4 / 1000000), "0.00#")
            Text2.Item(6).Text = Text2.Item(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи по формуле (5) Fd = Yc*R*A = " & Text2.Item(1).Text & "т" & NewLine
        End If
        ' This case has no embedment term: Fd = Rc,n/1.4·A, using the same column 9 cell of the
        ' current row.
        If itsv = 4 Then
            Form1.MS7.Col = 9
            If irasfd = 0 Then
                ReportText = ReportText & NewLine & "Нормативное значение предела прочности на одноосное сжатие" & NewLine
                ReportText = ReportText & "скального грунта в водонасыщенном состоянии Rс,n = " & Form1.MS7.Text & "т/м2" & NewLine
                ReportText = ReportText & "Коэффициент надежности по грунту Yg = 1.4" & NewLine
                ReportText = ReportText & "Площадь опирания сваи на грунт А = " & Format(3.1415 * (Val(Text2.Item(3).Text) ^ 2) / 4 / 1000000, "0.0##") & "м2" & NewLine
            End If
            Text2.Item(1).Text = Format(Val(Form1.MS7.Text) / 1.4 * 3.1415 * ((Val(Text2.Item(3).Text) ^ 2) / 4 / 1000000), "0.00#")
            Text2.Item(6).Text = Text2.Item(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи по формуле (7):" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Fd = Rc,n/Yg*A = " & Text2.Item(1).Text & "т" & NewLine
            If irasfd = 0 Then Label4.Text = "При наличии в основании набивных, буровых свай выветрелых, а также размягчаемых скальных грунтов их предел прочности на одноосное сжатие следует принимать по результатам испытаний штампами или по результатам испытаний свай статической нагрузкой. "
        End If
    End Sub
    ''' <summary>
    ''' Runs the Command1 calculation once under the Timer1IndexAlt = 1 flag, then may call
    ''' podbor_k, and finally sets Timer1Index.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' Timer1IndexAlt is 1 only while the calls below run and goes back to 0 at the end, so
        ' other code can tell that the calculation came from the timer.
        Timer1IndexAlt = 1
        Me.Command1_Click(Command1, New System.EventArgs())
        ' podbor_k runs only when CheckBox1 is checked, Label20 is red, MrzIndex is not 1 and
        ' _loadValue is at least 2.5.
        If CheckBox1.Checked = True And Label20.BackColor = System.Drawing.Color.Red Then
            If MrzIndex <> 1 And _loadValue >= 2.5 Then Call podbor_k()
        End If
        Timer1Index = 1
        Timer1IndexAlt = 0
    End Sub
    ''' <summary>
    ''' Sets _soilFactor from the soil code in column 5 of the current row: 0.8 for codes 3 and 4,
    ''' otherwise 1. The GoTo skips the default of 1. Text that is not numeric reads as code 0 and
    ''' gets 1.
    ''' </summary>
    Private Sub SetConditionFactorBasic()
        Dim x As Short
        Form1.MS7.Col = 5
        x = Val(Form1.MS7.Text) ' пески водонасыщенные и 
        If x = 4 Or x = 3 Then _soilFactor = 0.8 : GoTo 51 ' крупнообломочные грунты
        _soilFactor = 1
51:
    End Sub
    ''' <summary>
    ''' Refines _soilFactor from the column 5 soil code, the Combo selections and the
    ''' fill/groundwater relation. If no rule matches, for example an unlisted code or no Combo1
    ''' selection, the previous value stays.
    ''' </summary>
    Private Sub SetConditionFactorByLoad()
        'ВЫБОР коэффициента Ycf для более точного расчета
        ' условия для определения y cf
        Dim x, s As Short
        Form1.MS7.Col = 5

        x = Val(Form1.MS7.Text)
        'глины, суглинки мягкопластичные и текучепластичные и пески пылеватые
        If x = 1 Or x = 2 Or x = 3 Or x = 4 Or x = 9 Or x = 8 Then
            If (Combo1.SelectedIndex = 0) Then _soilFactor = 0.8
            If (Combo1.SelectedIndex = 1) Then _soilFactor = 0.9
            If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 0 Then _soilFactor = 0.7 '-0.0001 разница при вычислении высот
            If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 1 Then _soilFactor = 0.8
            ' When the fill reaches below the groundwater level, Combo3 is used instead of Combo2,
            ' and its index 1 lowers the factor to 0.6.
            If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 0 Then _soilFactor = 0.7
            If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 1 Then _soilFactor = 0.6
        End If
        ' для песков гравелистых, крупных 
        If x = 5 Or x = 6 Or x = 7 Or x = 10 Or x = 11 Or x = 12 Or x = 13 Or x = 14 Then
            ' For the coarser codes, the column 14 value of the same row picks one of three bands:
            ' 1–7, above 7 up to 17, and above 17.
            Form1.MS7.Col = 14
            s = Val(Form1.MS7.Text)
            ' And binds tighter than Or, so code 10 enters this band whatever s is. Codes 5, 6, 7
            ' and 13 need s from 1 to 7; with s below 1 they match no band and _soilFactor is left
            ' unchanged.
            If x = 10 Or (x = 5 Or x = 6 Or x = 7 Or x = 13) And s >= 1 And s <= 7 Then
                If (Combo1.SelectedIndex = 0) Then _soilFactor = 0.8
                If (Combo1.SelectedIndex = 1) Then _soilFactor = 0.9
                If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 0 Then _soilFactor = 0.7 '-0.0001 разница при вычислении высот
                If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 1 Then _soilFactor = 0.8
                If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 0 Then _soilFactor = 0.7
                If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 1 Then _soilFactor = 0.6
            End If
            ' Example: code 6 with s = 12 lands here, and Combo1 index 1 then gives 0.9.
            If x = 14 Or (x = 5 Or x = 6 Or x = 7 Or x = 13) And s > 7 And s <= 17 Then
                If (Combo1.SelectedIndex = 0) Then _soilFactor = 0.8
                If (Combo1.SelectedIndex = 1) Then _soilFactor = 0.9
                If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 0 Then _soilFactor = 0.7 '-0.0001 разница при вычислении высот
                If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 1 Then _soilFactor = 0.8
                If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 0 Then _soilFactor = 0.7
                If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 1 Then _soilFactor = 0.6
            End If
            ' Codes 11 and 12 always use this band, which is the only one where Combo1 index 0
            ' gives 0.7 instead of 0.8.
            If x = 11 Or x = 12 Or (x = 5 Or x = 6 Or x = 7 Or x = 13) And s > 17 Then
                If (Combo1.SelectedIndex = 0) Then _soilFactor = 0.7
                If (Combo1.SelectedIndex = 1) Then _soilFactor = 0.9
                If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 0 Then _soilFactor = 0.6 '-0.0001 разница при вычислении высот
                If Combo1.SelectedIndex >= 2 And (_groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel) And Combo2.SelectedIndex = 1 Then _soilFactor = 0.7
                If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 0 Then _soilFactor = 0.6
                If Combo1.SelectedIndex >= 2 And _groundwaterLevel <> -1 And _fillThickness - 0.0001 > _groundwaterLevel And Combo3.SelectedIndex = 1 Then _soilFactor = 0.6
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets EquivalentCoefficient from the column 12 value of the current row and from ises1 (7, 8
    ''' or 9). Unlike sessugl, bored piles (Option4) use the lower set of values only when Combo1
    ''' index is 2 or more. The ises1 = 6 override runs last and beats every band.
    ''' </summary>
    Private Sub sessugl_sp()
        ' выбор коэффициента надежности для песков по относительной проходке
        Form1.MS7.Col = 12 'относительная просадка
        If Val(Form1.MS7.Text) < 0 Then
            ' This parses as Option2 Or (Option4 And Combo1 index < 2). If neither option is
            ' checked, no line in the band assigns a value.
            If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.95 ' пески крупные
            If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.9 ' средней крупности
            If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.85 ' пылеватые
            ' Example: ises1 = 7 with a negative column 12 value gives 0.95 for Option2 but 0.9
            ' for Option4 with Combo1 index 2.
            If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.9 ' пески крупные
            If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.8 ' средней крупности
            If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.65 ' пылеватые
        End If
        If Val(Form1.MS7.Text) >= 0 And Val(Form1.MS7.Text) < 0.75 Then
            If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.85 'пески крупные
            If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.8 ' средней крупности
            If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.7 'пылеватые
            If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.8 'пески крупные
            If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.7 ' средней крупности
            If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.6 'пылеватые
        End If
        If Val(Form1.MS7.Text) >= 0.75 And Val(Form1.MS7.Text) < 1 Then
            If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.75 ' пески крупные
            If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.7 ' средней крупности
            If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then EquivalentCoefficient = 0.6 ' пылеватые
            If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.75 'пески крупные
            If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.65 ' средней крупности
            If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0 ' пылеватые
        End If
        ' Any value of 1 or more gives -1 for every ises1, except 6, which the next step turns
        ' back to 1.
        If Val(Form1.MS7.Text) >= 1 Then
            EquivalentCoefficient = -1 ' проседающий грунт 3 типа
        End If
        If ises1 = 6 Then
            EquivalentCoefficient = 1
        End If
    End Sub
    ''' <summary>
    ''' Uses the same bands and values as sessugl_sp, except that the lower set is chosen by Option4
    ''' alone, with no check of Combo1.
    ''' </summary>
    Private Sub sessugl()
        ' выбор коэффициента надежности(суглинки только)
        Form1.MS7.Col = 12 'относительная просадка
        ' A negative column 12 value is its own band; Val of empty or non-numeric text returns 0,
        ' which lands in the 0 to 0.75 band.
        If Val(Form1.MS7.Text) < 0 Then
            If ises1 = 7 And (Option2.Checked) Then EquivalentCoefficient = 0.95 ' пески крупные
            If ises1 = 8 And (Option2.Checked) Then EquivalentCoefficient = 0.9 ' средней крупности
            If ises1 = 9 And (Option2.Checked) Then EquivalentCoefficient = 0.85 ' пылеватые
            If ises1 = 7 And (Option4.Checked) Then EquivalentCoefficient = 0.9 ' пески крупные
            If ises1 = 8 And (Option4.Checked) Then EquivalentCoefficient = 0.8 ' средней крупности
            If ises1 = 9 And (Option4.Checked) Then EquivalentCoefficient = 0.65 ' пылеватые
        End If
        If Val(Form1.MS7.Text) >= 0 And Val(Form1.MS7.Text) < 0.75 Then
            If ises1 = 7 And (Option2.Checked) Then EquivalentCoefficient = 0.85 'пески крупные
            If ises1 = 8 And (Option2.Checked) Then EquivalentCoefficient = 0.8 ' средней крупности
            If ises1 = 9 And (Option2.Checked) Then EquivalentCoefficient = 0.7 'пылеватые
            If ises1 = 7 And (Option4.Checked) Then EquivalentCoefficient = 0.8 'пески крупные
            If ises1 = 8 And (Option4.Checked) Then EquivalentCoefficient = 0.7 ' средней крупности
            If ises1 = 9 And (Option4.Checked) Then EquivalentCoefficient = 0.6 'пылеватые
        End If
        If Val(Form1.MS7.Text) >= 0.75 And Val(Form1.MS7.Text) < 1 Then
            If ises1 = 7 And (Option2.Checked) Then EquivalentCoefficient = 0.75 ' пески крупные
            If ises1 = 8 And (Option2.Checked) Then EquivalentCoefficient = 0.7 ' средней крупности
            If ises1 = 9 And (Option2.Checked) Then EquivalentCoefficient = 0.6 ' пылеватые
            If ises1 = 7 And (Option4.Checked) Then EquivalentCoefficient = 0.75 'пески крупные
            If ises1 = 8 And (Option4.Checked) Then EquivalentCoefficient = 0.65 ' средней крупности
            If ises1 = 9 And (Option4.Checked) Then EquivalentCoefficient = 0 ' пылеватые
        End If
        If Val(Form1.MS7.Text) >= 1 Then
            EquivalentCoefficient = -1 ' проседающий грунт 3 типа
        End If
        If ises1 = 6 Then
            EquivalentCoefficient = 1
        End If
    End Sub
    ''' <summary>
    ''' The three level handlers check only their own menu item, so the choices act like radio
    ''' buttons. SnipStandardItem decides which caption otvetsoor shows.
    ''' </summary>
    Public Sub ur1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem5.Click
        If SnipStandardItem.Checked Then
            otvetsoor.Text = "Сооружение - I"
        Else
            otvetsoor.Text = "Повышенный"
        End If

        MenuItem5.Checked = True
        MenuItem6.Checked = False
        MenuItem7.Checked = False
    End Sub
    Public Sub ur2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem6.Click
        If SnipStandardItem.Checked Then
            otvetsoor.Text = "Сооружение - II"
        Else
            otvetsoor.Text = "Нормальный"
        End If

        MenuItem6.Checked = True
        MenuItem5.Checked = False
        MenuItem7.Checked = False
    End Sub
    Public Sub ur3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem7.Click
        If SnipStandardItem.Checked Then
            otvetsoor.Text = "Сооружение - III"
        Else
            otvetsoor.Text = "Пониженный"
        End If

        MenuItem7.Checked = True
        MenuItem6.Checked = False
        MenuItem5.Checked = False
    End Sub

    ''' <summary>
    ''' The first comparison reads whatever column is current on entry; column 16 is selected only
    ''' afterwards. The Else branch also selects column 16, so its насыщен test reads the state
    ''' cell. ises1 values other than 7, 8 and 9 leave _seismicFactor1
    ''' unchanged.
    ''' </summary>
    Private Sub plotn() ' для пылеватых и глинистых грунтов
        ' выбор коэффициента надежности в зависимости от состояния грунта(плотный или насыщенный)
        ' процедура выбора коэффициента условий . 
        If Form1.MS7.Text = "плотный" Then
            Form1.MS7.Col = 16 'состояние грунта
            If Form1.MS7.Text <> "насыщен" Then
                If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 1
                If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.9
                If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.8

                If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.9
                If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.8
                If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.7
            Else
                ' Saturation lowers the coefficient for the same ises1, e.g. ises1 = 7 on a bored
                ' pile with Combo1 index 2 or more drops from 0.9 to 0.5.
                If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.9
                If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.8
                If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.7

                If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.5
                If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.4
                If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.35
            End If
        Else
            ' Any text other than "плотный" comes here, including an empty cell.
            Form1.MS7.Col = 16 'состояние грунта
            If Form1.MS7.Text <> "насыщен" Then
                If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.95
                If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.85
                If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.75

                If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.85
                If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.75
                If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.6
            Else
                If ises1 = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.8
                If ises1 = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0.7
                If ises1 = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2) Then _seismicFactor1 = 0

                If ises1 = 7 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.4
                If ises1 = 8 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0.35
                If ises1 = 9 And (Option4.Checked And Combo1.SelectedIndex >= 2) Then _seismicFactor1 = 0
            End If

        End If
    End Sub
    ''' <summary>
    ''' Shows a fixed information box; it reads and changes no state.
    ''' </summary>
    Public Sub weef1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles weef1.Click
        MsgBox("Погружение свай забивкой в предварительно пробуренные лидерные скважины должно быть с заглублением концов свай не менее 1 м ниже забоя." & vbCrLf & _
               "В грунтовых условиях по просадке I типа следует назначать диаметр лидерной скважины менее размера сечения сваи (до 50 мм), а в грунтовых условиях II типа - равным ему или менее (до 50 мм). В последнем случае лидерные скважины не должны выходить за пределы проседающей толщи." & vbCrLf & _
               "Для свай, воспринимающих выдергивающие нагрузки, допускается предусматривать погружение их в лидерные скважины, при этом разница между поперечным размером сваи и диаметром лидерной скважины должна быть не менее 0.15м.", MsgBoxStyle.Information, "Лидерные скважины")
    End Sub
    ''' <summary>
    ''' Reads column 12 of the current row and produces the pair of adjacent table indices _i1Value
    ''' and _i2Value, with _i3Value as the fraction of the way between them. Example: 0.45 gives 4,
    ''' 5 and 0.5.
    ''' </summary>
    Private Sub ComputeInterpolationFactors()
        'для пылеватых песков 9 J=1, для W=0.5,0.6,0.7,0.8,1 J =2
        Form1.MS7.Col = 12
        Dim sr As Single
        sr = Val(Form1.MS7.Text)
        ' At or below 0.2 both indices are 2 and the fraction is 0, so the lowest entry is used
        ' with no interpolation.
        If sr <= 0.2 Then _i1Value = 2 : _i2Value = 2 : _i3Value = 0
        ' Each range spans 0.1, so dividing the offset by 0.1 gives a fraction from 0 to 1.
        If sr >= 0.2 And sr <= 0.3 Then _i1Value = 2 : _i2Value = 3 : _i3Value = (sr - 0.2) / 0.1

        If sr >= 0.3 And sr <= 0.4 Then _i1Value = 3 : _i2Value = 4 : _i3Value = (sr - 0.3) / 0.1
        If sr >= 0.4 And sr <= 0.5 Then _i1Value = 4 : _i2Value = 5 : _i3Value = (sr - 0.4) / 0.1
        If sr >= 0.5 And sr <= 0.6 Then _i1Value = 5 : _i2Value = 6 : _i3Value = (sr - 0.5) / 0.1
        If sr >= 0.6 And sr <= 0.7 Then _i1Value = 6 : _i2Value = 7 : _i3Value = (sr - 0.6) / 0.1
        If sr >= 0.7 And sr <= 0.8 Then _i1Value = 7 : _i2Value = 8 : _i3Value = (sr - 0.7) / 0.1
        If sr >= 0.8 And sr <= 0.9 Then _i1Value = 8 : _i2Value = 9 : _i3Value = (sr - 0.8) / 0.1
        ' Above 1 no range matches, and all three fields keep whatever values they had before.
        If sr >= 0.9 And sr <= 1 Then _i1Value = 9 : _i2Value = 10 : _i3Value = (sr - 0.9) / 0.1

    End Sub

    ''' <summary>
    ''' Walks the grid layers from the bottom up to find the lowest layer with code 15 in column 5
    ''' that has more than 0.3 of its thickness above the depth _designLoad - n_skvaj_Text10_Text.
    ''' It then sets nhotri, nhz_trans, nhotrm and nhotrm1. If no such layer exists, it exits and
    ''' leaves them unchanged.
    ''' </summary>
    Private Sub otric_uchet()
        Dim h_ As Single
        Dim i_ As Short
        Dim s_ As Single
        Dim j_ As Short
        Dim d_ As Single
        ' s_ becomes the total thickness of rows 1 to Rows-2 in column 1; the last grid row is not
        ' counted.
        s_ = 0
        Form1.MS7.Col = 1
        For j_ = 1 To Form1.MS7.Rows - 2
            Form1.MS7.Row = j_
            s_ = s_ + Val(Form1.MS7.Text)
        Next j_
        ' With three rows or fewer there is at most one layer, and the loop below would not run.
        If Form1.MS7.Rows > 3 Then
            d_ = 0
            ' Row 1 is never tested. After adding row i, s_ - d_ is the depth of the top of row i.
            For i_ = Form1.MS7.Rows - 2 To 2 Step -1
                Form1.MS7.Row = i_
                Form1.MS7.Col = 1
                d_ = d_ + Val(Form1.MS7.Text)
                ' Skips a layer whose top is at or below the target depth, since none of it lies
                ' above that depth.
                If _designLoad - n_skvaj_Text10_Text <= s_ - d_ Then GoTo 534
                h_ = Val(Form1.MS7.Text)
                Form1.MS7.Col = 5
                If Val(Form1.MS7.Text) = 15 Then
                    ' Keeps only the part of the layer above the target depth. Example: layers 2,
                    ' 3 and 4 with a target depth of 6 give, for row 3, a top at 5 and h_ = 6 - 5
                    ' = 1.
                    If _designLoad - n_skvaj_Text10_Text < s_ - d_ + h_ Then h_ = _designLoad - n_skvaj_Text10_Text - (s_ - d_)
                    ' i_ keeps the matching row index after the jump, and the code at label 100
                    ' relies on it.
                    If h_ > 0.3 Then GoTo 100
                End If
534:
            Next i_
        End If
        ' Reached when no qualifying layer is found, so the fields below are not updated.
        Exit Sub
100:
        nhotri = 0
        Form1.MS7.Col = 1
        ' Sums the thickness from the surface down to the bottom of the found layer; with the
        ' example above this is 2 + 3 + 4 = 9.
        For j_ = 1 To i_
            Form1.MS7.Row = j_
            nhotri = nhotri + Val(Form1.MS7.Text)

        Next j_


        ' Caps the sum at the target depth, so the example gives 6.
        If nhotri > _designLoad - n_skvaj_Text10_Text Then nhotri = _designLoad - n_skvaj_Text10_Text
        Form1.MS7.Col = 1
        ' m_tolsh_podsip is read in millimetres and converted to metres; it replaces nhz_trans
        ' only if it is larger.
        If Val(m_tolsh_podsip.Text) / 1000 > nhz_trans Then nhz_trans = Val(m_tolsh_podsip.Text) / 1000
        ' nhz_trans chooses the pair: below 2 gives 0 and 0, 2 to 5 gives -0.4 and -0.5, and above
        ' 5 gives -1 and -0.5.
        If nhz_trans < 2 Then nhotrm = 0 : nhotrm1 = 0
        If nhz_trans >= 2 And nhz_trans <= 5 Then nhotrm = -0.4 : nhotrm1 = -0.5
        If nhz_trans > 5 Then nhotrm = -1 : nhotrm1 = -0.5
    End Sub
End Class

Imports VB = Microsoft.VisualBasic
Partial Friend Class BoreholeForm
    Inherits System.Windows.Forms.Form

    Private Sub BoreholeForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' The window holds the boreholes of the project, so closing only hides it and hands back to
    ''' Form1; the next activation sets the grids up again (i_act). At the end of the program it
    ''' closes.
    ''' </summary>
    Private Sub BoreholeForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text = "end" Then Exit Sub
        eventArgs.Cancel = True
        Me.Visible = False
        i_act = False
        ' Form1's list of boreholes (Combo9, index n - 1 for row n) takes the boreholes of the grid,
        ' as PlanForm adds a new one to both; the chosen borehole stays chosen.
        Dim sel As String = Form1.Combo9.Text
        Form1.Combo9.Items.Clear()
        For i As Short = 1 To BoreholeGrid.Rows - 2
            Form1.Combo9.Items.Add(BoreholeGrid.TextMatrix(i, 0))
        Next
        Form1.Combo9.SelectedIndex = Form1.Combo9.FindStringExact(sel)
        Form1.Enabled = True
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' Stripes the soil set (SoilGrid and its twin SoilGridKn) row by row. Column 13 holds
    ''' the colour of the soil and is left as it is; the row last clicked (ims1row) is grey.
    ''' </summary>
    Private Sub ms_color()
        ms_color_grid(SoilGrid, ims1row, 13)
        ms_color_grid(SoilGridKn, ims1row, 13)
    End Sub

    ''' <summary>
    ''' Stripes the list of boreholes; the current borehole row is grey.
    ''' </summary>
    Private Sub ms_color_ms3()
        ims3row = BoreholeGrid.Row
        ms_color_grid(BoreholeGrid, ims3row, -1)
    End Sub

    ''' <summary>
    ''' Stripes the layers of the current borehole; the current layer row is grey.
    ''' </summary>
    Private Sub ms_color_ms5()
        ims5row = BoreholeLayerGrid.Row
        ms_color_grid(BoreholeLayerGrid, ims5row, -1)
    End Sub

    Private Sub ms_color_grid(ByVal ms As AxMSFlexGridLib.AxMSFlexGrid, ByVal iSel As Short, ByVal iSkip As Short)
        Dim ir, ic, i, j, ist As Short
        If ms.Rows <= 1 Then Exit Sub
        ir = ms.Row
        ic = ms.Col
        ist = 0
        For i = 1 To ms.Rows - 1
            ms.Row = i
            For j = 0 To ms.Cols - 1
                If j = iSkip Then Continue For
                ms.Col = j
                If ist = 0 Then
                    ms.CellBackColor = System.Drawing.Color.White
                Else
                    ms.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
                End If
                If i = iSel Then ms.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            Next j
            If ist = 0 Then ist = 1 Else ist = 0
        Next i
        ms.Row = ir
        ms.Col = ic
    End Sub

    ''' <summary>
    ''' SoilGridKn shows the same soil set as SoilGrid: rows, columns, texts and the colour
    ''' of column 13 are copied over.
    ''' </summary>
    Private Sub ms1_ms6()
        CopyGrid(SoilGrid, SoilGridKn)
    End Sub

    Private Sub ms6_ms1()
        CopyGrid(SoilGridKn, SoilGrid)
    End Sub

    Private Sub CopyGrid(ByVal ms_from As AxMSFlexGridLib.AxMSFlexGrid, ByVal ms_to As AxMSFlexGridLib.AxMSFlexGrid)
        Dim i, j, ir, ic, ir1, ic1 As Short
        ir = ms_from.Row : ic = ms_from.Col
        ir1 = ms_to.Row : ic1 = ms_to.Col
        ms_to.Cols = ms_from.Cols
        ms_to.Rows = ms_from.Rows
        For i = 0 To ms_from.Rows - 1
            ms_from.Row = i : ms_to.Row = i
            For j = 0 To ms_from.Cols - 1
                ms_from.Col = j : ms_to.Col = j
                ms_to.Text = ms_from.Text
                If j = 13 And i > 0 Then ms_to.CellBackColor = ms_from.CellBackColor
            Next j
        Next i
        ms_from.Row = ir : ms_from.Col = ic
        If ir1 < ms_to.Rows Then ms_to.Row = ir1
        If ic1 < ms_to.Cols Then ms_to.Col = ic1
    End Sub

    ''' <summary>
    ''' SecondaryGrid shows the subsidence table of MainGrid with the initial subsidence pressure
    ''' Psl (column 2) in kPa, MainGrid holds it in tf/m2 (the import of Label17x divides by
    ''' 9.806652 for the same reason).
    ''' </summary>
    Private Sub ms2_ms7()
        CopySubsidence(MainGrid, SecondaryGrid, 9.806652, "0")
    End Sub

    Private Sub ms7_ms2()
        CopySubsidence(SecondaryGrid, MainGrid, 1 / 9.806652, "0.0")
    End Sub

    Private Sub CopySubsidence(ByVal ms_from As AxMSFlexGridLib.AxMSFlexGrid, ByVal ms_to As AxMSFlexGridLib.AxMSFlexGrid, ByVal kf As Double, ByVal fmt As String)
        Dim i, j, ir, ic, pos As Short
        Dim s As String
        ir = ms_from.Row : ic = ms_from.Col
        ms_to.Rows = ms_from.Rows
        For i = 1 To ms_from.Rows - 1
            ms_from.Row = i : ms_to.Row = i
            For j = 0 To 5
                ms_from.Col = j : ms_to.Col = j
                s = ms_from.Text
                If j = 2 And s <> "-" And s <> "" Then
                    s = Format(Val(s) * kf, fmt)
                    pos = InStr(1, s, ",", CompareMethod.Text)
                    If pos > 0 Then s = VB.Left(s, pos - 1) & "." & VB.Right(s, Len(s) - pos)
                End If
                ms_to.Text = s
            Next j
        Next i
        If ir < ms_from.Rows Then ms_from.Row = ir
        ms_from.Col = ic
        If ir < ms_to.Rows Then ms_to.Row = ir
        ms_to.Col = ic
    End Sub

    ''' <summary>
    ''' Takes the composition of the current borehole back into its table rows, the reverse of
    ''' Label14_Click: the layers of BoreholeLayerGrid (soil name, thickness in mm) into
    ''' LskvTable and the subsidence rows of MainGrid into NskvTable. A layer whose soil is not in
    ''' the set or whose thickness is not positive is reported in Label3.
    ''' </summary>
    Private Sub pris()
        Dim i, j, k, n, r, ir, ic, ir1, ic1 As Short
        Dim s As String
        r = BoreholeGrid.Row
        If r < 1 Or r >= BoreholeGrid.Rows - 1 Then Exit Sub

        ir = BoreholeLayerGrid.Row : ic = BoreholeLayerGrid.Col
        ir1 = SoilGrid.Row : ic1 = SoilGrid.Col
        SoilGrid.Col = 1
        n = 0
        For i = 1 To BoreholeLayerGrid.Rows - 1
            BoreholeLayerGrid.Row = i
            BoreholeLayerGrid.Col = 0
            s = BoreholeLayerGrid.Text
            ' The blank last row is the input row.
            If s = "" And i = BoreholeLayerGrid.Rows - 1 Then Exit For
            k = 0
            For j = 1 To SoilGrid.Rows - 2
                SoilGrid.Row = j
                If SoilGrid.Text = s And s <> "" Then k = j : Exit For
            Next j
            BoreholeLayerGrid.Col = 1
            If k = 0 Or Val(BoreholeLayerGrid.Text) <= 0 Then
                BoreholeGrid.Col = 0
                Label3.Visible = True
                If k = 0 Then
                    Label3.Text = "Скважина " & BoreholeGrid.Text & ". Слой " & Format(i, "0") & " не найден в наборе грунтовых слоев."
                Else
                    Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не задана толщина слоя " & s & "."
                End If
                BoreholeLayerGrid.CellBackColor = System.Drawing.Color.Red
                Continue For
            End If
            If n = 30 Then Exit For
            n = n + 1
            LskvTable(r, 1 + n) = k
            LskvTable(r, 31 + n) = Val(BoreholeLayerGrid.Text)
        Next i
        LskvTable(r, 1) = n
        SoilGrid.Row = ir1 : SoilGrid.Col = ic1
        If ir < BoreholeLayerGrid.Rows Then BoreholeLayerGrid.Row = ir
        BoreholeLayerGrid.Col = ic

        ' Subsidence: the count (negative with Option2) and five columns of up to 30 values.
        ir = MainGrid.Row : ic = MainGrid.Col
        n = MainGrid.Rows - 1
        If n > 30 Then n = 30
        If n < 0 Then n = 0
        For i = 1 To n
            MainGrid.Row = i
            For j = 1 To 5
                MainGrid.Col = j
                NskvTable(r, 1 + i + 30 * j - 30) = Val(MainGrid.Text)
            Next j
        Next i
        If Option2.Checked Then NskvTable(r, 1) = -n Else NskvTable(r, 1) = n
        If ir < MainGrid.Rows Then MainGrid.Row = ir
        MainGrid.Col = ic
    End Sub

    ''' <summary>
    ''' Lists in PileBaseGrid the pile caps bound to the current borehole (SkvNames): mark, the
    ''' three parts of column 32 (cap height, depth, pile length) and the cap top level.
    ''' </summary>
    Private Sub fundu()
        Dim i, ir, ic As Short
        Dim sk As String
        ir = BoreholeGrid.Row
        ic = BoreholeGrid.Col
        BoreholeGrid.Col = 0
        sk = BoreholeGrid.Text
        BoreholeGrid.Col = ic
        PileBaseGrid.Rows = 1
        If sk = "" Then Exit Sub
        For i = 1 To Form1.PileGrid.Rows - 1
            If SkvNames(i) = sk Then
                PileBaseGrid.Rows = PileBaseGrid.Rows + 1
                PileBaseGrid.Row = PileBaseGrid.Rows - 1
                PileBaseGrid.Col = 0
                PileBaseGrid.Text = sros(i, 1)
                ipris = i
                priss()
                PileBaseGrid.Col = 1
                PileBaseGrid.Text = _headerText
                PileBaseGrid.Col = 2
                PileBaseGrid.Text = _zoneText
                PileBaseGrid.Col = 3
                PileBaseGrid.Text = sros(i, 5)
                PileBaseGrid.Col = 4
                PileBaseGrid.Text = _deleteText
            End If
        Next i
        If PileBaseGrid.Rows > 1 Then PileBaseGrid.Row = 1
        ims4row = PileBaseGrid.Row
        ms_color_grid(PileBaseGrid, ims4row, -1)
    End Sub

    ''' <summary>
    ''' Splits sros(ipris, 32) at "/" into the cap height, the depth and the pile length, so
    ''' ipris must be set before the call. Missing parts stay empty.
    ''' </summary>
    Private Sub priss()
        Dim s As String
        Dim i1, is1 As Short
        _headerText = ""
        _zoneText = ""
        _deleteText = ""
        is1 = 1
        For i1 = 1 To Len(sros(ipris, 32))
            s = Mid(sros(ipris, 32), i1, 1)
            If s = "/" Then
                is1 = is1 + 1
            Else
                If is1 = 1 Then _headerText = _headerText & s
                If is1 = 2 Then _zoneText = _zoneText & s
                If is1 = 3 Then _deleteText = _deleteText & s
            End If
        Next i1
    End Sub

    ''' <summary>
    ''' Edits a cell of the soil set: column 13 takes a colour, column 9 is chosen in the list of
    ''' soil types, the others take a value. A value typed into the blank last row starts a new
    ''' soil.
    ''' </summary>
    Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SoilGrid.DblClick
        Dim st As String
        Dim pos As Short
        If SoilGrid.Row = 0 Or SoilGrid.Col = 0 Then Exit Sub
        If SoilGrid.Col = 9 Then
            MsgBox("Выберите тип грунта в списке.", MsgBoxStyle.Information, "Набор грунтовых слоев")
            Exit Sub
        End If
        If SoilGrid.Col = 13 Then
            If SoilGrid.Row = SoilGrid.Rows - 1 Then Exit Sub
            Cdia1Color.Color = SoilGrid.CellBackColor
            If Cdia1Color.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            SoilGrid.CellBackColor = Cdia1Color.Color
        Else
            st = InputBox("Задайте новое значение", "Набор грунтовых слоев", SoilGrid.Text)
            If st = "" Then Exit Sub
            ' Val reads only a point as the decimal separator.
            If SoilGrid.Col <> 1 Then
                pos = InStr(1, st, ",", CompareMethod.Text)
                If pos > 0 Then st = VB.Left(st, pos - 1) & "." & VB.Right(st, Len(st) - pos)
            End If
            SoilGrid.Text = st
            If SoilGrid.Row = SoilGrid.Rows - 1 Then
                pos = SoilGrid.Col
                SoilGrid.Col = 0
                SoilGrid.Text = Str(SoilGrid.Row)
                SoilGrid.Col = pos
                SoilGrid.Rows = SoilGrid.Rows + 1
            End If
        End If
        b_contr_skvaj = True
        ms1_ms6()
        ms_color()
        Text4.Text = "0"
    End Sub

    ''' <summary>
    ''' The soil type chosen in the list goes to column 9 of the current soil. While a grid click
    ''' sets the list (_isListSyncing = 1) nothing is written back.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim ic As Short
        If Not IsLoaded Or _isListSyncing = 1 Then Exit Sub
        If List1.SelectedIndex < 0 Then Exit Sub
        If SoilGrid.Row = 0 Or SoilGrid.Row = SoilGrid.Rows - 1 Then Exit Sub
        ic = SoilGrid.Col
        SoilGrid.Col = 9
        SoilGrid.Text = Str(List1.SelectedIndex + 1)
        SoilGrid.Col = ic
        b_contr_skvaj = True
        ms1_ms6()
        Text4.Text = "0"
    End Sub

    ''' <summary>
    ''' A click on a borehole makes it current: its caps are listed and its profile drawn.
    ''' </summary>
    Private Sub MS3_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeGrid.ClickEvent
        BoreholeGrid.Visible = False
        ms_color_ms3()
        BoreholeGrid.Visible = True
        fundu()
        DrawProfile()
    End Sub

    ''' <summary>
    ''' Edits a cell of the list of boreholes: column 0 the name, columns 1 to 3 the levels of
    ''' the top, the groundwater and the aquiclude. A name typed into the blank last row adds a
    ''' borehole without layers.
    ''' </summary>
    Private Sub MS3_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeGrid.DblClick
        Dim st As String
        Dim i, pos, ir As Short
        If BoreholeGrid.Row = 0 Then Exit Sub
        ir = BoreholeGrid.Row
        If BoreholeGrid.Col = 0 Then
            st = InputBox("Задайте номер или имя скважины :", "Скважина", BoreholeGrid.Text)
            If st = "" Then Exit Sub
            If InStr(1, st, "*") > 0 Or InStr(1, st, "~") > 0 Then
                MsgBox("Символы * и ~ зарезервированы программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                Exit Sub
            End If
            For i = 1 To BoreholeGrid.Rows - 1
                BoreholeGrid.Row = i
                If i <> ir And BoreholeGrid.Text = st Then
                    MsgBox("Скважина с таким номером (именем) уже есть.", MsgBoxStyle.Critical, "Скважины")
                    BoreholeGrid.Row = ir
                    Exit Sub
                End If
            Next i
            BoreholeGrid.Row = ir
        Else
            If ir = BoreholeGrid.Rows - 1 Then
                MsgBox("Задайте предварительно имя скважины.", MsgBoxStyle.Information, "Скважина")
                Exit Sub
            End If
            st = InputBox("Задайте отметку, м :", "Скважина", BoreholeGrid.Text)
            If st = "" Then Exit Sub
            pos = InStr(1, st, ",", CompareMethod.Text)
            If pos > 0 Then st = VB.Left(st, pos - 1) & "." & VB.Right(st, Len(st) - pos)
            st = Format(Val(st), "0.0##")
            pos = InStr(1, st, ",", CompareMethod.Text)
            If pos > 0 Then st = VB.Left(st, pos - 1) & "." & VB.Right(st, Len(st) - pos)
        End If
        BoreholeGrid.Text = st
        If ir = BoreholeGrid.Rows - 1 Then
            If BoreholeGrid.Rows = 1001 Then
                MsgBox("Общее количество скважин не более 1000 шт.", MsgBoxStyle.Exclamation, "Скважины")
            Else
                For i = 1 To 61
                    LskvTable(ir, i) = 0
                Next i
                For i = 1 To 151
                    NskvTable(ir, i) = 0
                Next i
                BoreholeGrid.Rows = BoreholeGrid.Rows + 1
            End If
        End If
        b_contr_skvaj = True
        ms_color_ms3()
        fundu()
        Text4.Text = "0"
        DrawProfile()
    End Sub

    ''' <summary>
    ''' Edits the thickness (mm) of a layer of the current borehole; the soil of a layer is taken
    ''' from the soil set with Label4.
    ''' </summary>
    Private Sub MS5_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeLayerGrid.DblClick
        Dim st As String
        Dim pos As Short
        If BoreholeLayerGrid.Row = 0 Then Exit Sub
        If BoreholeLayerGrid.Col = 0 Or BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then
            MsgBox("Выберите грунтовый слой в наборе и добавьте его в скважину.", MsgBoxStyle.Information, "Состав скважины")
            Exit Sub
        End If
        st = InputBox("Задайте толщину слоя, мм :", "Состав скважины", BoreholeLayerGrid.Text)
        If st = "" Then Exit Sub
        pos = InStr(1, st, ",", CompareMethod.Text)
        If pos > 0 Then st = VB.Left(st, pos - 1) & "." & VB.Right(st, Len(st) - pos)
        If Val(st) <= 0 Then
            MsgBox("Задано некорректное значение !", MsgBoxStyle.Critical, "Состав скважины")
            Exit Sub
        End If
        BoreholeLayerGrid.Text = Format(Val(st), "0")
        b_contr_skvaj = True
        pris()
        ms_color_ms5()
        Text4.Text = "0"
    End Sub

End Class

''' <summary>
''' Computes a height-weighted average soil unit weight for a stack of layers entered in whichever
''' of two grids is visible, and passes the result back to Form1 or BoreholeForm. Label3 holds the
''' total depth that the layer heights must add up to. Label5 holds a groundwater level that must
''' fall on a layer boundary when it is positive and BoreholeForm.Check4 is checked. raschet serves
''' FirstSoilGrid and raschet1 serves SecondSoilGrid; each one validates the rows, recolors and
''' marks them, stores the average in f and enables Command1 only on success. Activation runs the
''' matching calculation once per showing, a double-click on FirstSoilGrid edits a cell and
''' recalculates, and closing only hides the form unless Form1.Text18 reads "end".
''' </summary>
Friend Class SoilWeightForm
	''' <summary>
	''' Latest average from raschet or raschet1, read by Command1. It is only meaningful while
	''' Command1 is enabled, because both calculations disable the button first and enable it only
	''' after storing a complete result.
	''' </summary>
	Dim f As Single
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim y As Short
		Dim tt As String
		If FirstSoilGrid.Visible = True Then
			' For FirstSoilGrid the value replaces only the part of Form1.Text2(30) before the
			' first "/" and keeps the tail. With f = 1.8667 and "1.8/2.0" the box becomes
			' "1.867/2.0"; without a slash the tail is empty and the text becomes "1.867/".
			y = InStr(1, Form1.Text2(30).Text, "/")
			tt = ""
			If y > 0 Then
				tt = Strings.Right(Form1.Text2(30).Text, Len(Form1.Text2(30).Text) - y)
			End If
			Form1.Text2(30).Text = Format(f, "0.0##") & "/" & tt
		End If
		If SecondSoilGrid.Visible = True Then 
			BoreholeForm.Text8.Text = Format(f, "0.0##")
		End If
	End Sub
	''' <summary>
	''' Makes Activated recalculate only on the first activation after the form is shown;
	''' FormClosing clears it so the next showing recalculates again.
	''' </summary>
	Dim binz As Boolean = False
    Private Sub SoilWeightForm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If binz = True Then Exit Sub
        If FirstSoilGrid.Visible = True Then
            Call raschet()
        End If
        If SecondSoilGrid.Visible = True Then
            Call raschet1()
        End If
        binz = True
    End Sub
	Private Sub FirstSoilGrid_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FirstSoilGrid.DblClick
		Dim i, j As Object
		' Column layout used throughout: 0 is the row number, 1 the layer height, 2 and 3 inputs
		' needed only below groundwater, 4 the layer unit weight, and 5 the groundwater marker
		' written by raschet. Row 0 is the header and the last row is kept as an empty entry row.
		If FirstSoilGrid.Col = 0 Then
			MsgBox("Слои уже пронумерованы. ", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If
		' Until the stack is valid (a filled row exists besides the header and the empty last row,
		' and Label4 is not red from a height error), only heights in column 1 may be edited.
		If FirstSoilGrid.Rows < 3 And FirstSoilGrid.Col <> 1 Then
			MsgBox("Задайте как минимум 2 грунтовых слоя !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If
		If ColorTranslator.ToOle(Label4.BackColor) = ColorTranslator.ToOle(Color.Red) And FirstSoilGrid.Col <> 1 Then
			MsgBox("Задайте правильно высоты грунтовых слоев !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If
		
		' Light cyan is the color raschet gives rows below groundwater, where column 4 is computed
		' from columns 2 and 3 and so is not typed in.
		If ColorTranslator.ToOle(FirstSoilGrid.CellBackColor) = RGB(192, 255, 255) And FirstSoilGrid.Col = 4 Then
			MsgBox("Для слоя грунта ниже УГВ вычисляется программой !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If
		If FirstSoilGrid.Text = "Не требуется" Then
			MsgBox("Значение не требуется !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If
		If FirstSoilGrid.Col = 1 Then SsString = InputBox("Задайте высоту грунтового слоя,м (нулевое значение - удалить слой) :", "Грунтовые слои", "")
		If FirstSoilGrid.Col = 2 Then SsString = InputBox("Задайте значение:", "Грунтовые слои", "")
		If FirstSoilGrid.Col = 3 Then SsString = InputBox("Задайте значение:", "Грунтовые слои", "")
		If FirstSoilGrid.Col = 4 Then SsString = InputBox("Задайте значение:", "Грунтовые слои", "")
		If FirstSoilGrid.Col = 5 Then
			MsgBox("Заполняется автоматически", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If
		FirstSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(255, 255, 192))
		' An empty answer, including a cancelled InputBox, leaves the cell text unchanged and just
		' recalculates.
		If SsString = "" Then
			Call raschet()
			Exit Sub
		End If
		Dim sh, zap As Object
		sh = SsString
		' Val only accepts a dot as the decimal separator, so a typed comma is turned into a dot
		' before parsing. The same is done again after Format, because Format follows the current
		' culture and may itself produce a comma.
		zap = InStr(1, sh, ",", vbTextCompare)
		If zap > 0 Then
			sh = Strings.Left(sh, zap - 1) & "." & Strings.Right(sh, Len(sh) - zap)
			SsString = sh
		End If
		SsString = Format(Val(SsString), "0.0##")
		sh = SsString
		zap = InStr(1, sh, ",", vbTextCompare)
		If zap > 0 Then
			sh = Strings.Left(sh, zap - 1) & "." & Strings.Right(sh, Len(sh) - zap)
			SsString = sh
		End If
		
		' Zero is refused in column 3; the cell keeps its old value and the grid is recalculated.
		If Val(SsString) = 0 And FirstSoilGrid.Col = 3 Then
			MsgBox("Некорректное значение !", MsgBoxStyle.Information, "Коэффициент пористости")
			Call raschet()
			Exit Sub
		End If

        ' A zero height deletes the layer. With only two rows there is no later row to shift, so
        ' row 1 is simply blanked.
        If Val(SsString) = "0" And FirstSoilGrid.Rows = 2 And FirstSoilGrid.Col = 1 Then
            FirstSoilGrid.Row = 1
            For j = 0 To 5
                FirstSoilGrid.Col = j
                FirstSoilGrid.Text = ""
            Next j
            Call raschet()
            Exit Sub
        End If
        ' Each row below the deleted one is copied one row up, with column 0 renumbered from the
        ' new index instead of copied. Afterwards Row points at the old second-to-last row, which
        ' now holds the copied empty row, so its number is cleared and the grid shrinks by one.
        ' Example: deleting row 2 of rows 1–3 plus empty row 4 leaves Rows at 4.
        If Val(SsString) = "0" And FirstSoilGrid.Col = 1 Then
            For i = FirstSoilGrid.Row + 1 To FirstSoilGrid.Rows - 1
                For j = 0 To 5
                    FirstSoilGrid.Col = j
                    FirstSoilGrid.Row = i
                    SsString = FirstSoilGrid.Text
                    FirstSoilGrid.Row = i - 1
                    If j = 0 Then
                        FirstSoilGrid.Text = Str(FirstSoilGrid.Row)
                    Else
                        FirstSoilGrid.Text = SsString
                    End If
                Next j
            Next i
            FirstSoilGrid.Col = 0
            FirstSoilGrid.Text = ""
            FirstSoilGrid.Rows = FirstSoilGrid.Rows - 1
            Call raschet()
            Exit Sub
        End If

		' Negative values are not written. Filling the empty last row appends a new empty row, so
		' one always stays available for entry.
		If Val(SsString) >= 0 Then
			FirstSoilGrid.Text = SsString
			FirstSoilGrid.Col = 0
			FirstSoilGrid.Text = CStr(FirstSoilGrid.Row)
		End If
		If FirstSoilGrid.Row = FirstSoilGrid.Rows - 1 Then FirstSoilGrid.Rows = FirstSoilGrid.Rows + 1
		Call raschet()
		
	End Sub
	Private Sub raschet()

        Command1.Enabled = False
        Command1.Visible = True
        ' Fewer than 3 rows means no filled layer between the header and the empty row; row 1,
        ' column 1 is flagged with " ? ".
        If FirstSoilGrid.Rows < 3 Then
            Label4.BackColor = Color.Red
            Label4.Text = "  Задайте как минимум 2 грунтовых слоя !"
            FirstSoilGrid.Col = 1 : FirstSoilGrid.Row = 1
            FirstSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(255, 128, 128))
            FirstSoilGrid.Text = " ? "
            Exit Sub
        Else
            Dim i, j, s, t As Object, sh, zap As Object
            Dim ggg1, ggg2, ggg3 As Object
            s = 0
            FirstSoilGrid.Col = 1
            ' The check passes as soon as any running total of heights equals Label3 to within a
            ' thousandth, so rows past that point are not checked here. Two tests are used because
            ' 2.4999999 truncates to 2499 against 2500, yet differs by under 1 in thousandths.
            For j = 1 To FirstSoilGrid.Rows - 2
                FirstSoilGrid.Row = j
                s = s + Val(FirstSoilGrid.Text)
                If Int(s * 1000) = Math.Abs(Int(1000 * Val(Label3.Text))) Or Math.Abs(s * 1000 - Math.Abs(1000 * Val(Label3.Text))) < 1 Then GoTo 1
            Next j
            Label4.BackColor = Color.Red
            Label4.Text = " Общая высота слоев не равна заглублению !"
            Exit Sub
1:

            ' The groundwater check is skipped when Label5 is not positive or BoreholeForm.Check4 is
            ' unchecked.
            If Not Val(Label5.Text) > 0 Or BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then GoTo 2
            ' The groundwater level must equal Label3 minus some running total, that is, sit on a
            ' layer boundary, unless its magnitude reaches Label3. With Label3 = 3, layers 2 and
            ' 1, and Label5 = 1, it passes after the first layer.
            FirstSoilGrid.Col = 1 : FirstSoilGrid.Row = 1
            s = Val(Label3.Text)
            For j = 1 To FirstSoilGrid.Rows - 2
                FirstSoilGrid.Row = j
                s = s - Val(FirstSoilGrid.Text)
                If Int(s * 1000) = Math.Abs(Int(1000 * Val(Label5.Text))) Or Math.Abs(s * 1000 - Math.Abs(1000 * Val(Label5.Text))) < 1 Then GoTo 2
            Next j
            If Math.Abs(Val(Label5.Text)) >= Val(Label3.Text) Then GoTo 2

            Label4.BackColor = Color.Red
            Label4.Text = " Уровень УГВ не совпадает с границей слоев !"
            Exit Sub
2:


            ' All data cells are reset to light yellow before the per-row pass recolors the rows
            ' below groundwater.
            For j = 1 To FirstSoilGrid.Rows - 2
                For i = 1 To 5
                    FirstSoilGrid.Col = i : FirstSoilGrid.Row = j
                    FirstSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(255, 255, 192))
                Next i
            Next j

            t = 0 : f = 0
            FirstSoilGrid.Col = 1 : FirstSoilGrid.Row = 1
            s = Val(Label3.Text)
            For j = 1 To FirstSoilGrid.Rows - 2
                FirstSoilGrid.Col = 1
                FirstSoilGrid.Row = j
                s = s - Val(FirstSoilGrid.Text)
                ' s is the remaining depth below the bottom of row j. A row counts as above
                ' groundwater when s plus 5 mm exceeds Label5, or when the groundwater check is
                ' off. With Label3 = 3, Label5 = 1 and layers 2 and 1, the first row gives 1.005 >
                ' 1 (above) and the second gives 0.005 (below).
                If s + 0.005 > Val(Label5.Text) Or Val(Label5.Text) <= 0 Or BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    For i = 1 To 5
                        FirstSoilGrid.Col = i : FirstSoilGrid.Row = j
                        FirstSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(255, 255, 192))
                        If i = 1 Then ggg1 = Val(FirstSoilGrid.Text)
                        ' Above groundwater, columns 2 and 3 are overwritten with the not-required
                        ' text and column 4 is taken as entered. A zero in column 4 becomes " ?"
                        ' and sets t, so no result is produced.
                        If i = 2 Or i = 3 Then FirstSoilGrid.Text = "Не требуется"
                        If i = 4 And Val(FirstSoilGrid.Text) = 0 Then FirstSoilGrid.Text = " ?" : t = 1
                        If i = 4 And Val(FirstSoilGrid.Text) <> 0 Then
                            f = f + Val(FirstSoilGrid.Text) * ggg1
                        End If
                    Next i
                    ' After the inner loop the grid's current column is still 5, so this writes
                    ' the marker into column 5.
                    FirstSoilGrid.Text = "Нет"
                Else

                    For i = 1 To 5
                        FirstSoilGrid.Col = i : FirstSoilGrid.Row = j
                        FirstSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(192, 255, 255))
                        If i = 1 Then ggg1 = Val(FirstSoilGrid.Text)
                        If i = 2 Then ggg2 = Val(FirstSoilGrid.Text)
                        If i = 3 Then ggg3 = Val(FirstSoilGrid.Text)
                        ' Below groundwater, column 4 is computed as (column 2 − 1) / (1 + column
                        ' 3): 2.7 and 0.7 give 1.0. A zero in column 2 or 3 is flagged, but the
                        ' row still adds to f before t stops the result.
                        If i = 2 And Val(FirstSoilGrid.Text) = 0 Then FirstSoilGrid.Text = " ?" : t = 1
                        If i = 3 And Val(FirstSoilGrid.Text) = 0 Then FirstSoilGrid.Text = " ?" : t = 1
                        If i = 4 Then
                            FirstSoilGrid.Text = Format((ggg2 - 1) / (1 + ggg3), "0.0##")
                            sh = FirstSoilGrid.Text
                            zap = InStr(1, sh, ",", vbTextCompare)
                            If zap > 0 Then
                                sh = Strings.Left(sh, zap - 1) & "." & Strings.Right(sh, Len(sh) - zap)
                                FirstSoilGrid.Text = sh
                            End If
                            f = f + (ggg2 - 1) / (1 + ggg3) * ggg1
                        End If
                    Next i
                    FirstSoilGrid.Text = "Есть"
                End If
            Next j

            ' Any " ?" placeholder ends the calculation here with a pink warning, leaving Command1
            ' disabled and f holding a partial sum.
            If t = 1 Then
                Label4.BackColor = ColorTranslator.FromOle(RGB(255, 192, 192))
                Label4.Text = " Задайте все исходные данные !"
                Exit Sub
            End If
            f = f / Val(Label3.Text)
            Label4.BackColor = ColorTranslator.FromOle(RGB(192, 255, 192))
            Label4.Text = "  Y' = " & Format(f, "0.0##")
            Command1.Enabled = True
        End If
	End Sub
    Private Sub SecondSoilGrid_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondSoilGrid.DblClick

	End Sub
	''' <summary>
	''' Same validation and row classification as raschet, but for SecondSoilGrid. Column 4 is used
	''' as entered in every row, and the average becomes 0 when Label3 is not positive.
	''' </summary>
	Private Sub raschet1()

        Command1.Enabled = False
		Command1.Visible = True

		Dim i, j, g, h, s As Object
		Dim b, c, bbb As Object
        s = 0
        SecondSoilGrid.Col = 1
		For i = 1 To SecondSoilGrid.Rows - 2
            SecondSoilGrid.Row = i
			s = s + Val(SecondSoilGrid.Text)
			If Int(s * 1000) = Math.Abs(Int(1000 * Val(Label3.Text))) Or Math.Abs(s * 1000 - Math.Abs(1000 * Val(Label3.Text))) < 1 Then GoTo 1
		Next i
		Label4.BackColor = Color.Red
		Label4.Text = " Общая высота слоев не равна заглублению !"
		Exit Sub
1:

		If Not Val(Label5.Text) > 0 Or BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then GoTo 2
		SecondSoilGrid.Col = 1 : SecondSoilGrid.Row = 1
		s = Val(Label3.Text)
		For i = 1 To SecondSoilGrid.Rows - 2
            SecondSoilGrid.Row = i
            s = s - Val(SecondSoilGrid.Text)
            If Int(s * 1000) = Math.Abs(Int(1000 * Val(Label5.Text))) Or Math.Abs(s * 1000 - Math.Abs(1000 * Val(Label5.Text))) < 1 Then GoTo 2
		Next i
		If Math.Abs(Val(Label5.Text)) >= Val(Label3.Text) Then GoTo 2
		
		Label4.BackColor = Color.Red
		Label4.Text = " Уровень УГВ не совпадает с границей слоев !"
		Exit Sub
2: 
		
		For i = 1 To SecondSoilGrid.Rows - 2
			For j = 1 To 5
                SecondSoilGrid.Col = j : SecondSoilGrid.Row = i
                SecondSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(255, 255, 192))
			Next j
		Next i
		
		g = 0 : f = 0
        SecondSoilGrid.Col = 1 : SecondSoilGrid.Row = 1
		s = Val(Label3.Text)
		For i = 1 To SecondSoilGrid.Rows - 2
            SecondSoilGrid.Col = 1
            SecondSoilGrid.Row = i
            s = s - Val(SecondSoilGrid.Text)
            If s + 0.005 > Val(Label5.Text) Or Val(Label5.Text) <= 0 Or BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                For j = 1 To 5
                    SecondSoilGrid.Col = j : SecondSoilGrid.Row = i
                    SecondSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(255, 255, 192))
                    If j = 1 Then h = Val(SecondSoilGrid.Text)
                    If j = 2 Or j = 3 Then SecondSoilGrid.Text = "Не требуется"
                    ' In rows above groundwater a "*" in column 4 is not flagged as missing; Val
                    ' gives 0 for it, so the layer adds nothing to f while its height still counts
                    ' in the divisor.
                    If j = 4 And Val(SecondSoilGrid.Text) = 0 And SecondSoilGrid.Text <> "*" Then SecondSoilGrid.Text = " ?" : g = 1
                    If j = 4 And SecondSoilGrid.Text = "*" Then bbb = h
                    If j = 4 And Val(SecondSoilGrid.Text) <> 0 Then
                        f = f + Val(SecondSoilGrid.Text) * h
                    End If
                Next j
                SecondSoilGrid.Text = "Нет"

            Else
                ' Rows below groundwater get no missing-value check, and f here uses only the
                ' height and column 4.
                For j = 1 To 5
                    SecondSoilGrid.Col = j : SecondSoilGrid.Row = i
                    SecondSoilGrid.CellBackColor = ColorTranslator.FromOle(RGB(192, 255, 255))
                    If j = 1 Then h = Val(SecondSoilGrid.Text)
                    If j = 2 Then b = Val(SecondSoilGrid.Text)
                    If j = 3 Then c = Val(SecondSoilGrid.Text)
                    If j = 4 Then
                        If j = 4 And SecondSoilGrid.Text = "*" Then bbb = h
                        f = f + Val(SecondSoilGrid.Text) * h
                    End If
                Next j
                SecondSoilGrid.Text = "Есть"
            End If
		Next i
		If g = 1 Then
			Label4.BackColor = ColorTranslator.FromOle(RGB(255, 192, 192))
			Label4.Text = " Задайте все исходные данные !"
			Exit Sub
		End If
		If Val(Label3.Text) > 0 Then
			f = f / Val(Label3.Text)
		Else
			f = 0
		End If
		Label4.BackColor = ColorTranslator.FromOle(RGB(192, 255, 192))
		Label4.Text = "  Yч = " & Format(f, "0.0##")
		Command1.Enabled = True

	End Sub
	
	
    Private Sub SoilWeightForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' Closing is cancelled unless Form1.Text18 holds "end", so normally the form is only
            ' hidden and reused. Form1 is brought forward and binz is cleared so the next
            ' activation recalculates.
            Me.Visible = False
            Form1.Activate()
            If Not Form1.Text18.Text = "end" Then e.Cancel = True
            binz = False
    End Sub
End Class

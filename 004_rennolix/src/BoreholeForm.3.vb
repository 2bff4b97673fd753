' Copies the form's soil table and borehole tables to the clipboard as one '~'-delimited text, and
' pastes such text back. Image5_Click writes a 23-character header, a summary of the soil table
' and the borehole rows, and can add 61 integer and 151 decimal values per borehole. Image6_Click
' checks the header and summary against the current soil table. It then parses the rows itself, or
' for the full variant passes the rest to ImportHolesFromText through the shared sipmort.
' Image8_Click and Image7_Click make the same round trip for the two-column BoreholeLayerGrid
' under a 13-character header. Each paste ends by calling its grid's ms_color routine, setting
' Text4 to "0" and calling DrawProfile.
Option Strict Off
Option Explicit On
Partial Friend Class BoreholeForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Column 0 of each data row is the key that pasting compares against, to find boreholes that
	''' already exist; columns 0 to 3 are the four cells copied per row.
	''' </summary>
	Public WithEvents BoreholeGrid As AxMSFlexGridLib.AxMSFlexGrid
	
	
	Private Sub Image5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image5.Click
		Dim k_col, Answer, i, j As Short
		Dim procent, s_t1, s_t As String

        ' MsgBox returns 6 for Yes, 7 for No and 2 for Cancel, so Yes selects the full export, No
        ' the grid-only export, and Cancel stops.
        Answer = MsgBox("Скопировать таблицу, включая состав всех скважин ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Скважины")
		If Answer = 2 Then Exit Sub
		
		' The row count is stored as four digits, for example 5 rows gives "0005", so the paste
		' side can reject a soil table of a different size.
		procent = Format(SoilGrid.Rows, "0000")
		s_t1 = ""
		' The current row is saved because the loop below moves the grid's cursor; it is restored
		' only if it was above zero.
		i = SoilGrid.Row
		' The grid is hidden while its current cell is moved. It is shown again only if
		' SoilGridKn is not covering it, because Label16_Click swaps the two.
		SoilGrid.Visible = False
		
		' Row 0 and the last row are left out: with Rows = 5 the summary covers rows 1, 2 and 3.
		For k_col = 1 To SoilGrid.Rows - 2
			s_t1 = s_t1 & "[ "
			SoilGrid.Row = k_col
			For j = 0 To 10
				' Bumping the loop variable skips columns 2 and 9; after 9 becomes 10, the next
				' increment gives 11 and the loop ends.
				If j = 2 Then j = 3
				If j = 9 Then j = 10
				SoilGrid.Col = j
                If j = 0 Then s_t1 = s_t1 & "№" & " (" & SoilGrid.Text & ") "
                If j = 1 Then s_t1 = s_t1 & "Имя" & " (" & SoilGrid.Text & ") "
                If j = 3 Then s_t1 = s_t1 & "E" & " (" & SoilGrid.Text & ") "
                If j = 4 Then s_t1 = s_t1 & "YII" & " (" & SoilGrid.Text & ") "
                If j = 5 Then s_t1 = s_t1 & "ФII" & " (" & SoilGrid.Text & ") "
                If j = 6 Then s_t1 = s_t1 & "CII" & " (" & SoilGrid.Text & ") "
                If j = 7 Then s_t1 = s_t1 & "кф.П" & " (" & SoilGrid.Text & ") "
                If j = 8 Then s_t1 = s_t1 & "Просад." & " (" & SoilGrid.Text & ") "
                If j = 10 Then s_t1 = s_t1 & "YI" & " (" & SoilGrid.Text & ") "
			Next j
			s_t1 = s_t1 & " ]"
		Next k_col
		If i > 0 Then SoilGrid.Row = i
		If Not SoilGridKn.Visible Then SoilGrid.Visible = True
		
		' The block is laid out as four digits of row count, then five digits of summary length,
		' then the summary; Image6_Click reads these fields in the same order and widths, for
		' example "0005" + "00120" + 120 characters.
		s_t1 = procent & Format(Len(s_t1), "00000") & s_t1
		
		' Cancel has already returned, so this branch is the No answer and uses the grid-only
		' header.
		If Not Answer = 6 Then
			s_t = "Zenmetro^009_14_03_2026" & s_t1
			' Rows carry no separator of their own: each row is four cells, each ended by "~", and
			' the importer finds the end of a row by counting cells.
			For k_col = 1 To BoreholeGrid.Rows - 1
				BoreholeGrid.Row = k_col
				For i = 0 To 3
					BoreholeGrid.Col = i
					s_t = s_t & BoreholeGrid.Text & "~"
				Next i
			Next k_col
		Else
			s_t = "Zenmetro^015_14_03_2026" & s_t1
			For k_col = 1 To BoreholeGrid.Rows - 1
				BoreholeGrid.Row = k_col
				For i = 0 To 3
					BoreholeGrid.Col = i
					s_t = s_t & BoreholeGrid.Text & "~"
				Next i
				' The 61 integer values and then the 151 values with five decimals follow the four
				' cells of the same row. ImportHolesFromText reads them back in exactly this order
				' and count.
				For j = 1 To 61
					s_t = s_t & Format(LskvTable(BoreholeGrid.Row, j), "0") & "~"
				Next j
				For j = 1 To 151
					s_t = s_t & Format(NskvTable(BoreholeGrid.Row, j), "0.00000") & "~"
				Next j
			Next k_col
		End If
		
		' The clipboard is cleared before the new text is set.
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(s_t)
		
		If Answer = 6 Then MsgBox("Таблица скопирована с составом скважин.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Таблица")
		If Not Answer = 6 Then MsgBox("Таблица скопирована (без состава скважин).", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Таблица")
	End Sub
	
	Private Sub Image6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image6.Click
		Dim lo_skv_csv, s_t, vst, a_s, sra As String
		Dim Answer, k_coll, ik, p, is_symv As Short
		Dim pov_skv, be_skv As String
		Dim b_prod, otms3, b_otv As Boolean
		
		b_prod = False
		b_otv = False
		otms3 = False
		
		be_skv = ""
		vst = My.Computer.Clipboard.GetText
		' Both accepted headers are 23 characters long; only the second one means the borehole
		' data carries the 61 + 151 extra values, recorded in otms3.
		If Microsoft.VisualBasic.Left(vst, 23) = "Zenmetro^009_14_03_2026" Or Microsoft.VisualBasic.Left(vst, 23) = "Zenmetro^015_14_03_2026" Then 
			If Microsoft.VisualBasic.Left(vst, 23) = "Zenmetro^015_14_03_2026" Then otms3 = True
			Answer = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Вставка таблицы")
			If Answer = vbNo Then Exit Sub
		Else 
			MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Вставка таблицы")
			Exit Sub
		End If
		
		vst = Microsoft.VisualBasic.Right(vst, Len(vst) - 23)
		sra = Microsoft.VisualBasic.Left(vst, 4)
		' Val turns the four-digit field into a number, for example "0005" gives 5, which must
		' equal the current SoilGrid.Rows.
		If Not Val(sra) = SoilGrid.Rows Then 
			MsgBox("Общее количество геологических элементов, их название, тип грунта должны совпадать.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Вставка таблицы")
			Exit Sub
		End If
		' The five-digit length tells how many characters the soil summary takes; everything after
		' it, left in vst, is borehole data.
		vst = Microsoft.VisualBasic.Right(vst, Len(vst) - 4)
		sra = Microsoft.VisualBasic.Left(vst, 5)
		vst = Microsoft.VisualBasic.Right(vst, Len(vst) - 5)
		lo_skv_csv = Microsoft.VisualBasic.Left(vst, Val(sra))
		vst = Microsoft.VisualBasic.Right(vst, Len(vst) - Len(lo_skv_csv))
		sra = ""
		
		' The local summary is rebuilt exactly as Image5_Click builds it, so the two strings are
		' equal when the soil tables agree.
		ik = SoilGrid.Row
		SoilGrid.Visible = False
		
		For k_coll = 1 To SoilGrid.Rows - 2
			sra = sra & "[ "
			SoilGrid.Row = k_coll
			For p = 0 To 10
				If p = 2 Then p = 3
				If p = 9 Then p = 10
				SoilGrid.Col = p
                If p = 0 Then sra = sra & "№" & " (" & SoilGrid.Text & ") "
                If p = 1 Then sra = sra & "Имя" & " (" & SoilGrid.Text & ") "
                If p = 3 Then sra = sra & "E" & " (" & SoilGrid.Text & ") "
                If p = 4 Then sra = sra & "YII" & " (" & SoilGrid.Text & ") "
                If p = 5 Then sra = sra & "ФII" & " (" & SoilGrid.Text & ") "
                If p = 6 Then sra = sra & "CII" & " (" & SoilGrid.Text & ") "
                If p = 7 Then sra = sra & "кф.П" & " (" & SoilGrid.Text & ") "
                If p = 8 Then sra = sra & "Просад." & " (" & SoilGrid.Text & ") "
                If p = 10 Then sra = sra & "YI" & " (" & SoilGrid.Text & ") "
			Next p
			sra = sra & " ]"
		Next k_coll
		If ik > 0 Then SoilGrid.Row = ik
		If Not SoilGridKn.Visible Then SoilGrid.Visible = True
		
		' When So1bFlag is set, the soil tables are not compared at all.
		If Not lo_skv_csv = sra And Not So1bFlag Then
end_one02: 
			' Only the length of the shorter string is compared, and under two characters nothing
			' is compared. Strings that differ only in length therefore raise no mismatch.
			is_symv = Len(lo_skv_csv)
			If is_symv > Len(sra) Then is_symv = Len(sra)
			If is_symv < 2 Then is_symv = 0

            ' At the first differing character, both strings are widened back to the nearest "["
            ' and forward to the nearest "]". This yields the bracketed row of each side, which is
            ' shown side by side.
            For k_coll = 1 To is_symv
                If Mid(lo_skv_csv, k_coll, 1) <> Mid(sra, k_coll, 1) Then
                    pov_skv = Mid(sra, k_coll, 1)

                    For p = k_coll - 1 To 1 Step -1
                        pov_skv = Mid(sra, p, 1) & pov_skv
                        If Mid(sra, p, 1) = "[" Then Exit For
                    Next p

                    For p = k_coll + 1 To is_symv
                        pov_skv = pov_skv & Mid(sra, p, 1)
                        If Mid(sra, p, 1) = "]" Then Exit For
                    Next p

                    a_s = Mid(lo_skv_csv, k_coll, 1)
                    For p = k_coll - 1 To 1 Step -1
                        a_s = Mid(lo_skv_csv, p, 1) & a_s
                        If Mid(lo_skv_csv, p, 1) = "[" Then Exit For
                    Next p

                    For p = k_coll + 1 To is_symv
                        a_s = a_s & Mid(lo_skv_csv, p, 1)
                        If Mid(lo_skv_csv, p, 1) = "]" Then Exit For
                    Next p

                    b_otv = True
                    MsgBox("Несовпадение данных в таблице геологических элементов:" & vbCrLf & pov_skv & vbCrLf & vbCrLf & a_s, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Вставка таблицы")
                    ' As many leading characters as the shown fragment holds are dropped from each
                    ' string, and the comparison restarts. Since each pass removes at least one
                    ' character, the restarts end.
                    sra = Microsoft.VisualBasic.Right(sra, Len(sra) - Len(pov_skv))
                    lo_skv_csv = Microsoft.VisualBasic.Right(lo_skv_csv, Len(lo_skv_csv) - Len(a_s))
                    GoTo end_one02
                End If
            Next k_coll
		End If
		
		If b_otv Then
			Answer = MsgBox("Выявлены несоответствия данных по геологическим элементам, продолжить импорт скважин ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Вставка таблицы")
			If Answer = vbNo Then Exit Sub
		End If
		
		' b_contr_skvaj is set before either import path runs.
		b_contr_skvaj = True
		If otms3 Then 
			' The rest of the text is handed over through sipmort, because ImportHolesFromText
			' takes no parameters, and sipmort is emptied afterwards.
			sipmort = vst
			Call ImportHolesFromText()
			sipmort = ""
			Exit Sub
		End If
		
		' With So1bFlag set, the grid is always cleared, without asking.
		If So1bFlag Then
			b_prod = True
		Else 
			Answer = MsgBox("Очистить таблицу перед вставкой данных ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Вставка таблицы")
			If Answer = vbYes Then b_prod = True
		End If
		
		sra = ""
		' Column 0 of the existing rows is kept here, so that pasted boreholes can be checked for
		' duplicates.
		Dim ms1_lo_skv(BoreholeGrid.Rows - 1) As String
		Dim n_sk As Short
		n_sk = BoreholeGrid.Rows - 1

        BoreholeGrid.Col = 0
        ' Clearing leaves one empty data row. n_sk = -1 makes the duplicate loop run zero times.
        If b_prod Then
            BoreholeGrid.Rows = 2
            BoreholeGrid.Row = 1
            n_sk = -1
        Else
            For ik = 1 To BoreholeGrid.Rows - 1
                BoreholeGrid.Row = ik
                ms1_lo_skv(ik) = BoreholeGrid.Text
            Next ik
            ' When appending, writing starts on the last existing row.
            BoreholeGrid.Row = BoreholeGrid.Rows - 1
        End If
        ' From here on, b_prod means "skip the current pasted record" rather than "clear the
        ' grid".
        b_prod = False

		Do 
			If vst = "" Then Exit Do
			s_t = Microsoft.VisualBasic.Left(vst, 1)
			vst = Microsoft.VisualBasic.Right(vst, Microsoft.VisualBasic.Len(vst) - 1)
			' Characters other than "~" are collected into sra; a "~" ends the field, and the code
			' below places it.
			If s_t = "~" Then 
			Else 
				sra = sra & s_t
				GoTo be_1x3
			End If
			
			If BoreholeGrid.Col = 0 Then
				k_coll = BoreholeGrid.Row
				For ik = 1 To n_sk
					BoreholeGrid.Row = ik
					' Empty keys never count as duplicates; a match adds the existing row's key to
					' the list shown later.
					If ms1_lo_skv(ik) = sra And sra <> "" Then 
						If Not be_skv = "" Then 
							be_skv = be_skv & ", " & BoreholeGrid.Text
						Else 
							be_skv = BoreholeGrid.Text
						End If
						b_prod = True
						Exit For
					End If
				Next ik
				' The cursor goes back to the row being written, because the search moved it.
				BoreholeGrid.Row = k_coll
			End If
			
			If Not b_prod Then BoreholeGrid.Text = sra
			If BoreholeGrid.Col < 3 Then 
				BoreholeGrid.Col = BoreholeGrid.Col + 1
				sra = ""
			ElseIf BoreholeGrid.Col = 3 Then 
				If Not b_prod Then
					BoreholeGrid.Col = 0
					BoreholeGrid.Rows = BoreholeGrid.Rows + 1
					BoreholeGrid.Row = BoreholeGrid.Row + 1
					sra = ""
				ElseIf b_prod Then 
					BoreholeGrid.Col = 0
					sra = ""
					b_prod = False
				Else 
					Exit Do
				End If
			Else 
				Exit Do
			End If
be_1x3: 
		Loop 
		If Not be_skv = "" Then MsgBox("Повтор скважин " & be_skv & ". Сохранены существующие.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Вставка таблицы")
		' Every complete record adds one trailing row, so one row is removed after the loop.
		BoreholeGrid.Rows = BoreholeGrid.Rows - 1
		BoreholeGrid.Visible = False
		Call ms_color_ms3()
		BoreholeGrid.Visible = True
		Call fundu()
		Text4.Text = "0"
		Call DrawProfile()
		BoreholeGrid.Focus()
	End Sub

    ''' <summary>
    ''' Parses the borehole rows of the full variant from sipmort. Each row is four cells, then 61
    ''' values into LskvTable and 151 values into NskvTable at that grid row. Duplicates are
    ''' detected and skipped as in Image6_Click.
    ''' </summary>
    Private Sub ImportHolesFromText()
        Dim s As String
        Dim Ans, i, j As Short
        Dim t, sra, lo_skv As String
        Dim b_prod As Boolean

        b_prod = False

        t = sipmort

        sra = ""
        If So1bFlag Then
            b_prod = True
        Else
            Ans = MsgBox("Очистить таблицу перед вставкой данных ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Вставка таблицы")
            If Ans = vbYes Then b_prod = True
        End If

        lo_skv = ""
        ' Same snapshot of existing keys as in Image6_Click; after clearing, n_sk = -1 disables
        ' the duplicate search.
        Dim ms1_lo_skv(BoreholeGrid.Rows - 1) As String
        Dim n_sk As Short
        n_sk = BoreholeGrid.Rows - 1

        BoreholeGrid.Col = 0
        If b_prod Then
            BoreholeGrid.Rows = 2
            BoreholeGrid.Row = 1
            n_sk = -1
        Else
            For i = 1 To BoreholeGrid.Rows - 1
                BoreholeGrid.Row = i
                ms1_lo_skv(i) = BoreholeGrid.Text
            Next i
            BoreholeGrid.Row = BoreholeGrid.Rows - 1
        End If
        b_prod = False

        Do
            If t = "" Then Exit Do
            s = Microsoft.VisualBasic.Left(t, 1)
            t = Microsoft.VisualBasic.Right(t, Microsoft.VisualBasic.Len(t) - 1)
            If s = "~" Then
            Else
                lo_skv = lo_skv & s
                GoTo be_1
            End If
            If BoreholeGrid.Col = 0 Then
                j = BoreholeGrid.Row
                For i = 1 To n_sk
                    BoreholeGrid.Row = i
                    If ms1_lo_skv(i) = lo_skv And lo_skv <> "" Then
                        If Not sra = "" Then
                            sra = sra & ", " & BoreholeGrid.Text
                        Else
                            sra = BoreholeGrid.Text
                        End If
                        b_prod = True
                        Exit For
                    End If
                Next i
                BoreholeGrid.Row = j
            End If
            If Not b_prod Then BoreholeGrid.Text = lo_skv
            If BoreholeGrid.Col < 3 Then
                BoreholeGrid.Col = BoreholeGrid.Col + 1
                lo_skv = ""
            ElseIf BoreholeGrid.Col = 3 Then
                lo_skv = ""
                i = 1
                Do
                    s = Microsoft.VisualBasic.Left(t, 1)
                    t = Microsoft.VisualBasic.Right(t, Microsoft.VisualBasic.Len(t) - 1)
                    If s = "~" Then
                    Else
                        lo_skv = lo_skv & s
                        GoTo be_2
                    End If
                    ' For a skipped duplicate, the values are still consumed but not stored, so
                    ' the stream stays aligned with the next record.
                    If Not b_prod Then LskvTable(BoreholeGrid.Row, i) = Val(lo_skv)
                    lo_skv = ""
                    i = i + 1
                    If i > 61 Then Exit Do
be_2:
                Loop

                lo_skv = ""
                i = 1
                Do
                    s = Microsoft.VisualBasic.Left(t, 1)
                    t = Microsoft.VisualBasic.Right(t, Microsoft.VisualBasic.Len(t) - 1)
                    If s = "~" Then
                    Else
                        lo_skv = lo_skv & s
                        GoTo be_3
                    End If
                    ' A comma is turned into a dot before Val, because Val stops at a comma:
                    ' "0,12500" becomes "0.12500" and gives 0.125, not 0.
                    lo_skv = Replace(lo_skv, ",", ".")
                    If Not b_prod Then NskvTable(BoreholeGrid.Row, i) = Val(lo_skv)
                    lo_skv = ""
                    i = i + 1
                    If i > 151 Then Exit Do
be_3:
                Loop

                ' As in Image6_Click, only a record that was written moves the cursor to a newly
                ' added row.
                If Not b_prod Then
                    BoreholeGrid.Col = 0
                    BoreholeGrid.Rows = BoreholeGrid.Rows + 1
                    BoreholeGrid.Row = BoreholeGrid.Row + 1
                    lo_skv = ""
                ElseIf b_prod Then
                    BoreholeGrid.Col = 0
                    lo_skv = ""
                    b_prod = False
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
be_1:
        Loop

        If Not sra = "" Then MsgBox("Повтор скважин " & sra & ". Сохранены существующие.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Вставка таблицы")
        BoreholeGrid.Rows = BoreholeGrid.Rows - 1
        BoreholeGrid.Visible = False
        Call ms_color_ms3()
        BoreholeGrid.Visible = True
        Call fundu()
        Text4.Text = "0"
        Call DrawProfile()

        BoreholeGrid.Focus()
    End Sub

    Private Sub Image7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image7.Click
        Dim s_t, vst, lo_skv As String
        Dim Answer As Short

        vst = My.Computer.Clipboard.GetText
        ' Only the 13-character prefix is checked; there is no size check and no duplicate check
        ' for this grid.
        If Microsoft.VisualBasic.Left(vst, 13) = "Zenmetro^004_" Then
            Answer = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Вставка таблицы")
            If Answer = vbNo Then Exit Sub
        Else
            MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Вставка таблицы")
            Exit Sub
        End If
        b_contr_skvaj = True
        vst = Microsoft.VisualBasic.Right(vst, Microsoft.VisualBasic.Len(vst) - 13)

        lo_skv = ""
        ' The layer grid is always replaced, never appended to: it is cut back to the header and
        ' one data row first.
        BoreholeLayerGrid.Rows = 2
        BoreholeLayerGrid.Col = 0
        BoreholeLayerGrid.Row = 1
        Do
            If vst = "" Then Exit Do
            s_t = Microsoft.VisualBasic.Left(vst, 1)
            vst = Microsoft.VisualBasic.Right(vst, Microsoft.VisualBasic.Len(vst) - 1)
            If s_t = "~" Then
            Else
                lo_skv = lo_skv & s_t
                GoTo be_1
            End If
            BoreholeLayerGrid.Text = lo_skv
            ' Two fields make a row: column 0, then column 1, after which a new row is added and
            ' the cursor moves down.
            If BoreholeLayerGrid.Col < 1 Then
                BoreholeLayerGrid.Col = BoreholeLayerGrid.Col + 1
                lo_skv = ""
            ElseIf BoreholeLayerGrid.Col = 1 Then
                BoreholeLayerGrid.Col = 0
                BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows + 1
                BoreholeLayerGrid.Row = BoreholeLayerGrid.Row + 1
                lo_skv = ""
            Else
                Exit Do
            End If
be_1:
        Loop
        ' This removes the row added after the last record.
        BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows - 1

        ' ms_color_ms5 is called both before and after pris.
        BoreholeLayerGrid.Visible = False
        Call ms_color_ms5()
        BoreholeLayerGrid.Visible = True
        pris()
        BoreholeLayerGrid.Visible = False
        ms_color_ms5()
        BoreholeLayerGrid.Visible = True
        BoreholeLayerGrid.Focus()
        Text4.Text = "0"

        Call DrawProfile()
        BoreholeLayerGrid.Focus()
    End Sub

    Private Sub Image8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image8.Click
        Dim i, k_col As Short
        Dim sra As String

        sra = "Zenmetro^004_"
        ' Every row from 1 through the last is copied, two cells each, every cell ended by "~",
        ' which is the layout Image7_Click reads.
        For k_col = 1 To BoreholeLayerGrid.Rows - 1
            BoreholeLayerGrid.Row = k_col
            For i = 0 To 1
                BoreholeLayerGrid.Col = i
                sra = sra & BoreholeLayerGrid.Text & "~"
            Next i
        Next k_col
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(sra)
        MsgBox("Таблица скопирована.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Таблица")
    End Sub

    Private Sub Image9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image9.Click
        Dim Answer, ik, jk, ic As Short
        Dim z_str As String

        ' Nothing is inserted while the grid has only one data row or the cursor is on the last
        ' row.
        If BoreholeLayerGrid.Rows = 2 Or BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then Exit Sub
        BoreholeLayerGrid.Col = 0
        ' 32 rows are the header, 30 layers and the blank input row.
        If BoreholeLayerGrid.Rows = 32 Then
            MsgBox("Не более 30 слоев для одной скважины.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Состав скважины")
            Exit Sub
        End If
        Answer = MsgBox("Вставить строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
        If Answer = vbNo Then Exit Sub
        jk = BoreholeLayerGrid.Row
        BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows + 1
        ' Copying from the bottom up moves each row down one place without overwriting data not
        ' yet copied: with Rows = 6 after the increase and jk = 2, rows 4, 3 and 2 go to 5, 4 and
        ' 3.
        For ik = BoreholeLayerGrid.Rows - 1 To jk + 1 Step -1
            For ic = 0 To 1
                BoreholeLayerGrid.Col = ic
                BoreholeLayerGrid.Row = ik - 1
                z_str = BoreholeLayerGrid.Text
                BoreholeLayerGrid.Row = ik
                BoreholeLayerGrid.Text = z_str
            Next ic
        Next ik
        ' Only column 1 of the freed row is blanked; column 0 keeps the value copied from the row
        ' that moved down.
        BoreholeLayerGrid.Row = jk
        BoreholeLayerGrid.Col = 1
        BoreholeLayerGrid.Text = ""
        b_contr_skvaj = True
        pris()
        Call ms_color()
    End Sub

    Private Sub Label16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label16.Click
        ' Lays the alternate grids over the originals at the same position and size. Image5_Click
        ' and Image6_Click check SoilGridKn.Visible before showing SoilGrid again.
        SoilGridKn.Top = SoilGrid.Top
        SoilGridKn.Left = SoilGrid.Left
        SoilGridKn.Width = SoilGrid.Width
        SoilGridKn.Height = SoilGrid.Height
        SoilGridKn.Visible = True
        SoilGrid.Visible = False
        SecondaryGrid.Top = MainGrid.Top
        SecondaryGrid.Left = MainGrid.Left
        SecondaryGrid.Width = MainGrid.Width
        SecondaryGrid.Height = MainGrid.Height
        SecondaryGrid.Visible = True
        MainGrid.Visible = False
        MsVisibility = 1
    End Sub
End Class

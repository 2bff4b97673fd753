' Menu handlers for a form that turn pile-cap load data from the shared arrays sros, SfmTable and
' RosnTable into a LISP script, rloads.lsp, which draws a table of loads with CAD drawing
' commands. nagru_Click asks a chain of questions and fills hidden combo lists with working data.
' It then writes the table header, writes one row for each load combination it keeps, closes the
' table and copies the file to a common folder. o1_Click switches a pair of arrangement menu
' items, and of_Renamed_Click sends two menu items on to other handlers or forms.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Imports AxMSFlexGridLib

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Used as three scratch lists, all rebuilt inside nagru_Click: item 1 holds marks taken from
	''' the layout scheme grid, item 2 holds "number/row" entries for actual marks, and item 3 holds
	''' keys of the combinations already printed for the current mark group.
	''' </summary>
	Public WithEvents Combo12 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray

	''' <summary>
	''' Makes item 0 of the arrangement pair the checked one and clears item 1 when item 0 was
	''' unchecked, so only one of the two stays checked; SysText8 is copied into SysText9 either
	''' way.
	''' </summary>
	Private Sub o1_Click()

		If ArrangementMenuItems(0).Checked = False Then
			ArrangementMenuItems(1).Checked = False
			ArrangementMenuItems(0).Checked = True
		End If
		SysText9 = SysText8
	End Sub

	Public Sub nagru_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nagru.Click
		Dim ii As Short
		Dim punktir As String
		Dim stenka As String
		Dim kol_stl As Short
		Dim isxod_marka As String
		Dim ispminus As String
		Dim nrsv1 As Short
		Dim ii3 As Short
		Dim isxod_marka1 As String
		Dim nrsv0 As Short
		Dim nr As Short
		Dim nachfrom As Short
		Dim nachsv As Short
		Dim nr1 As Short
		Dim kol_to As Short
		Dim ostmark As String
		Dim marka_prev As String
		Dim prizn As String
		Dim i3 As Short
		Dim numost As Short
		Dim kolonka As Short
		Dim nach_stl As Short
		Dim lentm_ As String
		Dim Mx As String
		Dim My_ As String
		Dim stlb As String
		Dim shminus As String
		Dim prva As String
		Dim sha As Short
		Dim otv_nagru As Short
		Dim otv_kol_stolb As Short
		Dim newibr_ As Short

		' Row 0 of PileGrid is its header, so one row or fewer means no pile cap has been entered
		' yet.
		If PileGrid.Rows <= 1 Then
			newibr_ = MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
		End If

		' Yes builds the table for every cap, No for the row selected in PileGrid only, and Cancel
		' leaves before any file is opened.
		newibr_ = MsgBox("Создать таблицу с нагрузками для всех ростверков ?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Таблица с нагрузками")
		If newibr_ = MsgBoxResult.Cancel Then Exit Sub

		' Characters 67–68 of sros column 93 act as a flag; a positive value marks the strip caps
		' and retaining walls named in the message, so a one-row table for such a row is refused.
		If newibr_ = MsgBoxResult.No And Val(Mid(sros(PileGrid.Row, 93), 67, 2)) > 0 Then
			MsgBox("В таблицу не включаются ленточные ростверки и подпорные стены.", MsgBoxStyle.Exclamation, "Таблица с нагрузками") : Exit Sub
		End If

		otv_nagru = MsgBox("В таблице указать фактические марки ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица с нагрузками")

		If otv_nagru = MsgBoxResult.Yes Then

			Combo12(2).Items.Clear()
			' Rows carrying the strip flag get no entry; every other row adds "number/row", both
			' parts padded to four digits.
			For ii3 = 1 To PileGrid.Rows - 1
				If Val(Mid(sros(ii3, 93), 67, 2)) > 0 Then GoTo golovk
				isxod_marka1 = SfmTable(ii3, 1)
				If VB.Right(isxod_marka1, 1) = "!" Then isxod_marka1 = VB.Left(isxod_marka1, Len(isxod_marka1) - 1)
				' A mark no longer than the fact_m.Text2 prefix means actual marks were never
				' assigned, so the run stops before the file is opened.
				If Len(isxod_marka1) <= Len(fact_m.Text2.Text) Then MsgBox("Не выполнено присвоение фактических марок!", MsgBoxStyle.Exclamation, "Таблица с нагрузками") : Exit Sub
				' The prefix length is cut off and the remaining tail is read as a number; with a
				' two-character prefix, a mark ending "12!" on row 3 becomes "0012/0003".
				Combo12(2).Items.Add(Format(Val(VB.Right(isxod_marka1, Len(isxod_marka1) - Len(fact_m.Text2.Text))), "0000") & "/" & Format(ii3, "0000"))
golovk:
			Next
		End If
		otv_kol_stolb = 0
		If newibr_ = MsgBoxResult.Yes Then
			otv_kol_stolb = MsgBox("В таблицу включить ростверки только со схемы расположения ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица с нагрузками")
			If otv_kol_stolb = MsgBoxResult.Yes Then
				Combo12(1).Items.Clear()
				' The scan below moves the scheme grid's current row, so it is saved here and put
				' back only when it was past row 1.
				nrsv1 = sh_f.MS1.Row
				For nrsv0 = 1 To sh_f.MS1.Rows - 1
					sh_f.MS1.Row = nrsv0 : sh_f.MS1.Col = 1
					' Scheme rows with "*" or zero in column 1 are skipped; the column 0 mark of
					' the others is kept unless a flagged strip row in sros carries the same mark.
					If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then GoTo schema_koll
					sh_f.MS1.Col = 0
					For nr1 = 1 To PileGrid.Rows - 1
						If sros(nr1, 1) = sh_f.MS1.Text And Val(Mid(sros(nr1, 93), 67, 2)) > 0 Then GoTo l_or
					Next
					Combo12(1).Items.Add(sh_f.MS1.Text)
l_or:
schema_koll:
				Next
				If nrsv1 > 1 Then sh_f.MS1.Row = nrsv1
			End If
		End If

		_currentGridRow = PileGrid.Row

		Call prisvoenie()

		isxod_marka1 = ""
		' Each stage has its own handler: man for opening, man2 for writing, man1 for copying.
		On Error GoTo man
		FileOpen(1, stempdir_ & "rloads.lsp", OpenMode.Output)

		On Error GoTo man2
		' The script turns object snap off, stores the current colour, asks for the table's
		' top-right corner and places the title and six column captions at fixed offsets left of
		' it.
		PrintLine(1, "(command " & Chr(34) & "_osnap" & Chr(34) & " " & Chr(34) & "_non" & Chr(34) & ")")
		PrintLine(1, "(setq collr (getvar " & Chr(34) & "cecolor" & Chr(34) & "))")
		PrintLine(1, "(print)")
		PrintLine(1, "( setq xy1 ( getpoint " & Chr(34) & "Укажите правый верхний угол таблицы :" & Chr(34) & " ))")
		PrintLine(1, "( setq x1  ( car xy1))")
		PrintLine(1, "( setq y1  ( cadr xy1))")
		PrintLine(1, "(print)")
		PrintLine(1, "(setq tcol (getvar " & Chr(34) & "cecolor" & Chr(34) & "))")
		PrintLine(1, "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(5).Text & Chr(34) & " )" & UkString)
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 185) (+ y1 15)) " & Chr(34) & "7" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Таблица расчетных нагрузок" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(14).Text & Chr(34) & " )" & UkString)
		PrintLine(1, "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 185) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Марка" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 145) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "N,т" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 115) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Mx,тм" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 85) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "My,тм" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 55) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Qx,т" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 25) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Qy,т" & Chr(34) & ")")
		PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & UkString)
		' Header frame is 190 wide and 10 high; the up-and-down legs after 40 and then five steps
		' of 30 draw the column dividers, 40 + 5 × 30 = 190.
		PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@-190,0" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & " " & Chr(34) & "@40,0" & Chr(34) & " " & Chr(34) & "@0,10" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & " " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,10" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,10" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,10" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,10" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,10" & Chr(34) & " " & Chr(34) & "@0,-10" & Chr(34) & " _c)")
		PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(14).Text & Chr(34) & " )" & UkString)
		' y1 moves to the bottom of the header, so the first data row is drawn under it.
		PrintLine(1, "( setq y1  (- y1 10))")
		PrintLine(1, "(setq xy1 (list x1 y1))")
		' Only with both answers Yes does the loop walk the Combo12(2) entries grouped by actual
		' mark (nachfrom 1); otherwise it walks PileGrid rows (nachfrom 2).
		If newibr_ = MsgBoxResult.Yes And otv_nagru = MsgBoxResult.Yes Then
			kol_stl = Combo12(2).Items.Count
			nachfrom = 1
		Else
			kol_stl = PileGrid.Rows - 1
			nachfrom = 2
		End If
		kombi.MS1.Col = 6
		ispminus = ""
		stlb = ""
		For ii = 1 To kol_stl
			' With No, ii is forced to the selected row, and the Exit For after the row loop ends
			' the loop after that single pass.
			If newibr_ = MsgBoxResult.No And nachfrom = 2 Then ii = PileGrid.Row
			' stlb holds the mark number printed last; with entries "0012/0003" and "0012/0007",
			' the second is skipped because group 12 was already printed from row 3.
			If ii > 1 And nachfrom = 1 And stlb <> "" Then
				If VB.Left(VB6.GetItemString(Combo12(2), ii - 1), InStr(1, VB6.GetItemString(Combo12(2), ii - 1), "/") - 1) = stlb Then GoTo metka_k
			End If
			If nachfrom = 1 Then
				nach_stl = PileGrid.Rows - 1
				isxod_marka1 = VB6.GetItemString(Combo12(2), ii - 1)
				' nachsv is the row after the "/", e.g. 3 from "0012/0003"; the inner loop then
				' scans from that row to the last grid row.
				nachsv = CShort(Val(VB.Right(isxod_marka1, Len(isxod_marka1) - InStr(1, isxod_marka1, "/"))))
			Else
				' In this mode the inner loop runs once, and nach_stl is then set to ii inside it.
				nach_stl = 1 : nachsv = 1
			End If

			' With the scheme filter, the cap's sros mark must be found in Combo12(1), or the
			' whole entry is skipped.
			If otv_kol_stolb = MsgBoxResult.Yes Then
				If nachfrom = 1 Then
					For nr1 = 1 To Combo12(1).Items.Count
						If sros(nachsv, 1) = VB6.GetItemString(Combo12(1), nr1 - 1) Then GoTo l_or1
					Next
					GoTo metka_k
				ElseIf nachfrom = 2 Then
					For nr1 = 1 To Combo12(1).Items.Count
						If sros(ii, 1) = VB6.GetItemString(Combo12(1), nr1 - 1) Then GoTo l_or1
					Next
					GoTo metka_k
				End If
			End If
l_or1:

			If nachfrom = 1 Then Combo12(3).Items.Clear()
			' The limit is fixed when the loop starts, so changing nach_stl inside does not change
			' the number of passes; from then on it names the row being printed.
			For nr = nachsv To nach_stl
				' A later row joins the group only when its actual mark, without "!", equals that
				' of the starting row; other rows are passed over and the scan goes on to the end.
				If nr > nachsv And nachfrom = 1 Then
					shminus = SfmTable(nr, 1) : prva = SfmTable(nachsv, 1)
					If VB.Right(shminus, 1) = "!" Then shminus = VB.Left(shminus, Len(shminus) - 1)
					If VB.Right(prva, 1) = "!" Then prva = VB.Left(prva, Len(prva) - 1)
					If shminus <> prva Then GoTo metka_nr
				End If
				If nachfrom = 1 Then
					nach_stl = nr
				Else
					nach_stl = ii
				End If

				' RosnTable column 1 gives the number of combinations in the row; each combination
				' takes six columns from column 2, five printed values and a sixth number.
				kol_to = CShort(RosnTable(nach_stl, 1)) : ostmark = sros(nach_stl, 1)
				kolonka = 2
				For numost = 1 To kol_to
					' A sixth-column value above 6 adds "*" to every printed value of that
					' combination.
					If Val(RosnTable(nach_stl, kolonka + 5)) > 6 Then prizn = "*" Else prizn = ""

					' Each value is cut at its first "/", so "45.2/49.7" prints as "45.2"; a value
					' without "/" is kept whole.
					If InStr(RosnTable(nach_stl, kolonka), "/") >= 1 Then stenka = VB.Left(RosnTable(nach_stl, kolonka), InStr(RosnTable(nach_stl, kolonka), "/") - 1) Else stenka = RosnTable(nach_stl, kolonka)
					If InStr(RosnTable(nach_stl, kolonka + 1), "/") >= 1 Then punktir = VB.Left(RosnTable(nach_stl, kolonka + 1), InStr(RosnTable(nach_stl, kolonka + 1), "/") - 1) Else punktir = RosnTable(nach_stl, kolonka + 1)
					If InStr(RosnTable(nach_stl, kolonka + 2), "/") >= 1 Then lentm_ = VB.Left(RosnTable(nach_stl, kolonka + 2), InStr(RosnTable(nach_stl, kolonka + 2), "/") - 1) Else lentm_ = RosnTable(nach_stl, kolonka + 2)
					If InStr(RosnTable(nach_stl, kolonka + 3), "/") >= 1 Then Mx = VB.Left(RosnTable(nach_stl, kolonka + 3), InStr(RosnTable(nach_stl, kolonka + 3), "/") - 1) Else Mx = RosnTable(nach_stl, kolonka + 3)
					If InStr(RosnTable(nach_stl, kolonka + 4), "/") >= 1 Then My_ = VB.Left(RosnTable(nach_stl, kolonka + 4), InStr(RosnTable(nach_stl, kolonka + 4), "/") - 1) Else My_ = RosnTable(nach_stl, kolonka + 4)

					If nachfrom = 1 Then
						For i3 = 1 To Combo12(3).Items.Count
							' The key holds all five values and their marker. A later combination
							' in the same group is skipped only when all five values are equal.
							If VB6.GetItemString(Combo12(3), i3 - 1) = stenka & prizn & "/" & punktir & prizn & "/" & lentm_ & prizn & "/" & Mx & prizn & "/" & My_ & prizn Then GoTo metka_num
						Next
					End If


					If otv_nagru = MsgBoxResult.Yes Then
						isxod_marka = SfmTable(nach_stl, 1)
						If VB.Right(isxod_marka, 1) = "!" Then isxod_marka = VB.Left(isxod_marka, Len(isxod_marka) - 1)
					Else
						isxod_marka = sros(nach_stl, 1)
					End If
					' The mark is left blank when it equals the mark of the row printed before, so
					' it appears only on the first row of its group.
					marka_prev = isxod_marka : If isxod_marka = ispminus Then marka_prev = ""

					' Records this entry's mark number for the skip test at the top of the next
					' pass.
					If otv_nagru = MsgBoxResult.Yes Then stlb = VB.Left(VB6.GetItemString(Combo12(2), ii - 1), InStr(1, VB6.GetItemString(Combo12(2), ii - 1), "/") - 1)

					' The six texts sit 7 below the row's top edge, in the same columns as the
					' header captions.
					PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 180) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & marka_prev & Chr(34) & ")")
					PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 147) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & stenka & prizn & Chr(34) & ")")
					PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 115) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & punktir & prizn & Chr(34) & ")")
					PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 85) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & lentm_ & prizn & Chr(34) & ")")
					PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 55) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Mx & prizn & Chr(34) & ")")
					PrintLine(1, "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 25) (- y1 7)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & My_ & prizn & Chr(34) & ")")
					If nachfrom = 1 Then
						Combo12(3).Items.Add(stenka & prizn & "/" & punktir & prizn & "/" & lentm_ & prizn & "/" & Mx & prizn & "/" & My_ & prizn)
					End If


					PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & UkString)
					' A mark that differs from the previous printed one gets a full top line with
					' all dividers; the first row and rows that continue a mark take the other
					' branch.
					If ispminus <> isxod_marka And ispminus <> "" Then

						PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@-190,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & " " & Chr(34) & "@40,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & " " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & "  " & Chr(34) & "@30,0" & Chr(34) & " " & Chr(34) & "@0,-8" & Chr(34) & " " & Chr(34) & "@0,8" & Chr(34) & " _c)")

					Else

						' Only the vertical dividers are drawn here: one at the right edge and
						' five more 30 apart moving left, leaving x1 150 to the left.
						PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@0,-8" & Chr(34) & " _c)")

						For sha = 1 To 5

							PrintLine(1, "( setq x1  (- x1 30))")
							PrintLine(1, "(setq xy1 (list x1 y1))")

							PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@0,-8" & Chr(34) & " _c)")
						Next
						PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(13).Text & Chr(34) & " )" & UkString)
						' The line of 150 separates rows across the value columns only, and x1
						' returns to the right edge; with the left edge added at -190, the mark
						' column stays open between rows of one mark.
						PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@150,0" & Chr(34) & " _c)")
						PrintLine(1, "( setq x1  (+ x1 150))")
						PrintLine(1, "(setq xy1 (list x1 y1))")
						PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & UkString)
						PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(-190, "0") & ") (+ y1 " & Format(0, "0") & ")) (list (+ x1 " & Format(-190, "0") & ") (+ y1 " & Format(-8, "0") & ")) _c)")

					End If

					' Only printed rows update ispminus and lower y1 by the 8-unit row height;
					' skipped combinations jump past both.
					ispminus = isxod_marka
					PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(14).Text & Chr(34) & " )" & UkString)
					PrintLine(1, "( setq y1  (- y1 8))")
					PrintLine(1, "(setq xy1 (list x1 y1))")
metka_num:
					' The column offset moves by six for skipped combinations too, so it stays in
					' step with numost.
					kolonka = kolonka + 6
				Next numost
metka_nr:
			Next nr
			If newibr_ = MsgBoxResult.No And nachfrom = 2 Then Exit For
metka_k:
		Next ii
		PrintLine(1, "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & UkString)
		' Closes the table with a 190-wide line under the last row.
		PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@-190,0" & Chr(34) & " _c)")
		FileClose(1)
		' The success message comes after the file is closed but before it is copied.
		MsgBox("Файл rloads.lsp сгенерирован успешно.", MsgBoxStyle.Information, "Таблица нагрузок")

		On Error GoTo man1
		' A copy failure shows its own message, and Resume Next carries on to stop2, leaving the
		' file in stempdir_ in place.
		FileCopy((stempdir_ & "rloads.lsp"), (stempdir_common & "rloads.lsp"))
stop2:
		On Error GoTo 0
		Exit Sub
man:
		MsgBox("Ошибка создания файла rloads.lsp.", MsgBoxStyle.Critical, "Ошибка")
		' Resume clears the error and goes to stop2, which leaves the method.
		Resume stop2
man2:
		MsgBox("Ошибка записи файла rloads.lsp.", MsgBoxStyle.Critical, "Ошибка")
		' The file is open when a write fails, so it is closed before leaving.
		FileClose(1)
		Resume stop2
man1:
		MsgBox("Ошибка копирования файла rloads.lsp.", MsgBoxStyle.Critical, "Ошибка")
		Resume Next

	End Sub

	''' <summary>
	''' of_Renamed is a menu control array; the index of the clicked item is read from the sender,
	''' and only items 4 and 6 do anything.
	''' </summary>
	Public Sub of_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles of_Renamed.Click
		Dim Index As Short = of_Renamed.GetIndex(eventSender)

		Select Case Index
			Case 4
				' выход
				sfk_Click()
			Case 6
				' назначение фактических марок и расход материалов
				fact_m.Show()
		End Select
	End Sub
End Class

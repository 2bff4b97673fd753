' Handles a set of menu and option events on the main form. It loads and saves anchor-base data in
' *.aub text files, picks bar settings from menu groups, and takes bar diameters and lengths from
' input boxes. Loading and saving share file channel 1 and the module-level tables indexed as
' (row, cp, cb), where a row is a position in Combo4 whose numeric value points at a name in
' Combo3. The save routine writes exactly the sequence of values the load routine reads back, so a
' change to one must be mirrored in the other. On load and on menu edits, every row with the same
' Combo4 value is given the same data.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class MainForm2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Label27(4) is shown and hidden together with Text2(4) by the Option5 and Option6 handlers.
	''' </summary>
	Public WithEvents Label27 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	''' <summary>
	''' Holds items 0 to 4, which m_xom_Click checks one at a time.
	''' </summary>
	Public WithEvents ExtraMenuItems As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray

	''' <summary>
	''' Reads an *.aub file into the tables for each row whose Combo3 name matches a stored record
	''' name, ignoring case. Records with no match are read and discarded so the stream stays
	''' aligned for the next record.
	''' </summary>
	Public Sub m_loadbolt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_loadbolt.Click
		Dim k, k1, l1, cp, cb As Short
		Dim ln As Boolean

		getfileOpen.Title = "Открытие файла"
		getfileSave.Title = "Открытие файла"
        getfileOpen.Filter = "Фаилы (*.aub)|*.aub"
		getfileSave.Filter = "Фаилы (*.aub)|*.aub"

        ' A failure while showing the dialog jumps to l0, which ends the handler without a
        ' message.
        On Error GoTo l0
        If getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' Keeping both dialogs on the same name makes a later save default to the file just
        ' opened.
        getfileSave.FileName = getfileOpen.FileName
        On Error GoTo 0

        UfbString = getfileOpen.FileName
        ' название файла с расширением
        If UfbString = "" Then Exit Sub
        ' From here on a read error goes to l1, which reports it and then resumes at l5, so
        ' channel 1 is still closed and the form refreshed.
        On Error GoTo l1
        FileOpen(1, UfbString, OpenMode.Input)
        Input(1, CfFlag1)

        Dim a As Single
        Dim ch$

        ' A negative record count marks the extended layout written by m_savebolt_Click, which
        ' puts a VbmTable1 block before the standard block. A positive count means only the
        ' standard block follows each name.
        If CfFlag1 < 0 Then
            ln = True
            CfFlag1 = -CfFlag1
        Else
            ln = False
        End If
        For k = 1 To CfFlag1

            Input(1, ch)
            ' Each Combo4 item holds a number used as a zero-based index into Combo3. The first
            ' row k1 whose Combo3 text equals the record name receives the data. If none matches,
            ' the record is skipped at l7.
            For k1 = 1 To Combo4.Items.Count
                If LCase(ch) = LCase(VB6.GetItemString(Combo3, Val(VB6.GetItemString(Combo4, k1 - 1)))) Then GoTo l3
            Next

            GoTo l7
l3:

            If ln = True Then
                ' Extended block, per cp: VbmTable1 for cb 1 to 37, plus four values for each cb
                ' from 25 to 48, interleaved in cb order. That is 37 + 24×4 = 133 values per cp
                ' and 798 for all six.
                For cp = 1 To 6

                    For cb = 1 To 48
                        If cb < 38 Then
                            Input(1, VbmTable1(k1, cp, cb))
                        End If
                        If cb > 24 Then
                            Input(1, HbTable(k1, cp, cb)) 'вбм в табл
                            Input(1, BxTable(k1, cp, cb))
                            Input(1, ByTable(k1, cp, cb))
                            Input(1, VbTable(k1, cp, cb))
                        End If
                    Next
                Next
            End If

            ' Standard block per cp: ten O-table values for columns 1 and 2, then VbmTable for cb
            ' 1 to 37, with the four Hb/Bx/By/Vb values only for cb 1 to 24. That gives 10 + 24×5
            ' + 13 = 143 values.
            For cp = 1 To 6
                Input(1, OyTable(k1, cp, 1))
                Input(1, OxTable(k1, cp, 1))
                Input(1, OhTable(k1, cp, 1))
                Input(1, OoTable(k1, cp, 1))
                Input(1, OsTable(k1, cp, 1))
                Input(1, OyTable(k1, cp, 2))
                Input(1, OxTable(k1, cp, 2))
                Input(1, OhTable(k1, cp, 2))
                Input(1, OoTable(k1, cp, 2))
                Input(1, OsTable(k1, cp, 2))

                For cb = 1 To 37
                    Input(1, VbmTable(k1, cp, cb))
                    If cb > 24 Then
                        GoTo ololo
                    End If

                    Input(1, HbTable(k1, cp, cb)) 'вбм в табл
                    Input(1, BxTable(k1, cp, cb))
                    Input(1, ByTable(k1, cp, cb))
                    Input(1, VbTable(k1, cp, cb))
ololo:
                Next

            Next
            ' Later rows that show the same Combo3 name get copies of row k1, so duplicates stay
            ' identical. Hb, Bx, By and Vb are copied for all 48 cb, but the two Vbm tables only
            ' up to 37.
            For l1 = k1 + 1 To Combo4.Items.Count
                If LCase(ch) = LCase(VB6.GetItemString(Combo3, Val(VB6.GetItemString(Combo4, l1 - 1)))) Then

                    For cp = 1 To 6
                        OyTable(l1, cp, 1) = OyTable(k1, cp, 1)
                        OxTable(l1, cp, 1) = OxTable(k1, cp, 1)
                        OhTable(l1, cp, 1) = OhTable(k1, cp, 1)
                        OoTable(l1, cp, 1) = OoTable(k1, cp, 1)
                        OsTable(l1, cp, 1) = OsTable(k1, cp, 1)
                        OyTable(l1, cp, 2) = OyTable(k1, cp, 2)
                        OxTable(l1, cp, 2) = OxTable(k1, cp, 2)
                        OhTable(l1, cp, 2) = OhTable(k1, cp, 2)
                        OoTable(l1, cp, 2) = OoTable(k1, cp, 2)
                        OsTable(l1, cp, 2) = OsTable(k1, cp, 2)

                        For cb = 1 To 48
                            HbTable(l1, cp, cb) = HbTable(k1, cp, cb)
                            BxTable(l1, cp, cb) = BxTable(k1, cp, cb)
                            ByTable(l1, cp, cb) = ByTable(k1, cp, cb)
                            VbTable(l1, cp, cb) = VbTable(k1, cp, cb)
                            If cb > 37 Then
                                GoTo otko
                            End If

                            VbmTable(l1, cp, cb) = VbmTable(k1, cp, cb)

                            VbmTable1(l1, cp, cb) = VbmTable1(k1, cp, cb)
otko:
                        Next
                    Next
                End If
            Next
            GoTo l8
' Unmatched record: the same number of values as the l3 path is read into a throwaway variable, in
' the same order, so the next Input reads the next record name.
l7:

            If ln = True Then
                For cp = 1 To 6

                    For cb = 1 To 48
                        If cb < 38 Then
                            Input(1, a)
                        End If
                        If cb > 24 Then
                            Input(1, a)
                            Input(1, a)
                            Input(1, a)
                            Input(1, a)
                        End If
                    Next
                Next
            End If

            For cp = 1 To 6
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)
                Input(1, a)

                For cb = 1 To 37
                    Input(1, a)
                    If cb > 24 Then
                        GoTo ololo2
                    End If

                    Input(1, a) 'вбм в табл
                    Input(1, a)
                    Input(1, a)
                    Input(1, a)
ololo2:
                Next

            Next

l8:
        Next


        ' Three trailing strings restore the menu captions that m_savebolt_Click writes after the
        ' records.
        Input(1, ch)
        SectionHeightMenuItem.Text = ch
        Input(1, ch)
        HeightMenuItem.Text = ch
        Input(1, ch)
        EmbedDepthMenuItem.Text = ch


' Reached both after normal reading and after a read error. Selecting Combo1's first item and
' calling its handler directly refreshes the form before ris() is called.
l5:
        FileClose(1)
        If Combo1.Items.Count > 0 Then
            Combo1.SelectedIndex = 0
            Combo1_SelectedIndexChanged(Combo1, New System.EventArgs())
        End If
        ris()
l4:
        Exit Sub
l1:
        MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Чтение данных")
        Resume l5
l0:
        'если файл не выбран
        Resume l4

    End Sub

    ''' <summary>
    ''' Makes the clicked BarMenuItems entry (1 to 6) the only checked one and clears the three
    ''' scale items. It then stores the entry's index in the Vbm table slot for the current CfIndex,
    ''' CpIndex and CbIndex.
    ''' </summary>
    Public Sub m_s_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BarMenuItems.Click
        Dim Index As Short = BarMenuItems.GetIndex(eventSender)

        Dim i, f, shi As Short

        For i = 1 To 6
            If i = Index Then
                BarMenuItems(i).Checked = True

            Else
                BarMenuItems(i).Checked = False
            End If
        Next i

        Scale245MenuItem.Checked = False
        Scale255MenuItem.Checked = False
        Scale355MenuItem.Checked = False

        ' Two consecutive CbIndex values share one slot from 13 to 24. CbIndex 3 gives Fix(1.5 +
        ' 0.5) + 12 = 14, and CbIndex 4 gives Fix(2.5) + 12 = 14. Values 25 to 48 use VbmTable1
        ' after subtracting 24, so 25 maps to 13 and 48 to 24.
        If CbIndex < 25 Then

            VbmTable(CfIndex, CpIndex, Fix(CbIndex / 2 + 0.5) + 12) = Index

        Else
            VbmTable1(CfIndex, CpIndex, Fix((CbIndex - 24) / 2 + 0.5) + 12) = Index

        End If


        ' Copies the same value to every other row whose Combo4 number equals the current row's,
        ' matching the duplicate copying done on load.
        For f = 1 To Combo4.Items.Count
            If f = CfIndex Then
                GoTo cont
            End If

            shi = Val(Combo4.Items.Item(f - 1).ToString)

            If shi = Val(Combo4.Items.Item(CfIndex - 1).ToString) Then ' шифр совпадает

                If CbIndex < 25 Then

                    VbmTable(f, CpIndex, Fix(CbIndex / 2 + 0.5) + 12) = Index
                Else
                    VbmTable1(f, CpIndex, Fix((CbIndex - 24) / 2 + 0.5) + 12) = Index
                End If
            End If
cont:
        Next f

    End Sub

    ''' <summary>
    ''' Writes Combo1.Items.Count rows in the extended layout. The count is written negated so
    ''' m_loadbolt_Click knows to read the VbmTable1 block first.
    ''' </summary>
    Public Sub m_savebolt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_savebolt.Click
        Dim k, cp, cb As Short

        getfileOpen.Title = "Cохранение анкерных баз"
        getfileSave.Title = "Cохранение анкерных баз"
        getfileOpen.Filter = "Фаилы (*.aub)|*.aub"
        getfileSave.Filter = "Фаилы (*.aub)|*.aub"

        ' Dialog errors go to L3 and end the handler; write errors go to L2, which reports the
        ' error and closes channel 1.
        On Error GoTo L3

        If getfileSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        getfileOpen.FileName = getfileSave.FileName
        On Error GoTo 0

        ' название файла с расширением
        UfbString = getfileOpen.FileName
        If UfbString = "" Then Exit Sub
        On Error GoTo L2
        FileOpen(1, UfbString, OpenMode.Output)

        WriteLine(1, -(Combo1.Items.Count))

        For k = 1 To Combo1.Items.Count

            ' The record name is the Combo3 text that the row's Combo4 number points to; the
            ' loader matches records by this key.
            WriteLine(1, VB6.GetItemString(Combo3, Val(VB6.GetItemString(Combo4, k - 1))))

            ' Same order and cb ranges as the extended read in m_loadbolt_Click.
            For cp = 1 To 6
                For cb = 1 To 48
                    If cb < 38 Then
                        WriteLine(1, VbmTable1(k, cp, cb))
                    End If
                    If cb > 24 Then
                        WriteLine(1, HbTable(k, cp, cb)) 'вбм в табл
                        WriteLine(1, BxTable(k, cp, cb))
                        WriteLine(1, ByTable(k, cp, cb))
                        WriteLine(1, VbTable(k, cp, cb))
                    End If
                Next
            Next

            ' Standard block, in the loader's order. Adding or moving a field here shifts every
            ' value the loader reads afterwards.
            For cp = 1 To 6
                WriteLine(1, OyTable(k, cp, 1))
                WriteLine(1, OxTable(k, cp, 1))
                WriteLine(1, OhTable(k, cp, 1))
                WriteLine(1, OoTable(k, cp, 1))
                WriteLine(1, OsTable(k, cp, 1))
                WriteLine(1, OyTable(k, cp, 2))
                WriteLine(1, OxTable(k, cp, 2))
                WriteLine(1, OhTable(k, cp, 2))
                WriteLine(1, OoTable(k, cp, 2))
                WriteLine(1, OsTable(k, cp, 2))

                For cb = 1 To 37
                    WriteLine(1, VbmTable(k, cp, cb))
                    If cb > 24 Then
                        GoTo ololo
                    End If
                    WriteLine(1, HbTable(k, cp, cb)) 'вбм в табл
                    WriteLine(1, BxTable(k, cp, cb))
                    WriteLine(1, ByTable(k, cp, cb))
                    WriteLine(1, VbTable(k, cp, cb))
ololo:
                Next
            Next
        Next

        ' The captions are written last and read back in this same order.
        WriteLine(1, SectionHeightMenuItem.Text)
        WriteLine(1, HeightMenuItem.Text)
        WriteLine(1, EmbedDepthMenuItem.Text)


        On Error GoTo 0
L0:
        FileClose(1)
L1:
        Exit Sub

L2:
        MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
        Resume L0

L3:
        'если файл не выбран
        Resume L1
    End Sub

    Public Sub m_um_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StraightBarLengthItem.Click
        Dim ch As String
        ' A blank or single-space reply, which includes Cancel, leaves the caption unchanged.
        ' Otherwise Val keeps the leading number, so "120abc" gives 120 and non-numeric text gives
        ' 0. Format "0" then rounds to a whole number.
        ch = InputBox("Задайте уменьшаемую часть длины прямых стержней в мм :", "Прямые стержни")
        If ch = "" Or ch = " " Then Exit Sub
        StraightBarLengthItem.Text = Format(Val(ch), "0") & " мм - уменьшаемая часть длины прямых арматурных стержней от опалубочного размера"

    End Sub

    Public Sub m_um1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UmFirstMenuItem.Click
        Dim ch As String
        ch = InputBox("Задайте диаметр в мм :", "Вертикальные стержни")

        If ch = "" Or ch = " " Then Exit Sub
        ' Only the listed diameters from 6 to 40 mm are accepted. Anything else, including text
        ' that Val reads as 0, shows an error and keeps the old caption.
        If Val(ch) <> 6 And Val(ch) <> 8 And Val(ch) <> 10 And Val(ch) <> 12 And Val(ch) <> 14 And Val(ch) <> 16 _
           And Val(ch) <> 18 And Val(ch) <> 20 And Val(ch) <> 22 And Val(ch) <> 25 And Val(ch) <> 28 And Val(ch) <> 32 And Val(ch) <> 36 And Val(ch) <> 40 Then
            MsgBox("Некорректный диаметр.", MsgBoxStyle.Critical, "Ошибка")
            Exit Sub
        End If
        UmFirstMenuItem.Text = Format(Val(ch), "0") & " мм - диаметр конструктивных вертикальных стержней в подпорной стене"
    End Sub
    Public Sub m_um2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DistributionBarDiameterItem.Click
        Dim ch As String
        ch = InputBox("Задайте диаметр в мм :", "Распределительная арматура")

        If ch = "" Or ch = " " Then Exit Sub

        ' Distribution bars accept only 6, 8, 10 or 12 mm; any other value keeps the old caption.
        If Val(ch) <> 6 And Val(ch) <> 8 And Val(ch) <> 10 And Val(ch) <> 12 Then
            MsgBox("Некорректный диаметр.", MsgBoxStyle.Critical, "Ошибка")
            Exit Sub
        End If

        DistributionBarDiameterItem.Text = Format(Val(ch), "0") & " мм - диаметр распределительной арматуры в подпорной стене"
    End Sub
    ''' <summary>
    ''' Checks the clicked item among ExtraMenuItems 0 to 4 and unchecks the rest, like a radio
    ''' group.
    ''' </summary>
    Public Sub m_xom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExtraMenuItems.Click
        Dim Index As Short = ExtraMenuItems.GetIndex(eventSender)
        Dim i As Short
        For i = 0 To 4
            If i = Index Then
                ExtraMenuItems(i).Checked = True
            Else
                ExtraMenuItems(i).Checked = False
            End If
        Next i
    End Sub


    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        ' Changes raised while the form is still loading are ignored.
        If Not IsLoaded Then
            Exit Sub
        End If
        ' Option3 and Option4 swap which of the Text1 fields 18 and 21 is visible. Option3 fills
        ' field 18 from UosTable(1, CfIndex), and Option4 fills field 21 from UosTable(2,
        ' CfIndex).
        If eventSender.Checked Then
            Text1.Item(18).Text = UosTable(1, CfIndex)
            Text1.Item(18).Visible = True
            Text1.Item(21).Visible = False
        End If
    End Sub


    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If Not IsLoaded Then
            Exit Sub
        End If
        If eventSender.Checked Then
            Text1.Item(21).Text = UosTable(2, CfIndex)
            Text1.Item(18).Visible = False
            Text1.Item(21).Visible = True
        End If
    End Sub


    Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
        If Not IsLoaded Then
            Exit Sub
        End If
        ' Option5 and Option6 switch between Image2 and Image3. Label27(4) and Text2(4) are shown
        ' only with Option6.
        If eventSender.Checked Then
            If Option5.Checked = True Then
                Image2.Visible = True
                Image3.Visible = False
                Label27(4).Visible = False
                Text2(4).Visible = False

            End If
        End If
    End Sub
    Private Sub Option6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option6.CheckedChanged
        If Not IsLoaded Then
            Exit Sub
        End If
        If eventSender.Checked Then
            If Option6.Checked = True Then
                Image3.Visible = True
                Image2.Visible = False
                Label27(4).Visible = True
                Text2(4).Visible = True
            End If
        End If
    End Sub

End Class

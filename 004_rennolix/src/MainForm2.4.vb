' Event handlers for the main form. They configure and show the separate acad form and reload its
' line-type lists from a text file. Menu prompts store a checked number in a menu caption, and the
' steel menu marks one check item from a table code. Picking a mark in Combo1 sets the shared
' indices CfIndex, CpIndex and CbIndex from the tables, fills the text boxes, and only then calls
' other handlers. Combo3 replaces the current mark's anchor base, and Command1 adds a new mark.
' The icmb flag stops programmatic Combo3 changes from re-entering the replacement logic.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class MainForm2
	Inherits System.Windows.Forms.Form

	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Command9 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Combo4 As System.Windows.Forms.ComboBox
	Public WithEvents Command11 As System.Windows.Forms.Button
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Control arrays addressed by index, as in Text1(17), so each box is one slot of the array
    ''' rather than a separate field.
    ''' </summary>
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents BarMenuItems As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray

    ''' <summary>
    ''' Switches acad into its line-type mode by hiding, disabling and showing its controls. It
    ''' disables this form, sets AcdIndex to 1, shows acad modelessly and then reloads acad's
    ''' line-type combos.
    ''' </summary>
    Public Sub m_nastr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_nastr.Click
        Dim kod, kod1 As Short
        Dim ltype As String

        acad.Label1(2).Text = "Пунктир"
        ' The label's previous background is kept in lbl1_color before it is made transparent.
        lbl1_color = acad.Label1(2).BackColor
        acad.Label1(2).BackColor = Color.Transparent
        acad.Label10.Enabled = False
        acad.Label6.Enabled = False
        acad.Combo1(2).Visible = False
        acad.Combo1(4).Enabled = False
        acad.Command1(0).Enabled = False
        acad.Command1(3).Enabled = False
        acad.Command1(4).Enabled = False
        acad.Frame3.Enabled = False
        acad.Frame4.Enabled = False
        acad.Text2(2).Enabled = False
        acad.Text2(6).Enabled = False
        acad.Frame6.Enabled = False
        acad.Check1.Enabled = False
        acad.Check2.Enabled = False
        acad.Check3.Enabled = False
        acad.Check4.Enabled = False
        acad.Check5.Enabled = False
        acad.Check6.Enabled = False
        acad.Label13.Visible = True
        acad.Text2(9).Visible = True
        acad.Label1(4).Visible = True
        acad.Combo1(6).Visible = True
        acad.Text2(10).Visible = True
        acad.Label14.Visible = True
        ' Combo1(6) is given the size of Combo1(2), which was hidden above.
        acad.Combo1(6).Size = acad.Combo1(2).Size
        acad.Label1(5).Visible = True
        Me.Enabled = False
        AcdIndex = 1
        acad.Show()


        ' The Do loop has no exit test. Reading past the end of the file raises an error that
        ' jumps to label 434, which is the only way the loop ends; a missing file also lands there
        ' with an empty list.
        On Error GoTo 434
        ' The old selection is saved before Clear so it can be put back if the new list is long
        ' enough.
        kod = acad.Combo1(0).SelectedIndex
        acad.Combo1(0).Items.Clear()
        ' File number 1 is fixed. At label 434, FreeFile returns 2 only while number 1 is open, so
        ' the close is skipped when the open itself failed.
        FileOpen(1, stempdir_common & "linetype.txt", OpenMode.Input)

        Do
4534:       Input(1, ltype)
            acad.Combo1(0).Items.Add(ltype)

        Loop

434:    If FreeFile() = 2 Then FileClose(1)
        ' Turns off the handler so later errors in this method are raised normally instead of
        ' jumping back to 434.
        On Error GoTo 0

        ' If the saved index was 5 and the file now has 3 lines, 5 <= 2 fails and the list stays
        ' unselected. A saved -1 always passes and leaves it unselected.
        If kod <= acad.Combo1(0).Items.Count - 1 Then
            acad.Combo1(0).SelectedIndex = kod
        End If

        ' Combo1(1), (2), (3) and (6) are each rebuilt as copies of Combo1(0) with the same
        ' save-and-restore of their selection. GetItemString is zero-based, hence kod1 - 1.
        kod = acad.Combo1(1).SelectedIndex
        acad.Combo1(1).Items.Clear()
        For kod1 = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(1).Items.Add(VB6.GetItemString(acad.Combo1(0), kod1 - 1))
        Next

        If kod <= acad.Combo1(1).Items.Count - 1 Then
            acad.Combo1(1).SelectedIndex = kod
        End If

        kod = acad.Combo1(2).SelectedIndex
        acad.Combo1(2).Items.Clear()
        For kod1 = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(2).Items.Add(VB6.GetItemString(acad.Combo1(0), kod1 - 1))
        Next

        If kod <= acad.Combo1(2).Items.Count - 1 Then
            acad.Combo1(2).SelectedIndex = kod
        End If

        kod = acad.Combo1(3).SelectedIndex
        acad.Combo1(3).Items.Clear()
        For kod1 = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(3).Items.Add(VB6.GetItemString(acad.Combo1(0), kod1 - 1))
        Next

        If kod <= acad.Combo1(3).Items.Count - 1 Then
            acad.Combo1(3).SelectedIndex = kod
        End If

        kod = acad.Combo1(6).SelectedIndex
        acad.Combo1(6).Items.Clear()
        For kod1 = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(6).Items.Add(VB6.GetItemString(acad.Combo1(0), kod1 - 1))
        Next

        If kod <= acad.Combo1(6).Items.Count - 1 Then
            acad.Combo1(6).SelectedIndex = kod
        End If


    End Sub
    ''' <summary>
    ''' Toggles the width: 1122 becomes 656, any width under 800 becomes 1122, and widths from 800
    ''' up that are not exactly 1122 stay as they are.
    ''' </summary>
    Public Sub m_rascheru_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_rascheru.Click

        If Me.Width = 1122 Then
            Me.Width = 656
        Else
            If Me.Width < 800 Then Me.Width = 1122
        End If

    End Sub

    ''' <summary>
    ''' Val stops at a comma, so "0,5" gives 0 and is rejected, as are cancel and empty input.
    ''' Otherwise only the first comma becomes a dot: "12,5" gives j = 3 and then "12" &amp; "."
    ''' &amp; "5" = "12.5". The result stays in SsString and at the start of the menu caption.
    ''' </summary>
    Public Sub m_sh1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SectionHeightMenuItem.Click
        Dim j As Short
        SsString = InputBox("Введите значение высоты сечения упора, (мм)", "Упор")
        If Val(SsString) <= 0 Then j = MsgBox("Некорректное значение !", MsgBoxStyle.Critical, "Упор") : Exit Sub
        j = InStr(1, SsString, ",", CompareMethod.Text)
        If j > 0 Then SsString = Strings.Left(SsString, j - 1) & "." & Strings.Right(SsString, Len(SsString) - j)
        SectionHeightMenuItem.Text = SsString & " - Высота сечения, мм"
    End Sub
    ''' <summary>
    ''' Same check and comma replacement as the section-height prompt, writing to HeightMenuItem.
    ''' </summary>
    Public Sub m_sh2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HeightMenuItem.Click
        Dim j As Short
        SsString = InputBox("Введите значение ширины сечения упора, (мм)", "Упор")
        If Val(SsString) <= 0 Then j = MsgBox("Некорректное значение !", MsgBoxStyle.Critical, "Упор") : Exit Sub
        j = InStr(1, SsString, ",", CompareMethod.Text)
        If j > 0 Then SsString = Strings.Left(SsString, j - 1) & "." & Strings.Right(SsString, Len(SsString) - j)
        HeightMenuItem.Text = SsString & " - Ширина сечения, мм"

    End Sub
    ''' <summary>
    ''' Same check and comma replacement again, writing to EmbedDepthMenuItem.
    ''' </summary>
    Public Sub m_sh3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EmbedDepthMenuItem.Click
        Dim j As Short
        SsString = InputBox("Введите значение глубины заделки упора, (мм)", "Упор")
        If Val(SsString) <= 0 Then j = MsgBox("Некорректное значение !", MsgBoxStyle.Critical, "Упор") : Exit Sub
        j = InStr(1, SsString, ",", CompareMethod.Text)
        If j > 0 Then SsString = Strings.Left(SsString, j - 1) & "." & Strings.Right(SsString, Len(SsString) - j)
        EmbedDepthMenuItem.Text = SsString & " - Глубина заделки, мм"
    End Sub
    ''' <summary>
    ''' Only an empty string or a single space cancels. Any other text goes through Val and Format
    ''' "0", so "150.6" shows as 151 and "abc" shows as 0.
    ''' </summary>
    Public Sub m_shhom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_shhom.Click
        Dim sh As String

        sh = InputBox("Задайте значение шага хомутов в подколоннике в мм :", "Хомуты")
        If sh = "" Or sh = " " Then Exit Sub
        m_shhom.Text = Format(Val(sh), "0") & " - шаг хомутов (мм)"
    End Sub
    ''' <summary>
    ''' Looks up the code of the selected bolt and checks the matching steel menu item, unchecking
    ''' all the others.
    ''' </summary>
    Public Sub m_stali_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_stali.Click
        Dim i As Short
        Dim mes As String
        ' CbIndex 0 means no bolt is selected, so nothing is looked up.
        If CbIndex = 0 Then mes = MsgBox("Нет выбранного болта", MsgBoxStyle.Critical, "DWG Конструктор") : Exit Sub
        ' Bolts come in pairs per table column. CbIndex 3 gives Fix(2.0) + 12 = 14, and 4 gives
        ' Fix(2.5) + 12 = 14. Indices from 25 use VbmTable1 counted from 25, so 25 maps to column
        ' 13.
        If CbIndex < 25 Then
            _boltCode = VbmTable(CfIndex, CpIndex, Fix(CbIndex / 2 + 0.5) + 12)
        Else
            _boltCode = VbmTable1(CfIndex, CpIndex, Fix((CbIndex - 24) / 2 + 0.5) + 12)
        End If

        ' Codes 1 to 6 map to BarMenuItems(1..6) and codes 7 to 9 map to the three Scale items. A
        ' code of 0 or above 9 leaves every item unchecked.
        For i = 1 To 9
            If _boltCode = i And _boltCode <> 0 Then
                If i <= 6 Then BarMenuItems(i).Checked = True
                If i = 7 Then Scale245MenuItem.Checked = True
                If i = 8 Then Scale255MenuItem.Checked = True
                If i = 9 Then Scale355MenuItem.Checked = True
            Else
                If i <= 6 Then BarMenuItems(i).Checked = False
                If i = 7 Then Scale245MenuItem.Checked = False
                If i = 8 Then Scale255MenuItem.Checked = False
                If i = 9 Then Scale355MenuItem.Checked = False
            End If
        Next i

    End Sub
    ''' <summary>
    ''' The IsLoaded guard skips the work while the form is still being built.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        If Me.IsLoaded Then

            Dim i, i3 As Short
            ' The tables are 1-based, so list position 0 is table row 1.
            CfIndex = Combo1.SelectedIndex + 1

            Text1(17).Text = Str(VrazTable(CfIndex, 2))
            ' Maps the table value to a distance from 1: a value of 1 gives 0, and 0 or 2 gives 1.
            CrIndex = Math.Abs(VrazTable(CfIndex, 1) - 1)
            Call Command6_Click(Command6, New System.EventArgs())
            ' The scan stops at the first slot equal to 33000, bumping i before Exit For. If slot
            ' 3 matches, i becomes 4 and CkplIndex = 2, the number of slots before it.
            For i = 1 To 5
                If SxTable(CfIndex, i) = 33000 Then i = i + 1 : Exit For
            Next
            CkplIndex = i - 2
            ' Same scan over PxTable's six slots. The last counted entry becomes the current one.
            For i = 1 To 6
                If PxTable(CfIndex, i) = 33000 Then i = i + 1 : Exit For
            Next
            CkpIndex = i - 2
            CpIndex = CkpIndex
            CplIndex = 11
            If CkpIndex <> 0 Then
                ' The bolt count for the current entry is found the same way over 48 slots, and
                ' the last bolt is selected.
                For i = 1 To 48
                    If BxTable(CfIndex, CpIndex, i) = 33000 Then i = i + 1 : Exit For
                Next
                CkbIndex = i - 2 : CbIndex = CkbIndex
            End If

            ' CkshIndex becomes 2 when slot 2 of OxTable is filled, whatever slot 1 holds, and 1
            ' when only slot 1 is filled.
            If CkpIndex = 0 Then
                CkshIndex = 0
            Else
                If OxTable(CfIndex, CpIndex, 1) = 33000 Then CkshIndex = 0 Else CkshIndex = 1
                If OxTable(CfIndex, CpIndex, 2) = 33000 Then CkshIndex = CkshIndex Else CkshIndex = 2
            End If

            ' These handlers run only after the indices above are updated. Command3 needs at least
            ' one PxTable entry, and Command17 also needs at least one bolt.
            If CkpIndex <> 0 Then Call Command3_Click(Command3, New System.EventArgs())
            Option1.Checked = True

            If CkbIndex <> 0 And CkpIndex <> 0 Then Call Command17_Click(Command17, New System.EventArgs())
            Call Command9_Click(Command9, New System.EventArgs())
            Text1(0).Text = Str(SxTable(CfIndex, 1))
            Text1(1).Text = Str(SyTable(CfIndex, 1))
            ' Without a filled OxTable slot, these four boxes keep whatever they showed before.
            If CkshIndex >= 1 Then
                _columnShift = 1
                Text1(14).Text = Str(OxTable(CfIndex, CpIndex, 1))
                Text1(13).Text = Str(OyTable(CfIndex, CpIndex, 1))
                Text1(12).Text = Str(OhTable(CfIndex, CpIndex, 1))
                Text1(20).Text = Str(OsTable(CfIndex, CpIndex, 1))
            End If
            Text1(19).Text = Str(VynTable(CfIndex))
            Call tex()
            ' Option3 decides which UosTable row is shown and in which box.
            If Option3.Checked Then
                Text1(18).Text = UosTable(1, CfIndex)
            Else
                Text1(21).Text = UosTable(2, CfIndex)
            End If

            ' Combo4 holds, as text, each mark's index into Combo3. icmb is raised so the Combo3
            ' handler returns at once instead of asking to replace the base.
            i3 = Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex))
            If Combo3.Items.Count >= i3 And Combo3.Items.Count > 0 Then
                icmb = 1 : Combo3.SelectedIndex = i3 : icmb = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the anchor base of the current mark after confirmation. It copies the new base's
    ''' table data from another mark that uses it, or resets the data when no mark does.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
        If Me.IsLoaded Then

            ' Needs a selected mark, and skips changes made by code while icmb is 1.
            If Combo1.Items.Count = 0 Or Combo1.SelectedIndex < 0 Then Exit Sub
            If icmb = 1 Then Exit Sub
            Dim i1, i2, i3, i4 As Short
            Dim skod5, skod4 As String
            skod5 = VB6.GetItemString(Combo3, Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex)))
            skod4 = VB6.GetItemString(Combo3, Combo3.SelectedIndex)
            ' MsgBox returns 7 for No, which restores the old selection at m1.
            i4 = MsgBox("Заменить базу " & skod5 & " на базу " & skod4 & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Замена анкерной базы")
            If i4 = 7 Then GoTo m1
            i4 = 0
            ' Counts the marks that use the same base as the current one. A count of 1 means only
            ' this mark has it, so a second prompt warns, and Yes (6) cancels.
            For i2 = 1 To Combo4.Items.Count
                If Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex)) = Val(VB6.GetItemString(Combo4, i2 - 1)) Then i4 = i4 + 1
            Next
            If i4 = 1 Then
                i4 = MsgBox("База " & skod5 & " встречается только в текущей марке ростверка. Замена базы приведет к потере данных по указанной базе. Для сохранения базы необходимо сохранить текущие базы в файл. Отменить операцию замены базы ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Замена анкерной базы")
                If i4 = 6 Then GoTo m1
            End If

            ' Searches for a mark already using the newly chosen base. i3 is its 1-based position,
            ' the same numbering as CfIndex. This runs before the current mark's entry is
            ' rewritten below.
            i3 = 0
            For i2 = 1 To Combo4.Items.Count
                If Val(Combo3.SelectedIndex) = Val(VB6.GetItemString(Combo4, i2 - 1)) Then
                    i3 = i2
                    Exit For
                End If
            Next i2

            VB6.SetItemString(Combo4, Combo1.SelectedIndex, Str(Combo3.SelectedIndex))
            ' The loop leaves i2 at Count + 1 when no mark matched, so the current mark's tables
            ' are reset: 33000 in the size tables and 0 in VbmTable and VbmTable1. Continue For
            ' limits the last two to slots 1 to 37.
            If i2 = Combo4.Items.Count + 1 Then
                For i4 = 1 To 6
                    For i1 = 1 To 48
                        BxTable(CfIndex, i4, i1) = 33000 : ByTable(CfIndex, i4, i1) = 33000 : HbTable(CfIndex, i4, i1) = 33000 : VbTable(CfIndex, i4, i1) = 33000
                        If i1 > 37 Then Continue For
                        VbmTable(CfIndex, i4, i1) = 0 : VbmTable1(CfIndex, i4, i1) = 0
                    Next i1
                    OxTable(CfIndex, i4, 1) = 33000 : OyTable(CfIndex, i4, 1) = 33000 : OhTable(CfIndex, i4, 1) = 33000 : OsTable(CfIndex, i4, 1) = 33000 : OoTable(CfIndex, i4, 1) = 33000
                    OxTable(CfIndex, i4, 2) = 33000 : OyTable(CfIndex, i4, 2) = 33000 : OhTable(CfIndex, i4, 2) = 33000 : OsTable(CfIndex, i4, 2) = 33000 : OoTable(CfIndex, i4, 2) = 33000
                Next
            Else
                ' Otherwise every table slot of the matching mark i3 is copied into the current
                ' mark, with the same 37-slot limit for VbmTable and VbmTable1.
                For i4 = 1 To 6
                    For i1 = 1 To 48
                        BxTable(CfIndex, i4, i1) = BxTable(i3, i4, i1)
                        ByTable(CfIndex, i4, i1) = ByTable(i3, i4, i1)
                        HbTable(CfIndex, i4, i1) = HbTable(i3, i4, i1)
                        VbTable(CfIndex, i4, i1) = VbTable(i3, i4, i1)
                        If i1 > 37 Then Continue For
                        VbmTable(CfIndex, i4, i1) = VbmTable(i3, i4, i1)
                        VbmTable1(CfIndex, i4, i1) = VbmTable1(i3, i4, i1)
                    Next i1
                    OxTable(CfIndex, i4, 1) = OxTable(i3, i4, 1)
                    OyTable(CfIndex, i4, 1) = OyTable(i3, i4, 1)
                    OhTable(CfIndex, i4, 1) = OhTable(i3, i4, 1)
                    OsTable(CfIndex, i4, 1) = OsTable(i3, i4, 1)
                    OoTable(CfIndex, i4, 1) = OoTable(i3, i4, 1)

                    OxTable(CfIndex, i4, 2) = OxTable(i3, i4, 2)
                    OyTable(CfIndex, i4, 2) = OyTable(i3, i4, 2)
                    OhTable(CfIndex, i4, 2) = OhTable(i3, i4, 2)
                    OsTable(CfIndex, i4, 2) = OsTable(i3, i4, 2)
                    OoTable(CfIndex, i4, 2) = OoTable(i3, i4, 2)

                Next
            End If
            ' Re-runs the mark selection so the indices and text boxes are rebuilt from the
            ' updated tables.
            Call Combo1_SelectedIndexChanged(Combo1, New System.EventArgs())
            Call ris()
            Exit Sub
m1:
            ' icmb makes the handler fired by this assignment return early instead of prompting
            ' again.
            icmb = 1 : Combo3.SelectedIndex = Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex)) : icmb = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds the name typed in Combo1 as a new mark and fills that mark's table row with defaults.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim sgmk As String
        Dim i As Short
        Call tex()
        ' And binds tighter than Or, so a zero second dimension is rejected even when ccopy is 1,
        ' while a zero first dimension is rejected only when ccopy is 0.
        If ccopy = 0 And Val(Text1(0).Text) = 0 Or Val(Text1(1).Text) = 0 Then
            sgmk = MsgBox("Укажити размеры подошвы ростверка", MsgBoxStyle.Critical, "DWG Конструктор") : Exit Sub
        End If

        If Val(Text1(0).Text) > 10000 Or Val(Text1(1).Text) > 10000 Then
            sgmk = MsgBox("Укажити размеры поменьше", MsgBoxStyle.Critical, "DWG Конструктор") : Exit Sub
        End If
        If Combo1.Items.Count = 3000 Then
            sgmk = MsgBox("Слишком много ростверков", MsgBoxStyle.Critical, "DWG Конструктор") : Exit Sub
        End If
        sgmk = Combo1.Text
        If sgmk = "" Then sgmk = MsgBox("Введите марку ростверка", MsgBoxStyle.Critical, "DWG Конструктор") : ccopy = 0 : Exit Sub
        ' Duplicate names are rejected, and ccopy is cleared on this exit too.
        For i = 1 To Combo1.Items.Count
            If sgmk = VB6.GetItemString(Combo1, i - 1) Then
                sgmk = MsgBox("Такая марка уже существует", MsgBoxStyle.Critical, "DWG Конструктор") : ccopy = 0
                Exit Sub
            End If
        Next
        Combo1.Items.Add(sgmk)
        ' The new name is last in the list, so its table row equals the new item count.
        CfIndex = Combo1.Items.Count
        ' With ccopy set to 1, only the name is added and the flag is cleared; the default row
        ' below is skipped.
        If ccopy = 1 Then ccopy = 0 : Exit Sub
        SxTable(CfIndex, 1) = Val(Text1(0).Text)
        SyTable(CfIndex, 1) = CStr(Val(Text1(1).Text))
        ' The K tables are set to the full footprint: 0 to Sx and 0 to Sy, so an entry of 1200
        ' gives KTable2 = 1200.
        HcTable(CfIndex, 1) = 600
        KTable1(CfIndex, 1) = 0
        KTable2(CfIndex, 1) = SxTable(CfIndex, 1)
        KTable3(CfIndex, 1) = 0
        KTable4(CfIndex, 1) = SyTable(CfIndex, 1)
        ' A new mark starts with no PxTable entries and no bolts.
        CkplIndex = 1
        CkpIndex = 0
        CplIndex = 11
        CkbIndex = 0
        CbIndex = 0
        CkshIndex = 0
        ' The old icon is disposed only after the button holds the new one, so the button never
        ' refers to a disposed image.
        Dim oldImage As Image = Command11.Image
        Command11.Image = Image.FromFile(sdir_ & "arw05rt.ico")
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Call ris()
        Call Command9_Click(Command9, New System.EventArgs())
        VynTable(CfIndex) = Val(Text1(19).Text)

        Frame1.Text = "Марки ростверков - " & Str(Combo1.Items.Count)
    End Sub

End Class

' Handles the form's text box array Text2, where GetIndex tells the handlers which box raised the
' event. TextChanged turns decimal commas into dots, copies width and length into boxes 20 and 21,
' clamps values, and shows a clearance warning in Label57(1). It also splits "a/b" entries into
' paired boxes, parses box 10 as three slash-separated sizes, and checks an offset against rows of
' polez.MS2. Because it writes back to Text, it re-enters itself, so later steps see text that has
' already been corrected. Enter picks a help picture for the box, and KeyPress shows a reminder on
' load boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	Public WithEvents HelpText As System.Windows.Forms.RichTextBox
	Public WithEvents _Text2_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_6 As System.Windows.Forms.TextBox
	Public WithEvents Label57 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        Dim index As Short = Text2.GetIndex(eventSender)
        ' The whole handler runs only while IsLoaded is set and b_text2_change is clear.
        ' Writing to Text below raises TextChanged again, so each rewrite is handled once more
        ' with the new text.
        If IsLoaded And Not b_text2_change Then
            ' A trailing comma becomes a dot and the caret goes to the end, so typing "2," leaves
            ' "2." with the cursor ready for the next digit.
            If VB.Right(Text2(index).Text, 1) = "," Then
                Text2(index).Text = VB.Left(Text2(index).Text, Len(Text2(index).Text) - 1) & "."
                Text2(index).SelectionStart = Len(Text2(index).Text)
                Text2(index).SelectionLength = 0
            End If
            Dim s_1 As String
            Dim k1, ko1, i_simv0, i_simv_kol As Short
            Dim i_simv1, i_simv2, i_simv3 As String
            ' Only the first comma is replaced here, but the write re-raises TextChanged, and that
            ' nested call replaces the next comma.
            Dim kk As Short = InStr(1, Text2(index).Text, ",", CompareMethod.Text)
            If kk > 0 Then
                Text2(index).Text = VB.Left(Text2(index).Text, kk - 1) & "." & VB.Right(Text2(index).Text, Len(Text2(index).Text) - kk)
            End If

            ' Box 20 copies the width and box 21 copies the length, only for the Combo14 choices
            ' named. Format "0.0##" turns 2 into "2.0" and 1.25 into "1.25".
            If index = 6 Then
                'ШИРИНА РОСТВЕРКА
                If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 3 Then Text2(20).Text = Format(Val(Text2(6).Text), "0.0##")
            End If
            If index = 5 Then
                'ДЛИНА РОСТВЕРКА
                If Combo14.SelectedIndex = 2 Or Combo14.SelectedIndex = 4 Then Text2(21).Text = Format(Val(Text2(5).Text), "0.0##")
            End If
            ' When suspended, the comma fixes and the copy to boxes 20 and 21 still run, but every
            ' later check and clamp is skipped.
            If _handlingSuspended = 1 Then GoTo 1
            ' Str(1.5) writes " 1.5" with a leading space, which Val still reads as 1.5.
            If Val(Text2(6).Text) > 1.5 And KeyMenuItem.Available = True Then
                Text2(6).Text = Str(1.5)
                Timer3.Enabled = True
            End If
            SysText9 = SysText8

            If Val(Text2(5).Text) > 1.5 And KeyMenuItem.Available = True Then
                Text2(5).Text = Str(1.5)
                Timer3.Enabled = True
            End If
            'расстояние от верха ростверка до воды
            If Val(Text2(0).Text) > 1000 Then Text2(0).Text = "1000"
            Dim NGE2, NGE5 As Single
            ' Clearance is the edge distance minus half the pile size in box 3. When box 0 is 1 or
            ' less, the edge distances are half of width (box 6) and half of length (box 5);
            ' otherwise they come from boxes 11 and 12. The 1e-12 term keeps an exact limit, such
            ' as clearance 0.2, from showing the warning.
            If index = 0 Or index = 3 Or index = 11 Or index = 12 Then
                If Val(_Text2_0.Text) > 1 Then
                    NGE2 = Val(Text2(11).Text)
                    NGE5 = Val(Text2(12).Text)
                End If
                If Val(_Text2_0.Text) <= 1 Then
                    NGE2 = Val(_Text2_6.Text) / 2
                    NGE5 = Val(_Text2_5.Text) / 2
                End If

                If BoredPileItem.Checked = True Then
                    If NGE2 - Val(Text2(3).Text) / 2 + 0.000000000001 < 0.2 Or NGE5 - Val(Text2(3).Text) / 2 + 0.000000000001 < 0.2 Then
                        Label57(1).Visible = True
                        Label57(1).Text = "200 мм !"
                    Else
                        Label57(1).Visible = False
                    End If
                End If
                ' The limit is 0.1 + 0.2·d. For d = 0.3 it is 0.16, shown as "160 мм !". If both
                ' pile items are checked, this block runs last and sets the label. If neither is
                ' checked, the label is left as it was.
                If DrivenPileItem.Checked = True Then
                    If NGE2 - Val(Text2(3).Text) / 2 + 0.000000000001 < 0.1 + 0.2 * Val(Text2(3).Text) Or NGE5 - Val(Text2(3).Text) / 2 + 0.000000000001 < 0.1 + 0.2 * Val(Text2(3).Text) Then
                        Label57(1).Visible = True
                        Label57(1).Text = Format(1000 * (0.1 + 0.2 * Val(Text2(3).Text)), "0") & " мм !"
                    Else
                        Label57(1).Visible = False
                    End If
                End If
            End If

            ' Boxes 35–39 also receive the second half of "a/b" entries from boxes 1, 2 and 7–9
            ' (see below), so those halves are range-checked here too.
            If index >= 35 And index <= 39 Then 'коэффициент длительной части
                If Val(Text2(index).Text) > 1 Or Val(Text2(index).Text) < 0 Then
                    MsgBox("Коэффициент длительной части должен быть больше либо равен нулю и не превышать единицу !", MsgBoxStyle.Critical, "Коэффициент длительной части")
                    Text2(index).Text = "1.0"
                End If
            End If
            If index = 0 And Val(Text2(0).Text) > 150 Then Text2(0).Text = "150"

            ' Box 10 is split at each "/" into height/depth/length. A fourth part after a third
            ' slash is dropped, and missing parts read as 0.
            If index = 10 Then

                i_simv1 = "" : i_simv2 = "" : i_simv3 = ""
                i_simv0 = 1
                i_simv_kol = Len(Text2(10).Text)
                For k1 = 1 To i_simv_kol
                    s_1 = Mid(Text2(10).Text, k1, 1)
                    If s_1 = "/" Then
                        i_simv0 = i_simv0 + 1
                    Else
                        If i_simv0 = 1 Then i_simv1 = i_simv1 + s_1
                        If i_simv0 = 2 Then i_simv2 = i_simv2 + s_1
                        If i_simv0 = 3 Then i_simv3 = i_simv3 + s_1
                    End If
                Next k1

                _grillageHeight = Val(i_simv1)
                _grillageDepth = Val(i_simv2)
                _grillageLength = Val(i_simv3)
                ' For "1.2/0.5/6" the length 6 exceeds 5, so the box is rewritten as "1.2/0.5/5".
                ' The Replace undoes a comma that Format may produce under a comma-decimal
                ' culture.
                If _grillageLength > 5 And KeyMenuItem.Available = True Then
                    Text2(10).Text = Format(_grillageHeight, "0.0##") & "/" & Format(_grillageDepth, "0.0##") & "/5"
                    Text2(10).Text = Replace(Text2(10).Text, ",", ".")
                    Timer3.Enabled = True
                End If
            End If

            ' Entering "a/b" keeps a in this box and sends b to box index+ko1. For example,
            ' "12/0.8" in box 7 leaves "12" there and puts "0.8" in box 37. Boxes 1 and 2 map to
            ' 35 and 36, and boxes 14–18 map to 40–44.
            If index = 1 Or index = 2 Or index = 7 Or index = 8 Or index = 9 Or index = 14 Or index = 15 Or index = 16 Or index = 17 Or index = 18 Then
                s_1 = Text2(index).Text
                kk = InStr(1, s_1, "/", CompareMethod.Text)
                If kk > 0 Then
                    Text2(index).Text = VB.Left(s_1, kk - 1)
                End If
                If index = 1 Then ko1 = 34
                If index = 2 Then ko1 = 34
                If index = 7 Or index = 8 Or index = 9 Then ko1 = 30
                If index = 14 Or index = 15 Or index = 16 Or index = 17 Or index = 18 Then ko1 = 26
                If kk > 0 Then Text2(index + ko1).Text = VB.Right(s_1, Len(s_1) - kk)
            End If
            If (index = 20 Or index = 21) And PileGrid.Rows > 1 And FreeFile() = 1 Then
                priss()
                ' Half the box value is converted to millimetres and compared with the offsets.
                ' For example, box 20 = 1.2 gives 600.1, which is under an _gridSpacingX of 700,
                ' so the MS2 rows are searched.
                If Mid(sros(PileGrid.Row, 93), 28, 1) = "1" And (Val(Text2(20).Text) / 2 * 1000 + 0.1 < Math.Abs(_gridSpacingX) Or Val(Text2(21).Text) / 2 * 1000 + 0.1 < Math.Abs(isogsy)) Then
                    polez.MS2.Col = 6
                    PileGrid.Col = 1
                    ' The loop finds the MS2 row whose column 6 equals the current PileGrid row's
                    ' column 1. It then looks in column 7 for a "1" and stops at the first hit
                    ' after warning. Column 6 is reselected so the next row is compared on the
                    ' same column.
                    For ko1 = 1 To polez.MS2.Rows - 1
                        polez.MS2.Row = ko1
                        If PileGrid.Text = polez.MS2.Text Then
                            polez.MS2.Col = 7
                            If VB.InStr(1, polez.MS2.Text, "1") >= 1 Then
                                MsgBox("При смещении подколонника за ось симметрии подошвы ростверка учет нагрузок от полезных нагрузок qп1...qп4 недоступен. Необходимо перезадать смещение подколонника или отключить дополнительные полезные нагрузки qп1...qп4.", MsgBoxStyle.Information, "Смещение подколонника")
                                Text2(index).Text = Format(Val(Text2(index).Text), "0.0##")
                                Exit For
                            End If
                            polez.MS2.Col = 6
                        End If
                    Next ko1
                End If
            End If
        End If
1:
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        Dim index As Short = Text2.GetIndex(eventSender)
        ' Nothing happens unless file_ is visible. A missing image file jumps to 56, which writes
        ' a notice into HelpText instead of raising an error.
        If file_.Visible = False Then Exit Sub
        On Error GoTo 56
        ' Boxes 30 and 31 appear in both this group and the one below. For them, the layout
        ' picture set later replaces the pile picture.
        If DrivenPileItem.Checked = True And (index = 0 Or index = 6 Or index = 5 Or index = 4 Or index = 3 Or index = 12 Or index = 11 Or index = 30 Or index = 31 Or index = 20 Or index = 21) Then Picture1.Image = Image.FromFile(sdir_ & "com-plza.jpg")
        If DrivenPileItem.Checked = False And (index = 0 Or index = 6 Or index = 5 Or index = 4 Or index = 3 Or index = 12 Or index = 11 Or index = 30 Or index = 31 Or index = 20 Or index = 21) Then Picture1.Image = Image.FromFile(sdir_ & "com-plbu.jpg")
        If index = 1 Or index = 2 Or index = 7 Or index = 8 Or index = 9 Or index = 14 Or index = 15 Or index = 16 Or index = 17 Or index = 18 Then Picture1.Image = Image.FromFile(sdir_ & "com-load.jpg")
        If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
            If index = 10 Or index = 30 Or index = 31 Or index = 22 Or index = 23 Then Picture1.Image = Image.FromFile(sdir_ & "com-raz1.jpg")
        End If
        ' This branch also covers SelectedIndex -1, when nothing is selected.
        If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex > 2 Then
            If index = 10 Or index = 30 Or index = 31 Or index = 22 Or index = 23 Then Picture1.Image = Image.FromFile(sdir_ & "com-raz.jpg")
        End If
        Exit Sub
56:
        HelpText.Text = "НЕ НАЙДЕНЫ ФАЙЛЫ ПОМОЩИ !"
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim index As Short = Text2.GetIndex(eventSender)
        ' The reminder pops up on every key press in a load box, but the key is still accepted,
        ' because Handled is set only for a null character.
        If index = 2 Or index = 1 Or index = 14 Or index = 7 Or index = 15 Or index = 16 Or index = 8 Or index = 9 Or index = 17 Or index = 18 Then
            MsgBox("Нагрузки задавайте через комбинации. Значения на Nmax и Nmin выбираются программой автоматически !", MsgBoxStyle.Information, "Нагрузки")
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
End Class

' Builds AutoLISP command text for numbered leader labels, and resets the form's working tables
' before a new run. Each AppendLeaderCommand method appends the same sequence to _pendingCommands:
' it sets the line weight from acad.Text2(9), appends usselt3, and draws a two-point leader
' relative to the Lisp variables x1 and y1, labelled with the CarTable2 entry at _channelIndex +
' 1. It then advances _channelIndex, restores the weight to udpop and appends usselt4. The
' variants differ only in where the leader starts and which way its second point leans, so
' _channelIndex must be set before the first call and successive calls label successive entries.
' chistka zeroes selected columns of the shared tables, clears the combo boxes and refills Combo7
' from the comma-separated numbers in Text1(22).
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form
#Region "Windows приор конструктора форм (VB6.0)"
    ''' <summary>
    ''' chistka empties Combo8 before the tables are reset.
    ''' </summary>
    Public WithEvents Combo8 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Filled by chistka with the numbers read from Text1(22), each padded to five digits.
    ''' </summary>
    Public WithEvents Combo7 As System.Windows.Forms.ComboBox
#End Region
    '2011*************************************************************************************

    '2012*************************************************************************************
    Private Sub AppendLeaderCommand1()

        ' Chr(34) supplies the double quotes the Lisp text needs, and the weight typed in
        ' acad.Text2(9) is inserted as it stands.
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' Coordinates are offsets from x1 and y1: each form-space value is divided by VscValue,
        ' and Format with "0" rounds it to a whole number. For example, _baseOffset 100,
        ' _shiftValueA 50, _deltaX 10 and VscValue 2 give (+ x1 70).
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset + _shiftValueA - _deltaX) / VscValue, "0") & ") (+ y1 " & Format((_drawHeight - _baseOffset - _shiftValueB + _deltaY) / VscValue, "0") & "))"
        ' The second point sits 5 * _arrowSize / VscValue left of and above the first, so with
        ' _arrowSize 4 the x above becomes 70 - 10 = 60. Rounding applies to the whole expression,
        ' not to each term. The label is the CarTable2 value rounded to an integer, passed after
        ' the "_a" option and followed by an empty string that closes text entry.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset + _shiftValueA - _deltaX) / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_drawHeight - _baseOffset - _shiftValueB + _deltaY) / VscValue + 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        ' The index advances only after the label is read, so the next leader call uses the
        ' following CarTable2 column; without this step the same number would repeat.
        _channelIndex = _channelIndex + 1

        ' Switching back to the udpop weight keeps the acad.Text2(9) weight confined to this
        ' leader.
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2013*************************************************************************************
    Private Sub AppendLeaderCommand3()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' Leaders are spaced along x by _shiftValueA per ii_trans1 step from _baseOffset, at
        ' mid-height _drawHeight / 2, and this variant moves left by half of _quantityX plus half
        ' of _deltaPop. For example, _shiftValueA 50, ii_trans1 3, _baseOffset 100, _quantityX 20,
        ' _deltaPop 10 and VscValue 1 give 100 + 100 - 10 - 5 = 185.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_shiftValueA * (ii_trans1 - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2) / VscValue, "0") & "))"
        ' Unlike AppendLeaderCommand1, the second point goes down and left: both coordinates drop
        ' by 5 * _arrowSize / VscValue.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_shiftValueA * (ii_trans1 - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2) / VscValue - 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2014*************************************************************************************
    Private Sub AppendLeaderCommand4()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' Mirror of AppendLeaderCommand3: the start moves right by the same half-widths, so the
        ' numbers used there give 100 + 100 + 10 + 5 = 215.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_shiftValueA * (ii_trans1 - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2) / VscValue, "0") & "))"
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_shiftValueA * (ii_trans1 - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2) / VscValue - 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        ' Each call consumes exactly one CarTable2 entry.
        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2015*************************************************************************************
    Private Sub AppendLeaderCommand5()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' No half-width shift here, so the same example gives x = 200, between the positions of
        ' AppendLeaderCommand3 and AppendLeaderCommand4 for the same ii_trans1.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_shiftValueA * (ii_trans1 - 1) + _baseOffset) / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2) / VscValue, "0") & "))"
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_shiftValueA * (ii_trans1 - 1) + _baseOffset) / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2) / VscValue - 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2016*************************************************************************************
    Private Sub AppendLeaderCommand6()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' Vertical counterpart of AppendLeaderCommand3: x is fixed at half of _drawWidth, and the
        ' spacing runs along y using _shiftValueB, shifted down by the half-widths.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / 2 / VscValue, "0") & ") (+ y1 " & Format((_shiftValueB * (ii_trans1 - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue, "0") & "))"
        ' The second point goes left and up, as in AppendLeaderCommand1.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / 2 / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_shiftValueB * (ii_trans1 - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue + 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2017*************************************************************************************
    Private Sub AppendLeaderCommand7()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' Same column as AppendLeaderCommand6, but shifted up by the half-widths instead of down.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / 2 / VscValue, "0") & ") (+ y1 " & Format((_shiftValueB * (ii_trans1 - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue, "0") & "))"
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / 2 / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_shiftValueB * (ii_trans1 - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue + 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2018*************************************************************************************
    Private Sub AppendLeaderCommand8()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' No half-width shift: y depends only on ii_trans1, _shiftValueB and _baseOffset.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / 2 / VscValue, "0") & ") (+ y1 " & Format((_shiftValueB * (ii_trans1 - 1) + _baseOffset) / VscValue, "0") & "))"
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / 2 / VscValue - 5 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format((_shiftValueB * (ii_trans1 - 1) + _baseOffset) / VscValue + 5 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '2019*************************************************************************************
    Private Sub AppendLeaderCommand9()
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt3 & UkString
        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_leader" & Chr(34)
        ' This variant ignores ii_trans1. The start x is the unshifted left position, and y is a
        ' fixed 10 * _arrowSize above y1; for example, _arrowSize 4 and VscValue 2 give (+ y1 20).
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue, "0") & ") (+ y1 " & Format(10 * _arrowSize / VscValue, "0") & "))"
        ' The second point's y is computed from y1 alone as 15 * _arrowSize, which is 30 with the
        ' numbers above. Its x moves left by 10 * _arrowSize / VscValue, twice the shift of the
        ' other variants.
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue - 10 * _arrowSize / VscValue, "0") & ") (+ y1 " & Format(15 * _arrowSize / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & Format(CarTable2(CfIndex, ii_trans, _channelIndex + 1), "0") & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString

        _channelIndex = _channelIndex + 1

        _pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & udpop & Chr(34) & " )" & UkString
        _pendingCommands = _pendingCommands & usselt4 & UkString
    End Sub
    '9999*************************************************************************************
    Private Sub chistka()

        ' Both variables are String: p1 holds one character and p2 accumulates the current number.
        Dim p1, p2 As String
        Dim kp, ip, jp As Short

        Combo8.Items.Clear()

        ' Only columns 1 and 2 of rows 1 to 7 are reset; other ItpTable columns keep their values.
        For jp = 1 To 7
            ItpTable(jp, 1) = 0
            ItpTable(jp, 2) = 0
        Next jp

        ' The bounds are fixed at rows 1 to 100 and entries 1 to 6, so cells beyond them are not
        ' cleared. For CarTable3 to CarTable6 only columns 1 and 4 are zeroed, and for CarTable7
        ' only column 1.
        For kp = 1 To 100

            CarTable3(kp, 1) = 0
            CarTable4(kp, 1) = 0
            CarTable3(kp, 4) = 0
            CarTable4(kp, 4) = 0

            CarTable5(kp, 1) = 0
            CarTable6(kp, 1) = 0
            CarTable5(kp, 4) = 0
            CarTable6(kp, 4) = 0

            CarTable7(kp, 1) = 0

            For ip = 1 To 6

                CshvTable(kp, ip, 1) = 0
                CshvTable(kp, ip, 2) = 0

                ' CarTable1 loses columns 1, 2, 6, 7 and 8 only; any other column survives the
                ' reset.
                CarTable1(kp, ip, 1) = 0
                CarTable1(kp, ip, 6) = 0
                CarTable1(kp, ip, 7) = 0
                CarTable1(kp, ip, 8) = 0
                CarTable1(kp, ip, 2) = 0

                ' Columns 1 to 7 of CarTable2 are cleared, so leader labels read from those
                ' columns come out as 0 until the table is refilled.
                CarTable2(kp, ip, 1) = 0
                CarTable2(kp, ip, 2) = 0
                CarTable2(kp, ip, 3) = 0
                CarTable2(kp, ip, 4) = 0
                CarTable2(kp, ip, 5) = 0
                CarTable2(kp, ip, 6) = 0
                CarTable2(kp, ip, 7) = 0

                ' All twelve CbvTable entries are cleared for each row and entry pair, 100 * 6 *
                ' 12 = 7200 cells.
                For jp = 1 To 12

                    CbvTable(kp, ip, jp) = 0

                Next jp

            Next ip

        Next kp

        ' ris() runs after the tables are zeroed, so it sees the cleared values.
        ris()

        ' The bar and label are shown and reset to 0%, and Refresh repaints the label immediately
        ' instead of waiting for the message loop.
        ProgressBar1.Visible = True
        Label23.Visible = True
        Label23.Text = "0%"
        Label23.Refresh()

        ' Combo5 and Combo7 are emptied only after ris() and the progress display are set up.
        Combo5.Items.Clear()
        Combo7.Items.Clear()

        Dim k As Short
        ' p2 collects the characters of the current number and k counts the numbers added.
        p2 = ""
        k = 0
        '2000************************************************************************************
        For kp = 1 To Len(Text1(22).Text)
            ' Text1(22) is scanned one character at a time; empty text makes the loop run zero
            ' times and adds nothing.
            p1 = Mid(Text1(22).Text, kp, 1)
            ' A number ends at a comma or at the last character. The last character is appended
            ' before conversion so the final number is not lost.
            If p1 <> "," And Not kp = Len(Text1(22).Text) Then
                p2 = p2 & p1
            Else
                ' The comma is appended too, but Val stops at the first character it cannot read,
                ' so "12," yields 12.
                p2 = p2 & p1
                k = k + 1
                ' For example, "12,345" adds "00012" at the comma and "00345" at the end. Two
                ' commas in a row leave a lone "," whose Val is 0, adding "00000", and values
                ' longer than five digits keep all their digits.
                Combo7.Items.Add(Format(Val(p2), "00000"))
                ' Clearing p2 starts the next number empty.
                p2 = ""
            End If
        Next kp
        '2001*************************************************************************************
    End Sub
    '2001********************************************************************************************
End Class

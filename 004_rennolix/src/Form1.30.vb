' Writes load records to file number 1, which must already be open, for the case named in
' Command30(1): "2X", "2Y" or "4". Inputs come from the Text2 boxes, the sros row selected in
' PileGrid and row i_start of the kolpod.MS3 grid. my_max, mx_min and my_min first reset five
' coefficients from Text2(35) to Text2(39). They then write five values: a load, a coefficient
' weighted over that load's parts, a second load, its factor ratio and a last scaled value. If the
' case text matches none of the three, nothing is written after the reset. mxmy_min only stores a
' reduced load, and tabog1 writes six values from one grid row; both overwrite the same shared
' coefficient and moment fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Writes the maximum record for the Y direction, in which the moment parts are added to the
	''' first load.
	''' </summary>
	Private Sub my_max()

        ' The coefficients are re-read on every call because the branches below overwrite
        ' _coefficientN with a weighted value.
        _coefficientN = Val(Text2(35).Text)
        _coefficientMa = Val(Text2(36).Text)
        _coefficientMb = Val(Text2(37).Text)
        _coefficientTa = Val(Text2(38).Text)
        _coefficientTb = Val(Text2(39).Text)
        Dim quantity As Single
        If Command30(1).Text = "2Y" Then
            ' Half of Text2(1) plus fndop_g is raised by the absolute value of Text2(7) divided by
            ' column 128 of the current PileGrid row in sros, and the sum is scaled by 1000.
            quantity = (Val(Text2(1).Text) / 2 + fndop_g + Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000
            WriteLine(1, quantity)

            ' Each part of the load is multiplied by its own factor, the products are summed and
            ' the sum is divided by the load. For example, base 100 with factor 1.1 and moment
            ' part 100 with factor 1.2 give a load of 200000 and (110 + 120) / 200000 * 1000 =
            ' 1.15.
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) + (_coefficientMb * Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' The second load is Text2(22)*100 times half of Text2(9), scaled by 1000, plus
            ' ExtraFmbG scaled by 100000; Math.Abs keeps it non-negative.
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(9).Text) / 2 * 1000 + ExtraFmbG * 100000)
            WriteLine(1, Str(quantity))

            ' The moment is this load times one factor, so the ratio written below equals
            ' _coefficientMb whenever both values are non-zero.
            _momentMaxY = _coefficientMb * quantity

            ' A zero load or moment writes 1.0 instead, which also avoids dividing by zero; the
            ' format gives at least one and at most six decimals.
            If (_momentMaxY <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            ' The last value is the absolute value of half of Text2(9) plus ExtraFqbG, scaled by
            ' 1000.
            WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) / 2 + ExtraFqbG) * 1000))
        End If
        If Command30(1).Text = "2X" Then
            ' This is the 2Y formula with moment Text2(2), column 127 of sros and factor
            ' _coefficientMa.
            quantity = (Val(Text2(1).Text) / 2 + fndop_g + Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000)) * 1000

            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) + (_coefficientMa * Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' In this case the second load also adds half of Text2(7) scaled by 100000, so it sums
            ' three parts.
            quantity = Math.Abs(Val(Text2(7).Text) * 100000 / 2 + Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 / 2 + ExtraFmbG * 100000)

            WriteLine(1, Str(quantity))


            ' The three parts get factors Mb, Tb and 1 (for ExtraFmbG), so the ratio is a weighted
            ' factor rather than one coefficient. Unlike the load, this sum is not passed through
            ' Math.Abs.
            _momentMaxY = _coefficientMb * (Val(Text2(7).Text) * 100000 / 2) + _coefficientTb * (Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 / 2) + ExtraFmbG * 100000


            If (_momentMaxY <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) / 2 + ExtraFqbG) * 1000))
        End If
        If Command30(1).Text = "4" Then
            ' Case "4" takes a quarter of Text2(1) and half of each moment, Text2(2) over column
            ' 127 and Text2(7) over column 128, and adds both.
            quantity = (Val(Text2(1).Text) / 4 + fndop_g + Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000) + Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000

            WriteLine(1, quantity)

            ' Three parts are weighted here: the base with _coefficientN, the column 127 moment
            ' with Ma and the column 128 moment with Mb.
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 4 + fndop_g) + (_coefficientMa * Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000)) + (_coefficientMb * Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' This matches the 2Y second load but uses a quarter of Text2(9) instead of half.
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(9).Text) / 4 * 1000 + ExtraFmbG * 100000)


            WriteLine(1, Str(quantity))

            _momentMaxY = _coefficientMb * quantity

            If (_momentMaxY <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If
            WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) / 4 + ExtraFqbG) * 1000))
        End If
    End Sub
	''' <summary>
	''' Stores only the reduced first load, with the moment parts subtracted, in _quantityMin; it
	''' writes nothing and reads no coefficients. If no case matches, _quantityMin keeps its
	''' previous value.
	''' </summary>
	Private Sub mxmy_min()

        If Command30(1).Text = "2X" Then
            _quantityMin = (Val(Text2(1).Text) / 2 + fndop_g - Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000)) * 1000
        End If
        If Command30(1).Text = "2Y" Then
            _quantityMin = (Val(Text2(1).Text) / 2 + fndop_g - Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000
        End If
        If Command30(1).Text = "4" Then
            _quantityMin = (Val(Text2(1).Text) / 4 + fndop_g - Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000) - Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000
        End If
    End Sub

	''' <summary>
	''' Writes the X-direction minimum record. The first load subtracts the moment parts, so it can
	''' reach zero or go negative when the moment share exceeds the axial share; the later values
	''' use Text2(8), fmadop_g and ExtraFqaG.
	''' </summary>
	Private Sub mx_min()
        _coefficientN = Val(Text2(35).Text)
        _coefficientMa = Val(Text2(36).Text)
        _coefficientMb = Val(Text2(37).Text)
        _coefficientTa = Val(Text2(38).Text)
        _coefficientTb = Val(Text2(39).Text)
        Dim quantity As Single

        If Command30(1).Text = "2X" Then

            ' This is the same expression that mxmy_min stores for 2X.
            quantity = (Val(Text2(1).Text) / 2 + fndop_g - Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000)) * 1000

            WriteLine(1, quantity)
            ' The factored moment is subtracted, so the coefficient follows the reduced load. For
            ' example, base 100 with factor 1.1 and moment 40 with factor 1.2 give a load of 60000
            ' and (110 - 48) / 60000 * 1000 ≈ 1.033.
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) - (_coefficientMa * Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' Text2(8) and fmadop_g take the place of the Text2(9) and ExtraFmbG used by the Y
            ' routines.
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(8).Text) / 2 * 1000 + fmadop_g * 100000)

            WriteLine(1, Str(quantity))

            ' The ratio written below equals _coefficientTa whenever both values are non-zero.
            _momentMaxX = _coefficientTa * quantity

            If (_momentMaxX <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) / 2 + ExtraFqaG) * 1000))
        End If
        If Command30(1).Text = "2Y" Then
            quantity = (Val(Text2(1).Text) / 2 + fndop_g - Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000

            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) - (_coefficientMb * Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' Half of Text2(2) scaled by 100000 is added, which mirrors the 2X branch of my_max.
            quantity = Math.Abs(Val(Text2(2).Text) * 100000 / 2 + Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 / 2 + fmadop_g * 100000)

            WriteLine(1, Str(quantity))


            ' The three parts are weighted by Ma, Ta and 1 for fmadop_g.
            _momentMaxX = _coefficientMa * (Val(Text2(2).Text) * 100000 / 2) + _coefficientTa * (Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 / 2) + fmadop_g * 100000

            If (_momentMaxX <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) / 2 + ExtraFqaG) * 1000))


        End If
        If Command30(1).Text = "4" Then
            ' Both halved moment parts are subtracted from a quarter of the axial value.
            quantity = (Val(Text2(1).Text) / 4 + fndop_g - Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000) - Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000

            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 4 + fndop_g) - (_coefficientMa * Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000)) - (_coefficientMb * Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(8).Text) / 4 * 1000 + fmadop_g * 100000)

            WriteLine(1, Str(quantity))


            _momentMaxX = _coefficientTa * quantity

            If (_momentMaxX <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            ' The last value uses a quarter of Text2(8) plus ExtraFqaG.
            WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) / 4 + ExtraFqaG) * 1000))


            'как отриц момент в окончательном сочетании
        End If
    End Sub
	''' <summary>
	''' Writes the Y-direction minimum record. The first load and coefficient subtract the moment
	''' parts as in mx_min, while the second load, ratio and last value follow my_max exactly.
	''' </summary>
	Private Sub my_min()
        _coefficientN = Val(Text2(35).Text)
        _coefficientMa = Val(Text2(36).Text)
        _coefficientMb = Val(Text2(37).Text)
        _coefficientTa = Val(Text2(38).Text)
        _coefficientTb = Val(Text2(39).Text)
        Dim quantity As Single

        If Command30(1).Text = "2Y" Then
            quantity = (Val(Text2(1).Text) / 2 + fndop_g - Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000


            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) - (_coefficientMb * Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(9).Text) / 2 * 1000 + ExtraFmbG * 100000)


            WriteLine(1, Str(quantity))

            _momentMaxY = _coefficientMb * quantity

            If (_momentMaxY <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) / 2 + ExtraFqbG) * 1000))
        End If

        If Command30(1).Text = "2X" Then
            quantity = (Val(Text2(1).Text) / 2 + fndop_g - Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000)) * 1000

            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) - (_coefficientMa * Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' The second load sums half of Text2(7), the Text2(22) term and ExtraFmbG, as in the
            ' 2X branch of my_max.
            quantity = Math.Abs(Val(Text2(7).Text) * 100000 / 2 + Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 / 2 + ExtraFmbG * 100000)

            WriteLine(1, Str(quantity))

            _momentMaxY = _coefficientMb * (Val(Text2(7).Text) * 100000 / 2) + _coefficientTb * (Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 / 2) + ExtraFmbG * 100000

            If (_momentMaxY <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) / 2 + ExtraFqbG) * 1000))


        End If

        If Command30(1).Text = "4" Then

            quantity = (Val(Text2(1).Text) / 4 + fndop_g - Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000) - Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000


            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 4 + fndop_g) - (_coefficientMa * Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000)) - (_coefficientMb * Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)


            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(9).Text) / 4 * 1000 + ExtraFmbG * 100000)

            WriteLine(1, Str(quantity))

            _momentMaxY = _coefficientMb * quantity

            If (_momentMaxY <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) / 4 + ExtraFqbG) * 1000))

            'как отриц момент в окончательном сочетании
        End If

    End Sub
	''' <summary>
	''' Writes one record from row i_start of kolpod.MS3, which must be set before the call; it
	''' moves the grid's Row and Col and leaves Col at 0.
	''' </summary>
	Private Sub tabog1()


        kolpod.MS3.Row = i_start
        kolpod.MS3.Col = 5

        ' Column 5 is a flag: only the exact text "+" writes 1, and any other text writes 0.
        If (kolpod.MS3.Text = "+") Then

            WriteLine(1, 1)
        Else
            WriteLine(1, 0)
        End If

        Dim nqnt, ng, ngga As Single

        kolpod.MS3.Col = 1

        ' Val reads the leading number and stops at the first non-numeric character. For
        ' "12.5/1.1", nqnt is 12.5 and the text after "/" gives the coefficient 1.1.
        nqnt = Val(kolpod.MS3.Text)
        ' The slash must come after the first character; text with no slash, or starting with one,
        ' gets coefficient 1.
        If InStr(1, kolpod.MS3.Text, "/") > 1 Then
            _coefficientMa = Val(VB.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/")))

        Else
            _coefficientMa = 1
        End If

        kolpod.MS3.Col = 3

        ngga = Val(kolpod.MS3.Text)

        If InStr(1, kolpod.MS3.Text, "/") > 1 Then
            _coefficientTa = Val(VB.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/")))

        Else
            _coefficientTa = 1
        End If

        kolpod.MS3.Col = 0

        ng = Val(kolpod.MS3.Text)
        If InStr(1, kolpod.MS3.Text, "/") > 1 Then
            _coefficientN = Val(VB.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/")))

        Else
            _coefficientN = 1
        End If

        ' The record order is the flag, ng*1000, coefficient N, the load, the ratio and the
        ' absolute value of ngga times 1000.
        WriteLine(1, ng * 1000)
        WriteLine(1, _coefficientN)

        Dim quantity As Single

        ' When checked, the two parts are added with their signs before the absolute value is
        ' taken, so opposite signs cancel; otherwise absolute values are summed. For example, nqnt
        ' 2 with ngga*Text2(22) = -1 gives 100000 when checked and 300000 when not.
        If CombinedModeItem.Checked = True Then
            quantity = (Math.Abs((nqnt) + (ngga * Val(Text2(22).Text))) * 100000)
        Else
            quantity = (Math.Abs(nqnt) + Math.Abs(ngga * Val(Text2(22).Text))) * 100000

        End If
        WriteLine(1, quantity)
        If CombinedModeItem.Checked = True Then
            ' The factored moment follows the same choice, so the ratio compares values combined
            ' the same way.
            _momentMaxX = Math.Abs((_coefficientMa * nqnt) + (_coefficientTa * ngga * Val(Text2(22).Text))) * 100000
        Else
            _momentMaxX = ((Math.Abs(nqnt) * _coefficientMa) + (Math.Abs(ngga) * _coefficientTa * Val(Text2(22).Text))) * 100000

        End If

        ' When either value is zero, 1.0 is written so the record still has this field and no
        ' division by zero occurs.
        If (_momentMaxX <> 0 And quantity <> 0) Then
            WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
        Else
            WriteLine(1, "1.0")
        End If


        WriteLine(1, Math.Abs(ngga) * 1000)

    End Sub
End Class

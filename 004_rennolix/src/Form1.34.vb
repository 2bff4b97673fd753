Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' X twin of my_max: the maximum pile force (moment effects added) and the X moment and
	''' shear records for the layouts "2X", "2Y" and "4".
	''' </summary>
	Private Sub mx_max()
        ' The five factors are read fresh from Text2(35) to Text2(39) on every call, so a layout
        ' other than "2X", "2Y" or "4" writes nothing and leaves them as read. Each WriteLine goes
        ' to file number 1, which the caller must already have open for output. Each branch writes
        ' six values in the same order: force, N factor, moment, moment factor and shear.
        _coefficientN = Val(Text2(35).Text)
        _coefficientMa = Val(Text2(36).Text)
        _coefficientMb = Val(Text2(37).Text)
        _coefficientTa = Val(Text2(38).Text)
        _coefficientTb = Val(Text2(39).Text)
        Dim quantity As Single

        If Command30(1).Text = "2X" Then
            ' Force on one of two piles along X is half of Text2(1), plus fndop_g, plus the moment
            ' Text2(2) over the arm in sros column 127, all times 1000; prisvoenie fills column
            ' 127 from kolpod.Text1. Example: Text2(1) = 100, fndop_g = 0, Text2(2) = 20 and
            ' column 127 = 1000 give (50 + 0 + 20) × 1000 = 70000.
            quantity = (Val(Text2(1).Text) / 2 + fndop_g + Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000)) * 1000

            WriteLine(1, quantity)
            ' The N factor becomes a force-weighted mean of the N factor on the axial part and the
            ' Ma factor on the moment part. With the numbers above and factors 1.1 and 1.2: (1.1 ×
            ' 50 + 1.2 × 20) / 70000 × 1000 = 79 / 70 ≈ 1.129.
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) + (_coefficientMa * Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' In 2X the X moment is already in the pile force.
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(8).Text) / 2 * 1000 + fmadop_g * 100000)
            WriteLine(1, Str(quantity))

            ' The written moment factor is _momentMaxX / quantity, so here it equals the Ta
            ' factor. A zero on either side writes "1.0" instead, and "0.0#####" keeps at least
            ' one decimal.
            _momentMaxX = _coefficientTa * quantity

            If (_momentMaxX <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            ' The shear per pile is half of Text2(8) plus ExtraFqaG, taken as an absolute value
            ' and multiplied by 1000.
            WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) / 2 + ExtraFqaG) * 1000))
        End If
        If Command30(1).Text = "2Y" Then
            quantity = (Val(Text2(1).Text) / 2 + fndop_g + Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000

            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 2 + fndop_g) + (_coefficientMb * Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            ' Across the Y pair the X moment is not in the pile force, so the moment record takes
            ' half of the Text2(2) term, half of the Text2(22) × Text2(8) term and fmadop_g.
            quantity = Math.Abs(Val(Text2(2).Text) * 100000 / 2 + Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 / 2 + fmadop_g * 100000)

            WriteLine(1, Str(quantity))

            ' Each part is weighted by its own factor (Ma or Ta) and fmadop_g by 1, so the written
            ' ratio is their weighted mean over the total.
            _momentMaxX = _coefficientMa * (Val(Text2(2).Text) * 100000 / 2) + _coefficientTa * (Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 / 2) + fmadop_g * 100000

            If (_momentMaxX <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) / 2 + ExtraFqaG) * 1000))
        End If
        If Command30(1).Text = "4" Then
            ' Each of four piles takes a quarter of the axial force and half of each moment over
            ' its arm; the Y arm is sros column 128, which holds kolpod.Text2.
            quantity = (Val(Text2(1).Text) / 4 + fndop_g + Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000) + Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000

            WriteLine(1, quantity)
            _coefficientN = (_coefficientN * (Val(Text2(1).Text) / 4 + fndop_g) + (_coefficientMa * Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000)) + (_coefficientMb * Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000))) / quantity * 1000

            WriteLine(1, _coefficientN)
            quantity = Math.Abs(Val(Text2(22).Text) * 100 * Val(Text2(8).Text) / 4 * 1000 + fmadop_g * 100000)

            WriteLine(1, Str(quantity))

            _momentMaxX = _coefficientTa * quantity

            If (_momentMaxX <> 0 And quantity <> 0) Then
                WriteLine(1, Format((_momentMaxX / quantity), "0.0#####"))
            Else
                WriteLine(1, "1.0")
            End If

            WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) / 4 + ExtraFqaG) * 1000))
        End If
    End Sub

	''' <summary>
	''' Twin of mxmy_min with the moment effects added: the maximum pile force under the pedestal,
	''' left in _quantityMin, which the caller reads for either case.
	''' </summary>
	Private Sub mxmy_max()
        ' Only the three layout texts set _quantityMin, so for "1" or any other text it keeps the
        ' value it had before the call.
        If Command30(1).Text = "2X" Then
            _quantityMin = (Val(Text2(1).Text) / 2 + fndop_g + Math.Abs(Val(Text2(2).Text) / Val(sros(PileGrid.Row, 127)) * 1000)) * 1000
        End If
        If Command30(1).Text = "2Y" Then
            _quantityMin = (Val(Text2(1).Text) / 2 + fndop_g + Math.Abs(Val(Text2(7).Text) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000
        End If
        If Command30(1).Text = "4" Then
            _quantityMin = (Val(Text2(1).Text) / 4 + fndop_g + Math.Abs((Val(Text2(2).Text) / 2) / Val(sros(PileGrid.Row, 127)) * 1000) + Math.Abs((Val(Text2(7).Text) / 2) / Val(sros(PileGrid.Row, 128)) * 1000)) * 1000
        End If
    End Sub

	''' <summary>
	''' Y twin of tabog1: one record from kolpod.MS3 row i_start with the My (column 2) and Qy
	''' (column 4) values: flag, force, N factor, moment, moment factor, shear.
	''' </summary>
	Private Sub tabog2()

        kolpod.MS3.Row = i_start
        kolpod.MS3.Col = 5

        If (kolpod.MS3.Text = "+") Then
            WriteLine(1, 1)
        Else
            WriteLine(1, 0)
        End If

        Dim nqnt, ng, ngga As Single

        kolpod.MS3.Col = 2

        nqnt = Val(kolpod.MS3.Text)
        ' A cell may hold "value/factor": Val reads the leading number, and the part after the
        ' first "/" is the factor. "12.5/1.1" gives 12.5 and 1.1, while a cell with no "/", or one
        ' that starts with "/", keeps factor 1.
        If InStr(1, kolpod.MS3.Text, "/") > 1 Then
            _coefficientMb = Val(VB.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/")))
        Else
            _coefficientMb = 1
        End If

        kolpod.MS3.Col = 4

        ngga = Val(kolpod.MS3.Text)

        If InStr(1, kolpod.MS3.Text, "/") > 1 Then
            _coefficientTb = Val(VB.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/")))
        Else
            _coefficientTb = 1
        End If

        kolpod.MS3.Col = 0

        ng = Val(kolpod.MS3.Text)
        If InStr(1, kolpod.MS3.Text, "/") > 1 Then
            _coefficientN = Val(VB.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/")))
        Else
            _coefficientN = 1
        End If

        WriteLine(1, ng * 1000)
        WriteLine(1, _coefficientN)

        Dim quantity As Single

        ' In combined mode the moment and the shear term can cancel by sign; otherwise their
        ' absolute values add. With My = 5, Qy = −2 and Text2(22) = 1, that is |5 − 2| × 100000 =
        ' 300000 against (5 + 2) × 100000 = 700000.
        If CombinedModeItem.Checked = True Then
            quantity = (Math.Abs((nqnt) + (ngga * Val(Text2(22).Text))) * 100000)
        Else
            quantity = (Math.Abs(nqnt) + Math.Abs(ngga * Val(Text2(22).Text))) * 100000
        End If
        WriteLine(1, quantity)
        If CombinedModeItem.Checked = True Then
            _momentMaxY = Math.Abs((_coefficientMb * nqnt) + (_coefficientTb * ngga * Val(Text2(22).Text))) * 100000
        Else
            _momentMaxY = ((Math.Abs(nqnt) * _coefficientMb) + (Math.Abs(ngga) * _coefficientTb * Val(Text2(22).Text))) * 100000
        End If

        If (_momentMaxY <> 0 And quantity <> 0) Then
            WriteLine(1, Format((_momentMaxY / quantity), "0.0#####"))
        Else
            WriteLine(1, "1.0")
        End If

        WriteLine(1, Math.Abs(ngga) * 1000)

    End Sub
End Class

' Shows the results of one calculation in a panel of labels and a text box, and marks the current
' grid cell to match. proc_os reads module-level result fields and turns negative sentinel codes
' into dashes or error messages. Real values are coloured by their ratio to limits typed into text
' boxes on os: light green (&H80FF80) is within 90%, yellow (&HFFFF) is near the limit, and red is
' over it. Later blocks deliberately overwrite earlier ones, so the order of the blocks matters.
' The final step reads the label colours back to decide the cell colour.
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result labels written by proc_os in this file: 49 settlement, 50 and 51 tilt, 53 to 56
    ''' stresses.
    ''' </summary>
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label


    ''' <summary>
    ''' Takes no arguments and returns nothing; the label texts and colours, and the current
    ''' PileGrid cell colour, are its whole output.
    ''' </summary>
    Private Sub proc_os()
        ' CShort rounds to the nearest integer, so the sentinel tests also match near values. For
        ' example, -0.6 rounds to -1 and hides the box, while 0.4 rounds to 0 and is shown as "Ц:
        ' 0.4".
        If CShort(nkarst_cilindr) <> -1 Then
            KarstTextBox.Visible = True
            If CShort(nkarst_cilindr) >= 0 Then
                KarstTextBox.Text = "Ц: " & Format(nkarst_cilindr, "0.0##")

                ' Val returns 0 for non-numeric text, so an empty m_karst_d turns any value of 0
                ' or less red.
                If nkarst_cilindr <= Val(m_karst_d.Text) Then
                    KarstTextBox.BackColor = Color.Red
                Else
                    KarstTextBox.BackColor = Color.Aquamarine
                End If
            Else
                If CShort(nkarst_cilindr) = -2 Then KarstTextBox.Text = "Ц:" & "скала"
                If CShort(nkarst_cilindr) <> -2 Then KarstTextBox.Text = "Ц: " & "-"
                KarstTextBox.BackColor = Color.Aquamarine
            End If
        Else
            KarstTextBox.Visible = False
        End If

        Label49.Visible = True

        Label52.Visible = True
        ' Default layout puts Label52 beside Label49, each about half the panel width. The block
        ' near the end of the method may widen Label52 again.
        Label52.Left = TwipsToPixelsX(1710)
        Label52.Width = TwipsToPixelsX(1560)
        Label49.Width = TwipsToPixelsX(1545)

        ' Every settlement error code (-100001, -100002, -100003, -100010, -100020, -100030) is
        ' below -100000, so each of them hides Label52 and gives Label49 the full width for its
        ' message.
        If _settlement < -100000 Then
            Label52.Visible = False
            Label49.Width = TwipsToPixelsX(3135)
        End If

        If _settlement = -100001 Or _settlement = -1 Then
            Label49.Text = "Осадка: " & "-"
            Label49.BackColor = Color.White
        Else


            If _settlement = -100002 Then
                Label49.Text = "Осадка: Gzp,0<0"
                Label49.BackColor = ColorTranslator.FromOle(&H80FF80)
            Else

                If _settlement = -100010 Then
                    Label49.Text = "Толща грунта мала"
                    Label49.BackColor = Color.Red
                Else
                    If _settlement = -100020 Then
                        Label49.Text = "Кси > 12"
                        Label49.BackColor = Color.Red
                    Else

                        If _settlement = -100003 Then
                            Label49.Text = "Толща грунта должна быть > 1.5*L сваи"
                            Label49.BackColor = Color.Red
                        Else

                            If _settlement = -100030 Then
                                Label49.Text = "Наложение подошв"
                                Label49.BackColor = Color.Red
                            Else

                                ' Any other negative value, -2 included, falls through to the
                                ' uplift branch and is shown red as its absolute value.
                                If _settlement >= 0 Then
                                    Label49.Text = "Осадка: " & Format(_settlement, "0.0#") & "мм"
                                    ' If column 125 of sros for the current grid row is zero, the
                                    ' settlement is flagged red without comparing it to the limit.
                                    If Val(sros(PileGrid.Row, 125)) = 0 Then
                                        Label49.BackColor = Color.Red
                                    Else
                                        Label49.BackColor = ColorTranslator.FromOle(&HFFFF)

                                        ' Ratio to the limit in Text3, both in mm. With a limit of 100,
                                        ' settlement 80 gives 0.8 (green), 95 gives 0.95 (stays
                                        ' &HFFFF, near the limit), and 110 gives 1.1 (red).
                                        If _settlement / Val(os.Text3.Text) <= 0.9 Then Label49.BackColor = ColorTranslator.FromOle(&H80FF80)
                                        If _settlement / Val(os.Text3.Text) > 1 Then Label49.BackColor = Color.Red
                                    End If
                                Else
                                    Label49.Text = "Подъем: " & Format(Math.Abs(_settlement), "0.0#") & "мм"
                                    Label49.BackColor = Color.Red
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The four stress labels share one validity rule: a negative value in any of
        ' _averageStress, _maxStressX, _maxStressY or ngug blanks all four, not just its own
        ' label.
        If _averageStress = -1 Or _averageStress < 0 Or _maxStressX < 0 Or _maxStressY < 0 Or ngug < 0 Then
            Label54.Text = "G,ср: " & "-"
            Label54.BackColor = Color.White
        Else
            Label54.Text = "G,ср: " & Format(_averageStress, "0.0") & "т/м2"
            Label54.BackColor = ColorTranslator.FromOle(&H80FF80)
        End If

        If _tiltMomentX = -1 Then
            Label50.Text = "Крен Мх: " & "-"
            Label50.BackColor = Color.White
        End If

        ' A settlement of -2 forces both tilt labels to a dash even when a tilt value exists. A
        ' tilt of -1 keeps the dash set just above because it fails the >= 0 test.
        If _settlement = -2 Then
            Label50.Text = "Крен Мх: " & "-"
            Label50.BackColor = Color.White
        Else

            If _tiltMomentX >= 0 Then
                Label50.Text = "Крен Мх: " & Format(_tiltMomentX, "0.000##")
                ' Both tilt directions use the same limit from os.Text4. With a limit of 0.004, a
                ' tilt of 0.003 gives 0.75 (green), 0.0038 gives 0.95 (yellow) and 0.005 gives
                ' 1.25 (red). A zero or non-numeric limit marks the tilt red.
                If Val(os.Text4.Text) = 0 Then
                    Label50.BackColor = Color.Red
                Else
                    Label50.BackColor = ColorTranslator.FromOle(&HFFFF)
                    If _tiltMomentX / Val(os.Text4.Text) <= 0.9 Then Label50.BackColor = ColorTranslator.FromOle(&H80FF80)
                    If _tiltMomentX / Val(os.Text4.Text) > 1 Then Label50.BackColor = Color.Red
                End If
            End If
        End If

        If ncry = -1 Then
            Label51.Text = "Крен Мy: " & "-"
            Label51.BackColor = Color.White
        End If
        If _settlement = -2 Then
            Label51.Text = "Крен Мy: " & "-"
            Label51.BackColor = Color.White
        Else
            ' Same ratio rule as the X tilt above, applied to ncry.
            If ncry >= 0 Then
                Label51.Text = "Крен Мy: " & Format(ncry, "0.000##")
                If Val(os.Text4.Text) = 0 Then
                    Label51.BackColor = Color.Red
                Else

                    Label51.BackColor = ColorTranslator.FromOle(&HFFFF)

                    If ncry / Val(os.Text4.Text) <= 0.9 Then Label51.BackColor = ColorTranslator.FromOle(&H80FF80)
                    If ncry / Val(os.Text4.Text) > 1 Then Label51.BackColor = Color.Red
                End If
            End If
        End If
        If _maxStressX = -1 Or _maxStressX < 0 Or _averageStress < 0 Or _maxStressY < 0 Or ngug < 0 Then
            Label55.Text = "Gmax,x: " & "-"
            Label55.BackColor = Color.White
        Else
            Label55.Text = "Gmax,x: " & Format(_maxStressX, "0.0") & "т/м2"
            Label55.BackColor = ColorTranslator.FromOle(&H80FF80)
        End If

        If _maxStressY = -1 Or _averageStress < 0 Or _maxStressX < 0 Or _maxStressY < 0 Or ngug < 0 Then
            Label56.Text = "Gmax,y: " & "-"
            Label56.BackColor = Color.White
        Else
            Label56.Text = "Gmax,y: " & Format(_maxStressY, "0.0") & "т/м2"
            Label56.BackColor = ColorTranslator.FromOle(&H80FF80)
        End If

        If ngug = -1 Or _averageStress < 0 Or _maxStressX < 0 Or _maxStressY < 0 Or ngug < 0 Then
            Label53.Text = "Gmax: " & "-"
            Label53.BackColor = Color.White
        Else

            Label53.Text = "Gmax: " & Format(ngug, "0.0") & "т/м2"
            Label53.BackColor = ColorTranslator.FromOle(&H80FF80)
        End If

        ' For a bearing error (below -1 but not -9 or -10) with a valid settlement, Label49 is
        ' hidden. Label52 then moves to the left edge at full width so the longer message below
        ' fits.
        If _bearingCheckCode < -1 And _settlement >= 0 And _bearingCheckCode <> -9 And _bearingCheckCode <> -10 Then
            Label49.Visible = False
            Label52.Visible = True
            Label52.Left = TwipsToPixelsX(135)
            Label52.Width = TwipsToPixelsX(3135)
        End If

        If _bearingCheckCode = -1 Then
            Label52.Text = "Rгр: " & "-"
            Label52.BackColor = Color.White
        End If

        ' Codes of 0 and above mean the check produced a value. The codes handled below are -1,
        ' -2, -3, -5 to -8, -9 and -10. Any other code leaves Label52's text and colour as they
        ' were when this block began.
        If _bearingCheckCode >= 0 Then
            Label52.Text = "Rгр = " & Format(_groundResistance, "0.0") & "т/м2"
            Label52.BackColor = ColorTranslator.FromOle(&H80FF80)
        End If

        If _bearingCheckCode = -2 Then
            Label52.Text = "Rгр: " & "мало слоев"
            Label52.BackColor = Color.Red
        End If

        If _bearingCheckCode = -3 Then
            Label52.Text = "угол фи некорректный"
            Label52.BackColor = Color.Red
        End If

        If _bearingCheckCode = -5 Then
            ' The shown figure is already multiplied; for example, _groundResistance 20 displays
            ' "Rгр*1.5 = 30.0 < Gmax".
            Label52.Text = "Rгр*1.5 = " & Format(_groundResistance * 1.5, "0.0") & " < Gmax"
            Label52.BackColor = Color.Red
        End If

        If _bearingCheckCode = -6 Then
            Label52.Text = "Rгр*1.2 = " & Format(_groundResistance * 1.2, "0.0") & " < Gmax,x"
            Label52.BackColor = Color.Red
        End If

        If _bearingCheckCode = -7 Then
            Label52.Text = "Rгр*1.2 = " & Format(_groundResistance * 1.2, "0.0") & " < Gmax,y"
            Label52.BackColor = Color.Red
        End If

        If _bearingCheckCode = -8 Then
            Label52.Text = "Rгр = " & Format(_groundResistance, "0.0##") & " < G,ср"
            Label52.BackColor = Color.Red
        End If

        ' Runs after the stress labels were filled, so it overwrites all four with a yellow "e <
        ' 0" whatever their values were.
        If _bearingCheckCode = -9 Then
            Label53.Text = "e < 0"
            Label53.BackColor = ColorTranslator.FromOle(&HFFFF)
            Label54.Text = "e < 0"
            Label54.BackColor = ColorTranslator.FromOle(&HFFFF)
            Label55.Text = "e < 0"
            Label55.BackColor = ColorTranslator.FromOle(&HFFFF)
            Label56.Text = "e < 0"
            Label56.BackColor = ColorTranslator.FromOle(&HFFFF)
        End If

        If _bearingCheckCode = -9 Or _bearingCheckCode = -10 Then
            Label52.Text = "Rгр:-"
            Label52.BackColor = ColorTranslator.FromOle(&H80FF80)
        End If

        ' Same overwrite as for -9, with the text "c < 0".
        If _bearingCheckCode = -10 Then
            Label53.Text = "c < 0"
            Label53.BackColor = ColorTranslator.FromOle(&HFFFF)
            Label54.Text = "c < 0"
            Label54.BackColor = ColorTranslator.FromOle(&HFFFF)
            Label55.Text = "c < 0"
            Label55.BackColor = ColorTranslator.FromOle(&HFFFF)
            Label56.Text = "c < 0"
            Label56.BackColor = ColorTranslator.FromOle(&HFFFF)
        End If

        ' Comparing OLE integers compares only the RGB value. A colour set as Color.Red and one
        ' built from an OLE value therefore match, which a direct Color comparison would not
        ' guarantee. Any red label, including Label52's bearing errors, turns the cell red.
        If ColorTranslator.ToOle(Label49.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label50.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label51.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label52.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label53.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label54.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label55.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(Label56.BackColor) = ColorTranslator.ToOle(Color.Red) Then

            PileGrid.CellBackColor = Color.Red
        Else
            ' 65535 is &HFFFF, the near-limit yellow. Only the settlement and tilt labels are
            ' checked here, so the yellow "e < 0" and "c < 0" stress labels do not colour the
            ' cell. When neither condition holds, the cell keeps whatever colour it already had.
            If ColorTranslator.ToOle(Label49.BackColor) = 65535 Or ColorTranslator.ToOle(Label50.BackColor) = 65535 Or ColorTranslator.ToOle(Label51.BackColor) = 65535 Then

                PileGrid.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            End If
        End If
    End Sub
End Class

' Turns the rows of sros into drawing command lines written to file number 1 for the item at
' IshFTable(_selectedIndex). limit_y collects the vertical range over all rows into lymax1_f and
' lymin1_f. BuildDrawingCommands writes a plan rectangle or box when DwgIndex is 1, and a section
' rectangle with a level marker when DwgIndex is above 1. Section positions subtract lymin1_f, so
' limit_y has to run before a section is built. File 1 must already be open when
' BuildDrawingCommands runs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

    Private Sub limit_y()
        Dim i As Short

        ' For DwgIndex 3 the previous lymax1_f and lymin1_f are kept in _xMaxLimit and lxmin1_f
        ' before the loop overwrites them.
        If DwgIndex = 3 Then
            _xMaxLimit = lymax1_f
            lxmin1_f = lymin1_f
        End If
        ' Top is column 5 and bottom is column 5 minus column 32, both times 1000; for example 2.5
        ' and 10 give 2500 and -7500. If the grid has fewer than two rows the loop is skipped and
        ' the old values stay.
        For i = 1 To Form1.PileGrid.Rows - 1

            If i = 1 Then

                lymax1_f = Val(sros(i, 5)) * 1000
                lymin1_f = lymax1_f - Val(sros(i, 32)) * 1000
            Else
                If Val(sros(i, 5)) * 1000 > lymax1_f Then

                    lymax1_f = Val(sros(i, 5)) * 1000
                End If
                If Val(sros(i, 5)) * 1000 - Val(sros(i, 32)) * 1000 < lymin1_f Then

                    lymin1_f = Val(sros(i, 5)) * 1000 - Val(sros(i, 32)) * 1000
                End If
            End If
        Next
    End Sub
    Private Sub BuildDrawingCommands()
        Dim s111 As String
        Dim i_b As Integer

        If DwgIndex = 1 Then

            ' Each corner is the shifted anchor minus or plus an absolute distance, so _lineX1
            ' never exceeds _lineX2 and _lineY1 never exceeds _lineY2.
            _lineX1 = OffsetX + Val(_offsetXText) - Math.Abs(_anchorX - _leftOffsetX) + _anchorX1 - AnchorOffsetX
            _lineX2 = OffsetX + Val(_offsetXText) + Math.Abs(_anchorX - _rightOffsetX) + _anchorX1 - AnchorOffsetX
            _lineY1 = OffsetY + Val(_offsetYText) - Math.Abs(_anchorY - _bottomOffsetY) + _anchorY1 - AnchorOffsetY
            _lineY2 = OffsetY + Val(_offsetYText) + Math.Abs(_anchorY - _topOffsetY) + _anchorY1 - AnchorOffsetY

            PrintLine(1, "(command ""_-lweight"" """ + acad.Text2(1).Text + """ )")

            ' A DwgDIndex of zero writes a flat rectangle; any other value writes a box.
            If DwgDIndex = 0 Then

                PrintLine(1, "(command ""_rectang"" (list (+ x1 " + Format(_lineX1, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2, "0") + ") (+ y1 " + Format(_lineY2, "0") + ")))")

            End If
            If Math.Abs(DwgDIndex) <> 0 Then

                If DwgDIndex > 0 Then

                    ' A positive DwgDIndex puts the box base at column 5 minus column 32. A
                    ' negative one raises the base by the BoreholeForm value times 1000.
                    i_b = Val(sros(IshFTable(_selectedIndex), 5)) * 1000 - Val(sros(IshFTable(_selectedIndex), 32)) * 1000
                End If
                If Not (DwgDIndex > 0) Then

                    i_b = Val(sros(IshFTable(_selectedIndex), 5)) * 1000 - Val(sros(IshFTable(_selectedIndex), 32)) * 1000 + Val(BoreholeForm.Text1.Text) * 1000
                End If

                ' The box rises from i_b by column 32 minus column 44, times 1000; for example 1,
                ' 12 and 0.5 give a base of -11000 and a height of 11500.
                PrintLine(1, "(command ""_box"" (list (+ x1 " + Format(_lineX1, "0") + ") (+ y1 " + Format(_lineY1, "0") + ") (+ z1 " + Format(i_b, "0") + ")) (list (+ x1 " + Format(_lineX2, "0") + ") (+ y1 " + Format(_lineY2, "0") + ") (+ z1 " + Format(i_b, "0") + "))" + Format(Val(sros(IshFTable(_selectedIndex), 32)) * 1000 - Val(sros(IshFTable(_selectedIndex), 44)) * 1000, "0") + ")")
            End If

            If _selectionMode = 1 And (acad.Check2.CheckState = 1 Or acad.Check2.CheckState = 4 Or acad.Check3.CheckState = 4) Then

                KrIndex = IshFTable(_selectedIndex)
                razmer1()
            End If

        End If
        ' Modes above 1 draw only after an earlier pass has set _drawCounter to 1. Mode 1 always
        ' starts fresh.
        If DwgIndex > 1 And (_selectionMode = 1 Or (_selectionMode > 1 And _drawCounter > 0)) Then

            If _selectionMode = 1 Then

                _drawCounter = 0
            End If

            ' _isDrawn stays False if any of the checks below ends the call early.
            _isDrawn = False

            _lineX1 = OffsetX + Val(_offsetXText) - Math.Abs(_anchorX - _leftOffsetX) + _anchorX1 - AnchorOffsetX
            _lineX2 = OffsetX + Val(_offsetXText) + Math.Abs(_anchorX - _rightOffsetX) + _anchorX1 - AnchorOffsetX
            _lineY1 = OffsetY + Val(_offsetYText) - Math.Abs(_anchorY - _bottomOffsetY) + _anchorY1 - AnchorOffsetY
            _lineY2 = OffsetY + Val(_offsetYText) + Math.Abs(_anchorY - _topOffsetY) + _anchorY1 - AnchorOffsetY

            ' In draw mode 1 the button indexes must match; in any other mode _buttonOffset must
            ' be zero.
            If _drawMode = 1 Then

                If _buttonIndexNew <> _buttonIndex Then

                    Exit Sub
                End If
                ' In mode 1 the pick point, less its anchor offset, must lie inside the box. If
                ' _lineY1 is 0 and _lineY2 is 600, a shifted pick of 700 writes nothing.
                If DwgIndex = 2 And _selectionMode = 1 And (_pickY - AnchorOffsetY < _lineY1 Or _pickY - AnchorOffsetY > _lineY2) Then

                    Exit Sub
                End If
                If DwgIndex = 3 And _selectionMode = 1 And (_pickX - AnchorOffsetX < _lineX1 Or _pickX - AnchorOffsetX > _lineX2) Then

                    Exit Sub
                End If


            Else
                If _buttonOffset <> 0 Then

                    Exit Sub
                End If
                If DwgIndex = 2 And _selectionMode = 1 And (_pickY - AnchorOffsetY < _lineY1 Or _pickY - AnchorOffsetY > _lineY2) Then

                    Exit Sub
                End If
                If DwgIndex = 3 And _selectionMode = 1 And (_pickX - AnchorOffsetX < _lineX1 Or _pickX - AnchorOffsetX > _lineX2) Then

                    Exit Sub
                End If
            End If

            _isDrawn = True
            _drawCounter = 1

            ' A DwgIndex 3 section runs along plan Y, so its horizontal extent comes from the Y
            ' bounds.
            If DwgIndex = 3 Then
                _lineX1 = _lineY1
                _lineX2 = _lineY2
            End If

            If _selectionMode = 1 Then
                ' Subtracting lymin1_f puts the lowest bottom of all rows at zero. With columns 5,
                ' 32 and 44 at 2, 10 and 0.5 and lymin1_f at -9000, _lineY1 is 1000 and _lineY2 is
                ' 10500.
                _lineY1 = Val(sros(IshFTable(_selectedIndex), 5)) * 1000 - Val(sros(IshFTable(_selectedIndex), 32)) * 1000 - lymin1_f
                _lineY2 = _lineY1 + Val(sros(IshFTable(_selectedIndex), 32)) * 1000 - Val(sros(IshFTable(_selectedIndex), 44)) * 1000


                ' The marker is written between sselt1 with the Combo1(3) linetype and sselt with
                ' the Combo1(1) linetype.
                PrintLine(1, sselt1)
                PrintLine(1, "(setvar ""celtype"" """ + acad.Combo1(3).Text + """)")
                ' A plus sign is added only for positive levels when Check6 is set; negative
                ' levels already get a minus from Format.
                If acad.Check6.CheckState = 1 And Val(sros(IshFTable(_selectedIndex), 5)) * 1000 - Val(sros(IshFTable(_selectedIndex), 32)) * 1000 > 0 Then


                    s111 = "+"
                Else


                    s111 = ""

                End If
                PrintLine(1, "(command ""_-lweight"" """ + acad.Text2(3).Text + """ )")
                ' The marker is a polyline starting 100 units right of the rectangle, with every
                ' offset scaled by DwgScaleIndex; _c closes it.
                PrintLine(1, "(command ""_line"" (list (+ x1 " + Format(_lineX2 + 100 + 3 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 13 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 10 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 8 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1 + 2 * DwgScaleIndex, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 10 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 12 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1 + 2 * DwgScaleIndex, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 10 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 10 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1 + 5 * DwgScaleIndex, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100 + 20 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1 + 5 * DwgScaleIndex, "0") + ")) _c)")
                PrintLine(1, "(command ""_-lweight"" """ + acad.Text2(7).Text + """ )")
                ' Text height is Text1 times DwgScaleIndex. The label is column 5 minus column 32,
                ' unscaled, to three decimals; 2 and 10 print -8.000.
                PrintLine(1, "(command ""_text"" (list (+ x1 " + Format(_lineX2 + 100 + 11 * DwgScaleIndex, "0") + ") (+ y1 " + Format(_lineY1 + 6 * DwgScaleIndex, "0") + ")) """ + Str(Val(acad.Text1.Text) * DwgScaleIndex) + """ ""0"" """ + s111 + Format(Val(sros(IshFTable(_selectedIndex), 5)) - Val(sros(IshFTable(_selectedIndex), 32)), "0.000") + """)")
                PrintLine(1, sselt)
                PrintLine(1, "(setvar ""celtype"" """ + acad.Combo1(1).Text + """)")
            End If


            PrintLine(1, "(command ""_-lweight"" """ + acad.Text2(1).Text + """ )")
            PrintLine(1, "(command ""_rectang"" (list (+ x1 " + Format(_lineX1, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")) (list (+ x1 " + Format(_lineX2, "0") + ") (+ y1 " + Format(_lineY2, "0") + ")))")


            ' The extra rectangle sits under the section, 100 units below its bottom and 100 units
            ' wider on each side.
            If DwgIndex >= 2 And acad.Check5.CheckState = 1 And _selectionMode = 1 Then

                PrintLine(1, "(command ""_rectang"" (list (+ x1 " + Format(_lineX1 - 100, "0") + ") (+ y1 " + Format(_lineY1 - 100, "0") + ")) (list (+ x1 " + Format(_lineX2 + 100, "0") + ") (+ y1 " + Format(_lineY1, "0") + ")))")
            End If

            If _selectionMode = 1 And (acad.Check2.CheckState = 1 Or acad.Check2.CheckState = 4 Or acad.Check3.CheckState = 4) Then
                KrIndex = IshFTable(_selectedIndex)
                razmer1()
            End If


        End If
    End Sub
End Class

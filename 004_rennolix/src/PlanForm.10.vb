' Builds a 2D section through a 3D excavation pit model and redraws the plan when CheckBox1
' changes. kot_chistka1 first reads the trailer of the 2D pit file "3dgm.3k$". It checks that file
' against the byte size of the 3D data file "3dgm.d$$" and shifts OffsetX and OffsetY by the
' stored deltas. It then scans the 3D records and, when DwgIndex is 2, writes an AutoLISP "_line"
' command to file number 1 for each layer that the horizontal section at OffsetY crosses. Every
' exit sets _isCotDwg to True, and every error exit also disables ToolStripButton501.
Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Two passes: the 2D file supplies the deltas used in every coordinate, so it must be read
    ''' before the 3D file. Output goes through PrintLine to file number 1, which must already be
    ''' open for writing.
    ''' </summary>
    Private Sub kot_chistka1()
        ' Bounds of layers already kept for the overlap test: aax1/aay1 are the left/right X
        ' (nkot3 columns 10 and 11), aaz1/aarigel1 the low/high Y (columns 14 and 16). k = -1
        ' means none are kept yet, so the overlap loop does not run for the first layer.
        Dim aax1(), aax2(), aay1(), aay2(), aaz1(), aaz2(), aarigel1(), aarigel2() As Single
        Dim k As Short = -1
        Dim ab_, aline1 As String
        Dim alx1, alx2, alz1, alz2, alz3, alz4, az0 As Single
        Dim alr, alg, alb, ala As Byte
        Dim albord As Boolean = False
        Dim bcolors As OpenTK.Graphics.Color4
        ' Alpha falls as TrackBar8 rises, e.g. Value 40 gives 255 - 102 = 153. Each layer record
        ' later overwrites all four components.
        bcolors = System.Drawing.Color.FromArgb(255 - 255 * TrackBar8.Value / 100, BoreholeForm.SoilGrid.CellBackColor.R, BoreholeForm.SoilGrid.CellBackColor.G, BoreholeForm.SoilGrid.CellBackColor.B)
        Dim alast_x, alast_y, aline_n As Short
        Dim bborder, aparam_sobs As Single
        Dim sline1, sline2 As String
        Dim alaa1, alaa2, alaa1n, alaa2n, alaa3n, alaa4n, alaa5n, alaa6n As Single
        Dim aax30, aay30, aar30, aag30, aab30 As Single
        Dim b_par As Integer
        Dim d_, d1_ As Date

        On Error GoTo 88843
        ' The first "end" line raises b_par to 2, and the next "end" line marks the start of the
        ' trailer.
        b_par = 1
        file_kr = My.Computer.FileSystem.OpenTextFileReader(stempdir_ & "3dgm.3k$")
        ' From here until the trailer is read, a failed read or conversion goes to the 2D
        ' read-error handler, which closes file_kr.
        On Error GoTo 88844
44:     ab_ = file_kr.ReadLine
        ' Past the end of the file there is no line: a read error, as the file lacks its trailer.
        If ab_ Is Nothing Then GoTo 88844
        If ab_ = "end" And b_par = 0 Then
            b_par = b_par + 1
        Else
            If ab_ = "end" And b_par = 1 Then
                b_par = b_par + 1
            Else
                If ab_ = "end" Then
                    ' Trailer layout, one value per line: date, expected byte length of the 3D
                    ' data file, X delta, Y delta. b_par is reused to hold the length.
                    d_ = file_kr.ReadLine
                    b_par = file_kr.ReadLine
                    Dim fInfo As New System.IO.FileInfo(stempdir_ & "3dgm.d$$")
                    d1_ = System.IO.File.GetLastWriteTime(stempdir_ & "3dgm.d$$")
                    sline1 = d_.ToString
                    sline2 = d1_.ToString
                    ' A stale pair is refused. If the trailer says 5000 but "3dgm.d$$" is 5120
                    ' bytes, the user is warned and the method ends without disabling
                    ' ToolStripButton501.
                    If b_par <> fInfo.Length Then
                        MsgBox("Текущая 3d-модель котлована не соответствует текущему 2d-котловану!", MsgBoxStyle.Exclamation, "Разрез по котловану")
                        file_kr.Close()
                        _isCotDwg = True
                        Exit Sub
                    End If
                    _limit3DXDelta = file_kr.ReadLine
                    _limit3DYDelta = file_kr.ReadLine
                    ' The shift adds to the current offsets, so each call moves them again, e.g. a
                    ' delta of 2500 adds 2.5 every time.
                    OffsetX = OffsetX + _limit3DXDelta / 1000
                    OffsetY = OffsetY + _limit3DYDelta / 1000
                    file_kr.Close()
                    GoTo 55
                End If
            End If
        End If
        GoTo 44
55:     On Error GoTo 88841
        file_r = My.Computer.FileSystem.OpenTextFileReader(stempdir_ & "3dgm.d$$")
        ' Each record returns to the read at the head of the loop, which expects a record type
        ' line: "1", "2", "3" or "end".
        On Error GoTo 88842
95:     ab_ = file_r.ReadLine
        ' The version line at the head of the file is no record.
        If InStr(ab_, "ver") >= 1 Then GoTo 95
        ' The normal end of the data closes the file without any message.
        If ab_ = "end" Then
            On Error GoTo 0
            file_r.Close()
            _isCotDwg = True
            Exit Sub
        End If
        ' A layer record holds eight x, y, z lines. The last four triples overwrite the X/Y of the
        ' first four, so only these corners survive: (col 12, col 16, alz1), (13, 17, alz2), (10,
        ' 14, alz3), (11, 15, alz4). The first four depths are thrown away in az0.
        If ab_ = "1" Then
            nkot3(1, 10) = file_r.ReadLine
            nkot3(1, 14) = file_r.ReadLine
            az0 = file_r.ReadLine
            nkot3(1, 11) = file_r.ReadLine
            nkot3(1, 15) = file_r.ReadLine
            az0 = file_r.ReadLine
            nkot3(1, 12) = file_r.ReadLine
            nkot3(1, 16) = file_r.ReadLine
            az0 = file_r.ReadLine
            nkot3(1, 13) = file_r.ReadLine
            nkot3(1, 17) = file_r.ReadLine
            az0 = file_r.ReadLine
            nkot3(1, 12) = file_r.ReadLine
            nkot3(1, 16) = file_r.ReadLine
            alz1 = file_r.ReadLine
            nkot3(1, 13) = file_r.ReadLine
            nkot3(1, 17) = file_r.ReadLine
            alz2 = file_r.ReadLine
            nkot3(1, 10) = file_r.ReadLine
            nkot3(1, 14) = file_r.ReadLine
            alz3 = file_r.ReadLine
            nkot3(1, 11) = file_r.ReadLine
            nkot3(1, 15) = file_r.ReadLine
            alz4 = file_r.ReadLine
            ' Each component is converted from its text line, so an unreadable value goes to the
            ' 3D read-error handler.
            bcolors.R = file_r.ReadLine
            bcolors.G = file_r.ReadLine
            bcolors.B = file_r.ReadLine
            bcolors.A = file_r.ReadLine
            albord = CBool(file_r.ReadLine)
            bborder = file_r.ReadLine
            sline1 = file_r.ReadLine
            aline1 = file_r.ReadLine
            ' Val gives 0 for text with no leading number instead of raising an error.
            aline_n = Val(aline1)
            aline1 = file_r.ReadLine
            ' A layer record ends with the name of its soil.
            If aline1 <> "f" Then sline2 = file_r.ReadLine
            ' Layers marked with a trailing "-" and records whose line is "f" are read to the end
            ' but not drawn or kept.
            If Strings.Right(sline1, 1) = "-" Or Strings.Right(aline1, 1) = "-" Or aline1 = "f" Then
                GoTo 95
            End If
            If DwgIndex = 2 Then
                ' And binds tighter than Or: a layer is skipped when the section lies above both
                ' top corners or below both bottom corners. For example, corner Y values 0 and 10
                ' with OffsetY 12 skip the layer.
                If OffsetY > nkot3(1, 16) And OffsetY > nkot3(1, 17) Or OffsetY < nkot3(1, 14) And OffsetY < nkot3(1, 15) Then
                    GoTo 95
                End If
            End If
            ' When all four equalities hold, the corners form an axis-aligned rectangle: X from
            ' col 10 to col 11, Y from col 14 to col 16.
            alaa1 = nkot3(1, 10) : alaa2 = nkot3(1, 12) : alaa1n = nkot3(1, 11) : alaa2n = nkot3(1, 13) : alaa3n = nkot3(1, 14) : alaa4n = nkot3(1, 15) : alaa5n = nkot3(1, 16) : alaa6n = nkot3(1, 17)
            ' b_par is reused as the loop index. For each kept layer, alast_x/alast_y record 1
            ' when an edge of this layer lies strictly inside the kept range (0.0001 tolerance),
            ' or 2 when this layer spans the whole kept range.
            For b_par = 0 To k 'цикл просмотра всех предыдущих
                alast_x = 0 : alast_y = 0
                If alaa1 = alaa2 And alaa1n = alaa2n And alaa3n = alaa4n And alaa5n = alaa6n Then
                    ' Example: a kept X range of 0..10 and a current left edge of 2 give 2 - 0 and
                    ' 10 - 2, both above 0.0001, so alast_x = 1.
                    If alaa1 - aax1(b_par) > 0.0001 And aay1(b_par) - alaa1 > 0.0001 Then alast_x = 1
                    If alaa1n - aax1(b_par) > 0.0001 And aay1(b_par) - alaa1n > 0.0001 Then alast_x = 1
                    ' This containment test runs after the edge tests, so it overrides a 1 with a
                    ' 2.
                    If aax1(b_par) - alaa1 >= 0 And alaa1n - aay1(b_par) >= 0 Then alast_x = 2
                    If alaa3n - aaz1(b_par) > 0.0001 And aarigel1(b_par) - alaa3n > 0.0001 Then alast_y = 1
                    If alaa5n - aaz1(b_par) > 0.0001 And aarigel1(b_par) - alaa5n > 0.0001 Then alast_y = 1
                    If aaz1(b_par) - alaa3n >= 0 And alaa5n - aarigel1(b_par) >= 0 Then alast_y = 2
                    ' A hit on both axes skips a rectangle that overlaps or encloses one already
                    ' kept, whatever the pair of codes.
                    If alast_x = 1 And alast_y = 1 Then GoTo 95 'а если один слой внутри другого
                    If alast_x = 1 And alast_y = 2 Then GoTo 95
                    If alast_x = 2 And alast_y = 1 Then GoTo 95
                    If alast_x = 2 And alast_y = 2 Then GoTo 95
                End If
            Next
            If DwgIndex = 2 Then
                ' Rectangle crossed by the section. The depth is interpolated along each side
                ' edge, e.g. Y from 0 to 10, alz3 = 2, alz1 = 4 and OffsetY = 5 give alx1 = 3 and
                ' _lineY1 = 3000. This branch does not jump back, so the layer also falls through
                ' and is kept.
                If OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 = alaa2 And alaa1n = alaa2n And alaa3n = alaa4n And alaa5n = alaa6n Then 'если проходит через сечение
                    alx1 = alz3 + (alz1 - alz3) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 16) - nkot3(1, 14))
                    alx2 = alz4 + (alz2 - alz4) * (OffsetY - nkot3(1, 15)) / (nkot3(1, 17) - nkot3(1, 15))
                    _lineX1 = (nkot3(1, 12) * 1000 - _limit3DXDelta)
                    _lineX2 = (nkot3(1, 13) * 1000 - _limit3DXDelta)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    ' Coordinates are scaled by 1000, shifted by the X delta and rounded to whole
                    ' numbers by Format "0". They are written relative to the x1/y1 symbols in the
                    ' emitted LISP.
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 < alaa2 And alaa1n = alaa2n And alaa3n = alaa4n And alaa5n = alaa6n Then 'если проходит через сечение призмы
                    alx2 = alz4 + (alz2 - alz4) * (OffsetY - nkot3(1, 15)) / (nkot3(1, 17) - nkot3(1, 15))
                    alx1 = alz4 + (alz3 - alz4) * (nkot3(1, 17) - OffsetY) / (nkot3(1, 17) - nkot3(1, 15))
                    _lineX2 = (nkot3(1, 11) * 1000 - _limit3DXDelta)
                    _lineX1 = (_lineX2 - (nkot3(1, 11) - nkot3(1, 10)) * (nkot3(1, 17) - OffsetY) / (nkot3(1, 17) - nkot3(1, 15)) * 1000)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY <= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 < alaa2 And alaa1n < alaa2n And alaa3n < alaa4n And alaa5n = alaa6n Then 'если проходит через сечение призмы
                    alx1 = alz3 + (alz2 - alz3) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 17) - nkot3(1, 14))
                    alx2 = alx1
                    _lineX2 = (nkot3(1, 13) * 1000 - _limit3DXDelta - (nkot3(1, 13) - nkot3(1, 10)) * (nkot3(1, 17) - OffsetY) / (nkot3(1, 17) - nkot3(1, 14)) * 1000)
                    _lineX1 = (nkot3(1, 10) * 1000 - _limit3DXDelta)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 = alaa2 And alaa1n > alaa2n And alaa3n = alaa4n And alaa5n = alaa6n Then 'если проходит через сечение призмы
                    alx1 = alz3 + (alz1 - alz3) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 16) - nkot3(1, 14))
                    alx2 = alz3 + (alz4 - alz3) * (nkot3(1, 16) - OffsetY) / (nkot3(1, 16) - nkot3(1, 14))
                    _lineX1 = (nkot3(1, 10) * 1000 - _limit3DXDelta)
                    _lineX2 = (_lineX1 + (nkot3(1, 11) - nkot3(1, 10)) * (nkot3(1, 16) - OffsetY) / (nkot3(1, 16) - nkot3(1, 14)) * 1000)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY <= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 > alaa2 And alaa1n > alaa2n And alaa3n > alaa4n And alaa5n = alaa6n Then 'если проходит через сечение призмы
                    alx1 = alz4 + (alz1 - alz4) * (OffsetY - nkot3(1, 15)) / (nkot3(1, 16) - nkot3(1, 15))
                    alx2 = alx1
                    _lineX1 = (nkot3(1, 12) * 1000 - _limit3DXDelta + (nkot3(1, 11) - nkot3(1, 12)) * (nkot3(1, 16) - OffsetY) / (nkot3(1, 16) - nkot3(1, 15)) * 1000)
                    _lineX2 = (nkot3(1, 11) * 1000 - _limit3DXDelta)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 > alaa2 And alaa2n = alaa1n And alaa3n = alaa4n And alaa5n = alaa6n Then 'если проходит через сечение призмы
                    alx2 = alz2 + (alz4 - alz2) * (nkot3(1, 17) - OffsetY) / (nkot3(1, 17) - nkot3(1, 15))
                    alx1 = alz2 + (alz1 - alz2) * (OffsetY - nkot3(1, 15)) / (nkot3(1, 17) - nkot3(1, 15))
                    _lineX2 = (nkot3(1, 11) * 1000 - _limit3DXDelta)
                    _lineX1 = (_lineX2 - (nkot3(1, 13) - nkot3(1, 12)) * (OffsetY - nkot3(1, 15)) / (nkot3(1, 17) - nkot3(1, 15)) * 1000)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY >= nkot3(1, 17) And alaa1 > alaa2 And alaa1n > alaa2n And alaa3n = alaa4n And alaa5n > alaa6n Then 'если проходит через сечение призмы
                    alx1 = alz1 + (alz4 - alz1) * (nkot3(1, 16) - OffsetY) / (nkot3(1, 16) - nkot3(1, 15))
                    alx2 = alx1
                    _lineX2 = (nkot3(1, 11) * 1000 - _limit3DXDelta - (nkot3(1, 11) - nkot3(1, 12)) * (OffsetY - nkot3(1, 15)) / (nkot3(1, 16) - nkot3(1, 15)) * 1000)
                    _lineX1 = (nkot3(1, 12) * 1000 - _limit3DXDelta)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY <= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 = alaa2 And alaa1n < alaa2n And alaa3n = alaa4n And alaa5n = alaa6n Then 'если проходит через сечение призмы
                    alx1 = alz3 + (alz1 - alz3) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 16) - nkot3(1, 14))
                    alx2 = alz4 + (alz2 - alz4) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 16) - nkot3(1, 14))
                    _lineX1 = (nkot3(1, 10) * 1000 - _limit3DXDelta)
                    _lineX2 = (_lineX1 + (nkot3(1, 13) - nkot3(1, 12)) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 16) - nkot3(1, 14)) * 1000)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                ElseIf OffsetY >= nkot3(1, 14) And OffsetY >= nkot3(1, 15) And OffsetY >= nkot3(1, 16) And OffsetY <= nkot3(1, 17) And alaa1 < alaa2 And alaa1n < alaa2n And alaa3n = alaa4n And alaa5n < alaa6n Then 'если проходит через сечение призмы
                    alx1 = alz3 + (alz2 - alz3) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 17) - nkot3(1, 14))
                    alx2 = alx1
                    _lineX1 = (nkot3(1, 10) * 1000 - _limit3DXDelta + (nkot3(1, 13) - nkot3(1, 10)) * (OffsetY - nkot3(1, 14)) / (nkot3(1, 17) - nkot3(1, 14)) * 1000)
                    _lineX2 = (nkot3(1, 13) * 1000 - _limit3DXDelta)
                    _lineY1 = (alx1 * 1000) : _lineY2 = (alx2 * 1000)
                    PrintLine(1, "(command " & Chr(34) & "_line" & Chr(34) & " (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) _c)")
                    GoTo 95
                End If
            End If
43:         k = k + 1
            ReDim Preserve aax1(k) : ReDim Preserve aax2(k) : ReDim Preserve aay1(k) : ReDim Preserve aay2(k) : ReDim Preserve aaz1(k) : ReDim Preserve aaz2(k) : ReDim Preserve aarigel1(k) : ReDim Preserve aarigel2(k)
            aax1(k) = nkot3(1, 10)
            aax2(k) = nkot3(1, 12)
            aay1(k) = nkot3(1, 11)
            aay2(k) = nkot3(1, 13)
            aaz1(k) = nkot3(1, 14)
            aaz2(k) = nkot3(1, 15)
            aarigel1(k) = nkot3(1, 16)
            aarigel2(k) = nkot3(1, 17)
            GoTo 95
        ElseIf ab_ = "2" Then
            aax30 = file_r.ReadLine
            aay30 = file_r.ReadLine
            alz2 = file_r.ReadLine
            aparam_sobs = file_r.ReadLine
            aar30 = file_r.ReadLine
            az0 = file_r.ReadLine
            aag30 = file_r.ReadLine
            aab30 = file_r.ReadLine
            alz1 = file_r.ReadLine
            ' These are Byte fields, so a value outside 0–255 raises an error and is reported as a
            ' read error.
            alr = file_r.ReadLine
            alg = file_r.ReadLine
            alb = file_r.ReadLine
            ala = file_r.ReadLine
            albord = CBool(file_r.ReadLine)
            bborder = file_r.ReadLine
            sline2 = file_r.ReadLine
            aline1 = file_r.ReadLine
            GoTo 95
        ElseIf ab_ = "3" Then
            ' A read error here is reported like any other read error on the 3D data file.
            On Error GoTo 88842
            ' Type 3 records are 13 lines and are discarded in the same way.
            aax30 = file_r.ReadLine
            aay30 = file_r.ReadLine
            alz2 = file_r.ReadLine
            aparam_sobs = file_r.ReadLine
            aar30 = file_r.ReadLine
            az0 = file_r.ReadLine
            alr = file_r.ReadLine
            alg = file_r.ReadLine
            alb = file_r.ReadLine
            ala = file_r.ReadLine
            alz1 = file_r.ReadLine
            bborder = file_r.ReadLine
            sline2 = file_r.ReadLine
            GoTo 95
        End If
        ' Any other type line ends the scan, including the end of the file with no "end" line,
        ' because a Nothing line compares equal to "" and matches no type.
        MsgBox("Найдено 0 элементов !", MsgBoxStyle.Critical, "Котлован 2D - разрез")
        Me.ToolStripButton501.Enabled = False
        file_r.Close()
        _isCotDwg = True
        Exit Sub

88841:  MsgBox("Ошибка открытия файла с данными построения 3d котлована.", MsgBoxStyle.Critical, "Ошибка")
        Me.ToolStripButton501.Enabled = False
        On Error GoTo 0
        _isCotDwg = True
        Exit Sub
88842:  MsgBox("Ошибка чтения файла с данными построения 3d котлована.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        Me.ToolStripButton501.Enabled = False
        file_r.Close()
        _isCotDwg = True
        Exit Sub
88843:  MsgBox("Ошибка открытия файла с данными построения 2d котлована.", MsgBoxStyle.Critical, "Ошибка")
        Me.ToolStripButton501.Enabled = False
        On Error GoTo 0
        _isCotDwg = True
        Exit Sub
88844:  MsgBox("Ошибка чтения файла с данными построения 2d котлована.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        Me.ToolStripButton501.Enabled = False
        file_kr.Close()
        _isCotDwg = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The handler acts only while IsLoaded is True. A checked ToolStripButton31 is
        ' re-applied before ris redraws.
        If IsLoaded = False Then Exit Sub
        If ToolStripButton31.Checked = True Then ToolStripButton31_Click(ToolStripButton31, New System.EventArgs)
        Call ris()
    End Sub
End Class

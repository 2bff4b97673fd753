' Loads a saved soil-massif scene file line by line. It either rebuilds the file's blocks,
' triangles and pipes as 3D figures for the GL view or, when _autoAnswer is set, writes the blocks
' as scaled coordinate text to file_g. The body is a record loop keyed by a one-line type code
' ("1", "4", "2", "3") and ended by an "end" line. After it come a fixed 15-line view trailer and
' an optional "+" list of labelled values. Form-level state ties the steps together: file_r and
' file_g are shared streams, figures receives the built shapes, MarkComboBox doubles as a
' de-duplicated list of exported marks, and i_revit filters which record types are kept.
Imports ThreeDlib
Imports ThreeDlib.Figures
Imports OpenTK
Imports OpenTK.Graphics
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Devices
Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the whole file in one pass and gives every failure to one of three handlers at the
    ''' end. Label 1 reports an open error, label 2 reports a read error and closes file_r, and
    ''' label 11 resumes at the statement after the one that failed.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' True means the user chose to keep the current viewpoint, so the 15 view values in the
        ' file's trailer are read and discarded instead of applied. It stays False on the bload
        ' path.
        Dim b0 As Boolean = False
        Dim sfile As String
        Dim text3d As String
        Dim textrev As String
        Dim nx1_3d As Single, ny1_3d As Single, nx2_3d As Single, ny2_3d As Single
        Dim nx3_3d As Single, ny3_3d As Single
        Dim figure1 As Figure
        Dim colors As Color4
        Dim col1 As Color
        Dim result As Double
        Dim rpipe As Single
        Dim rt As Byte
        Dim gt As Byte
        Dim bt As Byte
        Dim ft As Byte
        Dim ss1 As String
        Dim ss2 As String
        Dim ss3 As String
        Dim ss As String
        Dim figure As Figure
        Dim nz1_3d As Single, nz2_3d As Single, nz3_3d As Single, nz4_3d As Single
        Dim nz5_3d As Single, nz6_3d As Single
        Dim b_bor As Boolean
        Dim rezn As Short
        ' Counts the blocks written to file_g in export mode and is written out as the "$$kol:"
        ' total. After that it is reused as a scratch variable for trailer integers.
        Dim kolih As Integer
        Dim i As Short
        ' Set from the first line only: 1 when that line contains "ver", -1 when it does not. At
        ' 1, each block record whose mark is not "f" carries one extra name line (sx).
        Dim it_svay As Short = 0
        ' Also decided by the first line: 2 when it contains "ver" and its leading number is 2, 1
        ' for any other "ver" line, and -1 when it has no "ver". Only version 2 files carry the
        ' extra rezn line for type "1" blocks.
        Dim iver_rvt As Short = 0
        Dim dd As Single
        Dim sx As String
        Dim sll1 As String
        Dim i_ver2 As Short
        Dim is0 As Integer
        Dim ist0 As Integer
        Dim luk1 As Integer
        Dim luk2 As Integer
        ' With bload set, the file name comes from earlier state rather than a dialog. b_pos picks
        ' the temp copy, otherwise spos is used. Export mode then jumps past the GL setup and
        ' figure reset to label 32.
        If bload Then
            If b_pos Then
                sfile = Module1.stempdir_ & "3dgm.3d$"
            Else
                sfile = spos
            End If
            If _autoAnswer Then
                GoTo 32
            End If
        Else
            getfileOpen.Title = "Открытие файла"
            getfileSave.Title = "Открытие файла"
            getfileOpen.Filter = "Фаилы (*.3dg)|*.3dg"
            getfileSave.Filter = "Фаилы (*.3dg)|*.3dg"
            ' Cancelling the dialog or returning an empty name leaves the current scene untouched.
            If Not getfileOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            getfileSave.FileName = getfileOpen.FileName
            On Error GoTo 1
            sfile = getfileOpen.FileName
            If sfile = "" Then
                Exit Sub
            End If
            ' Remembers this file as the scene source so a later bload call reopens it through
            ' spos.
            b_pos = False
            spos = sfile
            i_ver2 = MsgBox("Отобразить загружаемый массив с текущей точки обзора ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Загрузка")
            If i_ver2 = MsgBoxResult.Yes Then
                b0 = True
            Else
                b0 = False
            End If
        End If
43:
        ' Swaps the 2D drawing panel for the GL control. The GL control copies the panel's size
        ' only when the panel is still visible, so a second load keeps the GL control's current
        ' size.
        GlControl1.Location = DrawingPanel.Location
        If DrawingPanel.Visible Then
            GlControl1.Size = DrawingPanel.Size
        End If
        DrawingPanel.Visible = False
        GlControl1.Visible = True
        GlControl1.Invalidate()
        Label4.Visible = True
        TrackBar11.Visible = True
        ' Errors while clearing the old list are skipped through Resume Next. Then a fresh list
        ' replaces it, so no figure from the previous file survives.
        On Error GoTo 11
        If figures IsNot Nothing Then
            figures.Clear()
        End If
        On Error GoTo 0
        figures = New List(Of Figure)
        GlControl1.Invalidate()
32:
        ' In export mode MarkComboBox is emptied so it can serve as the set of unique mark strings
        ' for this export only.
        If _autoAnswer Then
            MarkComboBox.Items.Clear()
        End If
        ' Default fill colour: the soil grid's cell colour with alpha taken from TrackBar8 as a
        ' percentage of transparency. For example, a value of 40 gives 255 - 102 = 153. The fields
        ' of this value are overwritten by every block record, which stores its own R, G, B, A.
        colors = Color.FromArgb(255 - 255 * TrackBar8.Value / 100, BoreholeForm.SoilGrid.CellBackColor.R, BoreholeForm.SoilGrid.CellBackColor.G, BoreholeForm.SoilGrid.CellBackColor.B)
        ' A missing file sets b_err so callers can tell that no massif was loaded.
        If Not System.IO.File.Exists(sfile) Then
            b_err = True
            MsgBox("Не построен грунтовый массив.", MsgBoxStyle.Exclamation, "Грунтовый массив")
            Exit Sub
        End If
        On Error GoTo 1
        ' The reader is opened under handler 1, and every later read runs under handler 2. A
        ' malformed number anywhere in a record therefore ends the load with the read-error
        ' message.
        file_r = My.Computer.FileSystem.OpenTextFileReader(sfile)
        On Error GoTo 2
        i_ver2 = 0
        it_svay = 0
        kolih = 0
        iver_rvt = 0
        Do
42:
            ss1 = CStr(file_r.ReadLine())
            ' Reaching end of file without an "end" line is treated as a read error, not as a
            ' normal finish.
            If ss1 Is Nothing Then
                GoTo 2
            End If
            If ss1 = "end" Then
                Exit Do
            End If
            ' Version detection only happens while iver_rvt and it_svay are still 0, which is true
            ' only for the first line read. Val takes the line's leading number, so a line such as
            ' "2 ver" yields 2.
            If iver_rvt = 0 And InStr(ss1, "ver") >= 1 Then
                If CShort(Val(ss1)) = 2 Then
                    iver_rvt = 2
                Else
                    iver_rvt = 1
                End If
            End If
            ' When the first line is a version line, this branch consumes it, and it is never
            ' parsed as a record. A file without one has its first line handled below as an
            ' ordinary record.
            If it_svay = 0 And InStr(ss1, "ver") >= 1 Then
                it_svay = 1
            Else
                If it_svay = 0 And InStr(ss1, "ver") = 0 Then
                    it_svay = -1
                End If
                If iver_rvt = 0 And InStr(ss1, "ver") = 0 Then
                    iver_rvt = -1
                End If
                If ss1 = "1" Or ss1 = "4" Then
                    ' A type "1" block is a four-cornered solid. Corners are stored as X in
                    ' nkot3(1,10..13) and Y in nkot3(1,14..17). The first four triples share one
                    ' bottom height, and only the last Z read is kept in nz1_3d.
                    If ss1 = "1" Then
                        nkot3(1, 10) = CSng(file_r.ReadLine())
                        nkot3(1, 14) = CSng(file_r.ReadLine())
                        nz1_3d = CSng(file_r.ReadLine())
                        nkot3(1, 11) = CSng(file_r.ReadLine())
                        nkot3(1, 15) = CSng(file_r.ReadLine())
                        nz1_3d = CSng(file_r.ReadLine())
                        nkot3(1, 12) = CSng(file_r.ReadLine())
                        nkot3(1, 16) = CSng(file_r.ReadLine())
                        nz1_3d = CSng(file_r.ReadLine())
                        nkot3(1, 13) = CSng(file_r.ReadLine())
                        nkot3(1, 17) = CSng(file_r.ReadLine())
                        nz1_3d = CSng(file_r.ReadLine())

                        ' The second four triples repeat the corners in the order 12, 13, 10, 11.
                        ' Their Z values become the top heights nz2..nz5, one per corner, and
                        ' their X/Y overwrite the first set.
                        nkot3(1, 12) = CSng(file_r.ReadLine())
                        nkot3(1, 16) = CSng(file_r.ReadLine())
                        nz2_3d = CSng(file_r.ReadLine())
                        nkot3(1, 13) = CSng(file_r.ReadLine())
                        nkot3(1, 17) = CSng(file_r.ReadLine())
                        nz3_3d = CSng(file_r.ReadLine())
                        nkot3(1, 10) = CSng(file_r.ReadLine())
                        nkot3(1, 14) = CSng(file_r.ReadLine())
                        nz4_3d = CSng(file_r.ReadLine())
                        nkot3(1, 11) = CSng(file_r.ReadLine())
                        nkot3(1, 15) = CSng(file_r.ReadLine())
                        nz5_3d = CSng(file_r.ReadLine())
                    End If
                    ' A type "4" block is a three-cornered prism. Each corner has its own bottom Z
                    ' (nz1..nz3), and three more lines give the matching top Z values (nz4..nz6).
                    If ss1 = "4" Then
                        nkot3(1, 10) = CSng(file_r.ReadLine())
                        nkot3(1, 14) = CSng(file_r.ReadLine())
                        nz1_3d = CSng(file_r.ReadLine())
                        nkot3(1, 11) = CSng(file_r.ReadLine())
                        nkot3(1, 15) = CSng(file_r.ReadLine())
                        nz2_3d = CSng(file_r.ReadLine())
                        nkot3(1, 12) = CSng(file_r.ReadLine())
                        nkot3(1, 16) = CSng(file_r.ReadLine())
                        nz3_3d = CSng(file_r.ReadLine())
                        nz4_3d = CSng(file_r.ReadLine())
                        nz5_3d = CSng(file_r.ReadLine())
                        nz6_3d = CSng(file_r.ReadLine())
                    End If
                    ' Colour components are read as Single values into a Color4. In export mode
                    ' they are scaled by 255, so the file is expected to hold 0..1 fractions.
                    colors.R = CSng(file_r.ReadLine())
                    colors.G = CSng(file_r.ReadLine())
                    colors.B = CSng(file_r.ReadLine())
                    colors.A = CSng(file_r.ReadLine())
                    b_bor = CBool(file_r.ReadLine())
                    result = CSng(file_r.ReadLine())
                    ss2 = CStr(file_r.ReadLine())
                    ' The extra cut-flag line exists only in version 2 files and only for type "1"
                    ' blocks. Reading it anywhere else would shift every following field.
                    If iver_rvt = 2 And ss1 = "1" Then
                        ss3 = CStr(file_r.ReadLine())
                        rezn = Val(ss3)
                    Else
                        rezn = 0
                    End If
                    ss3 = CStr(file_r.ReadLine())
                    ' For blocks the side and direction flags passed to the figure come from
                    ' CheckBox4 and CheckBox9, not from the file. The ss2 read above is always
                    ' replaced here.
                    If ss1 = "1" Or ss1 = "4" Then
                        If CheckBox4.Checked Or CheckBox9.Checked Then
                            ss2 = "v-"
                        Else
                            ss2 = "v+"
                        End If
                        If CheckBox9.Checked = True Then
                            sll1 = "z+"
                        Else
                            sll1 = "z-"
                        End If
                        ' The name line must be consumed even when the record is later skipped, or
                        ' the next record would start misaligned.
                        If it_svay = 1 And ss3 <> "f" Then
                            sx = CStr(file_r.ReadLine())
                        End If
                    End If
                    ' Skips in this block happen only after the whole record has been read, so the
                    ' stream stays on a record boundary. Export ignores marks "f" and "3000zzz-".
                    ' i_revit = 1 keeps only type "1" blocks, and -1 keeps only type "4".
                    If _autoAnswer And (ss3 = "f" Or ss3 = "3000zzz-") Then
                        GoTo 42
                    End If
                    If i_revit = 1 And ss1 <> "1" Then
                        GoTo 42
                    End If
                    If i_revit = -1 And ss1 <> "4" Then
                        GoTo 42
                    End If
                    ' A top equal to the bottom is lifted by 0.000001 so no type "1" block reaches
                    ' the figure code with zero height.
                    If ss1 = "1" Then
                        If nz2_3d = nz1_3d Then nz2_3d = nz1_3d + 0.000001
                        If nz3_3d = nz1_3d Then nz3_3d = nz1_3d + 0.000001
                        If nz4_3d = nz1_3d Then nz4_3d = nz1_3d + 0.000001
                        If nz5_3d = nz1_3d Then nz5_3d = nz1_3d + 0.000001
                    End If
                    If _autoAnswer Then

                        ' Each exported block starts with a "#Земля;" header line. The name is sx
                        ' when names are present, otherwise the mark with its first and last
                        ' characters dropped; for example, a six-character mark "[clay]" gives
                        ' "clay".
                        kolih = kolih + 1
                        If it_svay <> 1 Then
                            file_g.WriteLine("#Земля;" & Mid(ss3, 2, Len(ss3) - 2))
                        End If
                        If it_svay = 1 Then
                            file_g.WriteLine("#Земля;" & sx)
                        End If
                        If ss1 = "1" Then
                            ' When corner 11's X is below corner 12's X (the difference test is
                            ' implied by the second test), the Y values of corners 16/17 are
                            ' exchanged, and so are their paired top heights nz3/nz2. Each corner
                            ' then keeps its own height. The next three tests do the same for the
                            ' other corner pairs.
                            If nkot3(1, 11) - nkot3(1, 12) < 0.001 And nkot3(1, 11) < nkot3(1, 12) And nkot3(1, 16) < nkot3(1, 17) Then
                                dd = nkot3(1, 16)
                                nkot3(1, 16) = nkot3(1, 17)
                                nkot3(1, 17) = dd
                                dd = nz3_3d
                                nz3_3d = nz2_3d
                                nz2_3d = dd
                            End If
                            If nkot3(1, 11) - nkot3(1, 12) < 0.001 And nkot3(1, 11) < nkot3(1, 12) And nkot3(1, 14) < nkot3(1, 15) Then
                                dd = nkot3(1, 14)
                                nkot3(1, 14) = nkot3(1, 15)
                                nkot3(1, 15) = dd
                                dd = nz4_3d
                                nz4_3d = nz5_3d
                                nz5_3d = dd
                            End If
                            If nkot3(1, 13) - nkot3(1, 10) < 0.001 And nkot3(1, 13) < nkot3(1, 10) And nkot3(1, 17) < nkot3(1, 16) Then
                                dd = nkot3(1, 16)
                                nkot3(1, 16) = nkot3(1, 17)
                                nkot3(1, 17) = dd
                                dd = nz3_3d
                                nz3_3d = nz2_3d
                                nz2_3d = dd
                            End If
                            If nkot3(1, 13) - nkot3(1, 10) < 0.001 And nkot3(1, 13) < nkot3(1, 10) And nkot3(1, 15) < nkot3(1, 14) Then
                                dd = nkot3(1, 14)
                                nkot3(1, 14) = nkot3(1, 15)
                                nkot3(1, 15) = dd
                                dd = nz4_3d
                                nz4_3d = nz5_3d
                                nz5_3d = dd
                            End If
                        End If
                        If ss1 = "1" Then
                            ' Nearly coincident coordinates (closer than 0.001) are pushed 0.0015
                            ' apart in the direction of their existing difference. Because
                            ' Math.Sign(0) is 0, exactly equal values are left as they are.
                            If Math.Abs(nkot3(1, 13) - nkot3(1, 12)) < 0.001 Then
                                nkot3(1, 13) = nkot3(1, 13) + 0.0015 * Math.Sign(nkot3(1, 13) - nkot3(1, 12))
                            End If
                            If Math.Abs(nkot3(1, 11) - nkot3(1, 10)) < 0.001 Then
                                nkot3(1, 11) = nkot3(1, 11) + 0.0015 * Math.Sign(nkot3(1, 11) - nkot3(1, 10))
                            End If
                            If Math.Abs(nkot3(1, 17) - nkot3(1, 15)) < 0.001 Then
                                nkot3(1, 17) = nkot3(1, 17) + 0.0015 * Math.Sign(nkot3(1, 17) - nkot3(1, 15))
                            End If
                            If Math.Abs(nkot3(1, 16) - nkot3(1, 14)) < 0.001 Then
                                nkot3(1, 16) = nkot3(1, 16) + 0.0015 * Math.Sign(nkot3(1, 16) - nkot3(1, 14))
                            End If
                        End If
40:
                        ' Any top within 0.001 of the bottom, above or below, is set to exactly
                        ' 0.0015 above it. For example, bottom 2.0 and top 1.9995 become 2.0015.
                        If ss1 = "1" Then
                            If Math.Abs(nz2_3d - nz1_3d) < 0.001 Then
                                nz2_3d = nz1_3d + 0.0015
                            End If
                            If Math.Abs(nz3_3d - nz1_3d) < 0.001 Then
                                nz3_3d = nz1_3d + 0.0015
                            End If
                            If Math.Abs(nz4_3d - nz1_3d) < 0.001 Then
                                nz4_3d = nz1_3d + 0.0015
                            End If
                            If Math.Abs(nz5_3d - nz1_3d) < 0.001 Then
                                nz5_3d = nz1_3d + 0.0015
                            End If
                            ' Writes one line per corner as X;Y;bottom Z;top Z, each multiplied by
                            ' 1000 to three decimals. For example, X = 1.2345 is written as
                            ' 1234.500. The corner order 10, 12, 11, 13 keeps each corner paired
                            ' with the top height read for it.
                            file_g.WriteLine(Format(nkot3(1, 10) * 1000, "0.000") & ";" & Format(nkot3(1, 14) * 1000, "0.000") & ";" & Format(nz1_3d * 1000, "0.000") & ";" & Format(nz4_3d * 1000, "0.000"))
                            file_g.WriteLine(Format(nkot3(1, 12) * 1000, "0.000") & ";" & Format(nkot3(1, 16) * 1000, "0.000") & ";" & Format(nz1_3d * 1000, "0.000") & ";" & Format(nz2_3d * 1000, "0.000"))
                            file_g.WriteLine(Format(nkot3(1, 11) * 1000, "0.000") & ";" & Format(nkot3(1, 15) * 1000, "0.000") & ";" & Format(nz1_3d * 1000, "0.000") & ";" & Format(nz5_3d * 1000, "0.000"))
                            file_g.WriteLine(Format(nkot3(1, 13) * 1000, "0.000") & ";" & Format(nkot3(1, 17) * 1000, "0.000") & ";" & Format(nz1_3d * 1000, "0.000") & ";" & Format(nz3_3d * 1000, "0.000"))
                        End If
                        ' A prism writes three lines, each carrying that corner's own bottom and
                        ' top heights.
                        If ss1 = "4" Then
                            file_g.WriteLine(Format(nkot3(1, 10) * 1000, "0.000") & ";" & Format(nkot3(1, 14) * 1000, "0.000") & ";" & Format(nz1_3d * 1000, "0.000") & ";" & Format(nz4_3d * 1000, "0.000"))
                            file_g.WriteLine(Format(nkot3(1, 11) * 1000, "0.000") & ";" & Format(nkot3(1, 15) * 1000, "0.000") & ";" & Format(nz2_3d * 1000, "0.000") & ";" & Format(nz5_3d * 1000, "0.000"))
                            file_g.WriteLine(Format(nkot3(1, 12) * 1000, "0.000") & ";" & Format(nkot3(1, 16) * 1000, "0.000") & ";" & Format(nz3_3d * 1000, "0.000") & ";" & Format(nz6_3d * 1000, "0.000"))
                        End If
                        ' Builds the mark key as name;R…G…B…# from the block colour scaled to
                        ' 0..255. For example, R = 1, G = 0.2, B = 0 gives "R255G51B0#".
                        If it_svay <> 1 Then
                            textrev = Mid(ss3, 2, Len(ss3) - 2) & ";R" & Format(colors.R * 255, "0") & "G" & Format(colors.G * 255, "0") & "B" & Format(colors.B * 255, "0") & "#"
                        End If
                        If it_svay = 1 Then
                            textrev = sx & ";R" & Format(colors.R * 255, "0") & "G" & Format(colors.G * 255, "0") & "B" & Format(colors.B * 255, "0") & "#"
                        End If
                        ' A linear scan stops duplicates: a key already in the list jumps straight
                        ' to the next record, so each colour and name pair appears once in the
                        ' "$$kol1:" list.
                        Dim nn1 As Short = MarkComboBox.Items.Count
                        For i = 1 To nn1
                            If textrev = MarkComboBox.Items(i - 1) Then
                                GoTo 4226
                            End If
                        Next i
                        MarkComboBox.Items.Add(textrev)
4226:
                        GoTo 42
                    End If
                    If ss1 = "1" Then
                        ' The eight vertices are the four corners at the bottom height, followed
                        ' by corners 12, 13, 10 and 11 at their own top heights. This is the same
                        ' order in which the file listed them.
                        figure1 = FigureCreator.CreateParallel(New Vector4(nkot3(1, 10), nkot3(1, 14), nz1_3d, 1), New Vector4(nkot3(1, 11), nkot3(1, 15), nz1_3d, 1), New Vector4(nkot3(1, 12), nkot3(1, 16), nz1_3d, 1), New Vector4(nkot3(1, 13), nkot3(1, 17), nz1_3d, 1), New Vector4(nkot3(1, 12), nkot3(1, 16), nz2_3d, 1), New Vector4(nkot3(1, 13), nkot3(1, 17), nz3_3d, 1), New Vector4(nkot3(1, 10), nkot3(1, 14), nz4_3d, 1), New Vector4(nkot3(1, 11), nkot3(1, 15), nz5_3d, 1), CType(colors, Color), b_bor, True, result, ss2)
                        If figure1 IsNot Nothing Then
                            figure1.isrez = rezn
                        End If
                    End If
                    If ss1 = "4" Then
                        ' Prisms take their last numeric argument from TrackBar10 divided by 10
                        ' rather than from the file's result value. For example, a slider at 25
                        ' passes 2.5.
                        figure1 = FigureCreator.CreatePrizm(New Vector4(nkot3(1, 10), nkot3(1, 14), nz1_3d, 1), New Vector4(nkot3(1, 11), nkot3(1, 15), nz2_3d, 1), New Vector4(nkot3(1, 12), nkot3(1, 16), nz3_3d, 1), New Vector4(nkot3(1, 10), nkot3(1, 14), nz4_3d, 1), New Vector4(nkot3(1, 11), nkot3(1, 15), nz5_3d, 1), New Vector4(nkot3(1, 12), nkot3(1, 16), nz6_3d, 1), CType(colors, Color), b_bor, True, TrackBar10.Value / 10, sll1)
                    End If
                    ' These assignments run under Resume Next, so a figure the creator returned as
                    ' Nothing is still added to the list, and the failed property sets are skipped
                    ' instead of aborting the load.
                    On Error GoTo 11
                    If it_svay = 1 And ss3 <> "f" Then
                        figure1.IgeName = sx
                    End If
                    figures.Add(figure1)
                    If ss3 <> "f" Then
                        figure1.Ige = ss3
                    End If
                    ' Ibor mirrors CheckBox8 at load time for every block with a real mark. Blocks
                    ' marked "f" get neither Ige nor Ibor.
                    If ss3 <> "f" And CheckBox8.Checked Then
                        figure1.Ibor = 1
                    End If
                    If ss3 <> "f" And Not CheckBox8.Checked Then
                        figure1.Ibor = 0
                    End If
                    On Error GoTo 2
                End If
                ' A type "2" record is one triangle: three XYZ vertices, byte colour channels with
                ' ft as alpha, then the border flag, result, a flag string and a mark.
                If ss1 = "2" Then
                    nx1_3d = CSng(file_r.ReadLine())
                    ny1_3d = CSng(file_r.ReadLine())
                    nz1_3d = CSng(file_r.ReadLine())
                    nx2_3d = CSng(file_r.ReadLine())
                    ny2_3d = CSng(file_r.ReadLine())
                    nz2_3d = CSng(file_r.ReadLine())
                    nx3_3d = CSng(file_r.ReadLine())
                    ny3_3d = CSng(file_r.ReadLine())
                    nz3_3d = CSng(file_r.ReadLine())
                    rt = CByte(file_r.ReadLine())
                    gt = CByte(file_r.ReadLine())
                    bt = CByte(file_r.ReadLine())
                    ft = CByte(file_r.ReadLine())
                    b_bor = CBool(file_r.ReadLine())
                    result = CSng(file_r.ReadLine())
                    ss = file_r.ReadLine()
                    ss3 = file_r.ReadLine()
                    col1 = Color.FromArgb(ft, rt, gt, bt)
                    ' In export mode, triangles flagged "p-" or "p+" are skipped. Any other
                    ' triangle shows a warning and ends the record loop after draining the reader
                    ' to "end", so the trailer is still read from the right place.
                    If _autoAnswer And ss = "p-" Then
                        GoTo 42
                    End If
                    If _autoAnswer And ss = "p+" Then
                        GoTo 42
                    End If
                    If _autoAnswer Then
                        MsgBox("Поверхность - импорт в Ревит", MsgBoxStyle.Exclamation)
                        Do
                            ss = file_r.ReadLine()
                        Loop Until ss Is Nothing OrElse ss = "end"
                        Exit Do
                    End If
                    figure = FigureCreator.CreateTrian(New Vector4(nx1_3d, ny1_3d, nz1_3d, 1), New Vector4(nx2_3d, ny2_3d, nz2_3d, 1), New Vector4(nx3_3d, ny3_3d, nz3_3d, 1), col1, b_bor, True, result, ss)
                    figures.Add(figure)
                    On Error GoTo 11
                    figure.Ige = ss3
                    On Error GoTo 2
                End If
                ' A type "3" record is a pipe between two points with byte colour, radius, result
                ' and a flag string. Export mode cannot handle it, so it warns and drains to "end"
                ' just as unsupported triangles do.
                If ss1 = "3" Then
                    If _autoAnswer Then
                        MsgBox("Цилиндр - импорт в Ревит", MsgBoxStyle.Exclamation)
                        Do
                            ss = file_r.ReadLine()
                        Loop Until ss Is Nothing OrElse ss = "end"
                        Exit Do
                    End If
                    On Error GoTo 2
                    nx1_3d = CSng(file_r.ReadLine())
                    ny1_3d = CSng(file_r.ReadLine())
                    nz1_3d = CSng(file_r.ReadLine())
                    nx2_3d = CSng(file_r.ReadLine())
                    ny2_3d = CSng(file_r.ReadLine())
                    nz2_3d = CSng(file_r.ReadLine())
                    rt = CByte(file_r.ReadLine())
                    gt = CByte(file_r.ReadLine())
                    bt = CByte(file_r.ReadLine())
                    ft = CByte(file_r.ReadLine())
                    col1 = Color.FromArgb(ft, rt, gt, bt)
                    rpipe = CSng(file_r.ReadLine())
                    result = CSng(file_r.ReadLine())
                    ss = file_r.ReadLine()
                    figures.Add(FigureCreator.CreatePipe(New Vector4(nx1_3d, ny1_3d, nz1_3d, 1), New Vector4(nx2_3d, ny2_3d, nz2_3d, 1), col1, rpipe, 24, True, result, ss))
                End If
            End If
        Loop
422:
        ' Export trailer: the block count padded to 9 digits, the unique-mark count padded to 5
        ' digits, and then each mark on its own line.
        If _autoAnswer Then
            file_g.WriteLine("$$kol:" & Format(kolih, "000000000"))
            file_g.WriteLine("$$kol1:" & Format(MarkComboBox.Items.Count, "00000"))
            Dim nn2 As Short = MarkComboBox.Items.Count
            For i = 1 To nn2
                file_g.WriteLine(MarkComboBox.Items(i - 1))
            Next i
            ' Of the 15 view values, only the 11th to 14th are used: the X max/min and Y max/min
            ' limits. The rest are read only to advance the stream.
            result = CSng(file_r.ReadLine())
            result = CSng(file_r.ReadLine())
            kolih = CInt(file_r.ReadLine())
            result = CSng(file_r.ReadLine())
            result = CSng(file_r.ReadLine())
            result = CSng(file_r.ReadLine())
            kolih = CInt(file_r.ReadLine())
            kolih = CInt(file_r.ReadLine())
            kolih = CInt(file_r.ReadLine())
            kolih = CInt(file_r.ReadLine())
            luk1 = CInt(file_r.ReadLine())
            luk2 = CInt(file_r.ReadLine())
            ist0 = CInt(file_r.ReadLine())
            is0 = CInt(file_r.ReadLine())
            ' The offsets written are the negated midpoints of the X and Y limits. For example, a
            ' max of 500 and a min of -100 give -200, which is formatted as "-000000000200".
            file_g.WriteLine("$$X:" & Format((-(luk2 + luk1)) / 2, "000000000000"))
            file_g.WriteLine("$$Y:" & Format((-(ist0 + is0)) / 2, "000000000000"))
            file_r.Close()
            Exit Sub
        End If
        ' Restores the saved view: centre, depth step, zoom wheel, grid step, XY limits and
        ' rotation. The two deltas are derived rather than stored: xmin = -100 and xmax = 500 give
        ' a delta of -200.
        If Not b0 Then
            _centerX = CSng(file_r.ReadLine())
            _centerY = CSng(file_r.ReadLine())
            _limit3DZMin = CInt(file_r.ReadLine())
            _centerZ = CSng(file_r.ReadLine())
            _centerXMeters = CSng(file_r.ReadLine())
            _centerYMeters = CSng(file_r.ReadLine())
            _depthStepMm = CInt(file_r.ReadLine())
            _depthStepM = CInt(file_r.ReadLine())
            wheel = CInt(file_r.ReadLine())
            _gridStep = CInt(file_r.ReadLine())
            l_3dxmax = CInt(file_r.ReadLine())
            l_3dxmin = CInt(file_r.ReadLine())
            l_3dymax = CInt(file_r.ReadLine())
            l_3dymin = CInt(file_r.ReadLine())
            _rotationY = CSng(file_r.ReadLine())
            _limit3DXDelta = (-(l_3dxmin + l_3dxmax)) / 2
            _limit3DYDelta = (-(l_3dymin + l_3dymax)) / 2
        Else
            ' Keeping the current view still requires consuming exactly the 15 view lines, so the
            ' "+" marker that follows is read from the right place.
            For i = 1 To 15
                result = CDbl(file_r.ReadLine())
            Next i
        End If
        text3d = CStr(file_r.ReadLine())
        ' An optional "+" section lists a count and then that many label/value pairs. The arrays
        ' are sized one larger than the count because ReDim takes an upper bound. The controls
        ' that use these values are enabled only when the section exists.
        If text3d = "+" Then
            _extraCount = CShort(file_r.ReadLine())
            ReDim _extraValues(_extraCount)
            ReDim _extraLabels(_extraCount)
            Dim il1 As Short = _extraCount - 1
            For i = 0 To il1
                _extraLabels(i) = CStr(file_r.ReadLine())
                _extraValues(i) = CSng(file_r.ReadLine())
            Next i
            CheckBox13.Enabled = True
            TrackBar12.Enabled = True
        Else
            ' Without the section, the arrays shrink to one empty slot and the count to 0, so no
            ' values from a previous file remain.
            ReDim _extraValues(0)
            ReDim _extraLabels(0)
            _extraCount = 0
            CheckBox13.Enabled = False
            TrackBar12.Enabled = False
        End If
        file_r.Close()
        ' Re-runs the CheckBox8 handler once the new figures are in place.
        CheckBox8_CheckedChanged(CheckBox8, New System.EventArgs)
        On Error GoTo 0
        ' isload is True only while the GL control is refreshed, updated and focused, and it is
        ' cleared again before returning.
        isload = True
        GlControl1.Refresh()
        GlControl1.Update()
        GlControl1.Invalidate()
        GlControl1.Focus()
        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
        FiguresGrid.Enabled = False
        isload = False
        Exit Sub

1:
        ' Reached on open failures. file_r was not opened at that point, so it is not closed here.
        MsgBox("Ошибка при открытии файла.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        Exit Sub
2:
        ' Reached on any parse or read failure after opening. The reader is closed before leaving,
        ' and the figures added so far stay in the list.
        MsgBox("Ошибка чтения файла.", MsgBoxStyle.Critical, "Ошибка")
        file_r.Close()
        On Error GoTo 0
        Exit Sub
11:
        ' Used around statements whose failure should be ignored. Execution continues at the
        ' statement after the one that raised the error.
        Resume Next
    End Sub

End Class

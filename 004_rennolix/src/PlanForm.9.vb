' Cleans up the 2D pit outline held as text records in the temp file "3Dgm.3k$" and rewrites that
' file in place. One routine does all the work as a GoTo-driven state machine, steered by x10
' (count, load, merge, filter and write) and by i_nd0, which marks a second run over the routine's
' own output. The first run keeps only records flagged with a trailing "w", trims or drops edges
' against rectangles read from "3Dgm.3D$", and writes the survivors. The second run rereads that
' output, merges touching or overlapping edges that share a code, and writes the final file with a
' summary block and trailer. Form-level fields (stempdir_, the two delta fields, nkot3, file_kr,
' file_r, file_k) carry state between steps, and the progress panel Panel1 is hidden before each
' Exit Sub.
Partial Class PlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label 96 opens the reader, label 304 advances n1 and reads one record, and labels 5 and 8966
    ''' pick the next step. On the first run x10 goes 0 (count records), 1 (reload them into
    ''' arrays), 3 (filter and write). Then i_nd0 becomes True and the sequence restarts as 0, 1, 2,
    ''' where 2 is the merge pass that ends in the final write.
    ''' </summary>
    Private Sub kot_chistka()

        'Вывод: В файл "3Dgm.3k$" записываются данные 2d котлована после проверки его граней

        Dim n1 As Integer = 0
        Dim str1, str2, str3 As String
        Dim str8() As String
        Dim n2, n3, n4, n5, n6, n8 As Integer
        ' Per-record arrays use indices 1..n_m3D. progl3D and str9 are the start and end X,
        ' progl20 and str10 the start and end Y, and v_ the optional elevation read after the
        ' coordinates. str8 holds the code, and invis is True while the record is still kept and
        ' False once it is dropped.
        Dim progl3D(), progl20(), str9(), str10(), v_() As Single
        Dim invis() As Boolean
        Dim x10 As Short = 0 '0 - определение числа строк,1-запись коорд-т всех строк метки,2-запись коорд-т отбор. строк,3-запись
        Dim z3D, z_1, sum1 As Single
        Dim col3D As OpenTK.Graphics.Color4
        ' This starting colour uses TrackBar8 for alpha, so 0 gives 255 and 40 gives 255-102=153,
        ' with RGB from the soil grid cell. Each type "1" record read later from the 3D file
        ' overwrites it.
        col3D = CType(Drawing.Color.FromArgb(CInt(255 - 255 * TrackBar8.Value / 100), CInt(BoreholeForm.SoilGrid.CellBackColor.R), CInt(BoreholeForm.SoilGrid.CellBackColor.G), CInt(BoreholeForm.SoilGrid.CellBackColor.B)), OpenTK.Graphics.Color4)
        Dim vip3D As Boolean
        Dim xs3d, ys3d, zs3d, li3D As Single
        Dim lx_, li3Dr As Single
        Dim p_koor3D, p_koor3D2 As String
        Dim x10_, y10_, ly_, x20_, y20_ As Single
        Dim R3D, G3D, B3D, A3D As Byte
        Dim srd, n_m, f_start, p_regim3D As Short
        Dim n_m3D As Integer
        Dim xx3D, yy3D As Integer
        Dim j3D As Integer
        Dim fgtr3D As Integer
        ' Holds the rectangles that overlap the record being filtered, in rows 0..10000, and is
        ' refilled for each record. Columns 0-3 are X, 4-7 are Y and 8-11 are the corner
        ' elevations, the same layout as yl20_ and as nkot3 columns 10-17.
        Dim arr20(10000, 11) As Single
        ' Caches every accepted type "1" record of "3Dgm.3D$". The file is therefore read only
        ' while handling the first record that needs it, and each later record scans this array
        ' instead.
        Dim yl20_(,) As Single
        Dim xb3D, yb3D, xb20, yb20 As Single
        ' False during the endpoint and overlap merge, True during the later slope-based merge
        ' that applies only to codes 3 to 6.
        Dim n_3d20 As Boolean = False
        ' 0 while counting 3D records, 1 while loading them into yl20_, and 3 once the cache is
        ' ready. It is reset only before the record loop, so the cache lasts the whole first run.
        Dim x20 As Short = 0
        Dim i_nd0 As Boolean = False
        Dim faz, l_otm As Single
        l_otm = CSng(Val(TextBox3.Text) / 1000)
        faz = CSng(System.Math.Tan(Val(TextBox1.Text) * Math.PI / 180))
        ' Distance limit used to prune rectangles. For example, with TextBox3=500,
        ' fpans_kot_chistka-f_otmk_min=2 and TextBox1=45 (so faz=1), l_otm=(2+0.5)/1=2.5.
        l_otm = (fpans_kot_chistka - f_otmk_min + l_otm) / faz


        ' Centres the progress panel over DrawingPanel before showing it.
        Panel1.Left = CInt(DrawingPanel.Width / 2 - Panel1.Width / 2)
        Panel1.Top = CInt(DrawingPanel.Height / 2 - Panel1.Height / 2)

        pb2.Value = 0
        Panel1.Visible = True
        ToolStripButton501.Enabled = True

96:         If x10 <= 1 Then
            ' A failure to open goes to 8884; after a successful open, read errors go to 8885.
            On Error GoTo 8884
            file_kr = My.Computer.FileSystem.OpenTextFileReader(stempdir_ & "3Dgm.3k$")
            On Error GoTo 8885
        End If

304:        On Error GoTo 0
        ' During counting this ends equal to the number of records, because the "end" branch takes
        ' back its own increment.
        n1 = n1 + 1

        If x10 <= 1 Then

43:             str1 = file_kr.ReadLine
            ' Past the end of the file there is no line: a read error, as the file lacks its "end".
            If str1 Is Nothing Then GoTo 8885
            ' Version lines are skipped and read nothing further.
            If InStr(str1, "ver") >= 1 Then GoTo 43
            ' On the first run only a line ending in "w" starts a record, and anything else is
            ' skipped until one appears. On the second run every code line is accepted, because
            ' this routine wrote the file without the marker.
            If Strings.Right(str1, 1) <> "w" And str1 <> "end" And i_nd0 = False Then GoTo 43
            ' Strips the marker, so "34w" becomes the code "34".
            If Strings.Right(str1, 1) = "w" Then str1 = Strings.Left(str1, Len(str1) - 1)
            If str1 = "end" Then
                ' Trailer: two integer offsets, divided by 1000 wherever they are used.
                _limit3DXDelta = CInt(file_kr.ReadLine)
                _limit3DYDelta = CInt(file_kr.ReadLine)
                n1 = n1 - 1
                file_kr.Close()
                GoTo 5
            Else
                ' Four coordinates follow every code line: start X, start Y, end X, end Y, judging
                ' by how they pair with the X and Y deltas later.
                lx1_kot = CSng(file_kr.ReadLine)
                ly1_kot = CSng(file_kr.ReadLine)
                lx2_kot = CSng(file_kr.ReadLine)
                ly2_kot = CSng(file_kr.ReadLine)
            End If
            ' An elevation line follows only for these codes. The set differs by run because the
            ' first-run writer (label 94) appends it only for 100, 3-6 and ?666. Consuming it in
            ' every pass, counting included, keeps later reads aligned to record boundaries.
            If (Strings.Left(str1, 1) = "?" Or Val(str1) = 34 Or Val(str1) = 43 Or Val(str1) = 56 Or Val(str1) = 65 Or Val(str1) = 100 Or Val(str1) = 3 _
                Or Val(str1) = 4 Or Val(str1) = 5 Or Val(str1) = 6) And i_nd0 = False Then z_1 = CSng(file_kr.ReadLine)
            If (Val(str1) = 100 Or Val(str1) = 3 Or Val(str1) = 4 Or Val(str1) = 5 Or Val(str1) = 6 Or str1 = "?666") And i_nd0 = True Then z_1 = CSng(file_kr.ReadLine)
        End If


        If x10 = 1 Then
            ' Loads the record into slot n1; the slots were sized by the counting pass.
            str8(n1) = str1
            progl3D(n1) = lx1_kot
            progl20(n1) = ly1_kot
            str9(n1) = lx2_kot
            str10(n1) = ly2_kot
            If (Strings.Left(str1, 1) = "?" Or Val(str1) = 34 Or Val(str1) = 43 Or Val(str1) = 56 Or Val(str1) = 65 Or Val(str1) = 100 Or Val(str1) = 3 _
                Or Val(str1) = 4 Or Val(str1) = 5 Or Val(str1) = 6) And i_nd0 = False Then v_(n1) = z_1
            If (Val(str1) = 100 Or Val(str1) = 3 Or Val(str1) = 4 Or Val(str1) = 5 Or Val(str1) = 6 Or str1 = "?666") And i_nd0 = True Then v_(n1) = z_1
        End If

        Dim dl20 As Single 'проверка корректрости 2d линий

        If x10 = 2 Then

            ' Done once before the first merge pass: codes 43 and 65 become 34 and 56, so the
            ' same-code test treats each pair as one code.
            If n1 = 1 And n_3d20 = False Then
                For n3 = 1 To n_m3D
                    If str8(n3) = "43" Then str8(n3) = "34"
                    If str8(n3) = "65" Then str8(n3) = "56"
                Next n3
            End If

            ' Dropped records are never merged. In the slope pass, only kept records with codes
            ' 3-6 take part.
            If (invis(n1) = False) And n_3d20 = False Then GoTo 5
            If ((n_3d20 = True) And ((invis(n1) = False) Or (str8(n1) <> "3" And str8(n1) <> "4" And str8(n1) <> "5" And str8(n1) <> "6"))) Then GoTo 5

9491:           If n_3d20 = False Then
                ' Compares n1 with each later kept record of the same code, using a tolerance of
                ' 0.004. Any join or extension restarts the scan at 9491, because n1's new
                ' endpoints may now touch records already passed over.
                For n3 = n1 + 1 To n_m3D
                    If str8(n1) <> str8(n3) Then GoTo 949
                    If invis(n3) = False Then GoTo 949
                    ' n3 ends where n1 starts and both run in the same X and Y direction, so n1
                    ' takes n3's start and n3 is dropped. Example: n3 (0,0)-(1,0) and n1
                    ' (1,0)-(2,0) give n1 (0,0)-(2,0).
                    If Math.Abs(progl3D(n1) - str9(n3)) < 0.004 And Math.Abs(progl20(n1) - str10(n3)) < 0.004 _
                    And Math.Sign(str9(n1) - progl3D(n1)) = Math.Sign(str9(n3) - progl3D(n3)) And Math.Sign(str10(n1) - progl20(n1)) = Math.Sign(str10(n3) - progl20(n3)) Then
                        progl3D(n1) = progl3D(n3)
                        progl20(n1) = progl20(n3)
                        invis(n3) = False
                        GoTo 9491
                    End If
                    ' Mirror case: n3 starts where n1 ends, so n1 takes n3's end.
                    If Math.Abs(str9(n1) - progl3D(n3)) < 0.004 And Math.Abs(str10(n1) - progl20(n3)) < 0.004 _
                    And Math.Sign(str9(n1) - progl3D(n1)) = Math.Sign(str9(n3) - progl3D(n3)) And Math.Sign(str10(n1) - progl20(n1)) = Math.Sign(str10(n3) - progl20(n3)) Then
                        str9(n1) = str9(n3)
                        str10(n1) = str10(n3)
                        invis(n3) = False
                        GoTo 9491
                    End If
                    ' All four Y values agree, so both are horizontal on one line. A partial
                    ' overlap stretches n1, and full containment drops n3 and moves on without a
                    ' restart. Example: n1 X 2..5 and n3 X 1..3 give 2<=3 and 2>1, so n1 starts at
                    ' 1.
                    If Math.Abs(progl20(n1) - str10(n1)) < 0.004 And Math.Abs(progl20(n1) - progl20(n3)) < 0.004 And Math.Abs(progl20(n1) - str10(n3)) < 0.004 Then
                        If progl3D(n1) <= str9(n3) And progl3D(n1) > progl3D(n3) Then
                            progl3D(n1) = progl3D(n3)
                            invis(n3) = False
                            GoTo 9491
                        End If
                        If str9(n1) >= progl3D(n3) And str9(n1) < str9(n3) Then
                            str9(n1) = str9(n3)
                            invis(n3) = False
                            GoTo 9491
                        End If
                        If progl3D(n1) <= progl3D(n3) And str9(n1) >= str9(n3) Then
                            invis(n3) = False
                            GoTo 949
                        End If
                    End If
                    ' Same overlap rules along Y for vertical records on one X. Here the
                    ' containment case simply continues with the next n3.
                    If Math.Abs(progl3D(n1) - str9(n1)) < 0.004 And Math.Abs(progl3D(n1) - progl3D(n3)) < 0.004 And Math.Abs(progl3D(n1) - str9(n3)) < 0.004 Then
                        If progl20(n1) <= str10(n3) And progl20(n1) > progl20(n3) Then
                            progl20(n1) = progl20(n3)
                            invis(n3) = False
                            GoTo 9491
                        End If
                        If str10(n1) >= progl20(n3) And str10(n1) < str10(n3) Then
                            str10(n1) = str10(n3)
                            invis(n3) = False
                            GoTo 9491
                        End If
                        If progl20(n1) <= progl20(n3) And str10(n1) >= str10(n3) Then
                            invis(n3) = False
                        End If
                    End If
949:                Next n3
            End If

            ' Joins endpoints of slope edges (codes 3-6) that agree on one axis but are offset on
            ' the other by faz times their elevation difference, within 0.004; both endpoints move
            ' to the midpoint. Example: faz=1, v_ 10.0 and 10.5, progl20(n1)=2.0, str10(n3)=1.5
            ' give dl20=0.5, so both become 1.75.
            If n_3d20 = True Then

                For n3 = n1 + 1 To n_m3D
                    If (str8(n1) <> str8(n3)) Or (invis(n3) = False) Or (str8(n3) <> "3" And str8(n3) <> "4" And str8(n3) <> "5" And str8(n3) <> "6") Then GoTo 567

                    dl20 = System.Math.Abs(progl20(n1) - str10(n3))
                    If Math.Abs(progl3D(n1) - str9(n3)) < 0.004 And dl20 > 0.004 And Math.Abs(v_(n1) - v_(n3)) > 0.001 _
                        And Math.Abs(dl20 - faz * Math.Abs(v_(n1) - v_(n3))) < 0.004 Then
                        If progl20(n1) > str10(n3) Then
                            progl20(n1) = progl20(n1) - dl20 / 2
                            str10(n3) = progl20(n1)
                        Else
                            progl20(n1) = progl20(n1) + dl20 / 2
                            str10(n3) = progl20(n1)
                        End If
                    End If

                    ' Same rule for n1's end against n3's start, offset along Y.
                    dl20 = System.Math.Abs(str10(n1) - progl20(n3))
                    If Math.Abs(str9(n1) - progl3D(n3)) < 0.004 And dl20 > 0.004 And Math.Abs(v_(n1) - v_(n3)) > 0.001 _
                        And Math.Abs(dl20 - faz * Math.Abs(v_(n1) - v_(n3))) < 0.004 Then
                        If str10(n1) > progl20(n3) Then
                            str10(n1) = str10(n1) - dl20 / 2
                            progl20(n3) = str10(n1)
                        Else
                            str10(n1) = str10(n1) + dl20 / 2
                            progl20(n3) = str10(n1)
                        End If
                    End If

                    ' Same rule with the offset along X while the Y values agree.
                    dl20 = System.Math.Abs(progl3D(n1) - str9(n3))
                    If Math.Abs(progl20(n1) - str10(n3)) < 0.004 And dl20 > 0.004 And Math.Abs(v_(n1) - v_(n3)) > 0.001 _
                        And Math.Abs(dl20 - faz * Math.Abs(v_(n1) - v_(n3))) < 0.004 Then
                        If progl3D(n1) > str9(n3) Then
                            progl3D(n1) = progl3D(n1) - dl20 / 2
                            str9(n3) = progl3D(n1)
                        Else
                            progl3D(n1) = progl3D(n1) + dl20 / 2
                            str9(n3) = progl3D(n1)
                        End If
                    End If

                    ' Same rule along X for n1's end against n3's start.
                    dl20 = System.Math.Abs(str9(n1) - progl3D(n3))
                    If Math.Abs(str10(n1) - progl20(n3)) < 0.004 And dl20 > 0.004 And Math.Abs(v_(n1) - v_(n3)) > 0.001 _
                        And Math.Abs(dl20 - faz * Math.Abs(v_(n1) - v_(n3))) < 0.004 Then
                        If str9(n1) > progl3D(n3) Then
                            str9(n1) = str9(n1) - dl20 / 2
                            progl3D(n3) = str9(n1)
                        Else
                            str9(n1) = str9(n1) + dl20 / 2
                            progl3D(n3) = str9(n1)
                        End If
                    End If

567:                Next n3
            End If

        End If

        ' While counting or loading, loop back for the next record. After filtering, go to the
        ' write step; otherwise let 8966 decide.
        If x10 <= 1 Then GoTo 304
        If x10 >= 3 Then GoTo 305
5:          GoTo 8966

305:        On Error GoTo 1
        ' Label 1 resumes past a failed Kill, such as a missing file, so the writer then opens an
        ' empty file even though it is in append mode.
        Kill(stempdir_ & "3Dgm.3k$")
        On Error GoTo 56
        file_k = My.Computer.FileSystem.OpenTextFileWriter(stempdir_ & "3Dgm.3k$", True)

        ' The progress bar advances once per record of the filter loop.
        pb2.Maximum = n_m3D
        Panel1.Refresh()
        Label10.Refresh()
        ' x20 is reset only here, so the 3D file is read at most twice in this run.
        x20 = 0
        j3D = 0

        For n3 = 1 To n_m3D
            pb2.Value = n3

            ' Only codes starting with "?" and the codes 34/43/56/65 are tested against
            ' rectangles. Every other record goes straight to 94 and is written if still kept.
            If Strings.Left(str8(n3), 1) <> "?" And str8(n3) <> "34" And str8(n3) <> "43" And str8(n3) <> "56" And str8(n3) <> "65" Then GoTo 94

            ' Records whose code is longer than two characters start out dropped, so none of them
            ' is written whole at 94.
            If Len(str8(n3)) > 2 Then invis(n3) = False

            n4 = 0 'запись коорд-т отбор. строк
            n5 = 0 'взятие значений коорд-т от метки под котлованом
            ' Once the cache exists, go straight to the rectangle scan.
            If x20 = 3 Then GoTo 302
100:            On Error GoTo 88841
            If x20 > 1 Then GoTo 23
101:
            ' Opened twice in total: once to count type "1" records and once, via 101, to load
            ' them.
            file_r = My.Computer.FileSystem.OpenTextFileReader(stempdir_ & "3Dgm.3D$")

95:             str1 = file_r.ReadLine
            ' The first "end" closes the counting pass and sizes yl20_. The second closes the load
            ' pass, sets n8 to the number of stored rows and starts the scan.
            If str1 = "end" Then
                file_r.Close()
                If x20 = 0 Then
                    x20 = 1
                    ReDim yl20_(n4, 11)
                    n4 = 0
                    GoTo 101
                End If
                If x20 = 1 Then
                    x20 = 3
                    n8 = n4
                    n4 = 0
                    n5 = 0

                    GoTo 302
                End If
            End If
            ' Skips lines until a record of type 1, 2 or 3 begins.
            If str1 <> "1" And str1 <> "2" And str1 <> "3" Then GoTo 95
23:             If str1 = "1" Then
                ' Type "1" corners are read twice. The second group overwrites the first and
                ' attaches an elevation to each corner: (12,16) gets xs3d, (13,17) gets ys3d,
                ' (10,14) gets zs3d and (11,15) gets li3D. Columns 10-13 are X and 14-17 are Y.
                nkot3(1, 10) = CSng(file_r.ReadLine)
                nkot3(1, 14) = CSng(file_r.ReadLine)
                z3D = CSng(file_r.ReadLine)
                nkot3(1, 11) = CSng(file_r.ReadLine)
                nkot3(1, 15) = CSng(file_r.ReadLine)
                z3D = CSng(file_r.ReadLine)
                nkot3(1, 12) = CSng(file_r.ReadLine)
                nkot3(1, 16) = CSng(file_r.ReadLine)
                z3D = CSng(file_r.ReadLine)
                nkot3(1, 13) = CSng(file_r.ReadLine)
                nkot3(1, 17) = CSng(file_r.ReadLine)
                z3D = CSng(file_r.ReadLine)
                nkot3(1, 12) = CSng(file_r.ReadLine)
                nkot3(1, 16) = CSng(file_r.ReadLine)
                xs3d = CSng(file_r.ReadLine)
                nkot3(1, 13) = CSng(file_r.ReadLine)
                nkot3(1, 17) = CSng(file_r.ReadLine)
                ys3d = CSng(file_r.ReadLine)
                nkot3(1, 10) = CSng(file_r.ReadLine)
                nkot3(1, 14) = CSng(file_r.ReadLine)
                zs3d = CSng(file_r.ReadLine)
                nkot3(1, 11) = CSng(file_r.ReadLine)
                nkot3(1, 15) = CSng(file_r.ReadLine)
                li3D = CSng(file_r.ReadLine)
                ' The remaining fields are read to keep the line position; the colour goes into
                ' col3D.
                col3D.R = CSng(file_r.ReadLine)
                col3D.G = CSng(file_r.ReadLine)
                col3D.B = CSng(file_r.ReadLine)
                col3D.A = CSng(file_r.ReadLine)
                vip3D = CBool(file_r.ReadLine)
                li3Dr = CSng(file_r.ReadLine)
                p_koor3D = file_r.ReadLine
                str2 = file_r.ReadLine
                p_regim3D = CShort(Val(str2))
                str2 = file_r.ReadLine
                ' A str3 line is present only when str2 is not "f".
                If str2 <> "f" Then str3 = file_r.ReadLine
                ' Records whose p_koor3D or str2 ends in "-", or whose str2 is "f", are skipped
                ' entirely.
                If Strings.Right(p_koor3D, 1) = "-" Or Strings.Right(str2, 1) = "-" Or str2 = "f" Then GoTo 95
                ' For two-character "?" codes, records with coinciding X or Y corners are skipped.
                ' The test uses str8(n3) of whichever record is being handled when the file is
                ' read.
                If Len(str8(n3)) = 2 And Strings.Left(str8(n3), 1) = "?" Then
                    If nkot3(1, 10) = nkot3(1, 11) Or nkot3(1, 10) = nkot3(1, 13) Then GoTo 95
                    If nkot3(1, 12) = nkot3(1, 11) Or nkot3(1, 12) = nkot3(1, 13) Then GoTo 95
                    If nkot3(1, 14) = nkot3(1, 16) Or nkot3(1, 14) = nkot3(1, 17) Then GoTo 95
                    If nkot3(1, 15) = nkot3(1, 16) Or nkot3(1, 15) = nkot3(1, 17) Then GoTo 95
                End If
                ' The counting pass only counts; the load pass stores the record through 493.
                If x20 = 0 Then GoTo 309
                If x20 = 1 Then GoTo 493
            Else
                GoTo 42
            End If

302:            xb3D = CSng(progl3D(n3) + _limit3DXDelta / 1000)
            ' xb3D and yb3D are the start and end X, and xb20 and yb20 the start and end Y, all
            ' shifted by the deltas.
            yb3D = CSng(str9(n3) + _limit3DXDelta / 1000)
            xb20 = CSng(progl20(n3) + _limit3DYDelta / 1000)
            yb20 = CSng(str10(n3) + _limit3DYDelta / 1000)
            'n5 = номер строки выборки
            If yl20_(n5, 1) - yb3D > l_otm And yl20_(n5, 3) - yb3D > l_otm Then n5 = n8 : GoTo 3563
            ' A row lying more than l_otm away on the far side of the line, on any axis, is
            ' skipped. The test just before this one also sets n5 to n8, so the scan stops after
            ' that row.
            If xb3D - yl20_(n5, 0) > l_otm And xb3D - yl20_(n5, 2) > l_otm Then GoTo 3563
            If yl20_(n5, 6) - yb20 > l_otm And yl20_(n5, 7) - yb20 > l_otm Then GoTo 3563
            If xb20 - yl20_(n5, 4) > l_otm And xb20 - yl20_(n5, 5) > l_otm Then GoTo 3563

            ' Loads cached row n5 into nkot3 and the four corner elevations.
            nkot3(1, 10) = yl20_(n5, 0)
            nkot3(1, 14) = yl20_(n5, 4)
            nkot3(1, 11) = yl20_(n5, 1)
            nkot3(1, 15) = yl20_(n5, 5)
            nkot3(1, 12) = yl20_(n5, 2)
            nkot3(1, 16) = yl20_(n5, 6)
            nkot3(1, 13) = yl20_(n5, 3)
            nkot3(1, 17) = yl20_(n5, 7)
            xs3d = yl20_(n5, 8)
            ys3d = yl20_(n5, 9)
            zs3d = yl20_(n5, 10)
            li3D = yl20_(n5, 11)
            ' Makes the quad axis-aligned. 10 and 12 take the smaller X, 11 and 13 the larger X,
            ' 14 and 15 the smaller Y, and 16 and 17 the larger Y, and each moved corner takes the
            ' elevation of the corner it copied. Example: 10=1.0 and 12=0.9 make both 0.9 and set
            ' zs3d=xs3d.
            If Len(str8(n3)) = 4 Or Len(str8(n3)) = 2 Then
                If nkot3(1, 10) <> nkot3(1, 12) Then
                    If nkot3(1, 12) < nkot3(1, 10) Then
                        nkot3(1, 10) = nkot3(1, 12)
                        zs3d = xs3d
                    End If
                    If nkot3(1, 10) < nkot3(1, 12) Then
                        nkot3(1, 12) = nkot3(1, 10)
                        xs3d = zs3d
                    End If
                End If
                If nkot3(1, 11) <> nkot3(1, 13) Then
                    If nkot3(1, 13) > nkot3(1, 11) Then
                        nkot3(1, 11) = nkot3(1, 13)
                        li3D = ys3d
                    End If
                    If nkot3(1, 11) > nkot3(1, 13) Then
                        nkot3(1, 13) = nkot3(1, 11)
                        ys3d = li3D
                    End If
                End If
                If nkot3(1, 14) <> nkot3(1, 15) Then
                    If nkot3(1, 15) < nkot3(1, 14) Then
                        nkot3(1, 14) = nkot3(1, 15)
                        zs3d = li3D
                    End If
                    If nkot3(1, 14) < nkot3(1, 15) Then
                        nkot3(1, 15) = nkot3(1, 14)
                        li3D = zs3d
                    End If
                End If
                If nkot3(1, 16) <> nkot3(1, 17) Then
                    If nkot3(1, 17) > nkot3(1, 16) Then
                        nkot3(1, 16) = nkot3(1, 17)
                        xs3d = ys3d
                    End If
                    If nkot3(1, 16) > nkot3(1, 17) Then
                        nkot3(1, 17) = nkot3(1, 16)
                        ys3d = xs3d
                    End If
                End If
            End If
            ' A vertical line keeps the rectangle when the rectangle's X range reaches the line's
            ' X and its Y range overlaps the line's Y span in any of the four listed ways, all
            ' within 0.003.
            If progl3D(n3) = str9(n3) Then 'вертикальная линия
                If (Math.Abs(xb3D - nkot3(1, 10)) <= 0.003 Or Math.Abs(xb3D - nkot3(1, 11)) <= 0.003 Or nkot3(1, 10) <= xb3D + 0.003 And nkot3(1, 11) >= yb3D - 0.003) _
                And (nkot3(1, 14) <= xb20 + 0.003 And nkot3(1, 16) >= yb20 - 0.003 Or nkot3(1, 14) >= xb20 - 0.003 And nkot3(1, 16) <= yb20 + 0.003 Or nkot3(1, 14) >= xb20 - 0.003 And nkot3(1, 14) <= yb20 + 0.003 _
                Or nkot3(1, 16) >= xb20 - 0.003 And nkot3(1, 16) <= yb20 + 0.003) Then GoTo 493
            End If

            ' Same test for a horizontal line with the axes swapped.
            If progl20(n3) = str10(n3) Then  'горизонтальная линия
                If (Math.Abs(xb20 - nkot3(1, 14)) <= 0.003 Or Math.Abs(xb20 - nkot3(1, 16)) <= 0.003 Or nkot3(1, 14) <= xb20 + 0.003 And nkot3(1, 16) >= yb20 - 0.003) _
                And (nkot3(1, 10) <= xb3D + 0.003 And nkot3(1, 11) >= yb3D - 0.003 Or nkot3(1, 10) >= xb3D - 0.003 And nkot3(1, 11) <= yb3D + 0.003 Or nkot3(1, 10) >= xb3D - 0.003 And nkot3(1, 10) <= yb3D + 0.003 Or nkot3(1, 11) >= xb3D - 0.003 And nkot3(1, 11) <= yb3D + 0.003) Then GoTo 493
            End If
3563:           If x20 = 3 And n5 < n8 Then n5 = n5 + 1 : GoTo 302
            ' The last cached row has been scanned, so evaluate the collected rectangles.
            If x20 = 3 And n5 = n8 Then GoTo 944
493:            If x20 = 3 Then
                ' arr20 has rows 0..10000, so the limit check stops the routine instead of
                ' overflowing it.
                If n4 = 10001 Then
                    MsgBox("Превышено предельное количество элементов !", MsgBoxStyle.Critical, "Котлован 2D")
                    file_r.Close()
                    file_k.Close()
                    Panel1.Visible = False
                    Exit Sub
                End If

                arr20(n4, 0) = nkot3(1, 10)
                arr20(n4, 4) = nkot3(1, 14)
                arr20(n4, 1) = nkot3(1, 11)
                arr20(n4, 5) = nkot3(1, 15)
                arr20(n4, 2) = nkot3(1, 12)
                arr20(n4, 6) = nkot3(1, 16)
                arr20(n4, 3) = nkot3(1, 13)
                arr20(n4, 7) = nkot3(1, 17)
                arr20(n4, 8) = xs3d
                arr20(n4, 9) = ys3d
                arr20(n4, 10) = zs3d
                arr20(n4, 11) = li3D

                ' Moves to the next cached row and the next arr20 slot.
                If x20 = 3 And n5 < n8 Then
                    n5 = n5 + 1
                    n4 = n4 + 1
                    GoTo 302
                ElseIf x20 = 3 And n5 = n8 Then
                    GoTo 944
                End If

            Else
                ' In the load pass, a row equal to the one stored just before it is skipped. n8
                ' can therefore be smaller than the count from the counting pass.
                If n4 > 0 Then
                    If yl20_(n4 - 1, 0) = nkot3(1, 10) And yl20_(n4 - 1, 4) = nkot3(1, 14) And yl20_(n4 - 1, 1) = nkot3(1, 11) And yl20_(n4 - 1, 5) = nkot3(1, 15) _
                    And yl20_(n4 - 1, 2) = nkot3(1, 12) And yl20_(n4 - 1, 6) = nkot3(1, 16) And yl20_(n4 - 1, 3) = nkot3(1, 13) And yl20_(n4 - 1, 7) = nkot3(1, 17) Then GoTo 95
                End If
                yl20_(n4, 0) = nkot3(1, 10)
                yl20_(n4, 4) = nkot3(1, 14)
                yl20_(n4, 1) = nkot3(1, 11)
                yl20_(n4, 5) = nkot3(1, 15)
                yl20_(n4, 2) = nkot3(1, 12)
                yl20_(n4, 6) = nkot3(1, 16)
                yl20_(n4, 3) = nkot3(1, 13)
                yl20_(n4, 7) = nkot3(1, 17)
                yl20_(n4, 8) = xs3d
                yl20_(n4, 9) = ys3d
                yl20_(n4, 10) = zs3d
                yl20_(n4, 11) = li3D
            End If
309:            n4 = n4 + 1


            GoTo 95

42:             If str1 = "2" Then
                ' Type "2" and "3" records are read field by field only to step past their lines.
                x10_ = CSng(file_r.ReadLine)
                y10_ = CSng(file_r.ReadLine)
                ys3d = CSng(file_r.ReadLine)
                lx_ = CSng(file_r.ReadLine)
                ly_ = CSng(file_r.ReadLine)
                z3D = CSng(file_r.ReadLine)
                x20_ = CSng(file_r.ReadLine)
                y20_ = CSng(file_r.ReadLine)
                xs3d = CSng(file_r.ReadLine)
                R3D = CByte(file_r.ReadLine)
                G3D = CByte(file_r.ReadLine)
                B3D = CByte(file_r.ReadLine)
                A3D = CByte(file_r.ReadLine)
                vip3D = CBool(file_r.ReadLine)
                li3Dr = CSng(file_r.ReadLine)
                p_koor3D2 = file_r.ReadLine
                str2 = file_r.ReadLine
                GoTo 95
            ElseIf str1 = "3" Then
                On Error GoTo 0
                x10_ = CSng(file_r.ReadLine)
                y10_ = CSng(file_r.ReadLine)
                ys3d = CSng(file_r.ReadLine)
                lx_ = CSng(file_r.ReadLine)
                ly_ = CSng(file_r.ReadLine)
                z3D = CSng(file_r.ReadLine)
                R3D = CByte(file_r.ReadLine)
                G3D = CByte(file_r.ReadLine)
                B3D = CByte(file_r.ReadLine)
                A3D = CByte(file_r.ReadLine)
                xs3d = CSng(file_r.ReadLine)
                li3Dr = CSng(file_r.ReadLine)
                p_koor3D2 = file_r.ReadLine
                GoTo 95
            End If
            If InStr(str1, "ver") >= 1 Then GoTo 95
944:            'случай, когда не найдено ни одного отсечения
            ' No rectangle overlaps this record, so it is not written at all.
            If n4 = 0 Then
                GoTo 344
            End If

            ' For two-character codes, the first rectangle that contains a probe point beside the
            ' line decides. The probe sits 0.003 across the line, in direction srd set by the
            ' code, at the middle of the line's length.
            If Len(str8(n3)) = 2 Then
                For n6 = 0 To n4 - 1
                    nkot3(1, 10) = arr20(n6, 0)
                    nkot3(1, 14) = arr20(n6, 4)
                    nkot3(1, 11) = arr20(n6, 1)
                    nkot3(1, 15) = arr20(n6, 5)
                    nkot3(1, 12) = arr20(n6, 2)
                    nkot3(1, 16) = arr20(n6, 6)
                    nkot3(1, 13) = arr20(n6, 3)
                    nkot3(1, 17) = arr20(n6, 7)
                    xs3d = arr20(n6, 8)
                    ys3d = arr20(n6, 9)
                    zs3d = arr20(n6, 10)
                    li3D = arr20(n6, 11)
                    ' Example: a vertical "?2" line at X=5.000 with a zero delta probes X=4.997.
                    ' That X must lie strictly between columns 10 and 11, and the midpoint Y
                    ' strictly between columns 14 and 16.
                    If progl3D(n3) = str9(n3) Then 'вертикальная 2d линия котлована
                        If str8(n3) = "?2" Or str8(n3) = "?4" Or str8(n3) = "34" Then
                            srd = 1
                        Else
                            srd = -1
                        End If
                        If (progl3D(n3) + _limit3DXDelta / 1000) - 0.003 * srd > nkot3(1, 10) And (progl3D(n3) + _limit3DXDelta / 1000) - 0.003 * srd < nkot3(1, 11) _
                        And (progl20(n3) + str10(n3)) / 2 + _limit3DYDelta / 1000 < nkot3(1, 16) And (progl20(n3) + str10(n3)) / 2 + _limit3DYDelta / 1000 > nkot3(1, 14) Then GoTo 93
                    End If
                    If progl20(n3) = str10(n3) Then 'горизонтальная 2d линия котлована
                        If str8(n3) = "?2" Or str8(n3) = "?1" Or str8(n3) = "65" Then
                            srd = 1
                        Else
                            srd = -1
                        End If
                        If (progl20(n3) + _limit3DYDelta / 1000) - 0.003 * srd > nkot3(1, 14) And (progl20(n3) + _limit3DYDelta / 1000) - 0.003 * srd < nkot3(1, 16) _
                                And (progl3D(n3) + str9(n3)) / 2 + _limit3DXDelta / 1000 > nkot3(1, 10) And (progl3D(n3) + str9(n3)) / 2 + _limit3DXDelta / 1000 < nkot3(1, 11) Then GoTo 93
                    End If
                    GoTo 9771

93:                     If Strings.Left(str8(n3), 1) = "?" Then
                        ' A "?" record is kept only when the rectangle is flat at the line's
                        ' elevation, meaning all four corners are equal and within 0.001 of v_.
                        If Math.Abs(v_(n3) - li3D) > 0.001 Then GoTo 97
                        If li3D <> xs3d Or li3D <> ys3d Or li3D <> zs3d Then GoTo 97
                        If xs3d <> ys3d Or xs3d <> zs3d Then GoTo 97
                        If ys3d <> zs3d Then GoTo 97

                        invis(n3) = True
                        GoTo 94
                    End If

                    ' The other codes are dropped when their elevation is below the rectangle
                    ' corner tied to that code.
                    If v_(n3) < zs3d And str8(n3) = "34" Then GoTo 97
                    If v_(n3) < li3D And str8(n3) = "43" Then GoTo 97
                    If v_(n3) < ys3d And str8(n3) = "56" Then GoTo 97
                    If v_(n3) < li3D And str8(n3) = "65" Then GoTo 97

                    invis(n3) = True
                    GoTo 94
97:                     invis(n3) = False
                    GoTo 94
9771:               Next n6
                invis(n3) = False
            End If

            ' Side pieces are walked in 0.001 steps over integer thousandths xx3D..yy3D. Only the
            ' stretches covered by rectangles that are flat at v_ are written, each as its own
            ' record.
            If str8(n3) = "?333" Or str8(n3) = "?444" Or str8(n3) = "?555" Or str8(n3) = "?666" Then 'боковая отрезанная часть 3d коридора
                If str8(n3) = "?444" Or str8(n3) = "?333" Then
                    ' ?444 and ?333 walk along Y, and ?555 and ?666 along X. Example: Y 1.000 to
                    ' 1.010 with a zero delta gives positions 1000..1010.
                    xx3D = CInt((progl20(n3) + _limit3DYDelta / 1000) * 1000)
                    yy3D = CInt((str10(n3) + _limit3DYDelta / 1000) * 1000)
                End If
                If str8(n3) = "?555" Or str8(n3) = "?666" Then
                    xx3D = CInt((progl3D(n3) + _limit3DXDelta / 1000) * 1000)
                    yy3D = CInt((str9(n3) + _limit3DXDelta / 1000) * 1000)
                End If
                ' n_m: 0 idle, 1 run started, 2 non-flat cover seen before any run, 3 run started
                ' after that, 4 run ended by non-flat cover. n2 keeps the run's start position.
                f_start = 0
                n_m = 0
                For fgtr3D = xx3D To yy3D
                    For n6 = 0 To n4 - 1
                        nkot3(1, 10) = arr20(n6, 0)
                        nkot3(1, 14) = arr20(n6, 4)
                        nkot3(1, 11) = arr20(n6, 1)
                        nkot3(1, 15) = arr20(n6, 5)
                        nkot3(1, 12) = arr20(n6, 2)
                        nkot3(1, 16) = arr20(n6, 6)
                        nkot3(1, 13) = arr20(n6, 3)
                        nkot3(1, 17) = arr20(n6, 7)
                        xs3d = arr20(n6, 8)
                        ys3d = arr20(n6, 9)
                        zs3d = arr20(n6, 10)
                        li3D = arr20(n6, 11)
                        ' srd stays 0 for ?555 and ?666, which skip this branch and are handled
                        ' after label 484.
                        srd = 0
                        If str8(n3) = "?444" Then srd = 1
                        If str8(n3) = "?333" Then srd = -1
                        If srd = 0 Then
                        Else
                            ' The probe sits 0.003 across the line and must fall inside the
                            ' rectangle's X range. The walk position must fall inside its Y range,
                            ' with a margin of 0.0005.
                            If progl3D(n3) + _limit3DXDelta / 1000 + 0.003 * srd > nkot3(1, 10) And progl3D(n3) + _limit3DXDelta / 1000 + 0.003 * srd < nkot3(1, 11) _
                                   And fgtr3D / 1000 <= nkot3(1, 16) + 0.0005 And fgtr3D / 1000 >= nkot3(1, 14) - 0.0005 Then
                                f_start = 1
                                If Math.Abs(v_(n3) - li3D) > 0.001 Then GoTo 977
                                If li3D <> xs3d Or li3D <> ys3d Or li3D <> zs3d Then GoTo 977
                                If xs3d <> ys3d Or xs3d <> zs3d Then GoTo 977
                                If ys3d <> zs3d Then GoTo 977
                                invis(n3) = True
                                ' Records the start position of a flat run.
                                If n_m = 0 Then n2 = fgtr3D : n_m = 1
                                If n_m = 2 Then n2 = fgtr3D : n_m = 3
                                GoTo 978
                            End If
                            ' This rectangle does not cover the position; try the next one.
                            GoTo 546
977:                            If n_m = 0 Then n_m = 2
                            ' Non-flat cover closes an open run (state 4) or records that non-flat
                            ' cover came first (state 2).
                            If n_m = 1 Or n_m = 3 Then n_m = 4
                            GoTo 978
                        End If

484:                        If str8(n3) = "?555" Then srd = 1
                        If str8(n3) = "?666" Then srd = -1
                        xb20 = CSng(progl20(n3) + _limit3DYDelta / 1000)
                        yb20 = CSng(str10(n3) + _limit3DYDelta / 1000)
                        ' Same probe with the axes swapped: across in Y and along X.
                        If xb20 + 0.003 * srd > nkot3(1, 14) And xb20 + 0.003 * srd < nkot3(1, 16) And fgtr3D / 1000 <= nkot3(1, 11) + 0.0005 And fgtr3D / 1000 >= nkot3(1, 10) - 0.0005 Then
                            f_start = 1
                            If Math.Abs(v_(n3) - li3D) > 0.001 Then GoTo 9777
                            If li3D <> xs3d Or li3D <> ys3d Or li3D <> zs3d Then GoTo 9777
                            If xs3d <> ys3d Or xs3d <> zs3d Then GoTo 9777
                            If ys3d <> zs3d Then GoTo 9777
                            invis(n3) = True
                            If n_m = 0 Then n2 = fgtr3D : n_m = 1
                            If n_m = 2 Then n2 = fgtr3D : n_m = 3
                            GoTo 978
                        End If
                        GoTo 546
9777:                       If n_m = 0 Then n_m = 2
                        If n_m = 1 Or n_m = 3 Then n_m = 4
                        GoTo 978

546:                    Next n6
                    ' No rectangle covered this position while idle, so stop walking this line.
                    If n_m = 0 Then Exit For

978:                    If n_m = 4 Or ((n_m = 1 Or n_m = 3) And fgtr3D = yy3D) Then
                        ' Writes a segment when a run is closed by non-flat cover, ending at that
                        ' position, or when a run reaches the last position. Positions are turned
                        ' back into coordinates by dividing by 1000 and subtracting the delta.
                        file_k.WriteLine(str8(n3))
                        If str8(n3) = "?444" Or str8(n3) = "?333" Then
                            file_k.WriteLine(progl3D(n3))
                            file_k.WriteLine((n2 / 1000) - _limit3DYDelta / 1000)
                            file_k.WriteLine(str9(n3))
                            file_k.WriteLine((fgtr3D / 1000) - _limit3DYDelta / 1000)
                        Else
                            file_k.WriteLine((n2 / 1000) - _limit3DXDelta / 1000)
                            file_k.WriteLine(progl20(n3))
                            file_k.WriteLine((fgtr3D / 1000) - _limit3DXDelta / 1000)
                            file_k.WriteLine(str10(n3))
                            If str8(n3) = "?666" Then
                                file_k.WriteLine(v_(n3))
                            End If
                        End If
                        ' Resets the state so a later flat run on the same line can start a new
                        ' segment.
                        n_m = 0
                    End If
                Next fgtr3D
656:                GoTo 344
            End If

94:             If invis(n3) = True Then 'пишем все строки котлована после проверки их отличия от р-ров метки
                ' Kept records are written whole, with the elevation only for the codes the
                ' second-run reader expects it for.
                file_k.WriteLine(str8(n3))
                file_k.WriteLine(progl3D(n3))
                file_k.WriteLine(progl20(n3))
                file_k.WriteLine(str9(n3))
                file_k.WriteLine(str10(n3))
                If str8(n3) = "100" Or str8(n3) = "3" Or str8(n3) = "4" Or str8(n3) = "5" Or str8(n3) = "6" Or str8(n3) = "?666" Then
                    file_k.WriteLine(v_(n3))
                End If
            End If
344:        Next n3

        ' The trailer mirrors what the reader expects after "end".
        file_k.WriteLine("end")
        file_k.WriteLine(_limit3DXDelta)
        file_k.WriteLine(_limit3DYDelta)
        file_k.Close()
        ' Restarts from 96 as the second run, rereading the file just written.
        i_nd0 = True
        x10 = 0
        n1 = 0
        On Error GoTo 0
        GoTo 96

8966:       If x10 = 1 And i_nd0 = False Then
            ' First run loaded, so go to the filter step. Second run loaded, so start the merge
            ' pass at record 1.
            x10 = 3
            GoTo 305
        ElseIf x10 = 1 And i_nd0 = True Then
            x10 = 2
            n1 = 0
            GoTo 304
        ElseIf x10 = 0 And n1 > 0 Then 'равно  n1=число строк
            x10 = 1
            ' The count is known; the arrays are sized 0..n1 and slot 0 is not used.
            n_m3D = n1
            ReDim invis(n1)
            ReDim str8(n1)

            ReDim progl3D(n1)
            ReDim str9(n1)
            ReDim progl20(n1)
            ReDim str10(n1)
            ReDim v_(n1)

            For n1 = 1 To n_m3D
                ' Every record starts out kept.
                invis(n1) = True
            Next
            n1 = 0
            GoTo 96
        ElseIf x10 = 2 Then
            ' Records 1..n_m3D-1 are processed; the last one has no later record to compare with.
            If n1 < n_m3D - 1 Then GoTo 304
            If n_3d20 = False Then
                n_3d20 = True
                n1 = 0
                GoTo 304
            End If

            ' Final write: the kept records, then a summary block, then file details and the
            ' deltas.
            On Error GoTo 1
            Kill(stempdir_ & "3dgm.3k$")
            On Error GoTo 56
            file_k = My.Computer.FileSystem.OpenTextFileWriter(stempdir_ & "3dgm.3k$", True)
            On Error GoTo 57

            For n1 = 1 To n_m3D
                If invis(n1) = False Then GoTo 34
                file_k.WriteLine(str8(n1))
                file_k.WriteLine(progl3D(n1))
                file_k.WriteLine(progl20(n1))
                file_k.WriteLine(str9(n1))
                file_k.WriteLine(str10(n1))
                ' In the final file only 100 and ?666 keep their elevation line.
                If str8(n1) = "100" Or str8(n1) = "?666" Then
                    file_k.WriteLine(v_(n1))
                End If
34:             Next
            file_k.WriteLine("end")

            str1 = ""
            ' Each extra value becomes "label = value" formatted with "0.0###", so 2.5 shows as
            ' "2.5" and 1.23456 as "1.2346". Lines end in CR LF and are followed by the total.
            For n1 = 0 To _extraCount - 1
                str1 = str1 + _extraLabels(n1) + " = " + (Format(_extraValues(n1), "0.0###")) + vbCr + vbLf
                sum1 = sum1 + _extraValues(n1)
            Next
            str1 = str1 + vbCr + vbLf + "Итого: " + (Format(sum1, "0.0###")) + vbCr + vbLf
            file_k.WriteLine(str1)

            file_k.WriteLine("end")
            Dim Info54d As System.IO.FileInfo
            ' Stores the last write time and length of "3dgm.d$$" next to the deltas.
            Info54d = New System.IO.FileInfo(stempdir_ & "3dgm.d$$")
            file_k.WriteLine(System.IO.File.GetLastWriteTime(stempdir_ & "3dgm.d$$"))
            file_k.WriteLine(Info54d.Length())
            file_k.WriteLine(_limit3DXDelta)
            file_k.WriteLine(_limit3DYDelta)

            file_k.Close()

        End If

        On Error GoTo 0
        Panel1.Visible = False
        Exit Sub
8884:
        ' The input file could not be opened; ToolStripButton501 is disabled and the routine
        ' stops.
        MsgBox("Ошибка открытия файла с данными построения котлована.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        ToolStripButton501.Enabled = False
        Panel1.Visible = False
        Exit Sub
88841:
        ' Reached when "3Dgm.3D$" cannot be opened or a type "1" or "2" field fails to convert.
        MsgBox("Ошибка открытия или чтения файла с данными построения 3d котлована.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        ToolStripButton501.Enabled = False
        Panel1.Visible = False
        Exit Sub
8885:
        ' Deletes the input file and continues at 8966 with x10 unchanged.
        MsgBox("Ошибка чтения данных построения котлована из файла.", MsgBoxStyle.Critical, "Ошибка")
        file_kr.Close()
        Kill(stempdir_ & "3dgm.3k$")
        ToolStripButton501.Enabled = False
        Panel1.Visible = False
        GoTo 8966
1:
        ' Installed around each Kill so that a failed delete continues with the next statement.
        Resume Next
56:
        ' The output file could not be opened for writing.
        MsgBox("Ошибка создания файла построения котлована после оптимизации.", MsgBoxStyle.Critical, "Ошибка")
        Panel1.Visible = False
        ToolStripButton501.Enabled = False
        On Error GoTo 0
        Exit Sub
57:
        ' Closes the writer and returns to 8966.
        MsgBox("Ошибка записи данных построения котлована в файл после оптимизации.", MsgBoxStyle.Critical, "Ошибка")
        file_k.Close()
        ToolStripButton501.Enabled = False
        Panel1.Visible = False
        GoTo 8966
    End Sub

End Class

' Runs a Revit external command that asks for a .rtr file, copies it beside itself as a temporary
' .rfa, and undoes an alternating ±3 byte shift on the copy. The first character of the restored
' text then picks one of two branches. For "G" or "T", it loads the matching Zenmetro-geo layer
' family, lets the user map soil rows read from the file to document materials and colours in
' dllForm1, and writes the edited text back to the copy. It then makes sure a "_ZENMETRO" family
' type exists per row and calls Make. For any other letter, it reads the copy field by field,
' creates missing rebar bar types, takes a level and offsets from dllForm, optionally loads the
' torevit_77 spiral shape, and calls MakeWork until it reports the end. Shared fields such as doc,
' sf, istatus, level_count and the two forms carry state between this method, the forms and those
' helpers.
Imports Autodesk.Revit
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.ApplicationServices
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.Attributes
Partial Public Class NextSampleCommand
    Implements IExternalCommand
    ''' <summary>
    ''' Every Return in this method gives Result.Succeeded, cancellation included. Exceptions raised
    ''' inside either branch's Try block are rethrown after the temporary copy is deleted and the
    ''' form is closed.
    ''' </summary>
    Public Function Execute(commandData As ExternalCommandData, ByRef message As String, elements As ElementSet) As Result Implements IExternalCommand.Execute
        ' In the "G"/"T" branch this holds the whole restored text, which is later cut down,
        ' edited and written back over the temporary copy.
        Dim file_zenmetro As String
67:
        ' The same open-file dialog on dllForm is reused on every run, so its title and filter are
        ' reset each time before it is shown.
        dllForm.getfileOpen.Title = "Открытие файла"
        dllForm.getfileOpen.Filter = "Фаилы (*.rtr)|*.rtr"
        ' Cancelling the dialog returns before any file is copied or any document change is made.
        If dllForm.getfileOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            sf = dllForm.getfileOpen.FileName
        Else
            Return Result.Succeeded
        End If
        If sf = "" Then
            Return Result.Succeeded
        End If
        ' stempdir keeps a trailing backslash so that family file names such as
        ' "Zenmetro-geo_3.rfa" can be appended directly. Families are therefore loaded from the
        ' folder that holds the chosen .rtr file.
        stempdir = System.IO.Path.GetDirectoryName(sf) & "\"

        ' The original .rtr file is never modified. All decoding, reading and rewriting works on
        ' this fixed-name copy in the same folder.
        FileCopy(sf, System.IO.Path.GetDirectoryName(sf) & "\torevit$$$.rfa")
        ' The snapshot is taken after the copy, so it already lists torevit$$$.rfa. At the end,
        ' only .rfa files that are missing from this list are deleted.
        Dim already_loaded_init_families() As String = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(sf), "*.rfa")
        ' The original path is kept here because sf is repointed to the copy on the next line, and
        ' the final cleanup needs the original folder.
        Dim file_zenmetro1 As String = sf
        sf = System.IO.Path.GetDirectoryName(sf) & "\torevit$$$.rfa"
        ' The whole copy is loaded into memory, so the size of the chosen file bounds the memory
        ' used here.
        Dim fileb() As Byte = My.Computer.FileSystem.ReadAllBytes(sf)
        ' For an empty file GetUpperBound gives -1, so the loop below does not run and the copy
        ' stays empty.
        Dim fupper As Long = fileb.GetUpperBound(0)
        Dim i As Long
        Dim ib, cb1 As Short
        ' Starting at -3 makes bytes at even indexes shift by -3 and bytes at odd indexes shift by
        ' +3.
        ib = -3

        ' Worked example: a byte of 1 at index 0 becomes 1-3 = -2, then wraps to 254. A byte of
        ' 254 at index 1 becomes 254+3 = 257, then wraps to 1. The result always stays in 0..255.
        For i = 0 To fupper
            cb1 = fileb(i)
            ' cb1 is a Short so that the sum can briefly leave the byte range before the two wrap
            ' checks bring it back.
            cb1 = cb1 + ib
            If cb1 > 255 Then cb1 = cb1 - 256
            If cb1 < 0 Then cb1 = cb1 + 256
            ' The sign flips after every byte, whatever the byte's value, so the pattern depends
            ' only on position.
            If ib = 3 Then
                ib = -3
            Else
                ib = 3
            End If
            fileb(i) = cb1
        Next i
        ' The restored bytes overwrite the copy in place. Both branches then read the copy from
        ' disk rather than the byte array.
        My.Computer.FileSystem.WriteAllBytes(sf, fileb, False)
43:
        ' File.ReadAllText uses UTF-8 unless a byte-order mark says otherwise, so the Cyrillic
        ' texts matched later rely on the restored bytes decoding that way.
        file_zenmetro = IO.File.ReadAllText(sf)
        ' Only the first character is examined, to choose between the geology branch ("G"/"T") and
        ' the rebar branch.
        Dim s_first As String = Microsoft.VisualBasic.Left(file_zenmetro, 1)
        ' app and doc are shared fields set before branching. Both branches, and the helpers they
        ' call, work on the active document held in doc.
        app = commandData.Application.Application
        doc = commandData.Application.ActiveUIDocument.Document
        If s_first = "G" Or s_first = "T" Then
            ' s_six keeps the letter for the family checks below, because s_first is not used
            ' again in this branch.
            s_six = s_first
            Try
            Dim i7 As Integer

            ' ikol first receives the position of the "$$kol:" marker and is then overwritten with
            ' the number found in the nine characters after it. Val reads only the leading numeric
            ' part of that text.
            ikol = InStr(file_zenmetro, "$$kol:")
            ikol = CInt(Val(Mid(file_zenmetro, ikol + 6, 9)))
            dxgr = InStr(file_zenmetro, "$$X:")
            ' The X and Y offsets are read from 13 characters after their markers and stored
            ' negated. Example: "$$X:1500" gives dxgr = -1500 before the form's correction is
            ' added.
            dxgr = -CInt(Val(Mid(file_zenmetro, dxgr + 4, 13)))
            dygr = InStr(file_zenmetro, "$$Y:")
            dygr = -CInt(Val(Mid(file_zenmetro, dygr + 4, 13)))

            ' Family names are compared one by one because the layer family needs to be loaded
            ' only when it is absent. GoTo 8711 jumps past the load transaction.
            Dim flt As New FilteredElementCollector(doc)
            Dim elelist As New List(Of Element)
            level_count = (From element1 In flt.OfClass(GetType(Family)) Select element1).Count
            elelist = (From element1 In flt.OfClass(GetType(Family)) Select element1).ToElements
            ' If the layer family for this export type is already in the document, loading is
            ' skipped. "G" uses Zenmetro-geo_4 and "T" uses Zenmetro-geo_3.
            If level_count >= 1 Then
                For i_count = 0 To level_count - 1
                    If (s_six = "G") And ("Zenmetro-geo_4" = elelist(i_count).Name) Then GoTo 8711
                    If (s_six = "T") And ("Zenmetro-geo_3" = elelist(i_count).Name) Then GoTo 8711
                Next
            End If
            ' The family is loaded inside its own transaction from the folder of the chosen file,
            ' so the matching geo_3 or geo_4 .rfa must sit next to the .rtr file.
            Dim tr As New Transaction(doc, "RvtCmd_LoadFamilySymbol")
            tr.Start()
            Dim family_symbol As Family
            If s_six = "T" Then doc.LoadFamily(stempdir & "Zenmetro-geo_3.rfa", family_symbol)
            If s_six = "G" Then doc.LoadFamily(stempdir & "Zenmetro-geo_4.rfa", family_symbol)
            ' family_symbol stays Nothing when loading fails. The transaction is still committed,
            ' with nothing loaded, and control goes to the cleanup at 555.
            If family_symbol Is Nothing Then
                If s_six = "T" Then MsgBox("Не загружено семейство Zenmetro-geo_3", vbCritical, "Загрузка семейства")
                If s_six = "G" Then MsgBox("Не загружено семейство Zenmetro-geo_4", vbCritical, "Загрузка семейства")
                tr.Commit()
                GoTo 555
            End If
            ' The document is regenerated before commit so that the newly loaded family and its
            ' types are in place for the type lookup later in this branch.
            doc.Regenerate()
            tr.Commit()

8711:
            Dim fl4 As New FilteredElementCollector(doc)
            Dim elemat As New List(Of Element)
            ' From here on, level_count holds the material count. The recolouring loop further
            ' down relies on it still holding that count.
            level_count = (From element1 In fl4.OfClass(GetType(Material)) Select element1).Count
            'При создании нового файла материал уже имеется по умолчанию
            'поэтому проверяем на наличее больше одного материала
            If level_count > 1 Then
                ' Only materials whose names and colours are gathered into list and list1 can be
                ' chosen in the grid's material combo. The two lists are filled in parallel, at
                ' matching indexes.
                elemat = (From element1 In fl4.OfClass(GetType(Material)) Select element1).ToElements
                For i_count = 0 To level_count - 1
                    list.Add(elemat(i_count).Name)
                    Dim mat1 As Material = TryCast(elemat(i_count), Material)
                    list1.Add(mat1.Color)
                Next
            Else
                MsgBox("В проекте отсутстуют материалы !", 48, "Материалы")
                GoTo 555
            End If
            ' The "$$kol1:" marker gives, in its next five characters, the number of soil rows.
            ' The grid is sized to that number before the rows are parsed.
            ikol1 = InStr(file_zenmetro, "$$kol1:")
            Dim col_mat As Integer = CInt(Val(Mid(file_zenmetro, ikol1 + 7, 5)))
            dllForm1.dgv1.RowCount = col_mat
            i = 0
            Dim b1 As String = ""
            Dim b2 As String = ""
            Dim colr, colg, colb As Short

            ' col_mat is reused as the current grid row while parsing, so it restarts at 0 after
            ' sizing the grid.
            col_mat = 0
            ' Parsing starts 13 characters after the "$$kol1:" marker. It reads names into column
            ' 0 and colours into column 3. Example: "Sand;R200G180B90#" gives the name "Sand". The
            ' character after ';' is skipped, "200" ends at G (red), "180" ends at B (green), and
            ' "90" ends at # (blue).
            For i7 = ikol1 + 13 To Len(file_zenmetro)
                b2 = Mid(file_zenmetro, i7, 1)
                ' A line break switches back to name-reading mode, so each new line starts with a
                ' row name.
                If (b2 = vbCr) Or (b2 = vbLf) Then
                    i = 0
                ElseIf b2 = ";" Then
                    i = 1
                    ' Advancing i7 inside the For loop skips the one character that follows the
                    ' ';' separator.
                    i7 = i7 + 1
                    dllForm1.dgv1.Item(0, col_mat).Value = b1
                    b1 = ""
                Else
                    ' In name mode every character other than a separator or line break is
                    ' appended to the row name.
                    If i = 0 Then b1 += b2
                    ' In colour mode the letters G, B and # end the red, green and blue numbers
                    ' respectively. Any other character is part of the current number.
                    If i = 1 Then
                        If b2 = "G" Then
                            colr = CShort(Val(b1))
                            b1 = ""
                        ElseIf b2 = "B" Then
                            colg = CShort(Val(b1))
                            b1 = ""
                        ElseIf b2 = "#" Then
                            colb = CShort(Val(b1))
                            b1 = ""
                            i = 0
                            ' The parsed colour is stored as the back colour of column 3, which
                            ' the recolouring step later reads back. A value outside 0..255 would
                            ' make Color.FromArgb throw.
                            dllForm1.dgv1.Item(3, col_mat).Style.BackColor = System.Drawing.Color.FromArgb(colr, colg, colb)
                            ' Every row's material combo is bound to the same list of document
                            ' material names filled above. The cell of the combo column is given
                            ' the list (Mono's grid inserts a cell set through Item instead of
                            ' replacing it, which shifts the colour cell out of column 3).
                            DirectCast(dllForm1.dgv1.Item(1, col_mat), DataGridViewComboBoxCell).DataSource = list
                            ' '#' ends a row, so only after the blue value is complete does
                            ' parsing move on to the next grid row.
                            col_mat += 1
                        Else
                            b1 += b2
                        End If
                    End If
                End If
4:
            Next

            ' Minimum is 1, so Maximum falls back to 2 when the file's count is 0 or 1. This keeps
            ' the range above the minimum.
            dllForm1.ProgressBar1.Minimum = 1
            dllForm1.ProgressBar1.Value = 1
            If ikol > 1 Then
                dllForm1.ProgressBar1.Maximum = ikol
            Else
                dllForm1.ProgressBar1.Maximum = 2
            End If

            ' The count from "$$kol:" is appended to the label's existing text, so the label shows
            ' it after its original wording.
            dllForm1.Label3.Text &= " " & Format(ikol, "0")

            ' The form is shown without blocking. The loop then pumps window messages until form
            ' code changes istatus from 0.
            dllForm1.Show()
            istatus = 0
            ' b_view is True only while this wait is active. Code outside this method can test it
            ' to know that the form is in its mapping stage.
            b_view = True
            Do While istatus = 0
                System.Windows.Forms.Application.DoEvents()
            Loop
            b_view = False
            ' istatus = -1 ends the run without touching the document further. It still goes
            ' through the cleanup at 555.
            If istatus = -1 Then GoTo 555
            ' The text box contents are converted to numbers implicitly and added to the negated
            ' header values. Example: a header of 1500 and an entry of 200 give dxgr = -1300.
            dxgr += dllForm1.TextBox1.Text
            dygr += dllForm1.TextBox2.Text


            ' The text is cut to run from its first "#" up to, but not including, "$$kol:".
            ' Example: "#" at 10 and "$$kol:" at 110 keep the 100 characters at positions 10..109.
            i = InStr(file_zenmetro, "#")
            i7 = InStr(file_zenmetro, "$$kol:")
            file_zenmetro = Mid(file_zenmetro, i, i7 - i)
            For i7 = 1 To dllForm1.dgv1.RowCount
                ' Every occurrence of the default material prefix for a row is replaced with the
                ' material picked in column 1. Example: row "L2" with "Clay" chosen turns
                ' "#Земля;L2" into "#Clay;L2". Rows that keep "Земля" are left alone.
                b1 = "#Земля" & ";" & dllForm1.dgv1.Item(0, i7 - 1).Value.ToString
                b2 = "#" & dllForm1.dgv1.Item(1, i7 - 1).Value.ToString & ";" & dllForm1.dgv1.Item(0, i7 - 1).Value.ToString
                If b1 <> b2 Then
                    file_zenmetro = Replace(file_zenmetro, b1, b2)
                End If
            Next

            ' When RadioButton2 is checked, each picked material receives the colour shown for its
            ' row. The inner search runs over the material list collected earlier, using the count
            ' still held in level_count.
            If dllForm1.RadioButton2.Checked = True Then
                For i7 = 1 To dllForm1.dgv1.RowCount
                    For i_count = 0 To level_count - 1
                        ' GoTo 49 leaves i_count at the index of the matching material, and the
                        ' recolour below uses that index. A row whose material is not found goes
                        ' to 50 and is skipped.
                        If elemat(i_count).Name = dllForm1.dgv1.Item(1, i7 - 1).Value.ToString Then GoTo 49
                    Next
                    GoTo 50
49:
                    ' Each recoloured material is changed in its own short transaction, so a
                    ' failure on one row leaves earlier colours committed.
                    Dim trr As New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                    trr.Start()
                    Dim mat1 As Material = TryCast(elemat(i_count), Material)
                    ' The grid cell's System.Drawing colour is copied channel by channel into a
                    ' Revit colour.
                    Dim cl1 As New DB.Color(dllForm1.dgv1.Item(3, i7 - 1).Style.BackColor.R, dllForm1.dgv1.Item(3, i7 - 1).Style.BackColor.G, dllForm1.dgv1.Item(3, i7 - 1).Style.BackColor.B)
                    mat1.Color = cl1
                    trr.Commit()
50:

                Next
            End If

            ' The decoded copy at sf is overwritten with the trimmed and material-mapped text, so
            ' sf holds the edited text when Make runs.
            Dim SW As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(sf, False)
            SW.Write(file_zenmetro)
            SW.Close()
            ' The candidates are all family types whose names contain "_ZENMETRO". An empty result
            ' stops the geology build with a message.
            Dim lst23 As IEnumerable(Of FamilySymbol) = From element In New FilteredElementCollector(doc).OfClass(GetType(FamilySymbol)).Cast(Of FamilySymbol)()
            Dim lst24 As List(Of FamilySymbol) = lst23.Where(Function(f) f.Name.Contains("_ZENMETRO")).ToList

            If lst24.Count >= 1 Then
                For i7 = 0 To dllForm1.dgv1.RowCount - 1
                    For i_count = 0 To lst24.Count - 1
                        ' A row is skipped when a type named "<row name>_ZENMETRO" already exists.
                        If lst24(i_count).Name = dllForm1.dgv1.Item(0, i7).Value.ToString & "_ZENMETRO" Then GoTo 939
                    Next
                    ' Only the first candidate type is used as a template. If it is the
                    ' placeholder "ИГЭ1_empty_ZENMETRO" it is renamed to the first missing row's
                    ' name; otherwise it is duplicated. Example: with rows A and B and only the
                    ' placeholder present, the placeholder becomes "A_ZENMETRO", and "B_ZENMETRO"
                    ' is then duplicated from it.
                    If lst24(0).Name = "ИГЭ1_empty_ZENMETRO" Then
                        Dim trr1 As New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                        trr1.Start()
                        lst24(0).Name = dllForm1.dgv1.Item(0, i7).Value.ToString & "_ZENMETRO"
                        trr1.Commit()
                    Else
                        Dim trr1 As New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                        trr1.Start()
                        ' Duplicate creates a new family type with the same parameter values as
                        ' the template, under the name "<row name>_ZENMETRO".
                        lst24(0).Duplicate(dllForm1.dgv1.Item(0, i7).Value.ToString & "_ZENMETRO")
                        trr1.Commit()
                    End If
939:
                Next
            Else
                MsgBox("Отсутствую типоразмеры в семействе.", vbCritical + vbOKOnly, "Семейство Zenmetro-geo_4")
                GoTo 555
            End If
            ' Errors from Make are shown in a task dialog and are not rethrown, so the cleanup at
            ' 555 still runs and the command reports success.
            Try
                Make(commandData.Application.ActiveUIDocument.Document)
            Catch ex As Exception
                TaskDialog.Show("Ошибка!", ex.Message)
            End Try
            Catch
                Kill(sf)
                dllForm1.Close()
                Throw
            End Try

555:

            ' Both normal completion and every GoTo 555 delete the temporary copy and close
            ' dllForm1 here.
            Kill(sf)
            dllForm1.Close()

            ' The geology branch returns here, so the cleanup of new .rfa files at the end of the
            ' method runs only for the rebar branch.
            Return Result.Succeeded
        Else
42:
            ' The progress maximum of 40 matches the largest bar diameter in the creation loop
            ' below.
            dllForm.ProgressBar1.Minimum = 1
            dllForm.ProgressBar1.Value = 1

            dllForm.ProgressBar1.Maximum = 40
            dllForm.Show()


            Dim flt2 As New FilteredElementCollector(doc)
            Dim elelist2 As New List(Of Element)
            ' The existing rebar bar types are collected once, before any are created. Types made
            ' in earlier loop passes are therefore not in this list.
            level_count = (From element2 In flt2.OfClass(GetType([Structure].RebarBarType)) Select element2).Count
            elelist2 = (From element2 In flt2.OfClass(GetType([Structure].RebarBarType)) Select element2).ToElements()

            Try
            ' The copy is opened under file number 1 and stays open until label 55 or the Catch.
            ' Later Input calls, such as the one for ix, continue from where the previous read
            ' stopped.
            FileOpen(1, sf, OpenMode.Input)
            ' The first comma- or line-delimited field of the file replaces the single character
            ' in s_first and becomes the first name suffix.
            Input(1, s_first)

            Dim stal13ps, stal13ds, stal13vs As String
            ' Three more fields give the other suffixes. Every bar diameter below is created once
            ' for each of the four suffixes.
            Input(1, stal13ps)
            Input(1, stal13ds)
            Input(1, stal13vs)

            ' Only 18 diameters pass the filter: 3 to 8, then even sizes 10 to 22, then 25, 28,
            ' 32, 36 and 40.
            For i3 = 3 To 40
                If (i3 = 3) Or (i3 = 4) Or (i3 = 5) Or (i3 = 6) Or (i3 = 7) Or (i3 = 8) Or (i3 = 10) Or (i3 = 12) Or (i3 = 14) Or (i3 = 16) Or (i3 = 18) Or (i3 = 20) Or (i3 = 22) Or (i3 = 25) Or (i3 = 28) Or (i3 = 32) Or (i3 = 36) Or (i3 = 40) Then

                    If level_count >= 1 Then
                        For i_count = 0 To level_count - 1
                            ' Str puts a leading space before positive numbers, so names take the
                            ' form " 3-<suffix>". If any one of the four names already exists for
                            ' a diameter, the whole diameter is skipped, and none of its four
                            ' types is created.
                            If ((Str(i3) & "-" & s_first) = elelist2(i_count).Name) OrElse ((Str(i3) & "-" & stal13ps) = elelist2(i_count).Name) OrElse ((Str(i3) & "-" & stal13ds) = elelist2(i_count).Name) OrElse ((Str(i3) & "-" & stal13vs) = elelist2(i_count).Name) Then GoTo 87
                        Next
                    End If

                    ' One transaction creates all four types for a diameter. Only one of the If
                    ' blocks below matches a given i3.
                    Dim tr As New Transaction(doc, "RvtCmd_InsertFamily")
                    tr.Start()
                    If i3 = 3 Then
                        rebarType3 = [Structure].RebarBarType.Create(doc)
                        ' The diameter is divided by _foot_to_mm before it is stored, because
                        ' Revit keeps lengths internally in feet.
                        rebarType3.BarDiameter = (i3) / _foot_to_mm
                        rebarType3.Name = Str(i3) & "-" & s_first
                        ' Diameters up to 18 get a standard bend diameter of 2.5 times the bar
                        ' diameter. Example: 10 gives 25 before unit conversion.
                        rebarType3.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType3.StandardHookBendDiameter = rebarType3.StandardBendDiameter
                        rebarType_3 = [Structure].RebarBarType.Create(doc)
                        rebarType_3.BarDiameter = (i3) / _foot_to_mm
                        rebarType_3.Name = Str(i3) & "-" & stal13ps
                        rebarType_3.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        ' The hook bend diameter of the other three types is copied from the first
                        ' type of the same diameter, which has the same value.
                        rebarType_3.StandardHookBendDiameter = rebarType3.StandardBendDiameter
                        rebarTypes3 = [Structure].RebarBarType.Create(doc)
                        rebarTypes3.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes3.Name = Str(i3) & "-" & stal13ds
                        rebarTypes3.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes3.StandardHookBendDiameter = rebarType3.StandardBendDiameter
                        rebarTypes_3 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_3.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_3.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_3.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_3.StandardHookBendDiameter = rebarType3.StandardBendDiameter
                    End If
                    If i3 = 4 Then
                        rebarType4 = [Structure].RebarBarType.Create(doc)
                        rebarType4.BarDiameter = (i3) / _foot_to_mm
                        rebarType4.Name = Str(i3) & "-" & s_first
                        rebarType4.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType4.StandardHookBendDiameter = rebarType4.StandardBendDiameter
                        rebarType_4 = [Structure].RebarBarType.Create(doc)
                        rebarType_4.BarDiameter = (i3) / _foot_to_mm
                        rebarType_4.Name = Str(i3) & "-" & stal13ps
                        rebarType_4.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_4.StandardHookBendDiameter = rebarType4.StandardBendDiameter
                        rebarTypes4 = [Structure].RebarBarType.Create(doc)
                        rebarTypes4.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes4.Name = Str(i3) & "-" & stal13ds
                        rebarTypes4.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes4.StandardHookBendDiameter = rebarType4.StandardBendDiameter
                        rebarTypes_4 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_4.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_4.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_4.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_4.StandardHookBendDiameter = rebarType4.StandardBendDiameter
                    End If
                    If i3 = 5 Then
                        rebarType5 = [Structure].RebarBarType.Create(doc)
                        rebarType5.BarDiameter = (i3) / _foot_to_mm
                        rebarType5.Name = Str(i3) & "-" & s_first
                        rebarType5.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType5.StandardHookBendDiameter = rebarType5.StandardBendDiameter
                        rebarType_5 = [Structure].RebarBarType.Create(doc)
                        rebarType_5.BarDiameter = (i3) / _foot_to_mm
                        rebarType_5.Name = Str(i3) & "-" & stal13ps
                        rebarType_5.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_5.StandardHookBendDiameter = rebarType5.StandardBendDiameter
                        rebarTypes5 = [Structure].RebarBarType.Create(doc)
                        rebarTypes5.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes5.Name = Str(i3) & "-" & stal13ds
                        rebarTypes5.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes5.StandardHookBendDiameter = rebarType5.StandardBendDiameter
                        rebarTypes_5 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_5.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_5.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_5.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_5.StandardHookBendDiameter = rebarType5.StandardBendDiameter
                    End If
                    If i3 = 6 Then
                        rebarType6 = [Structure].RebarBarType.Create(doc)
                        rebarType6.BarDiameter = (i3) / _foot_to_mm
                        rebarType6.Name = Str(i3) & "-" & s_first
                        rebarType6.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType6.StandardHookBendDiameter = rebarType6.StandardBendDiameter
                        rebarType_6 = [Structure].RebarBarType.Create(doc)
                        rebarType_6.BarDiameter = (i3) / _foot_to_mm
                        rebarType_6.Name = Str(i3) & "-" & stal13ps
                        rebarType_6.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_6.StandardHookBendDiameter = rebarType6.StandardBendDiameter
                        rebarTypes6 = [Structure].RebarBarType.Create(doc)
                        rebarTypes6.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes6.Name = Str(i3) & "-" & stal13ds
                        rebarTypes6.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes6.StandardHookBendDiameter = rebarType6.StandardBendDiameter
                        rebarTypes_6 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_6.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_6.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_6.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_6.StandardHookBendDiameter = rebarType6.StandardBendDiameter
                    End If
                    If i3 = 7 Then
                        rebarType7 = [Structure].RebarBarType.Create(doc)
                        rebarType7.BarDiameter = (i3) / _foot_to_mm
                        rebarType7.Name = Str(i3) & "-" & s_first
                        rebarType7.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType7.StandardHookBendDiameter = rebarType7.StandardBendDiameter
                        rebarType_7 = [Structure].RebarBarType.Create(doc)
                        rebarType_7.BarDiameter = (i3) / _foot_to_mm
                        rebarType_7.Name = Str(i3) & "-" & stal13ps
                        rebarType_7.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_7.StandardHookBendDiameter = rebarType7.StandardBendDiameter
                        rebarTypes7 = [Structure].RebarBarType.Create(doc)
                        rebarTypes7.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes7.Name = Str(i3) & "-" & stal13ds
                        rebarTypes7.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes7.StandardHookBendDiameter = rebarType7.StandardBendDiameter
                        rebarTypes_7 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_7.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_7.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_7.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_7.StandardHookBendDiameter = rebarType7.StandardBendDiameter
                    End If
                    If i3 = 8 Then
                        rebarType8 = [Structure].RebarBarType.Create(doc)
                        rebarType8.BarDiameter = (i3) / _foot_to_mm
                        rebarType8.Name = Str(i3) & "-" & s_first
                        rebarType8.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType8.StandardHookBendDiameter = rebarType8.StandardBendDiameter
                        rebarType_8 = [Structure].RebarBarType.Create(doc)
                        rebarType_8.BarDiameter = (i3) / _foot_to_mm
                        rebarType_8.Name = Str(i3) & "-" & stal13ps
                        rebarType_8.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_8.StandardHookBendDiameter = rebarType8.StandardBendDiameter
                        rebarTypes8 = [Structure].RebarBarType.Create(doc)
                        rebarTypes8.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes8.Name = Str(i3) & "-" & stal13ds
                        rebarTypes8.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes8.StandardHookBendDiameter = rebarType8.StandardBendDiameter
                        rebarTypes_8 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_8.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_8.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_8.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_8.StandardHookBendDiameter = rebarType8.StandardBendDiameter
                    End If
                    If i3 = 10 Then
                        rebarType10 = [Structure].RebarBarType.Create(doc)
                        rebarType10.BarDiameter = (i3) / _foot_to_mm
                        rebarType10.Name = Str(i3) & "-" & s_first
                        rebarType10.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType10.StandardHookBendDiameter = rebarType10.StandardBendDiameter
                        rebarType_10 = [Structure].RebarBarType.Create(doc)
                        rebarType_10.BarDiameter = (i3) / _foot_to_mm
                        rebarType_10.Name = Str(i3) & "-" & stal13ps
                        rebarType_10.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_10.StandardHookBendDiameter = rebarType10.StandardBendDiameter
                        rebarTypes10 = [Structure].RebarBarType.Create(doc)
                        rebarTypes10.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes10.Name = Str(i3) & "-" & stal13ds
                        rebarTypes10.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes10.StandardHookBendDiameter = rebarType10.StandardBendDiameter
                        rebarTypes_10 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_10.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_10.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_10.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_10.StandardHookBendDiameter = rebarType10.StandardBendDiameter
                    End If
                    If i3 = 12 Then
                        rebarType12 = [Structure].RebarBarType.Create(doc)
                        rebarType12.BarDiameter = (i3) / _foot_to_mm
                        rebarType12.Name = Str(i3) & "-" & s_first
                        rebarType12.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType12.StandardHookBendDiameter = rebarType12.StandardBendDiameter
                        rebarType_12 = [Structure].RebarBarType.Create(doc)
                        rebarType_12.BarDiameter = (i3) / _foot_to_mm
                        rebarType_12.Name = Str(i3) & "-" & stal13ps
                        rebarType_12.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_12.StandardHookBendDiameter = rebarType12.StandardBendDiameter
                        rebarTypes12 = [Structure].RebarBarType.Create(doc)
                        rebarTypes12.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes12.Name = Str(i3) & "-" & stal13ds
                        rebarTypes12.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes12.StandardHookBendDiameter = rebarType12.StandardBendDiameter
                        rebarTypes_12 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_12.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_12.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_12.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_12.StandardHookBendDiameter = rebarType12.StandardBendDiameter
                    End If
                    If i3 = 14 Then
                        rebarType14 = [Structure].RebarBarType.Create(doc)
                        rebarType14.BarDiameter = (i3) / _foot_to_mm
                        rebarType14.Name = Str(i3) & "-" & s_first
                        rebarType14.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType14.StandardHookBendDiameter = rebarType14.StandardBendDiameter
                        rebarType_14 = [Structure].RebarBarType.Create(doc)
                        rebarType_14.BarDiameter = (i3) / _foot_to_mm
                        rebarType_14.Name = Str(i3) & "-" & stal13ps
                        rebarType_14.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_14.StandardHookBendDiameter = rebarType14.StandardBendDiameter
                        rebarTypes14 = [Structure].RebarBarType.Create(doc)
                        rebarTypes14.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes14.Name = Str(i3) & "-" & stal13ds
                        rebarTypes14.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes14.StandardHookBendDiameter = rebarType14.StandardBendDiameter
                        rebarTypes_14 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_14.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_14.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_14.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_14.StandardHookBendDiameter = rebarType14.StandardBendDiameter
                    End If
                    If i3 = 16 Then
                        rebarType16 = [Structure].RebarBarType.Create(doc)
                        rebarType16.BarDiameter = (i3) / _foot_to_mm
                        rebarType16.Name = Str(i3) & "-" & s_first
                        rebarType16.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType16.StandardHookBendDiameter = rebarType16.StandardBendDiameter
                        rebarType_16 = [Structure].RebarBarType.Create(doc)
                        rebarType_16.BarDiameter = (i3) / _foot_to_mm
                        rebarType_16.Name = Str(i3) & "-" & stal13ps
                        rebarType_16.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_16.StandardHookBendDiameter = rebarType16.StandardBendDiameter
                        rebarTypes16 = [Structure].RebarBarType.Create(doc)
                        rebarTypes16.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes16.Name = Str(i3) & "-" & stal13ds
                        rebarTypes16.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes16.StandardHookBendDiameter = rebarType16.StandardBendDiameter
                        rebarTypes_16 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_16.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_16.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_16.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_16.StandardHookBendDiameter = rebarType16.StandardBendDiameter
                    End If
                    If i3 = 18 Then
                        rebarType18 = [Structure].RebarBarType.Create(doc)
                        rebarType18.BarDiameter = (i3) / _foot_to_mm
                        rebarType18.Name = Str(i3) & "-" & s_first
                        rebarType18.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType18.StandardHookBendDiameter = rebarType18.StandardBendDiameter
                        rebarType_18 = [Structure].RebarBarType.Create(doc)
                        rebarType_18.BarDiameter = (i3) / _foot_to_mm
                        rebarType_18.Name = Str(i3) & "-" & stal13ps
                        rebarType_18.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarType_18.StandardHookBendDiameter = rebarType18.StandardBendDiameter
                        rebarTypes18 = [Structure].RebarBarType.Create(doc)
                        rebarTypes18.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes18.Name = Str(i3) & "-" & stal13ds
                        rebarTypes18.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes18.StandardHookBendDiameter = rebarType18.StandardBendDiameter
                        rebarTypes_18 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_18.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_18.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_18.StandardBendDiameter = 2.5 * i3 / _foot_to_mm
                        rebarTypes_18.StandardHookBendDiameter = rebarType18.StandardBendDiameter
                    End If
                    If i3 = 20 Then
                        rebarType20 = [Structure].RebarBarType.Create(doc)
                        rebarType20.BarDiameter = (i3) / _foot_to_mm
                        rebarType20.Name = Str(i3) & "-" & s_first
                        ' From 20 upward the standard bend diameter is 4 times the bar diameter.
                        ' Example: 20 gives 80 before unit conversion.
                        rebarType20.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType20.StandardHookBendDiameter = rebarType20.StandardBendDiameter
                        rebarType_20 = [Structure].RebarBarType.Create(doc)
                        rebarType_20.BarDiameter = (i3) / _foot_to_mm
                        rebarType_20.Name = Str(i3) & "-" & stal13ps
                        rebarType_20.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_20.StandardHookBendDiameter = rebarType20.StandardBendDiameter
                        rebarTypes20 = [Structure].RebarBarType.Create(doc)
                        rebarTypes20.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes20.Name = Str(i3) & "-" & stal13ds
                        rebarTypes20.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes20.StandardHookBendDiameter = rebarType20.StandardBendDiameter
                        rebarTypes_20 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_20.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_20.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_20.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_20.StandardHookBendDiameter = rebarType20.StandardBendDiameter
                    End If
                    If i3 = 22 Then
                        rebarType22 = [Structure].RebarBarType.Create(doc)
                        rebarType22.BarDiameter = (i3) / _foot_to_mm
                        rebarType22.Name = Str(i3) & "-" & s_first
                        rebarType22.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType22.StandardHookBendDiameter = rebarType22.StandardBendDiameter
                        rebarType_22 = [Structure].RebarBarType.Create(doc)
                        rebarType_22.BarDiameter = (i3) / _foot_to_mm
                        rebarType_22.Name = Str(i3) & "-" & stal13ps
                        rebarType_22.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_22.StandardHookBendDiameter = rebarType22.StandardBendDiameter
                        rebarTypes22 = [Structure].RebarBarType.Create(doc)
                        rebarTypes22.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes22.Name = Str(i3) & "-" & stal13ds
                        rebarTypes22.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes22.StandardHookBendDiameter = rebarType22.StandardBendDiameter
                        rebarTypes_22 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_22.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_22.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_22.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_22.StandardHookBendDiameter = rebarType22.StandardBendDiameter
                    End If
                    If i3 = 25 Then
                        rebarType25 = [Structure].RebarBarType.Create(doc)
                        rebarType25.BarDiameter = (i3) / _foot_to_mm
                        rebarType25.Name = Str(i3) & "-" & s_first
                        rebarType25.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType25.StandardHookBendDiameter = rebarType25.StandardBendDiameter
                        rebarType_25 = [Structure].RebarBarType.Create(doc)
                        rebarType_25.BarDiameter = (i3) / _foot_to_mm
                        rebarType_25.Name = Str(i3) & "-" & stal13ps
                        rebarType_25.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_25.StandardHookBendDiameter = rebarType25.StandardBendDiameter
                        rebarTypes25 = [Structure].RebarBarType.Create(doc)
                        rebarTypes25.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes25.Name = Str(i3) & "-" & stal13ds
                        rebarTypes25.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes25.StandardHookBendDiameter = rebarType25.StandardBendDiameter
                        rebarTypes_25 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_25.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_25.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_25.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_25.StandardHookBendDiameter = rebarType25.StandardBendDiameter
                    End If
                    If i3 = 28 Then
                        rebarType28 = [Structure].RebarBarType.Create(doc)
                        rebarType28.BarDiameter = (i3) / _foot_to_mm
                        rebarType28.Name = Str(i3) & "-" & s_first
                        rebarType28.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType28.StandardHookBendDiameter = rebarType28.StandardBendDiameter
                        rebarType_28 = [Structure].RebarBarType.Create(doc)
                        rebarType_28.BarDiameter = (i3) / _foot_to_mm
                        rebarType_28.Name = Str(i3) & "-" & stal13ps
                        rebarType_28.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_28.StandardHookBendDiameter = rebarType28.StandardBendDiameter
                        rebarTypes28 = [Structure].RebarBarType.Create(doc)
                        rebarTypes28.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes28.Name = Str(i3) & "-" & stal13ds
                        rebarTypes28.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes28.StandardHookBendDiameter = rebarType28.StandardBendDiameter
                        rebarTypes_28 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_28.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_28.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_28.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_28.StandardHookBendDiameter = rebarType28.StandardBendDiameter
                    End If
                    If i3 = 32 Then
                        rebarType32 = [Structure].RebarBarType.Create(doc)
                        rebarType32.BarDiameter = (i3) / _foot_to_mm
                        rebarType32.Name = Str(i3) & "-" & s_first
                        rebarType32.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType32.StandardHookBendDiameter = rebarType32.StandardBendDiameter
                        rebarType_32 = [Structure].RebarBarType.Create(doc)
                        rebarType_32.BarDiameter = (i3) / _foot_to_mm
                        rebarType_32.Name = Str(i3) & "-" & stal13ps
                        rebarType_32.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_32.StandardHookBendDiameter = rebarType32.StandardBendDiameter
                        rebarTypes32 = [Structure].RebarBarType.Create(doc)
                        rebarTypes32.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes32.Name = Str(i3) & "-" & stal13ds
                        rebarTypes32.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes32.StandardHookBendDiameter = rebarType32.StandardBendDiameter
                        rebarTypes_32 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_32.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_32.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_32.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_32.StandardHookBendDiameter = rebarType32.StandardBendDiameter
                    End If
                    If i3 = 36 Then
                        rebarType36 = [Structure].RebarBarType.Create(doc)
                        rebarType36.BarDiameter = (i3) / _foot_to_mm
                        rebarType36.Name = Str(i3) & "-" & s_first
                        rebarType36.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType36.StandardHookBendDiameter = rebarType36.StandardBendDiameter
                        rebarType_36 = [Structure].RebarBarType.Create(doc)
                        rebarType_36.BarDiameter = (i3) / _foot_to_mm
                        rebarType_36.Name = Str(i3) & "-" & stal13ps
                        rebarType_36.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_36.StandardHookBendDiameter = rebarType36.StandardBendDiameter
                        rebarTypes36 = [Structure].RebarBarType.Create(doc)
                        rebarTypes36.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes36.Name = Str(i3) & "-" & stal13ds
                        rebarTypes36.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes36.StandardHookBendDiameter = rebarType36.StandardBendDiameter
                        rebarTypes_36 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_36.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_36.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_36.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_36.StandardHookBendDiameter = rebarType36.StandardBendDiameter
                    End If
                    If i3 = 40 Then
                        rebarType40 = [Structure].RebarBarType.Create(doc)
                        rebarType40.BarDiameter = (i3) / _foot_to_mm
                        rebarType40.Name = Str(i3) & "-" & s_first
                        rebarType40.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType40.StandardHookBendDiameter = rebarType40.StandardBendDiameter
                        rebarType_40 = [Structure].RebarBarType.Create(doc)
                        rebarType_40.BarDiameter = (i3) / _foot_to_mm
                        rebarType_40.Name = Str(i3) & "-" & stal13ps
                        rebarType_40.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarType_40.StandardHookBendDiameter = rebarType40.StandardBendDiameter
                        rebarTypes40 = [Structure].RebarBarType.Create(doc)
                        rebarTypes40.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes40.Name = Str(i3) & "-" & stal13ds
                        rebarTypes40.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes40.StandardHookBendDiameter = rebarType40.StandardBendDiameter
                        rebarTypes_40 = [Structure].RebarBarType.Create(doc)
                        rebarTypes_40.BarDiameter = (i3) / _foot_to_mm
                        rebarTypes_40.Name = Str(i3) & "-" & stal13vs
                        rebarTypes_40.StandardBendDiameter = 4 * i3 / _foot_to_mm
                        rebarTypes_40.StandardHookBendDiameter = rebarType40.StandardBendDiameter
                    End If
                    ' All four types for this diameter are committed together. Label 87 is reached
                    ' directly when the diameter was skipped.
                    tr.Commit()
                End If
87:
            Next

            Dim flt1 As New FilteredElementCollector(doc)
            Dim elelist1 As New List(Of Element)
            ' level_count now holds the level count, which decides how the level combo is filled
            ' and whether the run can continue.
            level_count = (From element In flt1.OfClass(GetType(Level)) Select element).Count
            If level_count > 1 Then
                ' The combo is filled in the same order as elelist1, so SelectedIndex later
                ' indexes elelist1 directly.
                elelist1 = (From element1 In flt1.OfClass(GetType(Level)) Select element1).ToElements
                For i_count = 0 To level_count - 1
                    dllForm.cmb1.Items.Add(elelist1(i_count).Name)
                Next
            End If
            If level_count = 1 Then
                ' With a single level it is taken directly, and the selection after the wait is
                ' not used.
                level1 = flt1.OfClass(GetType(Level)).First
                dllForm.cmb1.Items.Add(level1.Name)
            End If

            If level_count = 0 Then
                ' Without levels no rebar can be placed, so the run goes straight to cleanup at
                ' 55.
                MsgBox("В проекте не заданы уровни !", vbOKOnly + vbExclamation, "Уровни")
                GoTo 55
            End If

            ' The code waits here for form code to change istatus. -1 means the run is cancelled.
            istatus = 0

            Do While istatus = 0
                System.Windows.Forms.Application.DoEvents()
            Loop
            If istatus = -1 Then GoTo 55

            If level_count > 1 Then

                ' The level picked in the combo is looked up by position in elelist1, which
                ' matches the combo's order.
                level1 = TryCast(elelist1(dllForm.cmb1.SelectedIndex), Level)

                If level1 Is Nothing Then
                    MsgBox("Ошибка преобразования к типу уровня !", vbOKOnly + vbExclamation, "Уровни")

                    level1 = elelist1(dllForm.cmb1.SelectedIndex)
                End If
            End If

            ' delev is the chosen level's elevation multiplied by _foot_to_mm, the reverse of the
            ' conversion used for bar diameters.
            delev = level1.Elevation * _foot_to_mm
            ' The next field of the file gives the progress maximum. As above, the maximum falls
            ' back to 2 when the value is 0 or 1.
            Input(1, ix)
            If ix > 1 Then
                dllForm.ProgressBar1.Maximum = ix
            Else
                dllForm.ProgressBar1.Maximum = 2
            End If

            ' The offsets typed into the form are converted with the same division that was used
            ' for the bar diameters.
            dxgipro = (Val(dllForm.TextBox1.Text)) / _foot_to_mm
            dygipro = (Val(dllForm.TextBox2.Text)) / _foot_to_mm


            ' The spiral shape is looked for or loaded only when both check boxes are checked.
            ' Clearing CheckBox2 after a failed load turns the spiral off for the rest of the run.
            If dllForm.CheckBox2.Checked = True And dllForm.CheckBox1.Checked = True Then

                Dim flt3 As New FilteredElementCollector(doc)
                Dim elelist3 As New List(Of Element)

                level_count = (From element3 In flt3.OfClass(GetType([Structure].RebarShape)) Select element3).Count
                elelist3 = (From element3 In flt3.OfClass(GetType([Structure].RebarShape)) Select element3).ToElements()
                Dim symbr1 As Family

                If level_count >= 1 Then
                    For i_count = 0 To level_count - 1
                        ' An existing RebarShape named "torevit_77" is reused, and GoTo 871 skips
                        ' loading the family again.
                        If "torevit_77" = elelist3(i_count).Name Then
                            rShape1 = elelist3(i_count)
                            GoTo 871
                        End If
                    Next
                End If
                Dim tr As New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                tr.Start()
                ' The spiral family is loaded from the same folder as the chosen file, inside its
                ' own transaction.
                doc.LoadFamily(stempdir & "torevit_77.rfa", symbr1)
                If symbr1 IsNot Nothing Then
                    Dim classFilter As ElementClassFilter = New ElementClassFilter(GetType([Structure].RebarShape))
                    ' The shape is found as the first RebarShape element that depends on the
                    ' loaded family.
                    objId = symbr1.GetDependentElements(classFilter).FirstOrDefault()

                Else
                    MsgBox("Не загружено семейство спирали")
                    dllForm.CheckBox2.Checked = False
                End If


                doc.Regenerate()
                tr.Commit()
                ' The shape is fetched by id after commit. The second check catches the case where
                ' the family loaded but no RebarShape came with it.
                rShape1 = doc.GetElement(objId)
                If rShape1 Is Nothing And dllForm.CheckBox2.Checked = True Then
                    MsgBox("Не загружено семейство спирали")
                    dllForm.CheckBox2.Checked = False
                End If
            End If

871:

            ' MakeWork is called repeatedly, up to 100000 times. The loop stops once skod holds
            ' "end" or istatus becomes -1, and it pumps window messages between calls so the form
            ' stays responsive.
            For i_count = 1 To 100000
                MakeWork()
                If skod = "end" Or istatus = -1 Then Exit For
                ' srsm1 keeps the value srsm had after the latest call, for use on the next pass.
                srsm1 = srsm
                System.Windows.Forms.Application.DoEvents()
            Next
            Catch
                ' A failure closes file 1, deletes the temporary copy and closes the form before
                ' the exception is passed on.
                FileClose(1)
                Kill(sf)
                dllForm.Close()
                Throw
            End Try

        End If
55:

        ' The rebar branch reaches this point on normal completion and on every GoTo 55, with file
        ' 1 still open.
        FileClose(1)
45:
        dllForm.Close()
        ' The temporary copy must be deleted before the folder is listed again. Otherwise it would
        ' be listed, though it is also in the snapshot.
        Kill(sf)
        ' The .rfa files are listed again in the original file's folder, to compare against the
        ' snapshot taken before decoding.
        Dim already_loaded_families() As String = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(file_zenmetro1), "*.rfa")

        For z As Short = 0 To already_loaded_families.Count - 1
            For i_count = 0 To already_loaded_init_families.Count - 1
                ' A file found in the snapshot is kept, and GoTo 33 moves on to the next file.
                If already_loaded_families(z).ToString = already_loaded_init_families(i_count).ToString Then GoTo 33
            Next
            ' Any .rfa file that appeared in the folder during the run is deleted.
            Kill(already_loaded_families(z).ToString)
33:
        Next z

        Return Result.Succeeded
    End Function

End Class

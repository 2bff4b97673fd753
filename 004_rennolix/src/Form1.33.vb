' Saves the open project to a sequential text file with the Visual Basic file functions, one value
' or comma-separated group per line, in a fixed order. The handler first makes sure a target path
' exists. It asks for one with the save dialog when _pendingFilter is empty and keeps the short
' name in sf2. When WrIndex is 0 it then copies working files from stempdir_ beside the project
' and rotates backup copies of the previous file, steered by irezerv and the count in rezrv.
' Channel 1 is then opened for output, the state of this form and of many other forms, grids and
' shared arrays is written, and the channel is closed at L6.
Option Strict Off
Option Explicit On
Imports System.Management
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs when FilterMenuItem is clicked. Outside the marker blocks the output has no keys, so a
    ''' value's meaning comes only from its position. Adding, removing or reordering any WriteLine
    ''' shifts every later value, and code reading this layout must change in step. Several counts
    ''' written here size later blocks: grid rows, list items, MainForm2.Combo1 items and
    ''' i_kol_import. So each count must be written before its block and taken from the same source
    ''' the loop uses.
    ''' </summary>
    Private Sub _of_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterMenuItem.Click

        ' Short loop counters. p also receives the message-box result. o also keeps PileGrid.Row
        ' while the grid is walked, and k keeps sh_f.MS1's current row.
        Dim p, j, k, n, m, o As Short
        Dim i, h, g As Short
        Dim slice As String
        Dim d As String

        ' A PileGrid holding only its header row has no data row to save, so a warning box is
        ' shown and nothing is copied or written. With two rows there is one data row and the save
        ' continues.
        If PileGrid.Rows <= 1 Then
            p = MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет")
            Exit Sub
        End If

        ' An empty _pendingFilter means the project has no file yet, so the save dialog runs. Once
        ' it is set, later saves reuse the path without asking, and sf2 must still hold that
        ' file's short name from the save that set it.
        If _pendingFilter = "" Then
            getfileOpen.Title = "Cохранение файла"
            getfileSave.Title = "Cохранение файла"

            getfileOpen.Filter = "Фаилы (*.sva)|*.sva"
            getfileSave.Filter = "Фаилы (*.sva)|*.sva"

            On Error GoTo 0
            ' Cancelling the dialog leaves _pendingFilter empty and the title unchanged, so the
            ' next click asks again.
            If getfileSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The chosen path is passed to getfileOpen, whose SafeFileName below gives the name
            ' without its folder, for example "p1.sva" for C:\work\p1.sva.
            getfileOpen.FileName = getfileSave.FileName
            SysText9 = SysText8
            On Error GoTo 0
            _pendingFilter = getfileOpen.FileName
            If _pendingFilter = "" Then
                Exit Sub
            Else
                sf2 = getfileOpen.SafeFileName
            End If
            Me.Text = "Zenmetro - Ростверк ( " & _pendingFilter & " )"
        End If
        ' WrIndex 0 turns on the side work of a save: the working-file copies, the backup rotation
        ' and the zond_sys.dat copy near the end. With any other value only the main file is
        ' written.
        If WrIndex = 0 Then
            ' L12 resumes at the next statement, so each FileCopy that fails, for instance because
            ' its temp file is absent, is skipped on its own and the rest still run.
            On Error GoTo L12
            ' Targets are the folder part of _pendingFilter plus sf2 without its last 4
            ' characters. For C:\work\p1.sva with sf2 "p1.sva", the length difference leaves
            ' "C:\work\", Left(sf2, 2) gives "p1", and the target is C:\work\p1.3dk.
            FileCopy(stempdir_ & "3dgm.3k$", Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - Len(sf2)) & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 4) & ".3dk")
            FileCopy(stempdir_ & "3dgm.d$$", Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - Len(sf2)) & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 4) & ".3dg")
            ' The picture copies cut 5 characters from sf2 instead of 4, so for "p1.sva" the stem
            ' is "p" and the target is C:\work\p.pic1. The third picture is taken from $$$pic4.bmp
            ' and stored under the .pic3 extension.
            FileCopy(stempdir_ & "$$$pic1.bmp", Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - Len(sf2)) & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic1")
            FileCopy(stempdir_ & "$$$pic2.bmp", Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - Len(sf2)) & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic2")
            FileCopy(stempdir_ & "$$$pic4.bmp", Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - Len(sf2)) & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic3")
            ' From here an error jumps to L10, which resumes at L1. So a failure while checking
            ' the slot-0 condition falls back to the ordinary rotating backup.
            On Error GoTo L10
            ' No backup is taken when the target does not yet exist, as on a first save, or when
            ' So1bFlag is True; both go straight to the write at L2. VB's Or evaluates both
            ' operands here.
            If Not System.IO.File.Exists(_pendingFilter) Or So1bFlag = True Then GoTo L2

            ' dsfd keeps the existing file's last write time before the file is overwritten, for
            ' comparison with the backup slots below.
            dsfd = System.IO.File.GetLastWriteTime(_pendingFilter)
            Dim sf1 As String

            ' sf1 is the project's companion data file: the path minus its 4-character extension
            ' plus "_zond_sys.dat", so C:\work\p1.sva gives C:\work\p1_zond_sys.dat. Its backups
            ' drop ".dat" and add ".da" with the slot digit.
            sf1 = Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & "_zond_sys.dat"

            ' Slot 0 (.sv0 and .da0) is a separate copy. If .sv0 is missing, it is filled now, and
            ' the rotating slots are not touched on this save.
            If Not System.IO.File.Exists(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv0") Then GoTo L88   ' заполняем с начала
            ' Slot 0 is also refreshed when the day-of-month of today and of dsfd differ and
            ' .sv0's write time is not dsfd. Only day numbers are compared: a file written on the
            ' 4th and saved on the 6th gives |6-4| = 2 and refreshes. One written on the 6th of
            ' the previous month gives 0 and goes to the rotating slots.
            If Math.Abs(Microsoft.VisualBasic.DateAndTime.Day(Today) - Microsoft.VisualBasic.DateAndTime.Day(dsfd)) >= 1 And dsfd <> System.IO.File.GetLastWriteTime(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv0") Then GoTo L88   ' заполняем с начала
            GoTo L1

' Old slot-0 files are deleted before copying, and L11 resumes past a Kill that fails on a missing
' file. After the refresh control goes straight to L2, so the rotating slots are not touched on
' this save.
L88:        'заполняес резервные файлы с начала
            On Error GoTo L11
            Kill(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv0")
            FileCopy(_pendingFilter, Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv0")
            Kill(Microsoft.VisualBasic.Left(sf1, Len(sf1) - 4) & ".da0")
            FileCopy(sf1, Microsoft.VisualBasic.Left(sf1, Len(sf1) - 4) & ".da0")
            GoTo L2

' Rotating backups run only when rezrv holds a non-zero count. Val of an empty or non-numeric box
' is 0, which turns them off.
L1:
            'заполняес обычные резервные файлы
            If Val(rezrv.Text) <> 0 Then
                ' The first copy of a session goes to slot 1, as rezrv_Click starts the count.
                If irezerv > Val(rezrv.Text) Or irezerv < 1 Then irezerv = 1
                ' A missing slot file makes Kill fail, and L11's Resume Next lets the copy go
                ' ahead anyway.
                On Error GoTo L11
                ' The slot digit is the last character of Str(irezerv): Str(3) is " 3", giving
                ' ".sv3". Slots above 9 reuse digits, so slot 12 writes ".sv2". If the slot's
                ' write time already equals dsfd, no copy is made and irezerv is not advanced.
                If dsfd = System.IO.File.GetLastWriteTime(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv" & Microsoft.VisualBasic.Right(Str(irezerv), 1)) Then GoTo L2
                Kill(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv" & Microsoft.VisualBasic.Right(Str(irezerv), 1))
                FileCopy(_pendingFilter, Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv" & Microsoft.VisualBasic.Right(Str(irezerv), 1))
                Kill(Microsoft.VisualBasic.Left(sf1, Len(sf1) - 4) & ".da" & Microsoft.VisualBasic.Right(Str(irezerv), 1))
                FileCopy(sf1, Microsoft.VisualBasic.Left(sf1, Len(sf1) - 4) & ".da" & Microsoft.VisualBasic.Right(Str(irezerv), 1))
                ' After each copy irezerv moves on and wraps past the rezrv count. With rezrv 3
                ' the slots fill 1, 2, 3, then 1 again.
                irezerv = irezerv + 1
                If irezerv > Val(rezrv.Text) Then irezerv = 1
            End If
        End If
' Every path, with or without backups, arrives here to write the main file. Errors from now on
' show the write-error message through L8.
L2:
        On Error GoTo L8
        ' OpenMode.Output truncates the existing file, so the backups above must be taken before
        ' this line. Channel 1 is used by every write below. If that number is already open,
        ' FileOpen fails and L8 reports it.
        FileOpen(1, _pendingFilter, OpenMode.Output)
        ' The pile grid's row/column change handler runs before anything is written. So whatever
        ' it does for the current row is done before the per-row arrays are dumped.
        MS1_RowColChange(PileGrid, New System.EventArgs())

        On Error GoTo L8
        ' "ver. 2" is the first line, ahead of all data. WriteLine puts strings in double quotes,
        ' writes Booleans as #TRUE# or #FALSE#, and separates several arguments on one line with
        ' commas.
        WriteLine(1, "ver. 2")
        For p = 0 To 13
            WriteLine(1, Text2.Item(p).Text)
        Next p

        WriteLine(1, ArrangementMenuItems(0).Checked, ArrangementMenuItems(1).Checked)

        WriteLine(1, MenuItems(0).Checked, MenuItems(1).Checked)
        WriteLine(1, MenuItems(2).Checked, MenuItems(3).Checked)

        WriteLine(1, LayerMenuArray(0).Text)
        ' Grid1's row count, header included, comes first. Each data row then gives columns 0, 1
        ' and 2 on three lines, so Rows 4 writes the count 4 followed by 9 values.
        WriteLine(1, Grid1.Rows)
        For p = 1 To Grid1.Rows - 1
            Grid1.Row = p
            Grid1.Col = 0
            WriteLine(1, Grid1.Text)
            Grid1.Col = 1
            WriteLine(1, Grid1.Text)
            Grid1.Col = 2
            WriteLine(1, Grid1.Text)
        Next p
        ' Grid1's visibility and the pile-type choice go out as the strings "1" and "0", not as
        ' Booleans. The second is inverted: "0" when DrivenPileItem is checked.
        If Grid1.Visible = True Then WriteLine(1, "1") Else WriteLine(1, "0")

        If DrivenPileItem.Checked = True Then WriteLine(1, "0") Else WriteLine(1, "1")
        WriteLine(1, scom)

        For p = 14 To 19
            WriteLine(1, Text2.Item(p).Text)
        Next p
        ' One "0,0" line per Grid1 data row is written only when Grid1 has at least 3 rows. Rows 4
        ' gives three lines and Rows 2 gives none, so the earlier count decides whether this block
        ' exists.
        If Grid1.Rows >= 3 Then
            For p = 1 To Grid1.Rows - 1
                WriteLine(1, 0, 0)
            Next

        End If

        For p = 20 To 25
            WriteLine(1, Text2.Item(p).Text)
        Next p
        ' Str of a SelectedIndex gives a leading space for zero or positive values, such as " 2",
        ' and "-1" when nothing is selected.
        WriteLine(1, Str(Combo1.SelectedIndex))

        WriteLine(1, Text1.Item(1).Text)
        WriteLine(1, Text1.Item(2).Text)
        WriteLine(1, Combo2.Text)
        WriteLine(1, Text1.Item(20).Text)
        WriteLine(1, Text2.Item(30).Text)
        WriteLine(1, Text2.Item(31).Text)

        WriteLine(1, Str(Combo3.SelectedIndex))

        WriteLine(1, Option1.Item(0).Checked)
        WriteLine(1, Option1.Item(1).Checked)
        WriteLine(1, Option1.Item(2).Checked)
        WriteLine(1, Option1.Item(3).Checked)
        WriteLine(1, Option1.Item(0).Enabled)
        WriteLine(1, Option1.Item(1).Enabled)
        WriteLine(1, Option1.Item(2).Enabled)
        WriteLine(1, Option1.Item(3).Enabled)
        WriteLine(1, LayerMenuArray(6).Text)
        For p = 0 To 11
            WriteLine(1, Text16.Item(p).Text)
        Next p

        WriteLine(1, Text1.Item(3).Text)
        For p = 12 To 14
            WriteLine(1, Text16.Item(p).Text)
        Next p

        WriteLine(1, Combo4.Text)
        WriteLine(1, Combo5.Text)
        WriteLine(1, Combo6.Text)
        WriteLine(1, Combo7.Text)
        WriteLine(1, Combo8.Text)

        WriteLine(1, Text2.Item(32).Text)
        WriteLine(1, Text2.Item(33).Text)
        WriteLine(1, Text2.Item(34).Text)
        WriteLine(1, Check3.CheckState)

        WriteLine(1, KprMenuItem.Text)
        WriteLine(1, MksewjiMenuItem.Text)
        WriteLine(1, MksewjiMenuItem1.Text)

        For p = 35 To 44
            WriteLine(1, Text2.Item(p).Text)
        Next p


        WriteLine(1, DetailMenuItem.Checked)
        WriteLine(1, Label37.Item(0).Visible)
        WriteLine(1, Text2.Item(45).Text)
        WriteLine(1, Text2.Item(46).Text)
        For p = 0 To 3
            WriteLine(1, Text17.Item(p).Text)
        Next p

        WriteLine(1, Text1.Item(4).Text)
        WriteLine(1, Text1.Item(5).Text)
        WriteLine(1, IndirectReinforcementItem.Checked)
        ' kombi.MS1's count includes the header row, and six cells follow per data row. Column 6
        ' of the same rows is written in a separate loop after CheckedMenuItem, so both loops
        ' depend on this one count.
        WriteLine(1, kombi.MS1.Rows)
        For p = 1 To kombi.MS1.Rows - 1
            kombi.MS1.Row = p
            For o = 0 To 5
                kombi.MS1.Col = o
                WriteLine(1, kombi.MS1.Text)
            Next
        Next
        WriteLine(1, CheckedMenuItem.Checked)
        For p = 1 To kombi.MS1.Rows - 1
            kombi.MS1.Row = p
            For o = 6 To 6
                kombi.MS1.Col = o
                WriteLine(1, kombi.MS1.Text)
            Next
        Next
        WriteLine(1, Check4.CheckState)
        WriteLine(1, Check5.CheckState)
        WriteLine(1, Text2.Item(47).Text)
        WriteLine(1, SeIndex)
        WriteLine(1, Text2.Item(48).Text)
        ' The current PileGrid row and its row count come next. Every "For p = 1 To PileGrid.Rows
        ' - 1" block below writes one group per data row, so this count sizes them all.
        WriteLine(1, PileGrid.Row)
        WriteLine(1, PileGrid.Rows)
        ' For each row, o runs from 1 to 301 and three arrays are interleaved per index: sros up
        ' to 90, RosnTable up to 121 and srosk to 301. A row therefore writes 90 + 121 + 301 = 512
        ' values: three per index at first, two from index 91 and one from 122.
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 301
                If o <= 90 Then WriteLine(1, sros(p, o))
                If o <= 90 + 31 Then WriteLine(1, RosnTable(p, o))
                WriteLine(1, srosk(p, o))
            Next
        Next p

        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, PovnIndex(p))
        Next p
        ' Combo lists are stored as item count, then each item's text, then the selected index. An
        ' empty list writes 0 and no items.
        WriteLine(1, Combo9.Items.Count)
        For p = 1 To Combo9.Items.Count
            WriteLine(1, GetItemString(Combo9, p - 1))
        Next p
        WriteLine(1, Combo9.SelectedIndex)
        WriteLine(1, Image3.Visible)
        WriteLine(1, Image5.Visible)
        WriteLine(1, BoreholeForm.Text7.Text)
        WriteLine(1, BoreholeForm.Text8.Text)
        WriteLine(1, BoreholeForm.Text9.Text)
        WriteLine(1, BoreholeForm.Text1.Text)
        WriteLine(1, BoreholeForm.Check4.CheckState)
        ' BoreholeGrid's count leaves out the header (Rows - 1), unlike Grid1 and kombi.MS1. Each
        ' borehole row writes its first three cells plus 61 LskvTable and 151 NskvTable values,
        ' 215 values per row.
        WriteLine(1, BoreholeForm.BoreholeGrid.Rows - 1)
        For n = 1 To BoreholeForm.BoreholeGrid.Rows - 1
            BoreholeForm.BoreholeGrid.Row = n
            BoreholeForm.BoreholeGrid.Col = 0
            WriteLine(1, BoreholeForm.BoreholeGrid.Text)
            BoreholeForm.BoreholeGrid.Col = 1
            WriteLine(1, BoreholeForm.BoreholeGrid.Text)
            BoreholeForm.BoreholeGrid.Col = 2
            WriteLine(1, BoreholeForm.BoreholeGrid.Text)
            For m = 1 To 61
                WriteLine(1, LskvTable(n, m))
            Next
            For m = 1 To 151
                WriteLine(1, NskvTable(n, m))
            Next
        Next n
        ' BoreholeForm.SoilGrid columns 0..13 are written here. Later blocks write column 13's back colour
        ' and columns 14 to 25 one column at a time, each over rows 1..Rows-1.
        WriteLine(1, BoreholeForm.SoilGrid.Rows - 1)
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            For m = 0 To 13
                BoreholeForm.SoilGrid.Col = m
                WriteLine(1, BoreholeForm.SoilGrid.Text)
            Next
        Next n
        ' MainGrid uses the same header-less count, with six cells per row.
        WriteLine(1, BoreholeForm.MainGrid.Rows - 1)
        For n = 1 To BoreholeForm.MainGrid.Rows - 1
            BoreholeForm.MainGrid.Row = n
            For m = 0 To 5
                BoreholeForm.MainGrid.Col = m
                WriteLine(1, BoreholeForm.MainGrid.Text)
            Next
        Next n
        WriteLine(1, BoreholeForm.Text2.Text)
        WriteLine(1, BoreholeForm.Text4.Text)
        ' SkvNames, igemp (15 per row) and likisp columns 1 and 2 are sized by the PileGrid count.
        ' likisp column 3 is written later, after the marker blocks.
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, SkvNames(p))
        Next p
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 15
                WriteLine(1, igemp(p, o))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 2
                WriteLine(1, likisp(p, o))
            Next
        Next
        ' Named blocks follow, each opened and closed by a marker string and headed by a count
        ' with a text note after it. Each cell line also carries a label appended after " >>> ",
        ' so cell text and label go out as one quoted string.
        WriteLine(1, "###>>>1_Zenmetro_base_point_start")
        ' The base-point header counts data rows (Rows - 1), and Str gives a leading space, for
        ' example " 3 - ..." for three points, followed by four cells per row.
        WriteLine(1, Str(sh_bt.MS1.Rows - 1) & " - количество базовых точек (строк)")
        For n = 1 To sh_bt.MS1.Rows - 1
            sh_bt.MS1.Row = n
            For m = 0 To 3
                sh_bt.MS1.Col = m
                Select Case m
                    Case 0
                        slice = " >>> номер точки"
                    Case 1
                        slice = " >>> координата Х точки"
                    Case 2
                        slice = " >>> координата Y точки"
                    Case 3
                        slice = " >>> прорисовка точки"
                End Select
                WriteLine(1, sh_bt.MS1.Text & slice)
                'Индекс 1= базовые точки
                'Индекс 2= оси в плане
                'Индекс 3= скважины
                'Индекс 4= ростверки
            Next
        Next

        WriteLine(1, "###>>>1_Zenmetro_base_point_end")

        WriteLine(1, "###>>>2_Zenmetro_axes_start")
        WriteLine(1, Str(sh_os.MS1.Rows - 1) & " - количество осей (строк)")
        For n = 1 To sh_os.MS1.Rows - 1
            sh_os.MS1.Row = n
            For m = 0 To 3
                sh_os.MS1.Col = m
                Select Case m
                    Case 0
                        slice = " >>> имя"
                    Case 1
                        slice = " >>> базовая точка"
                    Case 2
                        slice = " >>> привязка"
                    Case 3
                        slice = " >>> расположение"
                End Select
                WriteLine(1, sh_os.MS1.Text & slice)
            Next
        Next
        WriteLine(1, "###>>>2_Zenmetro_axes_end")

        WriteLine(1, "###>>>3_Zenmetro_hole_start")
        ' The holes header, like the foundations header below, is Str(Rows) with the header row
        ' counted. Three data rows write " 4 - ..." and are followed by three rows of four cells.
        WriteLine(1, Str(sh_skv.MS1.Rows) & " - количество скважин (строк)")
        For n = 1 To sh_skv.MS1.Rows - 1
            sh_skv.MS1.Row = n
            For m = 0 To 3
                sh_skv.MS1.Col = m

                Select Case m
                    Case 0
                        slice = " >>> номер скважины"
                    Case 1
                        slice = " >>> базовая точка"
                    Case 2
                        slice = " >>> привязка Х"
                    Case 3
                        slice = " >>> привязка Y"
                End Select
                WriteLine(1, sh_skv.MS1.Text & slice)
            Next
        Next
        WriteLine(1, "###>>>3_Zenmetro_hole_end")


        WriteLine(1, "###>>>4_Zenmetro_fund_start")
        WriteLine(1, Str(sh_f.MS1.Rows) & " - количество ростверков (строк)")
        For n = 1 To sh_f.MS1.Rows - 1
            sh_f.MS1.Row = n
            For m = 0 To 3
                sh_f.MS1.Col = m

                Select Case m
                    Case 0
                        slice = " >>> марка ростверка"
                    Case 1
                        slice = " >>> базовая точка"
                    Case 2
                        slice = " >>> привязка Х"
                    Case 3
                        slice = " >>> привязка Y"
                End Select
                WriteLine(1, sh_f.MS1.Text & slice)
            Next
        Next
        WriteLine(1, "###>>>4_Zenmetro_fund_end")


        ' ColorTranslator.ToOle turns each cell's background into an integer, one line per soil
        ' row.
        BoreholeForm.SoilGrid.Col = 13
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, ColorTranslator.ToOle(BoreholeForm.SoilGrid.CellBackColor))
        Next

        For p = 1 To PileGrid.Rows - 1
            For o = 3 To 3
                WriteLine(1, likisp(p, o))
            Next
        Next


        ' ssna is written in slices over the same rows: columns 1 to 12 here, 13 and 14 after
        ' Combo10, then 15 to 18 and 19 to 21 further down.
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 12
                WriteLine(1, ssna(p, o))
            Next
        Next

        WriteLine(1, Combo10.Items.Count)
        For p = 1 To Combo10.Items.Count
            WriteLine(1, GetItemString(Combo10, p - 1))
        Next p
        WriteLine(1, Combo10.SelectedIndex)
        WriteLine(1, Option1.Item(1).Enabled)
        For p = 1 To PileGrid.Rows - 1
            For o = 13 To 14
                WriteLine(1, ssna(p, o))
            Next
        Next

        ' The os dialog is saved in passes: Enabled flags of its frames, labels, boxes and buttons
        ' first, then their texts, options and check states.
        WriteLine(1, os.Frame2.Enabled)
        WriteLine(1, os.Frame3.Enabled)
        WriteLine(1, os.Frame5.Enabled)

        WriteLine(1, os.Label1.Enabled)
        WriteLine(1, os.Label2.Enabled)
        WriteLine(1, os.Label4.Enabled)
        WriteLine(1, os.Label3.Enabled)

        WriteLine(1, os.Text1.Enabled)
        WriteLine(1, os.Text3.Enabled)
        WriteLine(1, os.Text4.Enabled)

        WriteLine(1, os.Command10.Enabled)
        WriteLine(1, os.Option1.Enabled)
        WriteLine(1, os.Option2.Enabled)
        WriteLine(1, os.Check3.Enabled)
        WriteLine(1, os.Check4.Enabled)
        WriteLine(1, os.Check6.Enabled)


        WriteLine(1, os.Text1.Text)
        WriteLine(1, os.Text3.Text)
        WriteLine(1, os.Text4.Text)
        WriteLine(1, os.Text5.Text)
        WriteLine(1, os.Option1.Checked)
        WriteLine(1, os.Option2.Checked)

        WriteLine(1, os.Option3.Checked)
        WriteLine(1, os.Option4.Checked)

        WriteLine(1, os.Option6.Checked)
        WriteLine(1, os.Check1.CheckState)
        WriteLine(1, os.Check2.CheckState)
        WriteLine(1, os.Check3.CheckState)
        WriteLine(1, os.Check4.CheckState)

        WriteLine(1, os.Check5.CheckState)
        WriteLine(1, os.Check6.CheckState)


        ' os.ms1 and os.MS2 counts include the header row, and data rows give 8 and 6 cells. Col
        ' is set before Row for each cell.
        WriteLine(1, os.ms1.Rows)
        For n = 1 To os.ms1.Rows - 1
            For m = 0 To 7
                os.ms1.Col = m
                os.ms1.Row = n
                WriteLine(1, os.ms1.Text)
            Next
        Next
        WriteLine(1, os.MS2.Rows)
        For n = 1 To os.MS2.Rows - 1
            For m = 0 To 5
                os.MS2.Col = m
                os.MS2.Row = n
                WriteLine(1, os.MS2.Text)
            Next
        Next

        WriteLine(1, os.Text5.Enabled)
        WriteLine(1, os.Text2.Text)
        WriteLine(1, os.Check7.CheckState)
        WriteLine(1, os.Text6.Item(4).Text)
        WriteLine(1, ererw.Checked)
        WriteLine(1, os.Check12.CheckState)
        WriteLine(1, os.Text6.Item(7).Text)

        WriteLine(1, os.Text6.Item(3).Text)

        WriteLine(1, os.Option7.Checked)

        WriteLine(1, os.Option5.Item(3).Checked)
        WriteLine(1, Combo11.SelectedIndex)

        ' Numeric results go out as three comma-separated lines of 8, 12 and 4 values. They must
        ' be read back line by line in the same grouping.
        WriteLine(1, _settlement, _averageStress, _tiltMomentX, ncry, ngug, _maxStressX, _maxStressY, _bearingCheckCode)
        WriteLine(1, nkios, nkion, nkiom, QValue, MLeftValue, QLeftValue, nkipp, nkipps, nkipma, nkirn, QAltValue, nkirr)
        WriteLine(1, qkitro, qkitro1, TpLeftValue, TkLeftValue)

        WriteLine(1, iproc)

        For p = 1 To PileGrid.Rows - 1
            For o = 91 To 100
                If o = 93 Then
                    slice = slice
                End If
                WriteLine(1, sros(p, o))
            Next
        Next


        BoreholeForm.SoilGrid.Col = 14
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next

        WriteLine(1, Command40.Text)
        WriteLine(1, os.Check8.CheckState)
        WriteLine(1, rezrv.Text)
        WriteLine(1, irezerv)
        ' nkif is written for a fixed 1000 rows whatever the grid holds, 25 values each here, so
        ' 25,000 lines. Columns 26 to 30 and 31 to 33 follow later over the same 1000 rows.
        ' Columns 34 to 41 are written only for the PileGrid data rows.
        For p = 1 To 1000
            For o = 1 To 25
                WriteLine(1, nkif(p, o))
            Next o
        Next p

        ' Ms1ChangeIndex stays 1 while this loop moves PileGrid.Row. It goes back to 0 after the
        ' saved row in o is restored and Col is set to 1. This pass stores column 0's back colour
        ' per row.
        Ms1ChangeIndex = 1
        o = PileGrid.Row
        PileGrid.Col = 0
        For p = 1 To PileGrid.Rows - 1
            PileGrid.Row = p
            WriteLine(1, ColorTranslator.ToOle(PileGrid.CellBackColor))
        Next p
        PileGrid.Row = o
        PileGrid.Col = 1
        Ms1ChangeIndex = 0

        WriteLine(1, DetailMenuItem.Checked)
        BoreholeForm.SoilGrid.Col = 15
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 16

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 17

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next n
        BoreholeForm.SoilGrid.Col = 18

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 19

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 20

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        ' sros 101 to 120 are written here. The other sros ranges (121–130, 131–134, 135–140,
        ' 141–147, 148–149, 150–151, 152, 153, 154, 155–157, 158–165) each come later in their own
        ' block over all data rows.
        For p = 1 To PileGrid.Rows - 1
            For o = 101 To 120
                WriteLine(1, sros(p, o))
            Next
        Next

        For o = 0 To 2
            WriteLine(1, PileCapacityForm.Option1.Item(o).Checked)
            WriteLine(1, PileCapacityForm.Option8.Item(o).Checked)
        Next
        For o = 0 To 3
            WriteLine(1, PileCapacityForm.Option7(o).Checked)
        Next
        WriteLine(1, PileCapacityForm.Text2.Item(2).Text)
        WriteLine(1, PileCapacityForm.Check1.CheckState)

        WriteLine(1, PileCapacityForm.Check4.CheckState)

        WriteLine(1, PileCapacityForm.Text2.Item(4).Text)
        WriteLine(1, PileCapacityForm.Check3.CheckState)

        WriteLine(1, PileCapacityForm.Text2.Item(5).Text)
        For o = 0 To 1
            WriteLine(1, PileCapacityForm.Option6(o).Checked)
        Next
        WriteLine(1, PileCapacityForm.Frame22.Enabled)
        WriteLine(1, PileCapacityForm.Combo2.Visible)
        WriteLine(1, PileCapacityForm.Combo3.Visible)
        WriteLine(1, PileCapacityForm.Label25.Visible)
        WriteLine(1, PileCapacityForm.Label26.Visible)

        WriteLine(1, PileCapacityForm.Text2.Item(15).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(14).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(12).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(13).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(8).Text)

        WriteLine(1, PileCapacityForm.Text2.Item(9).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(11).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(35).Text)
        WriteLine(1, PileCapacityForm.Text2.Item(16).Text)

        WriteLine(1, PileCapacityForm.Check5.CheckState)
        WriteLine(1, PileCapacityForm.Text2.Item(17).Text)

        WriteLine(1, PileCapacityForm.Check8.CheckState)
        WriteLine(1, PileCapacityForm.Check9.CheckState)
        WriteLine(1, PileCapacityForm.Check6.CheckState)
        WriteLine(1, PileCapacityForm.Check7.CheckState)
        WriteLine(1, PileCapacityForm.Check10.CheckState)

        WriteLine(1, PileCapacityForm.Combo1.SelectedIndex)
        WriteLine(1, PileCapacityForm.Combo2.SelectedIndex)
        WriteLine(1, PileCapacityForm.Combo3.SelectedIndex)
        WriteLine(1, kombi.Check2.CheckState)

        WriteLine(1, PileCapacityForm.Check13.CheckState)

        WriteLine(1, PileCapacityForm.Check11.CheckState)

        WriteLine(1, PileCapacityForm.Check12.CheckState)

        WriteLine(1, PileCapacityForm.Check2.CheckState)
        For p = 1 To 1000
            For o = 26 To 30
                WriteLine(1, nkif(p, o))
            Next o
        Next p

        WriteLine(1, ssesm)
        For p = 1 To 1000
            For o = 31 To 33
                WriteLine(1, nkif(p, o))
            Next o
        Next p
        WriteLine(1, LayerMenuArray(1).Text)
        WriteLine(1, UValue, nkifd, FduValue)

        WriteLine(1, rfefwe.Checked)

        WriteLine(1, nkirm)

        WriteLine(1, MainForm.Combo2.Text)
        WriteLine(1, MainForm.Combo6.Text)
        WriteLine(1, MainForm.Combo5.Text)

        WriteLine(1, MainForm.Option1.Checked)
        WriteLine(1, MainForm.Option2.Checked)

        WriteLine(1, MainForm.Text1.Item(20).Text)

        WriteLine(1, MainForm.Text1.Item(1).Text)

        WriteLine(1, MainForm.Text1.Item(4).Text)

        WriteLine(1, MainForm.Combo8.SelectedIndex)

        WriteLine(1, MainForm.Text1.Item(0).Text)
        WriteLine(1, MainForm.Text1.Item(3).Text)

        WriteLine(1, MainForm.Combo4.SelectedIndex)

        WriteLine(1, MainForm.Combo3.SelectedIndex)

        WriteLine(1, MainForm.Check1.CheckState)

        WriteLine(1, MainForm.Check3.CheckState)

        WriteLine(1, MainForm.Check4.CheckState)

        WriteLine(1, MainForm.mksewji.Text)
        WriteLine(1, MainForm.mksewji1.Text)


        WriteLine(1, MainForm.rfwe.Checked)
        WriteLine(1, PileCapacityForm.teoria.Text)
        WriteLine(1, PileCapacityForm.SnipStandardItem.Checked)
        WriteLine(1, PileCapacityForm.AltHelpMenuItem.Checked)

        WriteLine(1, PileCapacityForm.otvetsoor.Visible)
        WriteLine(1, PileCapacityForm.otvetsoor.Text)
        WriteLine(1, PileCapacityForm.MenuItem5.Checked)
        WriteLine(1, PileCapacityForm.MenuItem6.Checked)
        WriteLine(1, PileCapacityForm.MenuItem7.Checked)
        WriteLine(1, PileCapacityForm.PileCountItem.Text)
        WriteLine(1, PileCapacityForm.Check13.Text)
        WriteLine(1, PileCapacityForm.Frame23.Text)
        WriteLine(1, PileCapacityForm.Check1.Text)
        WriteLine(1, PileCapacityForm.Check3.Text)

        WriteLine(1, polez.MS2.Rows - 1)
        For n = 1 To polez.MS2.Rows - 1
            polez.MS2.Row = n
            For m = 0 To 27
                polez.MS2.Col = m
                WriteLine(1, polez.MS2.Text)
            Next
        Next

        WriteLine(1, chistizgib.Checked)
        WriteLine(1, CombinedModeItem.Checked)
        WriteLine(1, Command11.Enabled)
        WriteLine(1, Command12.Enabled)

        WriteLine(1, os.Check11.CheckState)
        WriteLine(1, os.Text6.Item(0).Text)
        WriteLine(1, os.Text6.Item(1).Text)
        WriteLine(1, os.Text6.Item(2).Text)
        WriteLine(1, os.Option5.Item(0).Checked)
        WriteLine(1, os.Option5.Item(1).Checked)
        WriteLine(1, os.Option5.Item(2).Checked)
        ' k keeps sh_f.MS1's current row because the loop moves Row. Columns 4 to 6 of each
        ' foundation row extend the marker block written earlier.
        k = sh_f.MS1.Row
        For n = 1 To sh_f.MS1.Rows - 1
            For m = 4 To 6
                sh_f.MS1.Row = n
                sh_f.MS1.Col = m
                WriteLine(1, sh_f.MS1.Text)
            Next
        Next
        ' With no data rows the loop never moved Row, so no restore is needed.
        If sh_f.MS1.Rows > 1 Then
            sh_f.MS1.Row = k
        End If

        ' IshFTable goes out for a fixed 1000 entries, one per line.
        For n = 1 To 1000
            WriteLine(1, IshFTable(n))

        Next
        For p = 1 To PileGrid.Rows - 1
            For m = 34 To 36
                WriteLine(1, nkif(p, m))
            Next m
        Next p

        WriteLine(1, os.Check9.CheckState)

        WriteLine(1, os.Check10.CheckState)
        For n = 1 To BoreholeForm.BoreholeGrid.Rows - 1
            BoreholeForm.BoreholeGrid.Row = n
            BoreholeForm.BoreholeGrid.Col = 3
            WriteLine(1, BoreholeForm.BoreholeGrid.Text)
        Next n

        WriteLine(1, BoreholeForm.Text6.Text)
        WriteLine(1, PileCapacityForm.lider.Text)
        WriteLine(1, PileCapacityForm.MenuItem10.Checked)
        WriteLine(1, PileCapacityForm.MenuItem11.Checked)
        WriteLine(1, PileCapacityForm.MenuItem12.Checked)
        WriteLine(1, PileCapacityForm.MenuItem13.Text)
        WriteLine(1, PileCapacityForm.argreg.Checked)
        WriteLine(1, PileCapacityForm.rgeg54.Checked)
        WriteLine(1, PileCapacityForm.erffef.Checked)
        WriteLine(1, PileCapacityForm.ererea.Checked)
        WriteLine(1, PileCapacityForm.MenuItem22.Text)

        WriteLine(1, PileCapacityForm.MenuItem11.Enabled)
        WriteLine(1, PileCapacityForm.MenuItem12.Enabled)
        WriteLine(1, PileCapacityForm.MenuItem13.Enabled)
        WriteLine(1, PileCapacityForm.MenuItem22.Enabled)
        WriteLine(1, PileCapacityForm.erffef.Enabled)
        WriteLine(1, PileCapacityForm.ererea.Enabled)

        WriteLine(1, kombi.Text2.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 121 To 130
                WriteLine(1, sros(p, o))
            Next
        Next

        WriteLine(1, PileCapacityForm.ererea2.Checked)
        WriteLine(1, PileCapacityForm.ererea2.Enabled)
        WriteLine(1, PileCapacityForm.ererea1.Text)
        WriteLine(1, PileCapacityForm.ererea1.Enabled)

        WriteLine(1, PileCapacityForm.argreg1.Checked)

        WriteLine(1, PileCapacityForm.m_tolsh_podsip.Enabled)
        WriteLine(1, PileCapacityForm.m_tolsh_podsip.Text)
        WriteLine(1, MainForm.Check5.CheckState)

        WriteLine(1, lrabzonex1, lrabzonex2, lrabzoney1, lrabzoney2, j)


        ' PositionGrid's header count includes the header row. Each data row gives columns 0 to 6
        ' as text and column 7 as the OLE value of its back colour, eight values per row. Columns
        ' 8 and 9 come much later.
        WriteLine(1, Str(sh_obj.PositionGrid.Rows))
        For n = 1 To sh_obj.PositionGrid.Rows - 1
            sh_obj.PositionGrid.Row = n
            For m = 0 To 7
                sh_obj.PositionGrid.Col = m
                If m < 7 Then
                    WriteLine(1, sh_obj.PositionGrid.Text)
                Else
                    WriteLine(1, ColorTranslator.ToOle(sh_obj.PositionGrid.CellBackColor))
                End If
            Next
        Next

        For n = 1 To sh_os.MS1.Rows - 1
            sh_os.MS1.Row = n
            For m = 4 To 4
                sh_os.MS1.Col = m
                WriteLine(1, sh_os.MS1.Text)
            Next
        Next
        For m = 1 To 4
            WriteLine(1, m_podbor1(m).Text)
        Next
        WriteLine(1, osad_vyravn.Text6.Text)
        WriteLine(1, FileMenuArray(1).Checked)
        WriteLine(1, FileMenuArray(2).Checked)
        ' This list uses a zero-based loop up to Items.Count - 1. That writes the same items as
        ' the 1-based loops with GetItemString(n - 1) elsewhere.
        WriteLine(1, kolpod.List1.Items.Count)
        For m = 0 To kolpod.List1.Items.Count - 1
            WriteLine(1, GetItemString(kolpod.List1, m))
        Next
        WriteLine(1, Command30(1).Text)
        WriteLine(1, kolpod.Text1.Text)
        WriteLine(1, kolpod.Text2.Text)
        WriteLine(1, kolpod.Check1.CheckState)
        WriteLine(1, kolpod.Check2.CheckState)
        WriteLine(1, kolpod.Option1.Checked)
        WriteLine(1, kolpod.Option2.Checked)

        ' sh_os lists 1 to 4 are written here and 5 to 8 later, each as a count followed by its
        ' items.
        WriteLine(1, sh_os.List1.Items.Count)
        For n = 1 To sh_os.List1.Items.Count
            WriteLine(1, GetItemString(sh_os.List1, n - 1))
        Next
        WriteLine(1, sh_os.List2.Items.Count)
        For n = 1 To sh_os.List2.Items.Count
            WriteLine(1, GetItemString(sh_os.List2, n - 1))
        Next
        WriteLine(1, sh_os.List3.Items.Count)
        For n = 1 To sh_os.List3.Items.Count
            WriteLine(1, GetItemString(sh_os.List3, n - 1))
        Next
        WriteLine(1, sh_os.List4.Items.Count)
        For n = 1 To sh_os.List4.Items.Count
            WriteLine(1, GetItemString(sh_os.List4, n - 1))
        Next

        ' acad colours are stored as OLE integers, with combo selections beside them. Label1 is
        ' written at indices 0 to 5 and Combo1 at 0 to 3 and 6, spread over several places.
        WriteLine(1, ColorTranslator.ToOle(acad.Label1(0).BackColor))
        WriteLine(1, ColorTranslator.ToOle(acad.Label1(1).BackColor))
        WriteLine(1, ColorTranslator.ToOle(acad.Combo1(0).BackColor))
        WriteLine(1, ColorTranslator.ToOle(acad.Combo1(1).BackColor))
        WriteLine(1, acad.Check1.CheckState)
        WriteLine(1, acad.Check2.CheckState)
        WriteLine(1, acad.Combo1(0).SelectedIndex)
        WriteLine(1, acad.Combo1(1).SelectedIndex)

        WriteLine(1, acad.Combo3.SelectedIndex)
        WriteLine(1, acad.Check3.CheckState)

        WriteLine(1, ColorTranslator.ToOle(acad.Label1(2).BackColor))
        WriteLine(1, ColorTranslator.ToOle(acad.Combo1(2).BackColor))
        WriteLine(1, acad.Combo1(2).SelectedIndex)

        ' Combo12(0) writes its count and items here, but its SelectedIndex only much later, after
        ' fact_m.Check1 item 13.
        WriteLine(1, Combo12(0).Items.Count)
        For p = 0 To Combo12(0).Items.Count - 1
            WriteLine(1, GetItemString(Combo12(0), p))
        Next
        For p = 0 To 5
            WriteLine(1, fact_m.Check1.Item(p).CheckState)
        Next p
        WriteLine(1, fact_m.Text1.Text)
        WriteLine(1, fact_m.Text2.Text)
        WriteLine(1, fact_m.Text3.Text)
        WriteLine(1, fact_m.Check2.CheckState)
        For n = 1 To PileGrid.Rows - 1
            For m = 1 To 14
                WriteLine(1, IsfmTable(n, m))
            Next
        Next
        WriteLine(1, acad.Check4.CheckState)
        WriteLine(1, acad.Check5.CheckState)

        WriteLine(1, ColorTranslator.ToOle(acad.Label1(3).BackColor))
        WriteLine(1, ColorTranslator.ToOle(acad.Combo1(3).BackColor))
        WriteLine(1, acad.Combo1(3).SelectedIndex)
        WriteLine(1, acad.Text1.Text)

        WriteLine(1, acad.Check6.CheckState)
        For m = 0 To 9
            WriteLine(1, acad.Text2.Item(m).Text)
        Next
        For p = 6 To 7
            WriteLine(1, fact_m.Check1.Item(p).CheckState)
        Next p
        WriteLine(1, fact_m.Text4.Text)
        WriteLine(1, fact_m.Text5.Text)
        WriteLine(1, fact_m.Text6.Text)
        For p = 8 To 9
            WriteLine(1, fact_m.Check1.Item(p).CheckState)
        Next p

        WriteLine(1, MainForm.Text2(0).Text)

        WriteLine(1, fact_m.Check1.Item(12).CheckState)
        For n = 1 To PileGrid.Rows - 1
            For m = 1 To 2
                WriteLine(1, SfmTable(n, m))
            Next
        Next
        WriteLine(1, sh_skv.MS3.Rows)
        For n = 1 To sh_skv.MS3.Rows - 1
            sh_skv.MS3.Row = n
            For m = 0 To 4
                sh_skv.MS3.Col = m
                WriteLine(1, sh_skv.MS3.Text)
            Next
        Next
        WriteLine(1, sh_skv.Check1.CheckState)
        WriteLine(1, sh_skv.Check2.CheckState)

        WriteLine(1, m_anker.Checked)

        WriteLine(1, Label37.Item(1).Visible)
        WriteLine(1, PileCapacityForm.CompressionMenu.Checked)
        WriteLine(1, os.Label14.Enabled)
        WriteLine(1, os.Label15.Enabled)
        WriteLine(1, os.Check13.CheckState)
        WriteLine(1, os.Frame11.Enabled)
        WriteLine(1, os.Text6.Item(9).Text)
        WriteLine(1, os.Text6.Item(8).Text)
        WriteLine(1, os.Text6.Item(5).Text)
        WriteLine(1, os.Text6.Item(6).Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 131 To 134
                WriteLine(1, sros(p, o))
            Next
        Next
        WriteLine(1, os.Text6.Item(10).Text)

        ' The first value, the item count of MainForm2.Combo1, sizes every per-item block from here on.
        ' That includes this one and the later VbmTable, HbTable, OyTable and VbmTable1 blocks.
        WriteLine(1, MainForm2.Combo1.Items.Count, CfIndex, CkpIndex, CpIndex, CkplIndex, CplIndex, CkbIndex, CkshIndex, CbIndex)

        ' MainForm2.Text1 boxes 0 to 21; box 15 is written once more later on its own.
        For p = 0 To 21
            WriteLine(1, MainForm2.Text1.Item(p).Text)
        Next
        ' One block per MainForm2.Combo1 item, o from 1 to the count. Each item writes UosTable
        ' and VrazTable pairs, VynTable and the item text. Six i groups follow, each with ten 2-D
        ' tables, five 3-D tables at third index 1 and six h steps. Then come five g groups of
        ' seven tables. An empty Combo1 writes nothing here.
        For o = 1 To MainForm2.Combo1.Items.Count
            WriteLine(1, UosTable(1, o), UosTable(2, o))
            WriteLine(1, VrazTable(o, 1), VrazTable(o, 2))

            WriteLine(1, VynTable(o))
            WriteLine(1, GetItemString(MainForm2.Combo1, o - 1))
            For i = 1 To 6
                WriteLine(1, KTable5(o, i))
                WriteLine(1, KTable6(o, i))
                WriteLine(1, KTable7(o, i))
                WriteLine(1, KTable8(o, i))
                WriteLine(1, PaTable(o, i))
                WriteLine(1, HTable(o, i))
                WriteLine(1, PxTable(o, i))
                WriteLine(1, PyTable(o, i))
                WriteLine(1, DxTable(o, i))
                WriteLine(1, DyTable(o, i))

                WriteLine(1, OyTable(o, i, 1))
                WriteLine(1, OxTable(o, i, 1))
                WriteLine(1, OhTable(o, i, 1))
                WriteLine(1, OoTable(o, i, 1))
                WriteLine(1, OsTable(o, i, 1))

                ' For h from 1 to 6 four tables are written, plus VbmTable while h < 4. So each i
                ' group holds 10 + 5 + 6 × 4 + 3 = 42 values.
                For h = 1 To 6
                    WriteLine(1, HbTable(o, i, h))
                    WriteLine(1, BxTable(o, i, h))
                    WriteLine(1, ByTable(o, i, h))
                    WriteLine(1, VbTable(o, i, h))
                    If h < 4 Then WriteLine(1, VbmTable(o, i, h))
                Next h
            Next i
            For g = 1 To 5
                WriteLine(1, SxTable(o, g))
                WriteLine(1, SyTable(o, g))
                WriteLine(1, HcTable(o, g))
                WriteLine(1, KTable1(o, g))
                WriteLine(1, KTable2(o, g))
                WriteLine(1, KTable3(o, g))
                WriteLine(1, KTable4(o, g))
            Next g
        Next o
        WriteLine(1, CetIndex, cfil, MainForm2.Option1.Checked, MainForm2.Option2.Checked, MainForm2.Option3.Checked, MainForm2.Option4.Checked, MainForm2.Check1.CheckState, Check2.CheckState)
        WriteLine(1, MainForm2.Combo1.Text, MainForm2.Combo2.Text, CrIndex, Cr2Index)
        WriteLine(1, MainForm2.Combo3.Items.Count)
        For g = 1 To MainForm2.Combo3.Items.Count
            WriteLine(1, GetItemString(MainForm2.Combo3, g - 1))
        Next
        WriteLine(1, MainForm2.Combo4.Items.Count)
        For g = 1 To MainForm2.Combo4.Items.Count
            WriteLine(1, GetItemString(MainForm2.Combo4, g - 1))
        Next
        ' VbmTable indices 4 to 10, seven per (o, i): with 2 items that is 2 × 6 × 7 = 84 lines.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                For h = 4 To 10
                    WriteLine(1, VbmTable(o, i, h))
                Next
            Next
        Next

        WriteLine(1, MainForm2.Text1.Item(15).Text)
        For o = 1 To 3
            WriteLine(1, MainForm2.m_b(o).Checked)
        Next

        WriteLine(1, MainForm2.Check2.CheckState)
        WriteLine(1, MainForm2.Check1.CheckState)
        WriteLine(1, ColorTranslator.ToOle(acad.Label1(4).BackColor))
        WriteLine(1, ColorTranslator.ToOle(acad.Combo1(6).BackColor))
        WriteLine(1, acad.Combo1(6).SelectedIndex)
        WriteLine(1, acad.Text2.Item(10).Text)

        WriteLine(1, MainForm2.Check3.CheckState)
        WriteLine(1, ColorTranslator.ToOle(acad.Label1(5).BackColor))

        ' Indices 11 to 37 add 27 per (o, i). With 1 to 3 from the first block and 4 to 10 above,
        ' every VbmTable index from 1 to 37 is saved.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                For h = 11 To 37
                    WriteLine(1, VbmTable(o, i, h))
                Next
            Next
        Next

        ' HbTable, BxTable, ByTable and VbTable continue at h 7 to 24 here and 25 to 48 later,
        ' where CbvTable joins them.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                For h = 7 To 24
                    WriteLine(1, HbTable(o, i, h))
                    WriteLine(1, BxTable(o, i, h))
                    WriteLine(1, ByTable(o, i, h))
                    WriteLine(1, VbTable(o, i, h))
                Next
            Next
        Next

        ' The five O-tables at third index 2, after index 1 went out in the first per-item block.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                WriteLine(1, OyTable(o, i, 2))
                WriteLine(1, OxTable(o, i, 2))
                WriteLine(1, OhTable(o, i, 2))
                WriteLine(1, OoTable(o, i, 2))
                WriteLine(1, OsTable(o, i, 2))
            Next
        Next
        For p = 1 To 5
            WriteLine(1, MainForm2.m_ar1(p).Checked)
        Next
        WriteLine(1, MainForm2.SectionHeightMenuItem.Text)
        WriteLine(1, MainForm2.HeightMenuItem.Text)
        WriteLine(1, MainForm2.EmbedDepthMenuItem.Text)
        For p = 0 To 4
            WriteLine(1, MainForm2.ExtraMenuItems(p).Checked)
        Next
        WriteLine(1, MainForm2.m_shhom.Text)

        WriteLine(1, MainForm2.Option5.Checked)
        WriteLine(1, MainForm2.Option6.Checked)
        For p = 0 To 4
            WriteLine(1, MainForm2.Text2.Item(p).Text)
        Next
        WriteLine(1, MainForm2.Text2.Item(4).Visible)
        WriteLine(1, MainForm2.Image2.Visible)
        WriteLine(1, MainForm2.Image3.Visible)
        WriteLine(1, MainForm2.Check5.CheckState)
        WriteLine(1, fact_m.Check1.Item(13).CheckState)
        WriteLine(1, Combo12(0).SelectedIndex)
        BoreholeForm.SoilGrid.Col = 21
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 22
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next

        WriteLine(1, MrzIndex)
        WriteLine(1, PileCapacityForm.MenuItem30.Text)
        WriteLine(1, Text2.Item(49).Text)
        WriteLine(1, Text2.Item(50).Text)


        WriteLine(1, SpecialMenuArray.Item(0).Checked)
        WriteLine(1, SpecialMenuArray.Item(1).Checked)
        WriteLine(1, SpMenuItem.Text)

        ' Cmb9Index 1 with a non-empty Form44.Combo9 writes "zond+". When WrIndex is also 0, it
        ' copies the working zond_sys.dat to the project's companion name, the same path as sf1
        ' above. Otherwise "zond-" is written and any companion file is deleted.
        If Cmb9Index = 1 And Form44.Combo9.Items.Count > 0 Then
            WriteLine(1, "zond+")
            d = stempdir_
            If WrIndex = 0 Then FileCopy(d & "zond_sys.dat", Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & "_zond_sys.dat")
        Else
            WriteLine(1, "zond-")
            ' A failed Kill, for instance when no companion file exists, jumps to L3, which
            ' resumes at L5. L5 then restores the L8 handler so writing continues.
            On Error GoTo L3
            Kill(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & "_zond_sys.dat")
            On Error GoTo L8

        End If
        GoTo L5
' Reached only through that error jump; normal flow skips it with GoTo L5.
L3:
        Resume L5
L5:
        On Error GoTo L8
        WriteLine(1, Form44.Check9.CheckState)

        ' Each Combo13 item carries two StzTable values written right after its text, three lines
        ' per item.
        WriteLine(1, Combo13.Items.Count)
        For p = 1 To Combo13.Items.Count
            WriteLine(1, GetItemString(Combo13, p - 1))
            WriteLine(1, StzTable(p, 1))
            WriteLine(1, StzTable(p, 2))
        Next p
        WriteLine(1, Combo13.SelectedIndex)

        ' This marker block reuses the "3_" prefix with "zond" in place of "hole". Its count is
        ' Str(Rows) including the header, and four labelled cells follow per data row.
        WriteLine(1, "###>>>3_Zenmetro_zond_start")
        WriteLine(1, Str(sh_skv.MS4.Rows) & " - количество скважин (строк)")
        For n = 1 To sh_skv.MS4.Rows - 1
            sh_skv.MS4.Row = n
            For m = 0 To 3
                sh_skv.MS4.Col = m

                Select Case m
                    Case 0
                        slice = " >>> номер точки"
                    Case 1
                        slice = " >>> базовая точка"
                    Case 2
                        slice = " >>> привязка Х"
                    Case 3
                        slice = " >>> привязка Y"
                End Select
                WriteLine(1, sh_skv.MS4.Text & slice)
            Next
        Next
        WriteLine(1, "###>>>3_Zenmetro_zond_end")
        WriteLine(1, m_podbor1(6).Checked)
        WriteLine(1, Combo14.SelectedIndex)

        WriteLine(1, MainForm2.HomMenuItem.Checked)

        For p = 1 To PileGrid.Rows - 1
            For o = 37 To 38
                WriteLine(1, nkif(p, o))
            Next o
        Next p
        WriteLine(1, MainForm2.StraightBarLengthItem.Text)
        WriteLine(1, MainForm2.UmFirstMenuItem.Text)
        WriteLine(1, MainForm2.DistributionBarDiameterItem.Text)

        ' Second PileGrid pass, writing column 0's text per row, with the same Ms1ChangeIndex
        ' setting and row restore as the colour pass.
        Ms1ChangeIndex = 1
        o = PileGrid.Row
        PileGrid.Col = 0
        For p = 1 To PileGrid.Rows - 1
            PileGrid.Row = p
            WriteLine(1, PileGrid.Text)
        Next p
        PileGrid.Row = o
        PileGrid.Col = 1
        Ms1ChangeIndex = 0
        WriteLine(1, ArrangementMenuItems(3).Checked)

        WriteLine(1, kombi.MS1.Visible)
        WriteLine(1, kombi.MS2.Visible)

        WriteLine(1, BoreholeForm.SoilGrid.Visible)
        WriteLine(1, BoreholeForm.SoilGridKn.Visible)
        WriteLine(1, BoreholeForm.MainGrid.Visible)
        WriteLine(1, BoreholeForm.SecondaryGrid.Visible)
        ' ibaza1 goes out as 16 lines of columns 1 to 4, with column 5 in a later loop. ibaza2 is
        ' split into 0–137, 138, 139–162, then 165, 163, 164, with menu states and MsVisibility in
        ' between.
        For p = 1 To 16
            WriteLine(1, ibaza1(p, 1), ibaza1(p, 2), ibaza1(p, 3), ibaza1(p, 4))
        Next
        For p = 0 To 137
            WriteLine(1, ibaza2(p))
        Next
        WriteLine(1, m_podbor1(8).Checked)
        WriteLine(1, m_podbor1(9).Checked)
        WriteLine(1, m_podbor1(10).Checked)
        WriteLine(1, ibaza2(138))
        WriteLine(1, MsVisibility)
        For p = 139 To 162
            WriteLine(1, ibaza2(p))
        Next
        For p = 1 To 16
            WriteLine(1, ibaza1(p, 5))
        Next p


        For m = 11 To 14
            WriteLine(1, acad.Text2.Item(m).Text)
        Next
        WriteLine(1, MainForm2.F0Item.Text)
        WriteLine(1, MainForm2.W0Item.Text)
        WriteLine(1, MainForm2.F1Item.Text)
        WriteLine(1, MainForm2.W1Item.Text)
        WriteLine(1, MainForm2.F2Item.Text)
        WriteLine(1, MainForm2.W2Item.Text)
        WriteLine(1, ibaza2(165))     'm_ugt
        WriteLine(1, ibaza2(163))    'm_zazobr_min
        WriteLine(1, ibaza2(164))     'm_zazobr_max

        WriteLine(1, PileCapacityForm.ComparisonItem.Text)

        WriteLine(1, os.Check14.CheckState)
        WriteLine(1, PileCapacityForm.argreg2.Checked)

        WriteLine(1, jest.Text1.Text)
        WriteLine(1, jest.Option1.Checked)
        WriteLine(1, jest.Option2.Checked)
        WriteLine(1, jest.Option3.Checked)
        WriteLine(1, jest.Option4.Checked)
        WriteLine(1, jest.Option5.Checked)
        WriteLine(1, jest.Option6.Checked)
        WriteLine(1, jest.Option7.Checked)
        WriteLine(1, jest.Option8.Checked)
        WriteLine(1, jest.Check1.CheckState)
        WriteLine(1, jest.Check2.CheckState)
        WriteLine(1, jest.Check3.CheckState)
        WriteLine(1, jest.Check4.CheckState)
        WriteLine(1, jest.Check5.CheckState)
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, nkif(p, 39))
        Next p
        WriteLine(1, Form44.argreg.Checked)
        For n = 0 To 13
            WriteLine(1, sortd(n))
        Next

        WriteLine(1, os.Check15.CheckState)
        WriteLine(1, PileCapacityForm.FlagOneMenuItem.Checked)
        WriteLine(1, PileCapacityForm.FlagTwoMenuItem.Checked)
        ' Column 4 of sh_bt.MS1, one value per base-point row, extends the base-point block
        ' written inside the markers.
        For n = 1 To sh_bt.MS1.Rows - 1
            sh_bt.MS1.Row = n
            For m = 4 To 4
                sh_bt.MS1.Col = m
                WriteLine(1, sh_bt.MS1.Text)
            Next
        Next
        WriteLine(1, sh_os.List5.Items.Count)
        For n = 1 To sh_os.List5.Items.Count
            WriteLine(1, GetItemString(sh_os.List5, n - 1))
        Next
        WriteLine(1, sh_os.List6.Items.Count)
        For n = 1 To sh_os.List6.Items.Count
            WriteLine(1, GetItemString(sh_os.List6, n - 1))
        Next
        WriteLine(1, sh_os.List7.Items.Count)
        For n = 1 To sh_os.List7.Items.Count
            WriteLine(1, GetItemString(sh_os.List7, n - 1))
        Next
        WriteLine(1, sh_os.List8.Items.Count)
        For n = 1 To sh_os.List8.Items.Count
            WriteLine(1, GetItemString(sh_os.List8, n - 1))
        Next
        WriteLine(1, r_temp.TextBox1.Text)
        WriteLine(1, r_temp.TextBox2.Text)
        WriteLine(1, r_temp.TextBox3.Text)
        WriteLine(1, r_temp.TextBox4.Text)
        WriteLine(1, r_temp.TextBox5.Text)
        WriteLine(1, r_temp.TextBox6.Text)
        WriteLine(1, r_temp.TextBox7.Text)
        WriteLine(1, r_temp.TextBox8.Text)
        WriteLine(1, r_temp.TextBox9.Text)
        WriteLine(1, r_temp.TextBox10.Text)
        WriteLine(1, r_temp.TextBox11.Text)
        WriteLine(1, r_temp.TextBox12.Text)
        WriteLine(1, r_temp.TextBox13.Text)
        WriteLine(1, r_temp.TextBox14.Text)
        WriteLine(1, r_temp.TextBox15.Text)
        WriteLine(1, r_temp.TextBox16.Text)
        WriteLine(1, r_temp.TextBox17.Text)
        WriteLine(1, r_temp.ComboBox1.Text)
        WriteLine(1, r_temp.ComboBox1.SelectedIndex)
        WriteLine(1, r_temp.ComboBox2.Text)
        WriteLine(1, r_temp.ComboBox2.SelectedIndex)
        WriteLine(1, r_temp.RadioButton1.Checked)
        WriteLine(1, r_temp.RadioButton2.Checked)
        WriteLine(1, r_temp.RadioButton3.Checked)
        WriteLine(1, r_temp.RadioButton4.Checked)
        WriteLine(1, r_temp.RadioButton5.Checked)
        WriteLine(1, r_temp.RadioButton6.Checked)
        WriteLine(1, r_temp.RadioButton7.Checked)
        WriteLine(1, r_temp.RadioButton8.Checked)
        WriteLine(1, D3Value1)
        WriteLine(1, D3Value2)
        WriteLine(1, D3Value3)
        WriteLine(1, D3Value4)
        WriteLine(1, D3Value5)
        WriteLine(1, D3Value6)

        WriteLine(1, os.CheckBox1.Checked)
        WriteLine(1, os.rb1.Checked)
        WriteLine(1, os.rb2.Checked)
        WriteLine(1, os.TextBox1.Text)
        WriteLine(1, os.TextBox2.Text)
        WriteLine(1, os.TextBox3.Text)
        WriteLine(1, os.chb1.Checked)
        WriteLine(1, os.Check7.Checked)

        For p = 1 To PileGrid.Rows - 1
            For o = 135 To 140
                WriteLine(1, sros(p, o))
            Next
        Next
        For n = 1 To sh_obj.PositionGrid.Rows - 1
            sh_obj.PositionGrid.Row = n
            For m = 8 To 9
                sh_obj.PositionGrid.Col = m
                WriteLine(1, sh_obj.PositionGrid.Text)
            Next
        Next
        WriteLine(1, PlanForm.TextBox1.Text)
        WriteLine(1, PlanForm.TextBox2.Text)
        WriteLine(1, PlanForm.CheckBox5.Checked)
        WriteLine(1, PlanForm.CheckBox6.Checked)
        WriteLine(1, PlanForm.CheckBox7.Checked)
        ' The header is dg1's full RowCount, but rows are written only up to RowCount - 2, leaving
        ' out the last row. With RowCount 5, four rows of seven values follow, and column 7 of the
        ' same rows is added later.
        WriteLine(1, sh_kot.dg1.RowCount)
        For n = 0 To sh_kot.dg1.RowCount - 2
            For m = 0 To 6
                ' With Option Strict Off this comparison is late-bound. A cell whose Value is
                ' Nothing is written as an empty string, so each cell still takes one line.
                If sh_kot.dg1(m, n).Value <> Nothing Then
                    WriteLine(1, sh_kot.dg1(m, n).Value)
                Else
                    WriteLine(1, "")
                End If
            Next
        Next
        WriteLine(1, PlanForm.TextBox3.Text)
        WriteLine(1, PlanForm.TextBox4.Text)
        WriteLine(1, PlanForm.TextBox5.Text)
        WriteLine(1, NynCoef1)
        WriteLine(1, NynCoef2)
        WriteLine(1, NynCoef3)
        WriteLine(1, PileCapacityForm.MenuItem5.Text)
        WriteLine(1, PileCapacityForm.MenuItem6.Text)
        WriteLine(1, PileCapacityForm.MenuItem7.Text)
        BoreholeForm.SoilGrid.Col = 23
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 24

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 25

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            WriteLine(1, BoreholeForm.SoilGrid.Text)
        Next
        WriteLine(1, os.CheckBox111.Checked)
        WriteLine(1, os.CheckBox3.Checked)
        WriteLine(1, os.CheckBox4.Checked)
        WriteLine(1, os.RadioButton1.Checked)
        WriteLine(1, os.RadioButton2.Checked)

        WriteLine(1, os.TextBox4.Text)
        WriteLine(1, os.CheckBox2.Checked)
        WriteLine(1, os.TextBox5.Text)
        WriteLine(1, os.TextBox6.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 141 To 147
                WriteLine(1, sros(p, o))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            For o = 148 To 149
                WriteLine(1, sros(p, o))
            Next
        Next
        WriteLine(1, sh_kot.TextBox2.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 150 To 151
                WriteLine(1, sros(p, o))
            Next
        Next

        For n = 0 To sh_kot.dg1.RowCount - 2
            For m = 7 To 7
                If sh_kot.dg1(m, n).Value <> Nothing Then
                    WriteLine(1, sh_kot.dg1(m, n).Value)
                Else

                    WriteLine(1, "")
                End If
            Next
        Next

        WriteLine(1, sh_kot.RadioButton1.Checked)
        WriteLine(1, sh_kot.RadioButton2.Checked)
        ' These os values were written above and go out again here in a longer group. Both copies
        ' are part of the layout.
        WriteLine(1, os.CheckBox111.Checked)
        WriteLine(1, os.CheckBox3.Checked)
        WriteLine(1, os.CheckBox4.Checked)
        WriteLine(1, os.CheckBox110.Checked)
        WriteLine(1, os.CheckBox2.Checked)
        WriteLine(1, os.RadioButton1.Checked)
        WriteLine(1, os.RadioButton2.Checked)
        WriteLine(1, os.RadioButton3.Checked)
        WriteLine(1, os.TextBox8.Text)
        WriteLine(1, os.TextBox5.Text)
        WriteLine(1, os.TextBox6.Text)
        WriteLine(1, os.TextBox4.Text)

        WriteLine(1, os.TextBox7.Text)

        WriteLine(1, os.CheckBox5.Checked)
        WriteLine(1, os.CheckBox8.Checked)
        WriteLine(1, os.CheckBox7.Checked)
        WriteLine(1, os.CheckBox6.Checked)
        WriteLine(1, m_vich.Checked)
        WriteLine(1, m_vich1.Checked)
        WriteLine(1, f_otmk_min)
        WriteLine(1, os.CheckBox9.Checked)
        ' Double quotes in word_form boxes 1, 2, 3, 4, 5, 7 and 11 become "%%%" before writing,
        ' since WriteLine wraps each string in quotes. They are swapped back right after, so the
        ' boxes show the user's text again. The other boxes go out as they are.
        word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, Chr(34), "%%%")
        word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, Chr(34), "%%%")
        word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, Chr(34), "%%%")
        word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, Chr(34), "%%%")
        word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, Chr(34), "%%%")
        word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, Chr(34), "%%%")
        word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, Chr(34), "%%%")
        WriteLine(1, word_form.TextBox1.Text)
        WriteLine(1, word_form.TextBox2.Text)
        WriteLine(1, word_form.TextBox3.Text)
        WriteLine(1, word_form.TextBox4.Text)
        WriteLine(1, word_form.TextBox5.Text)
        WriteLine(1, word_form.TextBox6.Text)
        WriteLine(1, word_form.TextBox7.Text)
        WriteLine(1, word_form.TextBox8.Text)
        WriteLine(1, word_form.TextBox9.Text)
        WriteLine(1, word_form.TextBox10.Text)
        WriteLine(1, word_form.TextBox11.Text)
        WriteLine(1, word_form.TextBox12.Text)
        WriteLine(1, word_form.TextBox13.Text)
        WriteLine(1, word_form.TextBox14.Text)
        WriteLine(1, word_form.TextBox15.Text)
        WriteLine(1, word_form.TextBox16.Text)


        ' Any "%%%" the user typed in these boxes also turns into a quote here.
        word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, "%%%", Chr(34))
        word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, "%%%", Chr(34))
        word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, "%%%", Chr(34))
        word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, "%%%", Chr(34))
        word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, "%%%", Chr(34))
        word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, "%%%", Chr(34))
        word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, "%%%", Chr(34))
        WriteLine(1, word_form.Label8.Text)
        WriteLine(1, word_form.Label9.Text)

        WriteLine(1, os.TextBox9.Text)
        WriteLine(1, PileCapacityForm.TextBox1.Text)
        WriteLine(1, m_contr_zasch.Checked)
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, sros(p, 152))
        Next
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, sros(p, 153))
        Next
        WriteLine(1, os.CheckBox10.Checked)
        ' info_all columns 0 to 8 per data row here; columns 9, 10 and 11 each get their own later
        ' loop.
        For n = 1 To PileGrid.Rows - 1
            For m = 0 To 8
                WriteLine(1, info_all(n, m))
            Next
        Next
        WriteLine(1, info3)
        WriteLine(1, info1)
        WriteLine(1, info4)
        WriteLine(1, info5)
        WriteLine(1, NnZIndex)
        WriteLine(1, NnWIndex)
        WriteLine(1, info6)

        WriteLine(1, info7)
        WriteLine(1, info8)
        WriteLine(1, PileCapacityForm.m_raschet_ai.Checked)
        WriteLine(1, PileCapacityForm.m_raschet_ai1.Checked)

        WriteLine(1, MainForm2.HomeMenuItem.Text)

        WriteLine(1, m_karst.Checked)
        WriteLine(1, m_karst_d.Text)
        WriteLine(1, m_karst_r.Text)
        WriteLine(1, skarst)
        WriteLine(1, b_karst_is)
        WriteLine(1, b_karst_ch(0))
        WriteLine(1, b_karst_ch(1))
        WriteLine(1, b_karst_ch(2))
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, nkif(p, 40))
        Next
        WriteLine(1, m_karst_cil.Checked)
        WriteLine(1, PileCapacityForm.FlagThreeMenuItem.Checked)
        WriteLine(1, s_redpaket)
        WriteLine(1, i_skarst)
        ' Each data row writes six pairs: an SvKfiTable value and the OLE value of the matching
        ' sv_kfi_color, 12 lines per row.
        For p = 1 To PileGrid.Rows - 1
            For o = 0 To 5

                WriteLine(1, SvKfiTable(p, o))
                WriteLine(1, ColorTranslator.ToOle(sv_kfi_color(p, o)))
            Next
        Next

        WriteLine(1, m_jestk.Checked)
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, sros(p, 154))
        Next
        WriteLine(1, acad.Text4.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 15 To 18
                WriteLine(1, ssna(p, o))
            Next
        Next

        WriteLine(1, m_pr63.Checked)
        WriteLine(1, _Label3_1.Visible)
        WriteLine(1, _Text1_1.Visible)
        WriteLine(1, MainForm._Label3_1.Visible)
        WriteLine(1, MainForm._Text1_1.Visible)
        WriteLine(1, info9)
        For n = 1 To PileGrid.Rows - 1
            For m = 9 To 9
                WriteLine(1, info_all(n, m))
            Next
        Next
        ' Third PileGrid pass, this time column 1's back colour, with the same saving and
        ' restoring of the current row.
        Ms1ChangeIndex = 1
        o = PileGrid.Row
        PileGrid.Col = 1
        For p = 1 To PileGrid.Rows - 1
            PileGrid.Row = p
            WriteLine(1, ColorTranslator.ToOle(PileGrid.CellBackColor))
        Next p
        PileGrid.Row = o
        PileGrid.Col = 1
        Ms1ChangeIndex = 0
        WriteLine(1, i_kol_import)
        ' Unlike sh_kot.dg1, every row of PlanForm.WellGrid is written (0..RowCount-1), 7 values each.
        WriteLine(1, PlanForm.WellGrid.RowCount)
        For n = 0 To PlanForm.WellGrid.RowCount - 1
            For m = 0 To 6
                ' A cell that is Nothing becomes "", otherwise its Value.ToString, so each cell
                ' goes out as text.
                If PlanForm.WellGrid(m, n).Value = Nothing Then
                    d = ""
                Else
                    d = PlanForm.WellGrid(m, n).Value.ToString
                End If
                WriteLine(1, d)
            Next
        Next
        ' These blocks are sized by i_kol_import, written above, not by a grid. Per imported item
        ' they write 89 PileFloatTable values, 16 igemp1 (0 to 15), 3 SfmTable1 (0 to 2) and one
        ' sname. With i_kol_import 0 none of them writes anything.
        For p = 1 To i_kol_import
            For o = 1 To 89
                WriteLine(1, PileFloatTable(p, o))
            Next
        Next
        ' IshFTable1 runs from 0 to RowCount inclusive, RowCount + 1 values; three WellGrid rows
        ' write indices 0 to 3.
        For p = 0 To PlanForm.WellGrid.RowCount
            WriteLine(1, IshFTable1(p))
        Next
        For p = 1 To i_kol_import
            For o = 0 To 15
                WriteLine(1, igemp1(p, o))
            Next
        Next
        For p = 1 To i_kol_import
            For o = 0 To 2
                WriteLine(1, SfmTable1(p, o))
            Next
        Next
        For p = 1 To i_kol_import
            WriteLine(1, sname(p))
        Next
        WriteLine(1, sh_f.TextBox1.Text)
        WriteLine(1, ColorTranslator.ToOle(sh_f.Button2.BackColor))
        WriteLine(1, m_moment_plita.Checked)
        WriteLine(1, PileCapacityForm.PileCapGlobalItem.Checked)
        If WellCrushMenu.Checked = True Then WriteLine(1, "1") Else WriteLine(1, "0")

        For p = 1 To PileGrid.Rows - 1
            For o = 19 To 21
                WriteLine(1, ssna(p, o))
            Next
        Next
        For n = 1 To PileGrid.Rows - 1
            For m = 10 To 10
                WriteLine(1, info_all(n, m))
            Next
        Next
        ' MomentTable writes 165 values per data row.
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 165
                WriteLine(1, MomentTable(p, o))
            Next
        Next
        For n = 1 To PileGrid.Rows - 1
            For m = 11 To 11
                WriteLine(1, info_all(n, m))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            WriteLine(1, nkif(p, 41))
        Next
        WriteLine(1, m_contr_zadel.Checked)

        WriteLine(1, s_form4_t1)
        WriteLine(1, s_form4_t3)
        WriteLine(1, s_form4_t4)
        WriteLine(1, MainForm2.m_podg_tol.Text)
        WriteLine(1, fact_m.m_podg.Text)
        WriteLine(1, fact_m.m_podl.Text)
        WriteLine(1, fact_m.m_min_zadel.Text)
        WriteLine(1, fact_m.m_min_zad_check.Checked)
        For p = 1 To PileGrid.Rows - 1
            For o = 155 To 157
                WriteLine(1, sros(p, o))
            Next
        Next
        WriteLine(1, PileCapacityForm.ur7.Checked)
        WriteLine(1, fact_m.CheckBox1.Checked)
        ' b_open_ispit goes out first so the layout shows whether the ispitan block follows. When
        ' it is False the next value is b_fom_plus.
        WriteLine(1, b_open_ispit)
        If b_open_ispit Then
            WriteLine(1, ispitan.rb1.Checked)
            WriteLine(1, ispitan.CheckBox1.Checked)
            WriteLine(1, ispitan.CheckBox2.Checked)
            WriteLine(1, ispitan.CheckBox3.Checked)
            WriteLine(1, ispitan.CheckBox4.Checked)
            WriteLine(1, ispitan.CheckBox5.Checked)
            WriteLine(1, ispitan.TextBox1.Text)
            WriteLine(1, ispitan.TextBox2.Text)
            WriteLine(1, ispitan.TextBox3.Text)
            WriteLine(1, ispitan.TextBox4.Text)
            ' The dgv1 row and column counts come before the cells, which are written column by
            ' column, outer loop over columns. A 3-row, 2-column grid writes column 0's three rows
            ' first. Unlike sh_kot.dg1, every row is written, the last one included.
            WriteLine(1, ispitan.dgv1.RowCount)
            WriteLine(1, ispitan.dgv1.ColumnCount)
            For p = 0 To (ispitan.dgv1.ColumnCount - 1)
                For n = 0 To (ispitan.dgv1.RowCount - 1)
                    If ispitan.dgv1(p, n).Value <> Nothing Then
                        WriteLine(1, ispitan.dgv1(p, n).Value.ToString)
                    Else
                        WriteLine(1, "")
                    End If
                Next
            Next
            WriteLine(1, ispitan.CheckBox11.Checked)
            WriteLine(1, ispitan.CheckBox12.Checked)
            WriteLine(1, ispitan.CheckBox13.Checked)
            WriteLine(1, ispitan.CheckBox15.Checked)
        End If
        WriteLine(1, b_fom_plus)
        WriteLine(1, m_q_sp63.Checked)
        For p = 1 To PileGrid.Rows - 1
            For o = 158 To 165
                WriteLine(1, sros(p, o))
            Next
        Next
        WriteLine(1, MainForm2.m_kategor.Text)
        ' Here each h step writes five tables, CbvTable included, and h runs 25 to 48, giving 24 ×
        ' 5 = 120 values per (o, i).
        For o = 1 To MainForm2.Combo1.Items.Count

            For i = 1 To 6
                For h = 25 To 48
                    WriteLine(1, HbTable(o, i, h))
                    WriteLine(1, BxTable(o, i, h))
                    WriteLine(1, ByTable(o, i, h))
                    WriteLine(1, VbTable(o, i, h))
                    WriteLine(1, CbvTable(o, i, h))
                Next
            Next
        Next

        ' VbmTable1 writes indices 1 to 37 per (o, i), the same shape as VbmTable.
        For o = 1 To MainForm2.Combo1.Items.Count

            For i = 1 To 6
                For h = 1 To 37
                    WriteLine(1, VbmTable1(o, i, h))
                Next
            Next
        Next

        ' KnchTable writes 21 o groups of six values, 126 lines per data row.
        For p = 1 To PileGrid.Rows - 1
            For o = 0 To 20
                WriteLine(1, KnchTable(p, o, 0))
                WriteLine(1, KnchTable(p, o, 1))
                WriteLine(1, KnchTable(p, o, 2))
                WriteLine(1, KnchTable(p, o, 3))
                WriteLine(1, KnchTable(p, o, 4))
                WriteLine(1, KnchTable(p, o, 5))
            Next
        Next

' Normal end of writing and the target of L8's Resume. On Error GoTo 0 turns handling off, so a
' failure in FileClose is not caught by these labels.
L6:
        On Error GoTo 0
        FileClose(1)
L7:
        Exit Sub
' Any error in opening or writing the file lands here. The message is shown once and the file is
' closed at L6.
L8:
        ' After the message, Resume L6 leaves the handler, so the file keeps only the lines
        ' written before the error.
        MsgBox("Ошибка записи файла", vbCritical, "Сохранение данных")
        Resume L6
        Resume L7
' Handler for the slot-0 checks. Resuming at L1 drops that decision and goes to the rotating
' backups.
L10:
        Resume L1
' L11 and L12 both resume at the statement after the failed one. They guard Kill and FileCopy, so
' a missing file skips only that one call.
L11:
        Resume Next
L12:
        Resume Next
    End Sub
End Class

Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a project (.sva): the exact reverse of _of_3_Click, which saves it. Every value is
    ''' read back in the order the save writes it, into the same fields, tables and forms. The 3D
    ''' and picture files and the soundings file kept beside the project go back to the work
    ''' folder. A name ending in "$" (the report keeps the project there for a while) is read
    ''' without asking and without the side files.
    ''' </summary>
    Private Sub _of_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfFirstMenuItem.Click

        ' p, o, n and m are reused as loop counters through the whole read. Between the colour
        ' blocks, o also briefly holds the PileGrid row that was current. Short is enough here,
        ' since no loop runs past 1000.
        Dim p, j, k, n, m, o As Short
        Dim i, h, g As Short
        Dim slice As String
        Dim d As String
        ' tRow is the pile row that was current when the project was saved, applied only once the
        ' file is closed. tK and tW keep the row counts of sh_kot.dg1 and PlanForm.WellGrid
        ' because further columns of the same rows are read later.
        Dim tI, tRow, tK, tW As Integer
        ' Each tC value is an item count read just before its list or combo items, and only the
        ' loop right after it uses it. tC0 is the column count of the test table, and tC9 is also
        ' the number of MainForm2.Combo1 items.
        Dim tC0, tC1, tC2, tC3, tC4, tC5, tC6, tC7, tC8, tC9, tC10, tC11, tC12, tC13, tC14, tC15, tC16 As Integer
        Dim tS As String = ""
        Dim fname As String = ""
        Dim sf As String
        Dim b_temp As Boolean

        ' Only the last character is looked at: a name ending in "$" gives b_temp True, so no
        ' dialog is shown and the name is used as it stands, while a name ending in ".sva" gives
        ' False.
        b_temp = (Microsoft.VisualBasic.Right(_pendingFilter, 1) = "$")
        If b_temp Then
            fname = _pendingFilter
        Else
            getfileOpen.Title = "Открытие файла"
            getfileOpen.Filter = "Фаилы (*.sva)|*.sva"
            getfileOpen.FileName = ""
            ' Cancelling the dialog leaves the current project untouched, because nothing has been
            ' opened or changed yet.
            If getfileOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            fname = getfileOpen.FileName
            If fname = "" Then Exit Sub
        End If
        ' This check runs before any error handler is set, so a missing file only shows a message
        ' and no control is changed.
        If Not System.IO.File.Exists(fname) Then
            MsgBox("Файл " & fname & " не найден.", MsgBoxStyle.Exclamation, "Открытие файла")
            Exit Sub
        End If
        ' File number 1 stays open until L6 or L9 closes it. Each Input takes the next field of
        ' the file, so every read below must sit at the same position as the matching write in the
        ' save, and one extra or missing read shifts all values after it.
        FileOpen(1, fname, OpenMode.Input)
        ' Row changes raised while the tables are filled must not store the half-read row.
        Ms1ChangeIndex = 1
        ' From here on, a failed read jumps to L8, for example when the file ends early or a field
        ' does not convert. The fields read so far keep their new values, and all later ones keep
        ' the values they had.
        On Error GoTo L8
        Input(1, tS)
        ' The first field marks the format, and any other value goes to L9 before a single control
        ' is filled.
        If tS <> "ver. 2" Then GoTo L9
        ' The project's name and title are taken only for a file that is a project.
        If Not b_temp Then
            ' _pendingFilter becomes the path of the open project. sf2 is the bare name picked in
            ' the dialog, so cutting its length from the path leaves the folder with its
            ' separator: C:\p\a.sva with sf2 a.sva gives C:\p\.
            _pendingFilter = fname
            sf2 = getfileOpen.SafeFileName
            Me.Text = "Zenmetro - Ростверк ( " & _pendingFilter & " )"
            ' The side files next to the project, named as the save names them.
            On Error Resume Next
            sf = Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - Len(sf2))
            ' Len(sf2) - 4 removes ".sva", so for a.sva the files a.3dk and a.3dg are looked for
            ' in the project folder. Each one that exists is copied over its fixed work name.
            If System.IO.File.Exists(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 4) & ".3dk") Then FileCopy(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 4) & ".3dk", stempdir_ & "3dgm.3k$")
            If System.IO.File.Exists(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 4) & ".3dg") Then FileCopy(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 4) & ".3dg", stempdir_ & "3dgm.d$$")
            If System.IO.File.Exists(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic1") Then FileCopy(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic1", stempdir_ & "$$$pic1.bmp")
            If System.IO.File.Exists(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic2") Then FileCopy(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic2", stempdir_ & "$$$pic2.bmp")
            If System.IO.File.Exists(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic3") Then FileCopy(sf & Microsoft.VisualBasic.Left(sf2, Len(sf2) - 5) & ".pic3", stempdir_ & "$$$pic4.bmp")
            ' From here, errors in the data go to L8 again instead of being ignored.
            On Error GoTo L8
        End If
        For p = 0 To 13
            ' The text boxes of Text2 are filled in several ranges spread over the file: 0-13
            ' here, then 14-19, 20-25, 30-31, 32-34, 35-44, 45-50. The order follows the save, not
            ' the index order.
            Input(1, Text2.Item(p).Text)
        Next p

        ' A property passed ByRef to Input is read by VB, converted from the field and assigned
        ' back after the call. Each line like this therefore sets the control property directly.
        Input(1, ArrangementMenuItems(0).Checked) : Input(1, ArrangementMenuItems(1).Checked)

        Input(1, MenuItems(0).Checked) : Input(1, MenuItems(1).Checked)
        Input(1, MenuItems(2).Checked) : Input(1, MenuItems(3).Checked)

        Input(1, LayerMenuArray(0).Text)
        ' The stored count of Grid1 includes its fixed header row, so rows 1 to tI-1 are read with
        ' three cells each. A count of 1 reads no rows.
        Input(1, tI) : Grid1.Rows = tI
        For p = 1 To Grid1.Rows - 1
            Grid1.Row = p
            Grid1.Col = 0
            Input(1, Grid1.Text)
            Grid1.Col = 1
            Input(1, Grid1.Text)
            Grid1.Col = 2
            Input(1, Grid1.Text)
        Next p
        ' Only the stored text "1" shows Grid1; any other value hides it.
        Input(1, tS) : Grid1.Visible = (tS = "1")

        ' One stored field sets both pile-type items as opposites: "0" checks DrivenPileItem, and
        ' any other value checks BoredPileItem.
        Input(1, tS) : DrivenPileItem.Checked = (tS = "0") : BoredPileItem.Checked = Not DrivenPileItem.Checked
        Input(1, scom)

        For p = 14 To 19
            Input(1, Text2.Item(p).Text)
        Next p
        ' With three or more Grid1 rows the file holds two more fields per row, so they are read
        ' into tS only to keep the position in step. With fewer rows none were written.
        If Grid1.Rows >= 3 Then
            For p = 1 To Grid1.Rows - 1
                Input(1, tS) : Input(1, tS)
            Next

        End If

        For p = 20 To 25
            Input(1, Text2.Item(p).Text)
        Next p
        ' Every stored list index goes through SetIndex. An index the list cannot hold then keeps
        ' the current selection instead of raising an error and stopping the read at L8.
        Input(1, tS) : SetIndex(Combo1, Val(tS))

        Input(1, Text1.Item(1).Text)
        Input(1, Text1.Item(2).Text)
        Input(1, Combo2.Text)
        Input(1, Text1.Item(20).Text)
        Input(1, Text2.Item(30).Text)
        Input(1, Text2.Item(31).Text)

        Input(1, tS) : SetIndex(Combo3, Val(tS))

        ' The four Option1 buttons are stored as four checked states followed by four enabled
        ' states, not as pairs.
        Input(1, Option1.Item(0).Checked)
        Input(1, Option1.Item(1).Checked)
        Input(1, Option1.Item(2).Checked)
        Input(1, Option1.Item(3).Checked)
        Input(1, Option1.Item(0).Enabled)
        Input(1, Option1.Item(1).Enabled)
        Input(1, Option1.Item(2).Enabled)
        Input(1, Option1.Item(3).Enabled)
        Input(1, LayerMenuArray(6).Text)
        For p = 0 To 11
            Input(1, Text16.Item(p).Text)
        Next p

        Input(1, Text1.Item(3).Text)
        For p = 12 To 14
            Input(1, Text16.Item(p).Text)
        Next p

        Input(1, Combo4.Text)
        Input(1, Combo5.Text)
        Input(1, Combo6.Text)
        Input(1, Combo7.Text)
        Input(1, Combo8.Text)

        Input(1, Text2.Item(32).Text)
        Input(1, Text2.Item(33).Text)
        Input(1, Text2.Item(34).Text)
        ' The stored integer is converted to CheckState: 0 is unchecked, 1 checked, 2
        ' indeterminate.
        Input(1, tI) : Check3.CheckState = tI

        Input(1, KprMenuItem.Text)
        ' n_kpr_text keeps the menu text as a number. Val gives 0 when the text does not start
        ' with a number.
        n_kpr_text = Val(KprMenuItem.Text)
        Input(1, MksewjiMenuItem.Text)
        Input(1, MksewjiMenuItem1.Text)

        For p = 35 To 44
            Input(1, Text2.Item(p).Text)
        Next p


        Input(1, DetailMenuItem.Checked)
        Input(1, Label37.Item(0).Visible)
        Input(1, Text2.Item(45).Text)
        Input(1, Text2.Item(46).Text)
        For p = 0 To 3
            Input(1, Text17.Item(p).Text)
        Next p

        Input(1, Text1.Item(4).Text)
        Input(1, Text1.Item(5).Text)
        Input(1, IndirectReinforcementItem.Checked)
        ' The stored count of kombi.MS1 includes the header. Columns 0-5 of every row come first,
        ' and column 6 of every row follows only after CheckedMenuItem, so the two loops must stay
        ' apart.
        Input(1, tI) : kombi.MS1.Rows = tI
        For p = 1 To kombi.MS1.Rows - 1
            kombi.MS1.Row = p
            For o = 0 To 5
                kombi.MS1.Col = o
                Input(1, kombi.MS1.Text)
            Next
        Next
        Input(1, CheckedMenuItem.Checked)
        For p = 1 To kombi.MS1.Rows - 1
            kombi.MS1.Row = p
            For o = 6 To 6
                kombi.MS1.Col = o
                Input(1, kombi.MS1.Text)
            Next
        Next
        Input(1, tI) : Check4.CheckState = tI
        Input(1, tI) : Check5.CheckState = tI
        Input(1, Text2.Item(47).Text)
        Input(1, SeIndex)
        Input(1, Text2.Item(48).Text)
        ' The saved current row is only stored here. Selecting it now would happen before the pile
        ' tables below are read.
        Input(1, tRow)
        ' The stored count of PileGrid includes the header. From here on, every per-pile block
        ' reads PileGrid.Rows - 1 records, so this count must be set before any of them.
        Input(1, tI) : PileGrid.Rows = tI
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 301
                ' The three tables are read together, position by position. sros takes positions
                ' 1-90, RosnTable 1-121 and srosk all 301. For example, position 95 reads
                ' RosnTable then srosk, and position 200 reads only srosk. The rest of sros,
                ' 91-165, comes in separate blocks further on.
                If o <= 90 Then Input(1, sros(p, o))
                If o <= 90 + 31 Then Input(1, RosnTable(p, o))
                Input(1, srosk(p, o))
            Next
        Next p

        For p = 1 To PileGrid.Rows - 1
            Input(1, PovnIndex(p))
        Next p
        ' The stored list replaces the items of Combo9. A count of 0 leaves it empty, and SetIndex
        ' can then accept only -1.
        Input(1, tC1) : Combo9.Items.Clear()
        For p = 1 To tC1
            Input(1, tS) : Combo9.Items.Add(tS)
        Next p
        Input(1, tI) : SetIndex(Combo9, tI)
        Input(1, Image3.Visible)
        Input(1, Image5.Visible)
        Input(1, BoreholeForm.Text7.Text)
        Input(1, BoreholeForm.Text8.Text)
        Input(1, BoreholeForm.Text9.Text)
        Input(1, BoreholeForm.Text1.Text)
        Input(1, tI) : BoreholeForm.Check4.CheckState = tI
        ' The stored count of BoreholeGrid leaves out the header, hence the +1. After its three
        ' cells, each borehole row carries 61 LskvTable and 151 NskvTable values, so one row is
        ' 215 fields.
        Input(1, tI) : BoreholeForm.BoreholeGrid.Rows = tI + 1
        For n = 1 To BoreholeForm.BoreholeGrid.Rows - 1
            BoreholeForm.BoreholeGrid.Row = n
            BoreholeForm.BoreholeGrid.Col = 0
            Input(1, BoreholeForm.BoreholeGrid.Text)
            BoreholeForm.BoreholeGrid.Col = 1
            Input(1, BoreholeForm.BoreholeGrid.Text)
            BoreholeForm.BoreholeGrid.Col = 2
            Input(1, BoreholeForm.BoreholeGrid.Text)
            For m = 1 To 61
                Input(1, LskvTable(n, m))
            Next
            For m = 1 To 151
                Input(1, NskvTable(n, m))
            Next
        Next n
        ' SoilGrid gets columns 0-13 here. Its colour column and columns 14-25 arrive in separate
        ' blocks further on, each reading one value per soil row.
        Input(1, tI) : BoreholeForm.SoilGrid.Rows = tI + 1
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            For m = 0 To 13
                BoreholeForm.SoilGrid.Col = m
                Input(1, BoreholeForm.SoilGrid.Text)
            Next
        Next n
        Input(1, tI) : BoreholeForm.MainGrid.Rows = tI + 1
        For n = 1 To BoreholeForm.MainGrid.Rows - 1
            BoreholeForm.MainGrid.Row = n
            For m = 0 To 5
                BoreholeForm.MainGrid.Col = m
                Input(1, BoreholeForm.MainGrid.Text)
            Next
        Next n
        Input(1, BoreholeForm.Text2.Text)
        Input(1, BoreholeForm.Text4.Text)
        ' SkvNames, igemp and likisp are indexed by pile row, not by borehole, so their loops run
        ' to PileGrid.Rows - 1.
        For p = 1 To PileGrid.Rows - 1
            Input(1, SkvNames(p))
        Next p
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 15
                Input(1, igemp(p, o))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 2
                Input(1, likisp(p, o))
            Next
        Next
        ' A heading field comes before the count and is read only to move past it. The count of
        ' sh_bt.MS1 leaves out the header row, hence the +1.
        Input(1, tS)
        Input(1, tS) : sh_bt.MS1.Rows = Val(tS) + 1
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
                ' Each cell was saved as its value followed by a note after " >>> ", so CutNote
                ' keeps the value alone. For example, "12 >>> номер точки" becomes "12".
                Input(1, tS) : sh_bt.MS1.Text = CutNote(tS)
            Next
        Next

        ' A closing field after the table is passed over in the same way.
        Input(1, tS)

        Input(1, tS)
        ' The count of sh_os.MS1 also leaves out the header and gets +1. Its column 4 is read much
        ' later, after PositionGrid.
        Input(1, tS) : sh_os.MS1.Rows = Val(tS) + 1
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
                Input(1, tS) : sh_os.MS1.Text = CutNote(tS)
            Next
        Next
        Input(1, tS)

        Input(1, tS)
        ' Here the stored count is used as it is, header included, unlike sh_bt and sh_os. A count
        ' of 1 therefore reads no rows.
        Input(1, tS) : sh_skv.MS1.Rows = Val(tS)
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
                Input(1, tS) : sh_skv.MS1.Text = CutNote(tS)
            Next
        Next
        Input(1, tS)


        Input(1, tS)
        ' sh_f.MS1 also takes its count with the header included. Its columns 4-6 come in a later
        ' block for the same rows.
        Input(1, tS) : sh_f.MS1.Rows = Val(tS)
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
                Input(1, tS) : sh_f.MS1.Text = CutNote(tS)
            Next
        Next
        Input(1, tS)


        ' Column 13 holds each soil row's colour as an OLE colour integer, and
        ' ColorTranslator.FromOle turns it into a Color for the cell background.
        BoreholeForm.SoilGrid.Col = 13
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, tI) : BoreholeForm.SoilGrid.CellBackColor = ColorTranslator.FromOle(tI)
        Next

        ' The third likisp column is stored apart from the first two, after the SoilGrid colours.
        For p = 1 To PileGrid.Rows - 1
            For o = 3 To 3
                Input(1, likisp(p, o))
            Next
        Next


        ' ssna is read in ranges across the file, per pile: 1-12 here, then 13-14, 15-18 and
        ' 19-21.
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 12
                Input(1, ssna(p, o))
            Next
        Next

        ' Combo10 is rebuilt the same way as Combo9: the count, the items, then the stored index.
        Input(1, tC2) : Combo10.Items.Clear()
        For p = 1 To tC2
            Input(1, tS) : Combo10.Items.Add(tS)
        Next p
        Input(1, tI) : SetIndex(Combo10, tI)
        ' Option1(1).Enabled is read again here, and this later value replaces the one read
        ' before.
        Input(1, Option1.Item(1).Enabled)
        For p = 1 To PileGrid.Rows - 1
            For o = 13 To 14
                Input(1, ssna(p, o))
            Next
        Next

        Input(1, os.Frame2.Enabled)
        Input(1, os.Frame3.Enabled)
        Input(1, os.Frame5.Enabled)

        Input(1, os.Label1.Enabled)
        Input(1, os.Label2.Enabled)
        Input(1, os.Label4.Enabled)
        Input(1, os.Label3.Enabled)

        Input(1, os.Text1.Enabled)
        Input(1, os.Text3.Enabled)
        Input(1, os.Text4.Enabled)

        Input(1, os.Command10.Enabled)
        Input(1, os.Option1.Enabled)
        Input(1, os.Option2.Enabled)
        Input(1, os.Check3.Enabled)
        Input(1, os.Check4.Enabled)
        Input(1, os.Check6.Enabled)


        Input(1, os.Text1.Text)
        Input(1, os.Text3.Text)
        Input(1, os.Text4.Text)
        Input(1, os.Text5.Text)
        Input(1, os.Option1.Checked)
        Input(1, os.Option2.Checked)

        Input(1, os.Option3.Checked)
        Input(1, os.Option4.Checked)

        Input(1, os.Option6.Checked)
        Input(1, tI) : os.Check1.CheckState = tI
        Input(1, tI) : os.Check2.CheckState = tI
        Input(1, tI) : os.Check3.CheckState = tI
        Input(1, tI) : os.Check4.CheckState = tI

        Input(1, tI) : os.Check5.CheckState = tI
        Input(1, tI) : os.Check6.CheckState = tI


        ' The stored count of os.ms1 includes the header; 8 cells are read for each row.
        Input(1, tI) : os.ms1.Rows = tI
        For n = 1 To os.ms1.Rows - 1
            For m = 0 To 7
                os.ms1.Col = m
                os.ms1.Row = n
                Input(1, os.ms1.Text)
            Next
        Next
        ' os.MS2 follows the same rule with 6 cells per row.
        Input(1, tI) : os.MS2.Rows = tI
        For n = 1 To os.MS2.Rows - 1
            For m = 0 To 5
                os.MS2.Col = m
                os.MS2.Row = n
                Input(1, os.MS2.Text)
            Next
        Next

        Input(1, os.Text5.Enabled)
        Input(1, os.Text2.Text)
        Input(1, tI) : os.Check7.CheckState = tI
        Input(1, os.Text6.Item(4).Text)
        Input(1, ererw.Checked)
        Input(1, tI) : os.Check12.CheckState = tI
        Input(1, os.Text6.Item(7).Text)

        Input(1, os.Text6.Item(3).Text)

        Input(1, os.Option7.Checked)

        Input(1, os.Option5.Item(3).Checked)
        Input(1, tI) : SetIndex(Combo11, tI)

        ' These single values come in a fixed order of 8, 12 and 4 fields on three lines, each
        ' read straight into its variable.
        Input(1, _settlement) : Input(1, _averageStress) : Input(1, _tiltMomentX) : Input(1, ncry) : Input(1, ngug) : Input(1, _maxStressX) : Input(1, _maxStressY) : Input(1, _bearingCheckCode)
        Input(1, nkios) : Input(1, nkion) : Input(1, nkiom) : Input(1, QValue) : Input(1, MLeftValue) : Input(1, QLeftValue) : Input(1, nkipp) : Input(1, nkipps) : Input(1, nkipma) : Input(1, nkirn) : Input(1, QAltValue) : Input(1, nkirr)
        Input(1, qkitro) : Input(1, qkitro1) : Input(1, TpLeftValue) : Input(1, TkLeftValue)

        Input(1, iproc)

        ' Per pile, sros positions 91-100 continue the 1-90 read in the first per-pile block.
        For p = 1 To PileGrid.Rows - 1
            For o = 91 To 100
                If o = 93 Then
                    slice = slice
                End If
                Input(1, sros(p, o))
            Next
        Next


        ' Column 14 of SoilGrid, one text per soil row; the loop leaves the current column at 14.
        BoreholeForm.SoilGrid.Col = 14
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next

        Input(1, Command40.Text)
        Input(1, tI) : os.Check8.CheckState = tI
        Input(1, rezrv.Text)
        Input(1, irezerv)
        ' nkif is read for all 1000 rows no matter how many piles there are: columns 1-25 here,
        ' then 26-30 and 31-33 further on, 25,000 fields in this first block. From column 34 on,
        ' only existing pile rows are read.
        For p = 1 To 1000
            For o = 1 To 25
                Input(1, nkif(p, o))
            Next o
        Next p

        ' Filling column 0 with colours moves PileGrid.Row through every pile and raises row
        ' changes. The flag stays 1 through them, and the row that was current is put back
        ' afterwards.
        Ms1ChangeIndex = 1
        o = PileGrid.Row
        PileGrid.Col = 0
        For p = 1 To PileGrid.Rows - 1
            PileGrid.Row = p
            Input(1, tI) : PileGrid.CellBackColor = ColorTranslator.FromOle(tI)
        Next p
        PileGrid.Row = o
        PileGrid.Col = 1
        Ms1ChangeIndex = 1

        ' DetailMenuItem is read a second time, and this value is the one that stays.
        Input(1, DetailMenuItem.Checked)
        BoreholeForm.SoilGrid.Col = 15
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 16

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 17

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next n
        BoreholeForm.SoilGrid.Col = 18

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 19

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 20

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        For p = 1 To PileGrid.Rows - 1
            For o = 101 To 120
                Input(1, sros(p, o))
            Next
        Next

        ' The Option1 and Option8 buttons of PileCapacityForm alternate by index: Option1(0),
        ' Option8(0), Option1(1), and so on.
        For o = 0 To 2
            Input(1, PileCapacityForm.Option1.Item(o).Checked)
            Input(1, PileCapacityForm.Option8.Item(o).Checked)
        Next
        For o = 0 To 3
            Input(1, PileCapacityForm.Option7(o).Checked)
        Next
        Input(1, PileCapacityForm.Text2.Item(2).Text)
        Input(1, tI) : PileCapacityForm.Check1.CheckState = tI

        Input(1, tI) : PileCapacityForm.Check4.CheckState = tI

        Input(1, PileCapacityForm.Text2.Item(4).Text)
        Input(1, tI) : PileCapacityForm.Check3.CheckState = tI

        Input(1, PileCapacityForm.Text2.Item(5).Text)
        For o = 0 To 1
            Input(1, PileCapacityForm.Option6(o).Checked)
        Next
        Input(1, PileCapacityForm.Frame22.Enabled)
        Input(1, PileCapacityForm.Combo2.Visible)
        Input(1, PileCapacityForm.Combo3.Visible)
        Input(1, PileCapacityForm.Label25.Visible)
        Input(1, PileCapacityForm.Label26.Visible)

        Input(1, PileCapacityForm.Text2.Item(15).Text)
        Input(1, PileCapacityForm.Text2.Item(14).Text)
        Input(1, PileCapacityForm.Text2.Item(12).Text)
        Input(1, PileCapacityForm.Text2.Item(13).Text)
        Input(1, PileCapacityForm.Text2.Item(8).Text)

        Input(1, PileCapacityForm.Text2.Item(9).Text)
        Input(1, PileCapacityForm.Text2.Item(11).Text)
        Input(1, PileCapacityForm.Text2.Item(35).Text)
        Input(1, PileCapacityForm.Text2.Item(16).Text)

        Input(1, tI) : PileCapacityForm.Check5.CheckState = tI
        Input(1, PileCapacityForm.Text2.Item(17).Text)

        Input(1, tI) : PileCapacityForm.Check8.CheckState = tI
        Input(1, tI) : PileCapacityForm.Check9.CheckState = tI
        Input(1, tI) : PileCapacityForm.Check6.CheckState = tI
        Input(1, tI) : PileCapacityForm.Check7.CheckState = tI
        Input(1, tI) : PileCapacityForm.Check10.CheckState = tI

        Input(1, tI) : SetIndex(PileCapacityForm.Combo1, tI)
        Input(1, tI) : SetIndex(PileCapacityForm.Combo2, tI)
        Input(1, tI) : SetIndex(PileCapacityForm.Combo3, tI)
        Input(1, tI) : kombi.Check2.CheckState = tI

        Input(1, tI) : PileCapacityForm.Check13.CheckState = tI

        Input(1, tI) : PileCapacityForm.Check11.CheckState = tI

        Input(1, tI) : PileCapacityForm.Check12.CheckState = tI

        Input(1, tI) : PileCapacityForm.Check2.CheckState = tI
        For p = 1 To 1000
            For o = 26 To 30
                Input(1, nkif(p, o))
            Next o
        Next p

        Input(1, ssesm)
        For p = 1 To 1000
            For o = 31 To 33
                Input(1, nkif(p, o))
            Next o
        Next p
        Input(1, LayerMenuArray(1).Text)
        Input(1, UValue) : Input(1, nkifd) : Input(1, FduValue)

        Input(1, rfefwe.Checked)

        Input(1, nkirm)

        Input(1, MainForm.Combo2.Text)
        Input(1, MainForm.Combo6.Text)
        Input(1, MainForm.Combo5.Text)

        Input(1, MainForm.Option1.Checked)
        Input(1, MainForm.Option2.Checked)

        Input(1, MainForm.Text1.Item(20).Text)

        Input(1, MainForm.Text1.Item(1).Text)

        Input(1, MainForm.Text1.Item(4).Text)

        Input(1, tI) : SetIndex(MainForm.Combo8, tI)

        Input(1, MainForm.Text1.Item(0).Text)
        Input(1, MainForm.Text1.Item(3).Text)

        Input(1, tI) : SetIndex(MainForm.Combo4, tI)

        Input(1, tI) : SetIndex(MainForm.Combo3, tI)

        Input(1, tI) : MainForm.Check1.CheckState = tI

        Input(1, tI) : MainForm.Check3.CheckState = tI

        Input(1, tI) : MainForm.Check4.CheckState = tI

        Input(1, MainForm.mksewji.Text)
        Input(1, MainForm.mksewji1.Text)


        Input(1, MainForm.rfwe.Checked)
        Input(1, PileCapacityForm.teoria.Text)
        Input(1, PileCapacityForm.SnipStandardItem.Checked)
        Input(1, PileCapacityForm.AltHelpMenuItem.Checked)

        Input(1, PileCapacityForm.otvetsoor.Visible)
        Input(1, PileCapacityForm.otvetsoor.Text)
        Input(1, PileCapacityForm.MenuItem5.Checked)
        Input(1, PileCapacityForm.MenuItem6.Checked)
        Input(1, PileCapacityForm.MenuItem7.Checked)
        Input(1, PileCapacityForm.PileCountItem.Text)
        Input(1, PileCapacityForm.Check13.Text)
        Input(1, PileCapacityForm.Frame23.Text)
        Input(1, PileCapacityForm.Check1.Text)
        Input(1, PileCapacityForm.Check3.Text)

        ' The count of polez.MS2 leaves out the header, hence +1; each row has 28 cells.
        Input(1, tI) : polez.MS2.Rows = tI + 1
        For n = 1 To polez.MS2.Rows - 1
            polez.MS2.Row = n
            For m = 0 To 27
                polez.MS2.Col = m
                Input(1, polez.MS2.Text)
            Next
        Next

        Input(1, chistizgib.Checked)
        Input(1, CombinedModeItem.Checked)
        Input(1, Command11.Enabled)
        Input(1, Command12.Enabled)

        Input(1, tI) : os.Check11.CheckState = tI
        Input(1, os.Text6.Item(0).Text)
        Input(1, os.Text6.Item(1).Text)
        Input(1, os.Text6.Item(2).Text)
        Input(1, os.Option5.Item(0).Checked)
        Input(1, os.Option5.Item(1).Checked)
        Input(1, os.Option5.Item(2).Checked)
        ' k keeps sh_f's current row, so reading columns 4-6 does not leave it on the last row.
        ' With only the header row there is nothing to put back.
        k = sh_f.MS1.Row
        For n = 1 To sh_f.MS1.Rows - 1
            For m = 4 To 6
                sh_f.MS1.Row = n
                sh_f.MS1.Col = m
                Input(1, sh_f.MS1.Text)
            Next
        Next
        If sh_f.MS1.Rows > 1 Then
            sh_f.MS1.Row = k
        End If

        ' IshFTable always takes 1000 values, whatever the number of piles.
        For n = 1 To 1000
            Input(1, IshFTable(n))

        Next
        For p = 1 To PileGrid.Rows - 1
            For m = 34 To 36
                Input(1, nkif(p, m))
            Next m
        Next p

        Input(1, tI) : os.Check9.CheckState = tI

        Input(1, tI) : os.Check10.CheckState = tI
        For n = 1 To BoreholeForm.BoreholeGrid.Rows - 1
            BoreholeForm.BoreholeGrid.Row = n
            BoreholeForm.BoreholeGrid.Col = 3
            Input(1, BoreholeForm.BoreholeGrid.Text)
        Next n

        Input(1, BoreholeForm.Text6.Text)
        Input(1, PileCapacityForm.lider.Text)
        Input(1, PileCapacityForm.MenuItem10.Checked)
        Input(1, PileCapacityForm.MenuItem11.Checked)
        Input(1, PileCapacityForm.MenuItem12.Checked)
        Input(1, PileCapacityForm.MenuItem13.Text)
        Input(1, PileCapacityForm.argreg.Checked)
        Input(1, PileCapacityForm.rgeg54.Checked)
        Input(1, PileCapacityForm.erffef.Checked)
        Input(1, PileCapacityForm.ererea.Checked)
        Input(1, PileCapacityForm.MenuItem22.Text)

        Input(1, PileCapacityForm.MenuItem11.Enabled)
        Input(1, PileCapacityForm.MenuItem12.Enabled)
        Input(1, PileCapacityForm.MenuItem13.Enabled)
        Input(1, PileCapacityForm.MenuItem22.Enabled)
        Input(1, PileCapacityForm.erffef.Enabled)
        Input(1, PileCapacityForm.ererea.Enabled)

        Input(1, kombi.Text2.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 121 To 130
                Input(1, sros(p, o))
            Next
        Next

        Input(1, PileCapacityForm.ererea2.Checked)
        Input(1, PileCapacityForm.ererea2.Enabled)
        Input(1, PileCapacityForm.ererea1.Text)
        Input(1, PileCapacityForm.ererea1.Enabled)

        Input(1, PileCapacityForm.argreg1.Checked)

        Input(1, PileCapacityForm.m_tolsh_podsip.Enabled)
        Input(1, PileCapacityForm.m_tolsh_podsip.Text)
        Input(1, tI) : MainForm.Check5.CheckState = tI

        ' j is read only to keep the position in step with the save.
        Input(1, lrabzonex1) : Input(1, lrabzonex2) : Input(1, lrabzoney1) : Input(1, lrabzoney2) : Input(1, j)


        ' PositionGrid's stored count includes the header. Column 7 is a colour integer applied as
        ' the cell background, and columns 0-6 are text. Its columns 8 and 9 come much later in
        ' the file.
        Input(1, tS) : sh_obj.PositionGrid.Rows = Val(tS)
        For n = 1 To sh_obj.PositionGrid.Rows - 1
            sh_obj.PositionGrid.Row = n
            For m = 0 To 7
                sh_obj.PositionGrid.Col = m
                If m < 7 Then
                    Input(1, sh_obj.PositionGrid.Text)
                Else
                    Input(1, tI) : sh_obj.PositionGrid.CellBackColor = ColorTranslator.FromOle(tI)
                End If
            Next
        Next

        For n = 1 To sh_os.MS1.Rows - 1
            sh_os.MS1.Row = n
            For m = 4 To 4
                sh_os.MS1.Col = m
                Input(1, sh_os.MS1.Text)
            Next
        Next
        For m = 1 To 4
            Input(1, m_podbor1(m).Text)
        Next
        Input(1, osad_vyravn.Text6.Text)
        Input(1, FileMenuArray(1).Checked)
        Input(1, FileMenuArray(2).Checked)
        ' kolpod.List1 takes tC3 items counted from 0, so a count of 0 reads none and the list
        ' stays empty.
        Input(1, tC3) : kolpod.List1.Items.Clear()
        For m = 0 To tC3 - 1
            Input(1, tS) : kolpod.List1.Items.Add(tS)
        Next
        Input(1, Command30(1).Text)
        Input(1, kolpod.Text1.Text)
        Input(1, kolpod.Text2.Text)
        Input(1, tI) : kolpod.Check1.CheckState = tI
        Input(1, tI) : kolpod.Check2.CheckState = tI
        Input(1, kolpod.Option1.Checked)
        Input(1, kolpod.Option2.Checked)

        ' The four lists of sh_os are each cleared and refilled from their own count. Lists 5-8
        ' follow the same pattern further on.
        Input(1, tC4) : sh_os.List1.Items.Clear()
        For n = 1 To tC4
            Input(1, tS) : sh_os.List1.Items.Add(tS)
        Next
        Input(1, tC5) : sh_os.List2.Items.Clear()
        For n = 1 To tC5
            Input(1, tS) : sh_os.List2.Items.Add(tS)
        Next
        Input(1, tC6) : sh_os.List3.Items.Clear()
        For n = 1 To tC6
            Input(1, tS) : sh_os.List3.Items.Add(tS)
        Next
        Input(1, tC7) : sh_os.List4.Items.Clear()
        For n = 1 To tC7
            Input(1, tS) : sh_os.List4.Items.Add(tS)
        Next

        ' Colours for acad are stored as OLE integers and set as BackColor. Indices for its combos
        ' go through SetIndex like all the others.
        Input(1, tI) : acad.Label1(0).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Label1(1).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Combo1(0).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Combo1(1).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Check1.CheckState = tI
        Input(1, tI) : acad.Check2.CheckState = tI
        Input(1, tI) : SetIndex(acad.Combo1(0), tI)
        Input(1, tI) : SetIndex(acad.Combo1(1), tI)

        Input(1, tI) : SetIndex(acad.Combo3, tI)
        Input(1, tI) : acad.Check3.CheckState = tI

        Input(1, tI) : acad.Label1(2).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Combo1(2).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : SetIndex(acad.Combo1(2), tI)

        Input(1, tC8) : Combo12(0).Items.Clear()
        For p = 0 To tC8 - 1
            Input(1, tS) : Combo12(0).Items.Add(tS)
        Next
        ' fact_m.Check1 boxes are read in ranges across the file: 0-5 here, then 6-7, 8-9, 12 and
        ' 13.
        For p = 0 To 5
            Input(1, tI) : fact_m.Check1.Item(p).CheckState = tI
        Next p
        Input(1, fact_m.Text1.Text)
        Input(1, fact_m.Text2.Text)
        Input(1, fact_m.Text3.Text)
        Input(1, tI) : fact_m.Check2.CheckState = tI
        For n = 1 To PileGrid.Rows - 1
            For m = 1 To 14
                Input(1, IsfmTable(n, m))
            Next
        Next
        Input(1, tI) : acad.Check4.CheckState = tI
        Input(1, tI) : acad.Check5.CheckState = tI

        Input(1, tI) : acad.Label1(3).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Combo1(3).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : SetIndex(acad.Combo1(3), tI)
        Input(1, acad.Text1.Text)

        Input(1, tI) : acad.Check6.CheckState = tI
        For m = 0 To 9
            Input(1, acad.Text2.Item(m).Text)
        Next
        For p = 6 To 7
            Input(1, tI) : fact_m.Check1.Item(p).CheckState = tI
        Next p
        Input(1, fact_m.Text4.Text)
        Input(1, fact_m.Text5.Text)
        Input(1, fact_m.Text6.Text)
        For p = 8 To 9
            Input(1, tI) : fact_m.Check1.Item(p).CheckState = tI
        Next p

        Input(1, MainForm.Text2(0).Text)

        Input(1, tI) : fact_m.Check1.Item(12).CheckState = tI
        For n = 1 To PileGrid.Rows - 1
            For m = 1 To 2
                Input(1, SfmTable(n, m))
            Next
        Next
        ' sh_skv.MS3 takes its count with the header included; each row has 5 cells.
        Input(1, tI) : sh_skv.MS3.Rows = tI
        For n = 1 To sh_skv.MS3.Rows - 1
            sh_skv.MS3.Row = n
            For m = 0 To 4
                sh_skv.MS3.Col = m
                Input(1, sh_skv.MS3.Text)
            Next
        Next
        Input(1, tI) : sh_skv.Check1.CheckState = tI
        Input(1, tI) : sh_skv.Check2.CheckState = tI

        Input(1, m_anker.Checked)

        Input(1, Label37.Item(1).Visible)
        Input(1, PileCapacityForm.CompressionMenu.Checked)
        Input(1, os.Label14.Enabled)
        Input(1, os.Label15.Enabled)
        Input(1, tI) : os.Check13.CheckState = tI
        Input(1, os.Frame11.Enabled)
        Input(1, os.Text6.Item(9).Text)
        Input(1, os.Text6.Item(8).Text)
        Input(1, os.Text6.Item(5).Text)
        Input(1, os.Text6.Item(6).Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 131 To 134
                Input(1, sros(p, o))
            Next
        Next
        Input(1, os.Text6.Item(10).Text)

        ' tC9 is the number of items of MainForm2.Combo1, whose list is emptied here. The C…Index
        ' values and the 22 Text1 fields sit between the count and the item records.
        Input(1, tC9) : MainForm2.Combo1.Items.Clear() : Input(1, CfIndex) : Input(1, CkpIndex) : Input(1, CpIndex) : Input(1, CkplIndex) : Input(1, CplIndex) : Input(1, CkbIndex) : Input(1, CkshIndex) : Input(1, CbIndex)

        For p = 0 To 21
            Input(1, MainForm2.Text1.Item(p).Text)
        Next
        ' Each item record holds UosTable as (side, item) and VrazTable as (item, side), then
        ' VynTable and the item's name. Then, for each i from 1 to 6, it holds 10 tables, the
        ' first layer of the five O tables, and four tables for each h from 1 to 6, plus VbmTable
        ' for h 1-3 only. That gives 42 values per i, so tC9 = 2 reads 504 values in the i loop.
        For o = 1 To tC9
            Input(1, UosTable(1, o)) : Input(1, UosTable(2, o))
            Input(1, VrazTable(o, 1)) : Input(1, VrazTable(o, 2))

            Input(1, VynTable(o))
            Input(1, tS) : MainForm2.Combo1.Items.Add(tS)
            For i = 1 To 6
                Input(1, KTable5(o, i))
                Input(1, KTable6(o, i))
                Input(1, KTable7(o, i))
                Input(1, KTable8(o, i))
                Input(1, PaTable(o, i))
                Input(1, HTable(o, i))
                Input(1, PxTable(o, i))
                Input(1, PyTable(o, i))
                Input(1, DxTable(o, i))
                Input(1, DyTable(o, i))

                Input(1, OyTable(o, i, 1))
                Input(1, OxTable(o, i, 1))
                Input(1, OhTable(o, i, 1))
                Input(1, OoTable(o, i, 1))
                Input(1, OsTable(o, i, 1))

                For h = 1 To 6
                    Input(1, HbTable(o, i, h))
                    Input(1, BxTable(o, i, h))
                    Input(1, ByTable(o, i, h))
                    Input(1, VbTable(o, i, h))
                    If h < 4 Then Input(1, VbmTable(o, i, h))
                Next h
            Next i
            ' Each item ends with seven tables of five values each.
            For g = 1 To 5
                Input(1, SxTable(o, g))
                Input(1, SyTable(o, g))
                Input(1, HcTable(o, g))
                Input(1, KTable1(o, g))
                Input(1, KTable2(o, g))
                Input(1, KTable3(o, g))
                Input(1, KTable4(o, g))
            Next g
        Next o
        Input(1, CetIndex) : Input(1, cfil) : Input(1, MainForm2.Option1.Checked) : Input(1, MainForm2.Option2.Checked) : Input(1, MainForm2.Option3.Checked) : Input(1, MainForm2.Option4.Checked) : Input(1, tI) : MainForm2.Check1.CheckState = tI : Input(1, tI) : Check2.CheckState = tI
        Input(1, MainForm2.Combo1.Text) : Input(1, MainForm2.Combo2.Text) : Input(1, CrIndex) : Input(1, Cr2Index)
        Input(1, tC10) : MainForm2.Combo3.Items.Clear()
        For g = 1 To tC10
            Input(1, tS) : MainForm2.Combo3.Items.Add(tS)
        Next
        Input(1, tC11) : MainForm2.Combo4.Items.Clear()
        For g = 1 To tC11
            Input(1, tS) : MainForm2.Combo4.Items.Add(tS)
        Next
        ' The per-item blocks that follow loop to Combo1.Items.Count, which the record loop has
        ' just filled with tC9 names. VbmTable h 4-10 continues the h 1-3 values read inside the
        ' records.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                For h = 4 To 10
                    Input(1, VbmTable(o, i, h))
                Next
            Next
        Next

        Input(1, MainForm2.Text1.Item(15).Text)
        For o = 1 To 3
            Input(1, MainForm2.m_b(o).Checked)
        Next

        Input(1, tI) : MainForm2.Check2.CheckState = tI
        Input(1, tI) : MainForm2.Check1.CheckState = tI
        Input(1, tI) : acad.Label1(4).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : acad.Combo1(6).BackColor = ColorTranslator.FromOle(tI)
        Input(1, tI) : SetIndex(acad.Combo1(6), tI)
        Input(1, acad.Text2.Item(10).Text)

        Input(1, tI) : MainForm2.Check3.CheckState = tI
        Input(1, tI) : acad.Label1(5).BackColor = ColorTranslator.FromOle(tI)

        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                For h = 11 To 37
                    Input(1, VbmTable(o, i, h))
                Next
            Next
        Next

        ' HbTable, BxTable, ByTable and VbTable continue here with h 7-24, after the h 1-6 values
        ' read inside each item record. Further on they take h 25-48.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                For h = 7 To 24
                    Input(1, HbTable(o, i, h))
                    Input(1, BxTable(o, i, h))
                    Input(1, ByTable(o, i, h))
                    Input(1, VbTable(o, i, h))
                Next
            Next
        Next

        ' Layer 2 of the five O tables, after layer 1 read inside the item records.
        For o = 1 To MainForm2.Combo1.Items.Count
            For i = 1 To 6
                Input(1, OyTable(o, i, 2))
                Input(1, OxTable(o, i, 2))
                Input(1, OhTable(o, i, 2))
                Input(1, OoTable(o, i, 2))
                Input(1, OsTable(o, i, 2))
            Next
        Next
        For p = 1 To 5
            Input(1, MainForm2.m_ar1(p).Checked)
        Next
        Input(1, MainForm2.SectionHeightMenuItem.Text)
        Input(1, MainForm2.HeightMenuItem.Text)
        Input(1, MainForm2.EmbedDepthMenuItem.Text)
        For p = 0 To 4
            Input(1, MainForm2.ExtraMenuItems(p).Checked)
        Next
        Input(1, MainForm2.m_shhom.Text)

        Input(1, MainForm2.Option5.Checked)
        Input(1, MainForm2.Option6.Checked)
        For p = 0 To 4
            Input(1, MainForm2.Text2.Item(p).Text)
        Next
        Input(1, MainForm2.Text2.Item(4).Visible)
        Input(1, MainForm2.Image2.Visible)
        Input(1, MainForm2.Image3.Visible)
        Input(1, tI) : MainForm2.Check5.CheckState = tI
        Input(1, tI) : fact_m.Check1.Item(13).CheckState = tI
        Input(1, tI) : SetIndex(Combo12(0), tI)
        ' SoilGrid columns 21 and 22, one text per soil row each.
        BoreholeForm.SoilGrid.Col = 21
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 22
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next

        Input(1, MrzIndex)
        Input(1, PileCapacityForm.MenuItem30.Text)
        Input(1, Text2.Item(49).Text)
        Input(1, Text2.Item(50).Text)


        Input(1, SpecialMenuArray.Item(0).Checked)
        Input(1, SpecialMenuArray.Item(1).Checked)
        Input(1, SpMenuItem.Text)

        ' A marker field. "zond+" sets Cmb9Index to 1 and brings the soundings file kept beside
        ' the project into the work folder, and any other value leaves Cmb9Index as it was. For
        ' a.sva the file looked for is a_zond_sys.dat.
        Input(1, tS)
        If tS = "zond+" Then
            Cmb9Index = 1
            If System.IO.File.Exists(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & "_zond_sys.dat") Then FileCopy(Microsoft.VisualBasic.Left(_pendingFilter, Len(_pendingFilter) - 4) & "_zond_sys.dat", stempdir_ & "zond_sys.dat")
        End If
        Input(1, tI) : Form44.Check9.CheckState = tI

        ' Combo13 items alternate with their two StzTable values: name, value 1, value 2 for each
        ' item.
        Input(1, tC12) : Combo13.Items.Clear()
        For p = 1 To tC12
            Input(1, tS) : Combo13.Items.Add(tS)
            Input(1, StzTable(p, 1))
            Input(1, StzTable(p, 2))
        Next p
        Input(1, tI) : SetIndex(Combo13, tI)

        Input(1, tS)
        ' sh_skv.MS4 takes its count with the header included, and its cells carry the " >>> "
        ' notes removed by CutNote.
        Input(1, tS) : sh_skv.MS4.Rows = Val(tS)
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
                Input(1, tS) : sh_skv.MS4.Text = CutNote(tS)
            Next
        Next
        Input(1, tS)
        Input(1, m_podbor1(6).Checked)
        Input(1, tI) : SetIndex(Combo14, tI)

        Input(1, MainForm2.HomMenuItem.Checked)

        For p = 1 To PileGrid.Rows - 1
            For o = 37 To 38
                Input(1, nkif(p, o))
            Next o
        Next p
        Input(1, MainForm2.StraightBarLengthItem.Text)
        Input(1, MainForm2.UmFirstMenuItem.Text)
        Input(1, MainForm2.DistributionBarDiameterItem.Text)

        ' Column 0 of PileGrid is filled with the stored texts under the same flag. These texts
        ' are replaced by CapLabel once the file is closed.
        Ms1ChangeIndex = 1
        o = PileGrid.Row
        PileGrid.Col = 0
        For p = 1 To PileGrid.Rows - 1
            PileGrid.Row = p
            Input(1, PileGrid.Text)
        Next p
        PileGrid.Row = o
        PileGrid.Col = 1
        Ms1ChangeIndex = 1
        Input(1, ArrangementMenuItems(3).Checked)

        Input(1, kombi.MS1.Visible)
        Input(1, kombi.MS2.Visible)

        Input(1, BoreholeForm.SoilGrid.Visible)
        Input(1, BoreholeForm.SoilGridKn.Visible)
        Input(1, BoreholeForm.MainGrid.Visible)
        Input(1, BoreholeForm.SecondaryGrid.Visible)
        ' ibaza1 takes columns 1-4 for 16 rows, and ibaza2 indices 0-137. Index 138 comes after
        ' three menu items, then 139-162, then ibaza1 column 5, with 163-165 further on.
        For p = 1 To 16
            Input(1, ibaza1(p, 1)) : Input(1, ibaza1(p, 2)) : Input(1, ibaza1(p, 3)) : Input(1, ibaza1(p, 4))
        Next
        For p = 0 To 137
            Input(1, ibaza2(p))
        Next
        Input(1, m_podbor1(8).Checked)
        Input(1, m_podbor1(9).Checked)
        Input(1, m_podbor1(10).Checked)
        Input(1, ibaza2(138))
        Input(1, MsVisibility)
        For p = 139 To 162
            Input(1, ibaza2(p))
        Next
        For p = 1 To 16
            Input(1, ibaza1(p, 5))
        Next p


        For m = 11 To 14
            Input(1, acad.Text2.Item(m).Text)
        Next
        Input(1, MainForm2.F0Item.Text)
        Input(1, MainForm2.W0Item.Text)
        Input(1, MainForm2.F1Item.Text)
        Input(1, MainForm2.W1Item.Text)
        Input(1, MainForm2.F2Item.Text)
        Input(1, MainForm2.W2Item.Text)
        ' These three ibaza2 values are stored out of index order, 165 before 163 and 164.
        Input(1, ibaza2(165))     'm_ugt
        Input(1, ibaza2(163))    'm_zazobr_min
        Input(1, ibaza2(164))     'm_zazobr_max

        Input(1, PileCapacityForm.ComparisonItem.Text)

        Input(1, tI) : os.Check14.CheckState = tI
        Input(1, PileCapacityForm.argreg2.Checked)

        Input(1, jest.Text1.Text)
        Input(1, jest.Option1.Checked)
        Input(1, jest.Option2.Checked)
        Input(1, jest.Option3.Checked)
        Input(1, jest.Option4.Checked)
        Input(1, jest.Option5.Checked)
        Input(1, jest.Option6.Checked)
        Input(1, jest.Option7.Checked)
        Input(1, jest.Option8.Checked)
        Input(1, tI) : jest.Check1.CheckState = tI
        Input(1, tI) : jest.Check2.CheckState = tI
        Input(1, tI) : jest.Check3.CheckState = tI
        Input(1, tI) : jest.Check4.CheckState = tI
        Input(1, tI) : jest.Check5.CheckState = tI
        ' nkif column 39, one value per pile.
        For p = 1 To PileGrid.Rows - 1
            Input(1, nkif(p, 39))
        Next p
        Input(1, Form44.argreg.Checked)
        For n = 0 To 13
            Input(1, sortd(n))
        Next

        Input(1, tI) : os.Check15.CheckState = tI
        Input(1, PileCapacityForm.FlagOneMenuItem.Checked)
        Input(1, PileCapacityForm.FlagTwoMenuItem.Checked)
        For n = 1 To sh_bt.MS1.Rows - 1
            sh_bt.MS1.Row = n
            For m = 4 To 4
                sh_bt.MS1.Col = m
                Input(1, sh_bt.MS1.Text)
            Next
        Next
        Input(1, tC13) : sh_os.List5.Items.Clear()
        For n = 1 To tC13
            Input(1, tS) : sh_os.List5.Items.Add(tS)
        Next
        Input(1, tC14) : sh_os.List6.Items.Clear()
        For n = 1 To tC14
            Input(1, tS) : sh_os.List6.Items.Add(tS)
        Next
        Input(1, tC15) : sh_os.List7.Items.Clear()
        For n = 1 To tC15
            Input(1, tS) : sh_os.List7.Items.Add(tS)
        Next
        Input(1, tC16) : sh_os.List8.Items.Clear()
        For n = 1 To tC16
            Input(1, tS) : sh_os.List8.Items.Add(tS)
        Next
        Input(1, r_temp.TextBox1.Text)
        Input(1, r_temp.TextBox2.Text)
        Input(1, r_temp.TextBox3.Text)
        Input(1, r_temp.TextBox4.Text)
        Input(1, r_temp.TextBox5.Text)
        Input(1, r_temp.TextBox6.Text)
        Input(1, r_temp.TextBox7.Text)
        Input(1, r_temp.TextBox8.Text)
        Input(1, r_temp.TextBox9.Text)
        Input(1, r_temp.TextBox10.Text)
        Input(1, r_temp.TextBox11.Text)
        Input(1, r_temp.TextBox12.Text)
        Input(1, r_temp.TextBox13.Text)
        Input(1, r_temp.TextBox14.Text)
        Input(1, r_temp.TextBox15.Text)
        Input(1, r_temp.TextBox16.Text)
        Input(1, r_temp.TextBox17.Text)
        Input(1, r_temp.ComboBox1.Text)
        Input(1, tI) : SetIndex(r_temp.ComboBox1, tI)
        Input(1, r_temp.ComboBox2.Text)
        Input(1, tI) : SetIndex(r_temp.ComboBox2, tI)
        Input(1, r_temp.RadioButton1.Checked)
        Input(1, r_temp.RadioButton2.Checked)
        Input(1, r_temp.RadioButton3.Checked)
        Input(1, r_temp.RadioButton4.Checked)
        Input(1, r_temp.RadioButton5.Checked)
        Input(1, r_temp.RadioButton6.Checked)
        Input(1, r_temp.RadioButton7.Checked)
        Input(1, r_temp.RadioButton8.Checked)
        Input(1, D3Value1)
        Input(1, D3Value2)
        Input(1, D3Value3)
        Input(1, D3Value4)
        Input(1, D3Value5)
        Input(1, D3Value6)

        Input(1, os.CheckBox1.Checked)
        Input(1, os.rb1.Checked)
        Input(1, os.rb2.Checked)
        Input(1, os.TextBox1.Text)
        Input(1, os.TextBox2.Text)
        Input(1, os.TextBox3.Text)
        Input(1, os.chb1.Checked)
        Input(1, os.Check7.Checked)

        For p = 1 To PileGrid.Rows - 1
            For o = 135 To 140
                Input(1, sros(p, o))
            Next
        Next
        For n = 1 To sh_obj.PositionGrid.Rows - 1
            sh_obj.PositionGrid.Row = n
            For m = 8 To 9
                sh_obj.PositionGrid.Col = m
                Input(1, sh_obj.PositionGrid.Text)
            Next
        Next
        Input(1, PlanForm.TextBox1.Text)
        Input(1, PlanForm.TextBox2.Text)
        Input(1, PlanForm.CheckBox5.Checked)
        Input(1, PlanForm.CheckBox6.Checked)
        Input(1, PlanForm.CheckBox7.Checked)
        ' SetRowCount keeps at least one row when the grid lets users add rows. Values go to rows
        ' 0 to tK-2 with 7 cells each, so tK = 5 fills rows 0-3 with 28 fields. Column 7 of the
        ' same rows is read later with the same tK.
        Input(1, tK) : SetRowCount(sh_kot.dg1, tK)
        For n = 0 To tK - 2
            For m = 0 To 6
                Input(1, tS) : SetCell(sh_kot.dg1, m, n, tS)
            Next
        Next
        Input(1, PlanForm.TextBox3.Text)
        Input(1, PlanForm.TextBox4.Text)
        Input(1, PlanForm.TextBox5.Text)
        Input(1, NynCoef1)
        Input(1, NynCoef2)
        Input(1, NynCoef3)
        Input(1, PileCapacityForm.MenuItem5.Text)
        Input(1, PileCapacityForm.MenuItem6.Text)
        Input(1, PileCapacityForm.MenuItem7.Text)
        BoreholeForm.SoilGrid.Col = 23
        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 24

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        BoreholeForm.SoilGrid.Col = 25

        For n = 1 To BoreholeForm.SoilGrid.Rows - 1
            BoreholeForm.SoilGrid.Row = n
            Input(1, BoreholeForm.SoilGrid.Text)
        Next
        ' These os controls are read again in a later group, and those later values are the ones
        ' that stay.
        Input(1, os.CheckBox111.Checked)
        Input(1, os.CheckBox3.Checked)
        Input(1, os.CheckBox4.Checked)
        Input(1, os.RadioButton1.Checked)
        Input(1, os.RadioButton2.Checked)

        Input(1, os.TextBox4.Text)
        Input(1, os.CheckBox2.Checked)
        Input(1, os.TextBox5.Text)
        Input(1, os.TextBox6.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 141 To 147
                Input(1, sros(p, o))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            For o = 148 To 149
                Input(1, sros(p, o))
            Next
        Next
        Input(1, sh_kot.TextBox2.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 150 To 151
                Input(1, sros(p, o))
            Next
        Next

        ' Column 7 of sh_kot.dg1 for the same rows 0 to tK-2 as the first block.
        For n = 0 To tK - 2
            For m = 7 To 7
                Input(1, tS) : SetCell(sh_kot.dg1, m, n, tS)
            Next
        Next

        Input(1, sh_kot.RadioButton1.Checked)
        Input(1, sh_kot.RadioButton2.Checked)
        Input(1, os.CheckBox111.Checked)
        Input(1, os.CheckBox3.Checked)
        Input(1, os.CheckBox4.Checked)
        Input(1, os.CheckBox110.Checked)
        Input(1, os.CheckBox2.Checked)
        Input(1, os.RadioButton1.Checked)
        Input(1, os.RadioButton2.Checked)
        Input(1, os.RadioButton3.Checked)
        Input(1, os.TextBox8.Text)
        Input(1, os.TextBox5.Text)
        Input(1, os.TextBox6.Text)
        Input(1, os.TextBox4.Text)

        Input(1, os.TextBox7.Text)

        Input(1, os.CheckBox5.Checked)
        Input(1, os.CheckBox8.Checked)
        Input(1, os.CheckBox7.Checked)
        Input(1, os.CheckBox6.Checked)
        Input(1, m_vich.Checked)
        Input(1, m_vich1.Checked)
        Input(1, f_otmk_min)
        Input(1, os.CheckBox9.Checked)
        ' Double quotes in seven word_form boxes are swapped for "%%%" before reading. The Input
        ' calls then replace those texts, and the second pass turns any "%%%" in the stored texts
        ' back into quotes: stored ab %%%c%%% ends as ab "c".
        word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, Chr(34), "%%%")
        word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, Chr(34), "%%%")
        word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, Chr(34), "%%%")
        word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, Chr(34), "%%%")
        word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, Chr(34), "%%%")
        word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, Chr(34), "%%%")
        word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, Chr(34), "%%%")
        Input(1, word_form.TextBox1.Text)
        Input(1, word_form.TextBox2.Text)
        Input(1, word_form.TextBox3.Text)
        Input(1, word_form.TextBox4.Text)
        Input(1, word_form.TextBox5.Text)
        Input(1, word_form.TextBox6.Text)
        Input(1, word_form.TextBox7.Text)
        Input(1, word_form.TextBox8.Text)
        Input(1, word_form.TextBox9.Text)
        Input(1, word_form.TextBox10.Text)
        Input(1, word_form.TextBox11.Text)
        Input(1, word_form.TextBox12.Text)
        Input(1, word_form.TextBox13.Text)
        Input(1, word_form.TextBox14.Text)
        Input(1, word_form.TextBox15.Text)
        Input(1, word_form.TextBox16.Text)


        ' Only these seven boxes are turned back, so "%%%" in the other word_form boxes stays as
        ' read.
        word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, "%%%", Chr(34))
        word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, "%%%", Chr(34))
        word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, "%%%", Chr(34))
        word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, "%%%", Chr(34))
        word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, "%%%", Chr(34))
        word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, "%%%", Chr(34))
        word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, "%%%", Chr(34))
        Input(1, word_form.Label8.Text)
        Input(1, word_form.Label9.Text)

        Input(1, os.TextBox9.Text)
        Input(1, PileCapacityForm.TextBox1.Text)
        Input(1, m_contr_zasch.Checked)
        For p = 1 To PileGrid.Rows - 1
            Input(1, sros(p, 152))
        Next
        For p = 1 To PileGrid.Rows - 1
            Input(1, sros(p, 153))
        Next
        Input(1, os.CheckBox10.Checked)
        ' info_all columns 0-8 here, with columns 9, 10 and 11 in later single-column blocks.
        For n = 1 To PileGrid.Rows - 1
            For m = 0 To 8
                Input(1, info_all(n, m))
            Next
        Next
        Input(1, info3)
        Input(1, info1)
        Input(1, info4)
        Input(1, info5)
        Input(1, NnZIndex)
        Input(1, NnWIndex)
        Input(1, info6)

        Input(1, info7)
        Input(1, info8)
        Input(1, PileCapacityForm.m_raschet_ai.Checked)
        Input(1, PileCapacityForm.m_raschet_ai1.Checked)

        Input(1, MainForm2.HomeMenuItem.Text)

        Input(1, m_karst.Checked)
        Input(1, m_karst_d.Text)
        Input(1, m_karst_r.Text)
        Input(1, skarst)
        Input(1, b_karst_is)
        Input(1, b_karst_ch(0))
        Input(1, b_karst_ch(1))
        Input(1, b_karst_ch(2))
        For p = 1 To PileGrid.Rows - 1
            Input(1, nkif(p, 40))
        Next
        Input(1, m_karst_cil.Checked)
        Input(1, PileCapacityForm.FlagThreeMenuItem.Checked)
        Input(1, s_redpaket)
        Input(1, i_skarst)
        ' For each pile and each o from 0 to 5, a value is followed by its colour integer, stored
        ' into SvKfiTable and sv_kfi_color.
        For p = 1 To PileGrid.Rows - 1
            For o = 0 To 5

                Input(1, SvKfiTable(p, o))
                Input(1, tI) : sv_kfi_color(p, o) = ColorTranslator.FromOle(tI)
            Next
        Next

        Input(1, m_jestk.Checked)
        For p = 1 To PileGrid.Rows - 1
            Input(1, sros(p, 154))
        Next
        Input(1, acad.Text4.Text)
        For p = 1 To PileGrid.Rows - 1
            For o = 15 To 18
                Input(1, ssna(p, o))
            Next
        Next

        Input(1, m_pr63.Checked)
        Input(1, _Label3_1.Visible)
        Input(1, _Text1_1.Visible)
        Input(1, MainForm._Label3_1.Visible)
        Input(1, MainForm._Text1_1.Visible)
        Input(1, info9)
        For n = 1 To PileGrid.Rows - 1
            For m = 9 To 9
                Input(1, info_all(n, m))
            Next
        Next
        ' Column 1 of each pile row gets its stored background colour. The row text is set after
        ' the file is closed, and the colour stays.
        Ms1ChangeIndex = 1
        o = PileGrid.Row
        PileGrid.Col = 1
        For p = 1 To PileGrid.Rows - 1
            PileGrid.Row = p
            Input(1, tI) : PileGrid.CellBackColor = ColorTranslator.FromOle(tI)
        Next p
        PileGrid.Row = o
        PileGrid.Col = 1
        Ms1ChangeIndex = 1
        ' i_kol_import is the number of imported records. PileFloatTable, igemp1, SfmTable1 and
        ' sname are read to this count, not to the number of piles.
        Input(1, i_kol_import)
        ' WellGrid rows 0 to tW-1 are all filled with 7 cells each. IshFTable1 then takes indices
        ' 0 to tW, one more value than there are rows: tW = 3 reads 21 cells, then 4 values.
        Input(1, tW) : SetRowCount(PlanForm.WellGrid, tW)
        For n = 0 To tW - 1
            For m = 0 To 6
                Input(1, d) : SetCell(PlanForm.WellGrid, m, n, d)
            Next
        Next
        For p = 1 To i_kol_import
            For o = 1 To 89
                Input(1, PileFloatTable(p, o))
            Next
        Next
        For p = 0 To tW
            Input(1, IshFTable1(p))
        Next
        For p = 1 To i_kol_import
            For o = 0 To 15
                Input(1, igemp1(p, o))
            Next
        Next
        For p = 1 To i_kol_import
            For o = 0 To 2
                Input(1, SfmTable1(p, o))
            Next
        Next
        For p = 1 To i_kol_import
            Input(1, sname(p))
        Next
        Input(1, sh_f.TextBox1.Text)
        Input(1, tI) : sh_f.Button2.BackColor = ColorTranslator.FromOle(tI)
        Input(1, m_moment_plita.Checked)
        Input(1, PileCapacityForm.PileCapGlobalItem.Checked)
        Input(1, tS) : WellCrushMenu.Checked = (tS = "1")

        For p = 1 To PileGrid.Rows - 1
            For o = 19 To 21
                Input(1, ssna(p, o))
            Next
        Next
        For n = 1 To PileGrid.Rows - 1
            For m = 10 To 10
                Input(1, info_all(n, m))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            For o = 1 To 165
                Input(1, MomentTable(p, o))
            Next
        Next
        For n = 1 To PileGrid.Rows - 1
            For m = 11 To 11
                Input(1, info_all(n, m))
            Next
        Next
        For p = 1 To PileGrid.Rows - 1
            Input(1, nkif(p, 41))
        Next
        Input(1, m_contr_zadel.Checked)

        Input(1, s_form4_t1)
        Input(1, s_form4_t3)
        Input(1, s_form4_t4)
        Input(1, MainForm2.m_podg_tol.Text)
        Input(1, fact_m.m_podg.Text)
        Input(1, fact_m.m_podl.Text)
        Input(1, fact_m.m_min_zadel.Text)
        Input(1, fact_m.m_min_zad_check.Checked)
        For p = 1 To PileGrid.Rows - 1
            For o = 155 To 157
                Input(1, sros(p, o))
            Next
        Next
        Input(1, PileCapacityForm.ur7.Checked)
        Input(1, fact_m.CheckBox1.Checked)
        ' This flag tells whether the test block was written. When it is False none of the ispitan
        ' fields are in the file, and the next field is b_fom_plus.
        Input(1, b_open_ispit)
        If b_open_ispit Then
            Input(1, ispitan.rb1.Checked)
            Input(1, ispitan.CheckBox1.Checked)
            Input(1, ispitan.CheckBox2.Checked)
            Input(1, ispitan.CheckBox3.Checked)
            Input(1, ispitan.CheckBox4.Checked)
            Input(1, ispitan.CheckBox5.Checked)
            Input(1, ispitan.TextBox1.Text)
            Input(1, ispitan.TextBox2.Text)
            Input(1, ispitan.TextBox3.Text)
            Input(1, ispitan.TextBox4.Text)
            ' tI is the row count and tC0 the column count. The grid's columns are set up by
            ' ConfigureTestGrid only when it has none yet. Values are stored column by column, all
            ' rows of column 0 first, and cells beyond the grid's columns are skipped by SetCell.
            Input(1, tI) : Input(1, tC0)
            If ispitan.dgv1.ColumnCount = 0 Then ConfigureTestGrid()
            SetRowCount(ispitan.dgv1, tI)
            For p = 0 To tC0 - 1
                For n = 0 To tI - 1
                    Input(1, tS) : SetCell(ispitan.dgv1, p, n, tS)
                Next
            Next
            Input(1, ispitan.CheckBox11.Checked)
            Input(1, ispitan.CheckBox12.Checked)
            Input(1, ispitan.CheckBox13.Checked)
            Input(1, ispitan.CheckBox15.Checked)
        End If
        Input(1, b_fom_plus)
        Input(1, m_q_sp63.Checked)
        For p = 1 To PileGrid.Rows - 1
            For o = 158 To 165
                Input(1, sros(p, o))
            Next
        Next
        Input(1, MainForm2.m_kategor.Text)
        ' h 25-48 of the four tables, here with CbvTable for each h.
        For o = 1 To MainForm2.Combo1.Items.Count

            For i = 1 To 6
                For h = 25 To 48
                    Input(1, HbTable(o, i, h))
                    Input(1, BxTable(o, i, h))
                    Input(1, ByTable(o, i, h))
                    Input(1, VbTable(o, i, h))
                    Input(1, CbvTable(o, i, h))
                Next
            Next
        Next

        For o = 1 To MainForm2.Combo1.Items.Count

            For i = 1 To 6
                For h = 1 To 37
                    Input(1, VbmTable1(o, i, h))
                Next
            Next
        Next

        ' KnchTable holds 21 × 6 values per pile, read with the last index fastest.
        For p = 1 To PileGrid.Rows - 1
            For o = 0 To 20
                Input(1, KnchTable(p, o, 0))
                Input(1, KnchTable(p, o, 1))
                Input(1, KnchTable(p, o, 2))
                Input(1, KnchTable(p, o, 3))
                Input(1, KnchTable(p, o, 4))
                Input(1, KnchTable(p, o, 5))
            Next
        Next
' L6 is reached after the last field and also through Resume from L8, so the steps below run after
' a partial read too.
L6:
        ' Error trapping is switched off before the file is closed, so a failure from here on is
        ' no longer sent to L8.
        On Error GoTo 0
        FileClose(1)
        ' The list of caps is not in the file: each row shows its number with the suffix of its
        ' type (sros 93, positions 67-68) and its mark (sros 1), as Timer13 writes a new row.
        For p = 1 To PileGrid.Rows - 1
            PileGrid.TextMatrix(p, 0) = CapLabel(p)
            PileGrid.TextMatrix(p, 1) = sros(p, 1)
        Next p
        ' With only the header row there is no pile to select, and the row change is not raised.
        If PileGrid.Rows > 1 Then
            ' A stored row outside 1 to Rows-1, such as 7 when only 5 piles remain or 0, falls
            ' back to the first pile.
            If tRow >= 1 And tRow <= PileGrid.Rows - 1 Then PileGrid.Row = tRow Else PileGrid.Row = 1
            PileGrid.Col = 1
            _currentGridRow = PileGrid.Row
            ' 2: load the chosen row without storing the previous one.
            Ms1ChangeIndex = 2
            ' The handler is called directly with the flag at 2, after _currentGridRow has been
            ' set to the same row, so the chosen pile's data are loaded into the fields.
            MS1_RowColChange(PileGrid, New System.EventArgs())
        End If
        ' The flag is cleared here and after L9, so later row changes in PileGrid behave normally
        ' again.
        Ms1ChangeIndex = 0
        Exit Sub
L8:
        ' Err.Description tells which conversion or read failed. The message names the file but
        ' not the field.
        MsgBox("Ошибка чтения файла " & fname & ". " & Err.Description, vbCritical, "Открытие файла")
        ' Resume L6 clears the error and goes on to close the file and rebuild the pile list with
        ' the values read so far.
        Resume L6
L9:
        MsgBox("Файл " & fname & " не является файлом проекта.", vbCritical, "Открытие файла")
        ' Nothing is read yet: the project, its current cap and the edits in its fields stay.
        FileClose(1)
        Ms1ChangeIndex = 0
    End Sub

    ''' <summary>
    ''' Selects an item of a list by the index read from a project; an index the list does not
    ''' hold leaves the selection as it is.
    ''' </summary>
    Private Sub SetIndex(ByVal c As Object, ByVal idx As Integer)
        ' -1 is accepted and clears the selection. With 3 items, 2 selects the last one, while 3
        ' or -2 keep the current selection.
        If idx >= -1 And idx < c.Items.Count Then c.SelectedIndex = idx
    End Sub

    ''' <summary>
    ''' Grid cell texts are saved with a note after " >>> "; only the text before it is kept.
    ''' </summary>
    Private Function CutNote(ByVal s As String) As String
        ' InStr counts from 1. In "12 >>> x" the marker starts at 3, so Left keeps the 2
        ' characters "12". A text without the marker comes back whole, and one that starts with it
        ' gives an empty text.
        Dim k As Integer = InStr(1, s, " >>> ")
        If k > 0 Then Return Microsoft.VisualBasic.Left(s, k - 1)
        Return s
    End Function

    ''' <summary>
    ''' Row count of a table read from a project; a table without columns takes no rows.
    ''' </summary>
    Private Sub SetRowCount(ByVal dg As DataGridView, ByVal n As Integer)
        ' Setting RowCount raises InvalidOperationException on a data-bound grid. That case is
        ' ignored and the grid keeps its rows, so the SetCell calls that follow can write only to
        ' rows that already exist.
        Try
            If dg.ColumnCount > 0 Then
                ' A grid that lets users add rows always has its new row, so it cannot go below 1.
                ' An n of 0 or less gives 1 here and 0 otherwise.
                If dg.AllowUserToAddRows Then
                    dg.RowCount = Math.Max(1, n)
                Else
                    dg.RowCount = Math.Max(0, n)
                End If
            End If
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' Puts a value read from a project into a table cell; an empty text leaves the cell empty, and
    ''' a cell the table does not have is skipped.
    ''' </summary>
    Private Sub SetCell(ByVal dg As DataGridView, ByVal c As Integer, ByVal r As Integer, ByVal v As String)
        Try
            ' Both indices are checked against the current size, so values for rows the grid does
            ' not have are dropped one by one instead of stopping the read. Any other failure
            ' while setting Value is ignored too.
            If c < dg.ColumnCount And r < dg.RowCount Then
                ' Nothing, rather than an empty text, leaves the cell with no value at all.
                If v = "" Then dg(c, r).Value = Nothing Else dg(c, r).Value = v
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class

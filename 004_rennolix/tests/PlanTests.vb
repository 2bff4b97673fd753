Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports rennolix.Tests.PlanGroup.PlanProject
Imports rennolix.Tests.PlanGroup.PlanMouse
Imports rennolix.Tests.SoilMass3DGroup
Namespace PlanGroup

''' <summary>
''' A small project as the program keeps it: two caps (Form1's grid and sros, cap 1 typed into
''' Form1's fields), three boreholes of two soils (BoreholeForm), and their places on one base
''' point of the plan (sh_bt, sh_f, sh_skv). The plan is opened from the main window ("Схема").
''' </summary>
Friend NotInheritable Class PlanProject
    Friend Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Friend Shared ReadOnly Loam As Color = Color.FromArgb(160, 110, 60)
    Friend Shared ReadOnly Sand As Color = Color.FromArgb(250, 220, 90)

    Private Shared Sub Fill(g As AxMSFlexGridLib.AxMSFlexGrid, ParamArray rows As String())
        g.Rows = rows.Length + 1
        For r = 1 To rows.Length
            Dim c = rows(r - 1).Split("|"c)
            For k = 0 To c.Length - 1
                g.Row = r : g.Col = k : g.Text = c(k)
            Next
        Next
    End Sub

    Friend Shared Sub Make()
        Dim w = Ui.MainWindow
        Ui.Run(Sub()
                   If F.PlanForm.Visible Then F.PlanForm.Close()
                   Ms1ChangeIndex = 1
                   w.PileGrid.Rows = 3
                   For r = 1 To 2
                       w.PileGrid.TextMatrix(r, 0) = r & "к"
                       w.PileGrid.TextMatrix(r, 1) = "Ф" & r
                       sros(r, 1) = "Ф" & r
                   Next
                   w.PileGrid.Row = 1
                   Ms1ChangeIndex = 0
                   ' Cap 1 as typed in Form1 (within the demo's 1.5 m): 1.5 x 1.2 m, top -0.5, height
                   ' 1.2 / depth / piles 5 m.
                   w.Text2(6).Text = "1.5" : w.Text2(5).Text = "1.2" : w.Text2(48).Text = "-0.5" : w.Text2(3).Text = "0.3"
                   w.Text2(10).Text = "1.2/1.7/5" : w.Text2(20).Text = "0.6" : w.Text2(21).Text = "0.6" : w.Text2(22).Text = "0"
                   sros(2, 3) = "1.5" : sros(2, 4) = "1.5" : sros(2, 5) = "-0.5" : sros(2, 7) = "0.3" : sros(2, 32) = "1.2/1.7/12"
                   sros(2, 42) = "0" : sros(2, 43) = "0" : sros(2, 44) = "0"
                   For r = 1 To 2
                       likisp(r, 1) = ColorTranslator.ToOle(Color.SteelBlue)
                       likisp(r, 2) = ColorTranslator.ToOle(Color.Gray)
                       likisp(r, 3) = ColorTranslator.ToOle(Color.DimGray)
                   Next

                   Dim b = F.BoreholeForm
                   b.Text1.Text = "150"
                   b.Text2.Text = "1" : b.Text4.Text = "1"
                   b.SoilGrid.Rows = 4
                   b.SoilGrid.Row = 1 : b.SoilGrid.Col = 1 : b.SoilGrid.Text = "Суглинок"
                   b.SoilGrid.Col = 13 : b.SoilGrid.CellBackColor = Loam
                   b.SoilGrid.Row = 2 : b.SoilGrid.Col = 1 : b.SoilGrid.Text = "Песок"
                   b.SoilGrid.Col = 13 : b.SoilGrid.CellBackColor = Sand
                   b.SoilGrid.Row = 1 : b.SoilGrid.Col = 1
                   b.BoreholeGrid.Rows = 5
                   Dim tops = {"150.5", "150", "150.2"}
                   Dim loam_mm = {3000, 2500, 3500}
                   For r = 1 To 3
                       b.BoreholeGrid.Row = r
                       b.BoreholeGrid.Col = 0 : b.BoreholeGrid.Text = CStr(r)
                       b.BoreholeGrid.Col = 1 : b.BoreholeGrid.Text = tops(r - 1)
                       b.BoreholeGrid.Col = 2 : b.BoreholeGrid.Text = "147"
                       For j = 1 To 61 : LskvTable(r, j) = 0 : Next
                       LskvTable(r, 1) = 2
                       LskvTable(r, 2) = 1 : LskvTable(r, 32) = loam_mm(r - 1)
                       LskvTable(r, 3) = 2 : LskvTable(r, 33) = 12000
                   Next
                   b.BoreholeGrid.Row = 1 : b.BoreholeGrid.Col = 0

                   Fill(F.sh_bt.MS1, "1|0|0||0", "")
                   Fill(F.sh_f.MS1, "Ф1|1|2000|2000|0|3", "Ф2|1|8000|2000|0|3")
                   Fill(F.sh_skv.MS1, "1|1|0|0", "2|1|10000|0", "3|1|5000|6000")
                   F.sh_obj.PositionGrid.Rows = 2
               End Sub)
    End Sub

    ''' <summary>Opens the plan from the main window ("Схема"), as the menu item does.</summary>
    Friend Shared Function OpenPlan() As PlanForm
        Make()
        Dim w = Ui.MainWindow
        Ui.Answering(Sub() Ui.Press(w.shema))
        Ui.WaitFor(Function() F.PlanForm.Visible)
        Return Ui.Run(Function() F.PlanForm)
    End Function

    Friend Shared Sub ClosePlan()
        Ui.Run(Sub()
                   For Each fm In {CType(F.sh_obj, Form), F.plan_skv, F.acad, F.sh_skv, F.sh_f}
                       If fm.Visible Then fm.Close()
                   Next
                   F.PlanForm.Close()
               End Sub)
    End Sub

    Friend Shared Function Field(Of T)(o As Object, name As String) As T
        Return CType(o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o), T)
    End Function

    Friend Shared Sub SetField(o As Object, name As String, v As Object)
        o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(o, v)
    End Sub

    Friend Shared Function Pixel(p As PlanForm, x As Integer, y As Integer) As Color
        Return CType(p.DrawingPanel.Image, Bitmap).GetPixel(x, y)
    End Function

    Friend Shared Function Has(p As PlanForm, c As Color) As Boolean
        Dim bmp = CType(p.DrawingPanel.Image, Bitmap)
        For x = 0 To p.DrawingPanel.ClientSize.Width - 1 Step 2
            For y = 0 To p.DrawingPanel.ClientSize.Height - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() = c.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function
End Class

Public Class PlanDrawingTests
    <Fact>
    Public Sub PlanFromTheMainWindowShowsTheCapsAndBoreholesOfTheProject()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub()
                       Dim xs = Field(Of Integer())(p, "_pileXs"), ys = Field(Of Integer())(p, "lprfy")
                       Dim sc = Field(Of Single)(p, "_scale")
                       ' The caps 6 m apart on one line, filled in their colour (SteelBlue over white).
                       Assert.Equal(6000 * sc, xs(2) - xs(1), 1.0)
                       Assert.Equal(ys(1), ys(2))
                       Assert.Equal(Color.FromArgb(168, 196, 220).ToArgb(), Pixel(p, xs(1), ys(1)).ToArgb())
                       Assert.Equal(Color.FromArgb(168, 196, 220).ToArgb(), Pixel(p, xs(2), ys(2)).ToArgb())
                       ' The three boreholes, each marked in green where the project puts them.
                       Dim bx = Field(Of Integer())(p, "lprsx"), by = Field(Of Integer())(p, "lprsy")
                       Assert.Equal(3, bx.Length - 1)
                       Assert.Equal(10000 * sc, bx(2) - bx(1), 1.0)
                       For i = 1 To 3
                           Assert.Equal(Color.DarkGreen.ToArgb(), Pixel(p, bx(i) + 6, by(i)).ToArgb())
                       Next
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanSectionTests
    ''' <summary>The section between the two boreholes nearest to a point (ToolStripButton28):
    ''' the soil columns, and the cap under the point with its pile.</summary>
    <Fact>
    Public Sub SectionBetweenBoreholesShowsTheSoilsAndTheCap()
        Dim p = OpenPlan()
        Try
            Dim said = Ui.Answering(Sub()
                                        p.ToolStripButton28.PerformClick()
                                        Dim xs = Field(Of Integer())(p, "_pileXs"), ys = Field(Of Integer())(p, "lprfy")
                                        MouseAt(p, xs(1), ys(1))
                                        ClickPlan(p)
                                    End Sub, "1000")
            Assert.Single(said)
            Ui.Run(Sub()
                       Assert.Equal("1", Field(Of String)(p, "spre1"))
                       Assert.Equal("3", Field(Of String)(p, "spre2"))
                       Assert.True(Has(p, Loam))
                       Assert.True(Has(p, Sand))
                       Assert.True(Has(p, Color.SteelBlue))
                       Assert.True(Has(p, Color.DimGray))
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>Draws the section between boreholes 1 and 2, 10 m apart, with the given step
    ''' (mm), from a point between them; returns what the dialogs said.</summary>
    Private Shared Function SectionOneToTwo(p As PlanForm, stepMm As String) As Collections.Generic.List(Of String)
        Return Ui.Answering(Sub()
                                p.ToolStripButton28.PerformClick()
                                Dim bx = Field(Of Integer())(p, "lprsx"), by = Field(Of Integer())(p, "lprsy")
                                MouseAt(p, (bx(1) + bx(2)) \ 2, by(1) + 10)
                                ClickPlan(p)
                            End Sub, stepMm)
    End Function

    ''' <summary>A section wider than the panel is drawn at a smaller scale: from the first
    ''' borehole's column to the last one's it spans its 10 m and one 1 m step at that scale.</summary>
    <Fact>
    Public Sub SectionWiderThanThePanelIsFittedToIt()
        Dim p = OpenPlan()
        Try
            SectionOneToTwo(p, "1000")
            Ui.Run(Sub()
                       Dim bmp = CType(p.DrawingPanel.Image, Bitmap)
                       Dim xs = Enumerable.Range(0, bmp.Width).Where(Function(x) Enumerable.Range(0, p.DrawingPanel.ClientSize.Height).Any(Function(y) bmp.GetPixel(x, y).ToArgb() = Loam.ToArgb())).ToList()
                       Dim sc = Field(Of Single)(p, "_scale")
                       Dim bx = Field(Of Integer())(p, "lprsx")
                       Assert.True(sc * 11000 < bx(2) - bx(1))
                       Assert.Equal(sc * 11000, xs.Max() - xs.Min(), 8.0)
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>A step too fine for the section's scale (30 mm over 10 m) is widened to columns
    ''' of 3 px, and the section is drawn.</summary>
    <Fact>
    Public Sub FineStepOnAWideSectionIsWidened()
        Dim p = OpenPlan()
        Try
            Assert.Single(SectionOneToTwo(p, "30"))
            Assert.InRange(Ui.Run(Function() Field(Of Integer)(p, "liplans") * Field(Of Single)(p, "_scale")), 3.0F, 4.0F)
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>Cap 2's section runs between boreholes 3 and 2, mostly along Y. Its pedestals
    ''' are doubled along Y (flag 2 at character 50 of column 93), 0.8 m in Y (column 43), 0.4 m
    ''' in X (column 42), 600 mm apart (column 128), above a cap lowered by 0.5 m. They are cut
    ''' with their Y size, so they join at the pile's axis and reach 0.6 m beside it.</summary>
    <Fact>
    Public Sub PedestalsDoubledAlongYAreCutWithTheirYSize()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub()
                       sros(2, 42) = "0.4" : sros(2, 43) = "0.8" : sros(2, 44) = "0.5"
                       sros(2, 93) = New String(" "c, 49) & "2" : sros(2, 128) = "600"
                   End Sub)
            Ui.Answering(Sub()
                             p.ToolStripButton28.PerformClick()
                             Dim xs = Field(Of Integer())(p, "_pileXs"), ys = Field(Of Integer())(p, "lprfy")
                             MouseAt(p, xs(2), ys(2))
                             ClickPlan(p)
                         End Sub, "1000")
            Ui.Run(Sub()
                       Dim bmp = CType(p.DrawingPanel.Image, Bitmap)
                       ' The pile's columns (DimGray down its length) and the pedestals' rows (Gray).
                       Dim w = p.DrawingPanel.ClientSize.Width, h = p.DrawingPanel.ClientSize.Height
                       Dim pile = Enumerable.Range(0, w).Where(Function(x) Enumerable.Range(0, h).Count(Function(y) bmp.GetPixel(x, y).ToArgb() = Color.DimGray.ToArgb()) > 100).ToList()
                       Dim ped = Enumerable.Range(0, h).Where(Function(y) Enumerable.Range(0, w).Count(Function(x) bmp.GetPixel(x, y).ToArgb() = Color.Gray.ToArgb()) > 20).ToList()
                       Dim cx = (pile.Min() + pile.Max()) \ 2, py = (ped.Min() + ped.Max()) \ 2
                       Dim m = 1000 * Field(Of Single)(p, "_scale")
                       Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(cx, py).ToArgb())
                       Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(CInt(cx + 0.6 * m), py).ToArgb())
                   End Sub)
        Finally
            Ui.Run(Sub()
                       sros(2, 93) = "" : sros(2, 128) = ""
                   End Sub)
            ClosePlan()
        End Try
    End Sub

    ''' <summary>Moving over a cap in the section mode shows a copy of the plan with the cap
    ''' marked, then a copy with the line to the boreholes in its place; the copy replaced is
    ''' disposed, as is the last copy when the next move draws the plan again; the shared plan
    ''' (LargeBitmap) is kept.</summary>
    <Fact>
    Public Sub PlanCopyReplacedWhileMovingOverACapIsDisposed()
        Dim p = OpenPlan()
        Dim shown As New Collections.Generic.List(Of Image)
        Dim note As InvalidateEventHandler = Sub(s, e) shown.Add(p.DrawingPanel.Image)
        Try
            Ui.Answering(Sub()
                             p.ToolStripButton28.PerformClick()
                             AddHandler p.DrawingPanel.Invalidated, note
                             MouseAt(p, Field(Of Integer())(p, "_pileXs")(1), Field(Of Integer())(p, "lprfy")(1))
                             MouseAt(p, Field(Of Integer())(p, "_pileXs")(1), Field(Of Integer())(p, "lprfy")(1))
                             RemoveHandler p.DrawingPanel.Invalidated, note
                         End Sub)
            Ui.Run(Sub()
                       Dim copies = shown.Distinct().Where(Function(i) i IsNot LargeBitmap AndAlso i IsNot p.DrawingPanel.Image).ToList()
                       Assert.NotEmpty(copies)
                       For Each c In copies
                           Assert.Throws(Of ArgumentException)(Function() c.Width)
                       Next
                       Assert.Equal(2000, LargeBitmap.Width)
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanArtificialBoreholeTests
    ''' <summary>plan_skv (ToolStripButton27): the caps without a borehole under them are ticked
    ''' (Button3) and a borehole is made under each (Button2, Timer3), between the two nearest.</summary>
    <Fact>
    Public Sub BoreholesAreMadeUnderTheCapsWithoutOne()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub() p.ToolStripButton27.PerformClick())
            Assert.True(Ui.Run(Function() F.plan_skv.Visible AndAlso Not p.Enabled))
            Ui.Run(Sub() F.plan_skv.Button3.PerformClick())
            Dim said = Ui.Answering(Sub()
                                        F.plan_skv.Button2.PerformClick()
                                        Do While p.Timer3.Enabled OrElse i_trans_plan <> 0
                                            Application.DoEvents()
                                        Loop
                                    End Sub, "Yes", "OK", "OK", "No")
            Assert.Contains("Количество скважин, созданных методом интерполяции - 2", said(1))
            Ui.Run(Sub()
                       Dim b = F.BoreholeForm.BoreholeGrid
                       Assert.Equal(7, b.Rows)
                       Assert.Equal("1-3 [1]*", b.TextMatrix(4, 0))
                       Assert.Equal("3-2 [1]*", b.TextMatrix(5, 0))
                       ' Both of the two soils, the loam between 3.0 and 3.5 m thick.
                       Assert.Equal(2, LskvTable(4, 1))
                       Assert.InRange(LskvTable(4, 32), 3000, 3500)
                       Assert.Equal(6, F.sh_skv.MS1.Rows)
                       Assert.True(p.Enabled)
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanExtraObjectTests
    ''' <summary>sh_obj (ToolStripButton2) hands its objects back to the plan (Command1).</summary>
    <Fact>
    Public Sub ExtraObjectIsDrawnOnThePlanInItsColour()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub()
                       p.ToolStripButton2.PerformClick()
                       Assert.True(F.sh_obj.Visible)
                       Assert.False(p.Enabled)
                       Dim g = F.sh_obj.PositionGrid
                       g.Rows = 4
                       Dim v = {"Колодец|1|5000|4000|1500|1500|да", "Камера|1|5000|1000|800|800|нет"}
                       For r = 1 To 2
                           For k = 0 To 6 : g.Row = r : g.Col = k : g.Text = v(r - 1).Split("|"c)(k) : Next
                           g.Col = 7 : g.CellBackColor = If(r = 1, Color.Red, Color.Blue)
                       Next
                       F.sh_obj.Command1.PerformClick()
                   End Sub)
            Dim xs = Ui.Run(Function() Field(Of Integer())(p, "_pileXs")), ys = Ui.Run(Function() Field(Of Integer())(p, "lprfy"))
            Dim sc = Ui.Run(Function() Field(Of Single)(p, "_scale"))
            Dim x = CInt(xs(1) + 3000 * sc), y = CInt(ys(1) - 2000 * sc)
            Assert.True(Ui.WaitFor(Function() Pixel(p, x, y).ToArgb() = Color.Red.ToArgb(), 5000))
            ' An object not to be shown ("нет") is left out.
            Assert.NotEqual(Color.Blue.ToArgb(), Ui.Run(Function() Pixel(p, x, CInt(ys(1) + 1000 * sc)).ToArgb()))
            Ui.Run(Sub() F.sh_obj.Close())
            Assert.True(Ui.Run(Function() p.Enabled))
        Finally
            Ui.Run(Sub() F.sh_obj.PositionGrid.Rows = 2)
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanScreenshotTests
    <Fact>
    Public Sub ScreenshotGoesToTheClipboardAndToPic1()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub()
                       Clipboard.Clear()
                       IO.File.Delete(stempdir_ & "$$$pic1.bmp")
                       p.ToolStripButton30.PerformClick()
                       Assert.True(Clipboard.ContainsImage())
                       Using bmp As New Bitmap(stempdir_ & "$$$pic1.bmp")
                           Assert.Equal(650, bmp.Width)
                       End Using
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanAutoCadTests
    ''' <summary>ToolStripButton47 opens the drawing settings (acad); the plan's script is written
    ''' with the caps of the project at their places, in mm from the point picked in AutoCAD.</summary>
    <Fact>
    Public Sub PlanScriptHasTheCapsOfTheProject()
        Dim p = OpenPlan()
        Try
            Ui.Answering(Sub() p.ToolStripButton47.PerformClick())
            Assert.True(Ui.Run(Function() F.acad.Visible))
            Dim said = Ui.Answering(Sub() p.acad_plan(1))
            Assert.Contains("rplan.lsp", said.Single())
            Dim lines = IO.File.ReadAllLines(stempdir_ & "rplan.lsp")
            Assert.Contains("(command ""_rectang"" (list (+ x1 1250) (+ y1 1400)) (list (+ x1 2750) (+ y1 2600)))", lines)
            Assert.Contains("(command ""_rectang"" (list (+ x1 7250) (+ y1 1250)) (list (+ x1 8750) (+ y1 2750)))", lines)
            Ui.Run(Sub() F.acad.Close())
            Assert.True(Ui.Run(Function() p.Enabled))
        Finally
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanRevitExportTests
    ''' <summary>ToolStripButton48, "soil mass as blocks": the loaded mass goes to the .rtr that
    ''' 002 reads (shifted ±3), soil blocks only, with the offset back to the plan, and the
    ''' family files are copied beside it; a surface in the mass is refused, the rest written.</summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub GeologyOfTheLoadedMassIsWrittenToTheRtr(boxesOnly As Boolean)
        Dim dir = SoilMassFile.TempDir()
        Dim mass = IO.Path.Combine(dir, "mass.3dg"), rtr = IO.Path.Combine(dir, "geo.rtr")
        SoilMassFile.Write(mass, boxesOnly)
        ' The program's folder with its family files (stand-ins of the Revit stub's format).
        Dim prog = SoilMassFile.TempDir() & IO.Path.DirectorySeparatorChar
        For Each fam In {"Zenmetro-geo_3", "Zenmetro-geo_4"}
            IO.File.WriteAllLines(prog & fam & ".rfa", {"Category=OST_GenericModel", "TypeParameter=Грунт", "PlacementPoints=8"})
        Next
        Dim p = OpenPlan()
        Dim sdir = Ui.Run(Function() sdir_)
        Ui.Run(Sub() sdir_ = prog)
        Try
            SoilMassFile.Load(p, mass)
            Dim said = Ui.Answering(Sub()
                                        Dim tm As New System.Windows.Forms.Timer With {.Interval = 100}
                                        AddHandler tm.Tick, Sub()
                                                                If Not F.revit.Visible Then Exit Sub
                                                                tm.Stop()
                                                                F.revit.RadioButton1.Checked = True
                                                                F.revit.Button1.PerformClick()
                                                            End Sub
                                        tm.Start()
                                        p.getfileSave.InitialDirectory = dir
                                        p.getfileSave.FileName = rtr
                                        p.ToolStripButton48.PerformClick()
                                    End Sub, "Save", "OK")
            Assert.Contains("Генерация успешно завершена.", said.Last())
            Assert.DoesNotContain(said, Function(s) s.Contains("Ошибка чтения файла."))
            Dim b = IO.File.ReadAllBytes(rtr)
            For i = 0 To b.Length - 1
                b(i) = CByte((b(i) + If(i Mod 2 = 0, -3, 3) + 256) Mod 256)
            Next
            Dim lines = System.Text.Encoding.UTF8.GetString(b).TrimStart(ChrW(&HFEFF)).Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Assert.Equal({"G", "#Земля;Суглинок", "-5000.000;-3000.000;147500.000;150500.000"}, lines.Take(3))
            Assert.Equal(2, lines.Count(Function(l) l.StartsWith("#Земля;")))
            Assert.Contains("$$kol:000000002", lines)
            Assert.Contains("Песок;R250G220B90#", lines)
            Assert.Contains("$$X:-000000005000", lines)
            Assert.Contains("$$Y:-000000003000", lines)
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "Zenmetro-geo_4.rfa")))
        Finally
            Ui.Run(Sub()
                       sdir_ = sdir
                       i_revit = 0
                   End Sub)
            ClosePlan()
            IO.Directory.Delete(dir, True)
            IO.Directory.Delete(prog, True)
        End Try
    End Sub
End Class

Public Class PlanPitTests
    ''' <summary>The pit of a project (3dgm.3k$ and the mass it was cut from, 3dgm.d$$, as the
    ''' project's .3dk and .3dg bring them): the section along X gets the top of the cut mass
    ''' (kot_chistka1) at the levels of the caps.</summary>
    <Fact>
    Public Sub SectionScriptGetsTheTopOfThePitMass()
        Dim p = OpenPlan()
        Try
            SoilMassFile.Write(stempdir_ & "3dgm.d$$", True)
            Dim len = New IO.FileInfo(stempdir_ & "3dgm.d$$").Length
            IO.File.WriteAllLines(stempdir_ & "3dgm.3k$", {"100", "0", "0", "10", "0", "147.5", "end", "Итого: 0.0", "end", Now.ToString(), CStr(len), "-5000", "-3000"})
            Dim said = Ui.Answering(Sub() p.acad_plan(2), "2000")
            Assert.Contains("rplan.lsp", said.Last())
            Dim lines = IO.File.ReadAllLines(stempdir_ & "rplan.lsp").ToList()
            ' Both caps are cut, from the lowest pile tip (-1.7) up.
            Assert.Contains("(command ""_rectang"" (list (+ x1 1250) (+ y1 0)) (list (+ x1 2750) (+ y1 1200)))", lines)
            Dim k = lines.IndexOf("( setq y1 (- y1 148300))")
            Assert.True(k > 0)
            Assert.Equal({"(command ""_line"" (list (+ x1 0) (+ y1 150500)) (list (+ x1 10000) (+ y1 150500)) _c)", "( setq y1 (+ y1 148300))"}, lines.Skip(k + 1))
        Finally
            IO.File.Delete(stempdir_ & "3dgm.d$$")
            IO.File.Delete(stempdir_ & "3dgm.3k$")
            ClosePlan()
        End Try
    End Sub
End Class

Friend NotInheritable Class PlanMouse
    Friend Shared Sub MouseAt(p As PlanForm, x As Integer, y As Integer)
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p.DrawingPanel, {New MouseEventArgs(MouseButtons.None, 0, x, y, 0)})
    End Sub

    Friend Shared Sub ClickPlan(p As PlanForm)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p.DrawingPanel, {EventArgs.Empty})
    End Sub
End Class

Public Class PlanRuleTests
    ''' <summary>The plan's tools want checked borehole data (checking).</summary>
    <Fact>
    Public Sub ToolsRefuseUncheckedBoreholeData()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub() F.BoreholeForm.Text4.Text = "0")
            Dim said = Ui.Answering(Sub() p.ToolStripButton25.PerformClick())
            Assert.Contains("Неверные исходные данные по скважинам", said.Single())
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>The horizontal section (ToolStripButton25) at a level given relative to the base
    ''' (comma as decimal point): at -4.5 m (145.5) every borehole is in sand.</summary>
    <Fact>
    Public Sub HorizontalSectionShowsTheSoilAtTheRelativeLevel()
        Dim p = OpenPlan()
        Try
            Ui.Answering(Sub() p.ToolStripButton25.PerformClick(), "1000", "Yes", "-4,5")
            Ui.Run(Sub()
                       Assert.Equal(145.5F, fplans, 3)
                       Assert.True(Has(p, Sand))
                       Assert.False(Has(p, Loam))
                   End Sub)
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>plan_skv: with a borehole within L of every cap nothing can be ticked, and the
    ''' automatic creation asks for caps.</summary>
    <Fact>
    Public Sub CapsWithABoreholeNearbyGetNone()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub() p.ToolStripButton27.PerformClick())
            Dim said = Ui.Answering(Sub()
                                        F.plan_skv.TextBox1.Text = "3000"
                                        F.plan_skv.Button4.PerformClick()
                                        F.plan_skv.Button3.PerformClick()
                                        F.plan_skv.Button2.PerformClick()
                                    End Sub)
            Assert.Contains("Необходимо выбрать ростверки.", said.Single())
            Ui.Run(Sub()
                       Assert.Equal({"1", "2"}, {CStr(F.plan_skv.dgv1(1, 0).Value), CStr(F.plan_skv.dgv1(1, 1).Value)})
                       F.plan_skv.Close()
                       Assert.True(p.Enabled)
                   End Sub)
        Finally
            Ui.Run(Sub() s_public_plan_skv_tb1 = "1000")
            ClosePlan()
        End Try
    End Sub

    ''' <summary>A cap on a turned base point is drawn in a UCS moved to the base point and turned
    ''' by its angle, then turned and moved back.</summary>
    <Fact>
    Public Sub CapOnATurnedBasePointIsDrawnInItsOwnUcs()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub() F.sh_bt.MS1.TextMatrix(1, 4) = "30")
            Ui.Answering(Sub() p.acad_plan(1))
            Dim l = IO.File.ReadAllLines(stempdir_ & "rplan.lsp").ToList()
            Dim k = l.IndexOf("(command ""_ucs"" ""_z"" ""-30.0"")")
            Assert.True(k > 0)
            Assert.Equal("(command ""_ucs"" ""_m"" (list (+ x1 0) (+ y1 0)))", l(k - 1))
            Assert.Equal("(command ""_rectang"" (list (+ x1 1250) (+ y1 1400)) (list (+ x1 2750) (+ y1 2600)))", l(k + 6))
            Assert.True(l.IndexOf("(command ""_ucs"" ""_z"" ""+30.0"")") > k + 6)
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>A pit file made for another mass (its length of 3dgm.d$$ differs) is refused.</summary>
    <Fact>
    Public Sub PitOfAnotherMassIsRefused()
        Dim p = OpenPlan()
        Try
            SoilMassFile.Write(stempdir_ & "3dgm.d$$", True)
            IO.File.WriteAllLines(stempdir_ & "3dgm.3k$", {"end", "Итого: 0.0", "end", Now.ToString(), "12", "-5000", "-3000"})
            Dim said = Ui.Answering(Sub() p.acad_plan(2), "2000")
            Assert.Contains("не соответствует текущему 2d-котловану", said(1))
            Assert.DoesNotContain(IO.File.ReadAllLines(stempdir_ & "rplan.lsp"), Function(x) x.Contains("(+ y1 150500)"))
        Finally
            IO.File.Delete(stempdir_ & "3dgm.d$$")
            IO.File.Delete(stempdir_ & "3dgm.3k$")
            ClosePlan()
        End Try
    End Sub
End Class

Public Class PlanReportPictureTests
    ''' <summary>For the report (WrIndex 25) the plan saves its picture ($$$pic3.bmp, at most 650
    ''' wide) by Timer2 and clears WrIndex, which the report waits for.</summary>
    <Fact>
    Public Sub PlanPictureIsSavedForTheReport()
        IO.File.Delete(stempdir_ & "$$$pic3.bmp")
        Ui.Run(Sub() WrIndex = 25)
        Dim p = OpenPlan()
        Try
            Assert.True(Ui.WaitFor(Function() WrIndex = 0, 5000))
            Using bmp As New Bitmap(stempdir_ & "$$$pic3.bmp")
                Assert.Equal(650, bmp.Width)
            End Using
        Finally
            Ui.Run(Sub() WrIndex = 0)
            ClosePlan()
        End Try
    End Sub
End Class
End Namespace

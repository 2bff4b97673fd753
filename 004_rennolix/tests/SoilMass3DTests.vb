Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports rennolix.Tests.SoilMass3DGroup.SoilMassFile
Imports rennolix.Tests.PlanGroup
Namespace SoilMass3DGroup

''' <summary>
''' A small soil-mass file in the layout the plan's 3D build writes (3dgm.3d$, saved as .3dg):
''' the plan's extents 0..10 x 0..6 m, the mass about their centre (offsets -5000, -3000 mm), a
''' loam box (150.5..147.5) over a sand box (147.5..135.5), a cap ("f"), and but for boxesOnly
''' a prism, a surface triangle and a pipe; then "end", the 15 view values and no pit volumes ("-").
''' </summary>
Friend NotInheritable Class SoilMassFile
    Friend Shared Sub Write(path As String, Optional boxesOnly As Boolean = False)
        Dim l As New List(Of String) From {"2 (ver.)"}
        Box(l, -5, -3, 5, 3, 147.5, 150.5, PlanProject.Loam, "v+", " 0+", "Суглинок")
        Box(l, -5, -3, 5, 3, 135.5, 147.5, PlanProject.Sand, "v+", " 1+", "Песок")
        Box(l, -3.2, -1.9, -0.8, -0.1, 148.3, 149.5, Color.SteelBlue, "p+", "f", Nothing)
        If boxesOnly Then GoTo [end]
        ' Prism: three corners with their bottoms, then their tops.
        l.Add("4")
        l.AddRange({"0", "0", "140", "1", "0", "140", "0", "1", "140", "141", "141", "141"})
        l.AddRange({"0.2", "0.4", "0.6", "1", "False", "1", "z-", " 1+", "Песок"})
        ' Triangle: three corners, colour as bytes, border, width, name, layer.
        l.Add("2")
        l.AddRange({"0", "0", "150", "1", "0", "150", "0", "1", "150", "0", "128", "0", "255", "False", "1", "s", " 0+"})
        ' Pipe: two ends, colour as bytes, radius, width, name.
        l.Add("3")
        l.AddRange({"0", "0", "150", "0", "0", "140", "255", "0", "0", "255", "0.2", "1", "t"})
[end]:
        l.Add("end")
        ' _centerX, _centerY, _limit3DZMin, _centerZ, centre in m, steps, wheel, grid step,
        ' l_3dxmax, l_3dxmin, l_3dymax, l_3dymin, _rotationY.
        l.AddRange({"0", "0", "-15000", "143", "5", "3", "5000", "5", "1", "5000", "10000", "0", "6000", "0", "0"})
        l.Add("-")
        IO.File.WriteAllLines(path, l)
    End Sub

    Private Shared Sub Box(l As List(Of String), x1 As Double, y1 As Double, x2 As Double, y2 As Double, zb As Double, zt As Double, c As Color, name As String, ige As String, igeName As String)
        l.Add("1")
        ' Corners 10..13 of the base (10 and 12 on one X), then the tops of 12, 13, 10, 11.
        For Each p In {({x1, y1}), ({x2, y1}), ({x1, y2}), ({x2, y2})}
            l.AddRange({CStr(p(0)), CStr(p(1)), CStr(zb)})
        Next
        For Each p In {({x1, y2}), ({x2, y2}), ({x1, y1}), ({x2, y1})}
            l.AddRange({CStr(p(0)), CStr(p(1)), CStr(zt)})
        Next
        l.AddRange({CStr(c.R / 255), CStr(c.G / 255), CStr(c.B / 255), "0.6", "False", "1", name, "0", ige})
        If igeName IsNot Nothing Then l.Add(igeName)
    End Sub

    ''' <summary>Loads a soil-mass file through Button2, answering its file dialog and its
    ''' question (No: the view saved in the file).</summary>
    Friend Shared Function Load(p As PlanForm, file As String) As List(Of String)
        Return Ui.Answering(Sub()
                                p.getfileOpen.InitialDirectory = IO.Path.GetDirectoryName(file)
                                p.getfileOpen.FileName = file
                                p.Button2.PerformClick()
                            End Sub, "Open", "No")
    End Function

    Friend Shared Function Figures(p As PlanForm) As List(Of ThreeDlib.Figures.Figure)
        Return PlanProject.Field(Of List(Of ThreeDlib.Figures.Figure))(p, "figures")
    End Function

    Friend Shared Function TempDir() As String
        Dim d = IO.Path.Combine(IO.Path.GetTempPath(), "plan3d_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Return d
    End Function
End Class

Public Class SoilMassReaderTests
    <Fact>
    Public Sub Button2ReadsTheFileIntoFiguresAndTheViewPaintsThem()
        Dim dir = TempDir()
        Dim file = IO.Path.Combine(dir, "mass.3dg")
        SoilMassFile.Write(file)
        Dim p = PlanProject.OpenPlan()
        Try
            Dim said = SoilMassFile.Load(p, file)
            Ui.Run(Sub()
                       Dim figs = SoilMassFile.Figures(p)
                       Assert.Equal({"Parallel", "Parallel", "Parallel", "Prizm", "Trian", "Pipe"}, figs.Select(Function(f) f.GetType().Name))
                       ' Boxes take the layer and its soil; the cap ("f") keeps none.
                       Assert.Equal({" 0+", " 1+", Nothing}, figs.Take(3).Select(Function(f) f.Ige))
                       Assert.Equal({"Суглинок", "Песок"}, figs.Take(2).Select(Function(f) f.IgeName))
                       Assert.Equal(PlanProject.Loam.R / 255.0F, figs(0).Color.R, 3)
                       Assert.Equal(0.6F, figs(0).Color.A, 3)
                       Assert.Equal(128 / 255.0F, figs(4).Color.G, 3)
                       ' The view values of the file: the extents and the offsets from them.
                       Assert.Equal(-5000, PlanProject.Field(Of Integer)(p, "_limit3DXDelta"))
                       Assert.True(p.GlControl1.Visible)
                       Assert.False(p.DrawingPanel.Visible)
                       ' Where the process can make no GL context the control stays blank.
                       If p.GlControl1.Context Is Nothing Then Exit Sub
                       p.GlControl1.Refresh()
                       Dim frame = p.GlControl1.GrabScreenshot()
                       Dim drawn = 0
                       For x = 0 To frame.Width - 1 Step 4
                           For y = 0 To frame.Height - 1 Step 4
                               If frame.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then drawn += 1
                           Next
                       Next
                       Assert.True(drawn > 100, "the GL view drew " & drawn & " sampled pixels")
                   End Sub)
        Finally
            PlanProject.ClosePlan()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>A file cut off before its "end" line gives the read error, and the load ends.</summary>
    <Fact>
    Public Sub FileWithoutItsEndGivesTheReadError()
        Dim dir = TempDir()
        Dim file = IO.Path.Combine(dir, "cut.3dg")
        SoilMassFile.Write(file, True)
        Dim l = IO.File.ReadAllLines(file)
        IO.File.WriteAllLines(file, l.Take(Array.IndexOf(l, "end")))
        Dim p = PlanProject.OpenPlan()
        Try
            Dim load = Threading.Tasks.Task.Run(Function() SoilMassFile.Load(p, file))
            Dim ended = load.Wait(30000)
            ' A read that never ends is broken off by closing its reader, so the program goes on.
            If Not ended Then PlanProject.Field(Of IO.StreamReader)(p, "file_r").Close() : load.Wait(30000)
            Assert.True(ended, "the load of the file did not end")
            Assert.Contains(load.Result, Function(s) s.Contains("Ошибка чтения файла."))
        Finally
            PlanProject.ClosePlan()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class

Public Class SoilMassSaveTests
    ''' <summary>Button3 saves the last built mass (3dgm.3d$) as a .3dg, which Button2 reads back;
    ''' with no mass built it reports the failed write.</summary>
    <Fact>
    Public Sub SavedMassReadsBackAndNoMassGivesTheWriteError()
        Dim dir = TempDir()
        Dim saved = IO.Path.Combine(dir, "saved.3dg")
        Dim p = PlanProject.OpenPlan()
        Try
            SoilMassFile.Write(stempdir_ & "3dgm.3d$")
            Dim save = Sub(f As String)
                           p.getfileSave.InitialDirectory = dir
                           p.getfileSave.FileName = f
                           p.Button3.PerformClick()
                       End Sub
            Ui.Answering(Sub() save(saved), "Save")
            Assert.Equal(IO.File.ReadAllLines(stempdir_ & "3dgm.3d$"), IO.File.ReadAllLines(saved))
            SoilMassFile.Load(p, saved)
            Assert.Equal(6, Ui.Run(Function() SoilMassFile.Figures(p).Count))

            IO.File.Delete(stempdir_ & "3dgm.3d$")
            Dim said = Ui.Answering(Sub() save(IO.Path.Combine(dir, "none.3dg")), "Save")
            Assert.Contains("Ошибка записи файла.", said.Last())
        Finally
            PlanProject.ClosePlan()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class

Public Class SoilMassBuildTests
    ''' <summary>In demo mode ToolStripButton410 keeps the 3D view closed and writes no mass.</summary>
    <Fact>
    Public Sub DemoModeKeepsTheSoilMassViewClosed()
        Dim w = Ui.MainWindow
        Dim width = Ui.Run(Function() w.Width)
        Dim p = PlanProject.OpenPlan()
        Try
            ' The Key item (shown while unregistered) must fit in the menu bar to count as shown.
            Ui.Run(Sub() w.Width = 1280)
            Assert.True(Ui.Run(Function() w.KeyMenuItem.Visible))
            IO.File.Delete(stempdir_ & "3dgm.3d$")
            Dim said = Ui.Answering(Sub() p.ToolStripButton410.PerformClick())
            Assert.Contains("В деморежиме", said.Single())
            Assert.False(IO.File.Exists(stempdir_ & "3dgm.3d$"))
            Assert.True(Ui.Run(Function() p.DrawingPanel.Visible AndAlso Not p.GlControl1.Visible))
        Finally
            Ui.Run(Sub() w.Width = width)
            PlanProject.ClosePlan()
        End Try
    End Sub

    ''' <summary>Registered, a build, "3D" back to the plan and a second build: the settings box
    ''' comes back beside the view, and its Button3 saves the mass that its Button2 loads.</summary>
    <Fact>
    Public Sub SecondBuildCanBeSavedAndLoaded()
        Dim w = Ui.MainWindow
        Dim dir = TempDir()
        Dim saved = IO.Path.Combine(dir, "second.3dg")
        Dim p = PlanProject.OpenPlan()
        Ui.Run(Sub() w.KeyMenuItem.Available = False)
        Try
            Dim press = Sub() Ui.Answering(Sub() Ui.Press(p.ToolStripButton410), "Yes")
            ' A view that another test left open goes back to the plan first.
            If Ui.Run(Function() p.GlControl1.Visible) Then press()
            press() : press() : press()
            Assert.True(Ui.Run(Function() p.GlControl1.Visible AndAlso p.GlControl1.Right <= p.SettingsGroupBox.Left))
            Ui.Answering(Sub()
                             p.getfileSave.InitialDirectory = dir
                             p.getfileSave.FileName = saved
                             Ui.Press(p.Button3)
                         End Sub, "Save")
            Assert.Equal(IO.File.ReadAllLines(stempdir_ & "3dgm.3d$"), IO.File.ReadAllLines(saved))
            Dim built = Ui.Run(Function() SoilMassFile.Figures(p).Count)
            Ui.Answering(Sub()
                             p.getfileOpen.InitialDirectory = dir
                             p.getfileOpen.FileName = saved
                             Ui.Press(p.Button2)
                         End Sub, "Open", "No")
            Assert.Equal(built, Ui.Run(Function() SoilMassFile.Figures(p).Count))
        Finally
            Ui.Run(Sub() w.KeyMenuItem.Available = True)
            PlanProject.ClosePlan()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>The build behind the gate (ris with the 3D view on): one box per grid cell and
    ''' soil layer, and one per cap ("f"), about the plan's centre, corners 10 and 12 on one X;
    ''' the view gets the same figures.</summary>
    <Fact>
    Public Sub BuildWritesCellsLayersAndCapsAboutThePlanCentre()
        Dim file = IO.Path.Combine(TempDir(), "mass.3d$")
        Dim p = PlanProject.OpenPlan()
        Try
            Ui.Run(Sub()
                       PlanProject.SetField(p, "file_z", New IO.StreamWriter(file))
                       PlanProject.SetField(p, "liplans", 5000)
                       PlanProject.SetField(p, "_limit3DZMin", -15000)
                       PlanProject.SetField(p, "figures", New List(Of ThreeDlib.Figures.Figure))
                       PlanProject.SetField(p, "_plan3DActive", True)
                       Try
                           GetType(PlanForm).GetMethod("ris", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p, Nothing)
                       Finally
                           PlanProject.SetField(p, "_plan3DActive", False)
                           PlanProject.Field(Of IO.StreamWriter)(p, "file_z").Close()
                       End Try
                   End Sub)
            Dim l = IO.File.ReadAllLines(file)
            Dim recs As New List(Of String())
            Dim i = 0
            Do While i < l.Length
                Assert.Equal("1", l(i))
                Dim n = If(l(i + 33) = "f", 34, 35)
                recs.Add(l.Skip(i).Take(n).ToArray())
                i += n
            Loop
            ' Extents 0..10 x 0..6 m in cells of 5 m: four cells of loam over sand, and two caps.
            Assert.Equal(8, recs.Where(Function(r) r(31) = "v+").Count())
            Assert.Equal(2, recs.Where(Function(r) r(33) = "f").Count())
            Assert.Equal({"-5", "-3", "0", "-3", "-5", "2", "0", "2"}, {recs(0)(1), recs(0)(2), recs(0)(4), recs(0)(5), recs(0)(7), recs(0)(8), recs(0)(10), recs(0)(11)})
            Assert.Equal({" 0+", "Суглинок", CStr(PlanProject.Loam.R / 255)}, {recs(0)(33), recs(0)(34), recs(0)(25)})
            Assert.Equal(10, Ui.Run(Function() SoilMassFile.Figures(p).Count))
        Finally
            PlanProject.ClosePlan()
            IO.Directory.Delete(IO.Path.GetDirectoryName(file), True)
        End Try
    End Sub
End Class
End Namespace

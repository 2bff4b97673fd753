Imports System.Drawing
Imports System.Reflection
Imports rennolix.Tests.PlanGroup
Imports rennolix.Tests.PlanGroup.PlanProject
Imports rennolix.Tests.PlanGroup.PlanMouse
Namespace SitePlanInputGroup

Public Class SitePlanInputTests
    ''' <summary>
    ''' Calls the protected Control.OnMouseDown through reflection on the drawing panel, so the
    ''' plan's MouseDown handlers get a single left click at (x, y) without a real mouse.
    ''' </summary>
    Private Shared Sub MouseDown(p As PlanForm, x As Integer, y As Integer)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p.DrawingPanel, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>"Лупа" (ToolStripButton31): its cursor (view3.ico) is shipped, a left click zooms
    ''' in twice; without the magnifier a press at that zoom starts a pan (018.ico).</summary>
    <Fact>
    Public Sub MagnifierZoomsIn()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub()
                       ' The first press turns the magnifier on, so the click zooms from 1 to 2;
                       ' the second press turns it off, so the next click at zoom 2 keeps its x as
                       ' the pan's start (lcormausx = 300).
                       Ui.Press(p.ToolStripButton31)
                       MouseDown(p, 300, 300)
                       Assert.Equal(2.0F, CSng(iuvel))
                       Ui.Press(p.ToolStripButton31)
                       MouseDown(p, 300, 300)
                       Assert.Equal(300, Field(Of Integer)(p, "lcormausx"))
                   End Sub)
        Finally
            ' The zoom is shared state, so it goes back to 1 for the tests that follow.
            Ui.Run(Sub() iuvel = 1)
            ClosePlan()
        End Try
    End Sub

    ''' <summary>A project with nothing on the plan: the user adds a base point (ToolStripButton1,
    ''' sh_bt.Button2), two caps (ToolStripButton4, sh_f.Button3), three boreholes
    ''' (ToolStripButton3, sh_skv.Button1) and places the third one by a click on the plan
    ''' (sh_skv.Button2); the plan draws the caps where they were put.</summary>
    <Fact>
    Public Sub CapsAndBoreholesEnteredByTheUserAreOnThePlan()
        Dim p = OpenPlan()
        Try
            Ui.Run(Sub()
                       ' Setting Rows to 1 drops every data row; going on to 2 leaves the base
                       ' point table one empty row to fill.
                       F.sh_bt.MS1.Rows = 1 : F.sh_bt.MS1.Rows = 2
                       F.sh_f.MS1.Rows = 1 : F.sh_skv.MS1.Rows = 1
                   End Sub)
            ' The answers are taken in order by the dialogs these presses open: the base point,
            ' then two caps, then three boreholes, each borehole given with its four values.
            Ui.Answering(Sub()
                             Ui.Press(p.ToolStripButton1) : Ui.Press(F.sh_bt.Button2)
                             Ui.Press(p.ToolStripButton4) : Ui.Press(F.sh_f.Button3) : Ui.Press(F.sh_f.Button3)
                             Ui.Press(p.ToolStripButton3)
                             For i = 1 To 3 : Ui.Press(F.sh_skv.Button1) : Next
                         End Sub, "0", "0", "Ф1", "1", "2000", "2000", "Ф2", "1", "8000", "2000",
                         "1", "1", "0", "0", "2", "1", "10000", "0", "3", "1", "0", "0")
            Ui.Run(Sub()
                       Assert.Equal({"1", "0", "0"}, {F.sh_bt.MS1.TextMatrix(1, 0), F.sh_bt.MS1.TextMatrix(1, 1), F.sh_bt.MS1.TextMatrix(1, 2)})
                       Assert.Equal({"Ф2", "1", "8000", "2000"}, Enumerable.Range(0, 4).Select(Function(c) F.sh_f.MS1.TextMatrix(2, c)))
                       ' One header row plus the three boreholes entered.
                       Assert.Equal(4, F.sh_skv.MS1.Rows)
                       F.sh_skv.MS1.Row = 3
                       Ui.Press(F.sh_skv.Button2)
                   End Sub)
            ' The cross cursor shows the plan is waiting for the click that places the selected
            ' borehole.
            Assert.True(Ui.WaitFor(Function() p.DrawingPanel.Cursor Is Cursors.Cross))
            Dim sc = Ui.Run(Function() Field(Of Single)(p, "_scale"))
            ' Converts plan millimetres to panel pixels. For example, (5000, 6000) mm lands at (bx
            ' + 5000·sc, by − 6000·sc), because the pixel y grows downwards.
            Dim bx = Ui.Run(Function() Field(Of Integer)(p, "_baseX")), by = Ui.Run(Function() Field(Of Integer)(p, "lprby"))
            Ui.Run(Sub()
                       MouseAt(p, CInt(bx + 5000 * sc), CInt(by - 6000 * sc))
                       ClickPlan(p)
                       Assert.True(F.sh_skv.Visible)
                       Assert.Equal(0, CInt(i_trans_plan))
                       ' The pixel is an integer, so the read-back may be off by up to one pixel,
                       ' which is 1/sc mm.
                       Assert.InRange(Val(F.sh_skv.MS1.TextMatrix(3, 2)), 5000 - 1 / sc, 5000 + 1 / sc)
                       Assert.InRange(Val(F.sh_skv.MS1.TextMatrix(3, 3)), 6000 - 1 / sc, 6000 + 1 / sc)
                       Ui.Press(F.sh_f.Button1)
                   End Sub)
            Dim xs = Ui.Run(Function() Field(Of Integer())(p, "_pileXs")), ys = Ui.Run(Function() Field(Of Integer())(p, "lprfy"))
            ' The second cap was entered at X = 8000 mm; its drawn x may differ from the computed
            ' one by one pixel of rounding.
            Assert.InRange(xs(2), CInt(bx + 8000 * sc) - 1, CInt(bx + 8000 * sc) + 1)
            ' Waits until the first cap's pixel is no longer white, since the drawing may land
            ' after the call returns.
            Assert.True(Ui.WaitFor(Function() Pixel(p, xs(1), ys(1)).ToArgb() <> Color.White.ToArgb()))
        Finally
            ClosePlan()
        End Try
    End Sub

    ''' <summary>"Снимок" (ToolStripButton30) of the 3D view saves $$$pic2.bmp from the GL
    ''' picture, at most 650 wide.</summary>
    <Fact>
    Public Sub SnapshotOfThe3DViewIsSaved()
        Dim dir = SoilMass3DGroup.SoilMassFile.TempDir()
        Dim file = IO.Path.Combine(dir, "mass.3dg")
        SoilMass3DGroup.SoilMassFile.Write(file)
        Dim p = OpenPlan()
        Try
            ' A loaded soil mass gives the 3D view something to picture.
            SoilMass3DGroup.SoilMassFile.Load(p, file)
            ' Removing the old picture makes the check below read only a file this press wrote.
            IO.File.Delete(stempdir_ & "$$$pic2.bmp")
            Dim said = Ui.Answering(Sub() Ui.Press(p.ToolStripButton30))
            Assert.Empty(said)
            ' Using releases the bitmap's file before the folder is deleted in Finally.
            Using bmp As New Bitmap(stempdir_ & "$$$pic2.bmp")
                ' The saved picture is the view's width capped at 650, give or take one pixel.
                Dim w = Math.Min(650, Ui.Run(Function() p.GlControl1.ClientSize.Width))
                Assert.InRange(bmp.Width, w - 1, w + 1)
            End Using
        Finally
            ClosePlan()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class
End Namespace

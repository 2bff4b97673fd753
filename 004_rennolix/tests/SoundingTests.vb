Imports System.Collections.Generic
Imports System.Linq
Imports rennolix.My
Imports rennolix.Tests.BoreholeGroup

Namespace SoundingGroup
' Pile capacity from static sounding (Form44), opened from the main window (Form1.Command49) on
' a cap of its own, with a sounding file (.sta, the layout Form44's m_sf_Click writes) or a .txt
' import. The program runs unregistered: piles reaching deeper than 5 m stay uncomputed there.
Public Class SoundingTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "sounding_tests")

    ' A driven pile d 300 mm, 5 m long, head at the surface (150.0), probe type I with fs = 40 kPa
    ' in clay: the tip (5.0 m) lies between the points at 4.8 and 5.5 m, qc = (7000 + 8000) / 2.
    ' Fu = B2 fs h u + B1 qc A = 1.0 * 40 * 5 * 1.2 + 0.55 * 7500 * 0.09 = 240 + 371.25.
    Private Shared ReadOnly Points As String() = {"1|3000|Глинистый", "2|4000|Глинистый", "3|5000|Песчаный", "4|6000|Песчаный", "4.8|7000|Песчаный", "5.5|8000|Песчаный", "6.5|9000|Песчаный"}

    Private Shared Function Point(name As String, d As String, length As String, pts As String()) As String()
        Dim p As New List(Of String) From {name, "True", "False", "0", d, "40", "0", "1", "1", CStr(pts.Length + 2), "3", "Глубина, м", "q, кПа", "Тип грунта"}
        For Each r In pts : p.AddRange(r.Split("|"c)) : Next
        p.AddRange({"", "", "", "2", "7"})
        p.AddRange(Enumerable.Repeat("", 14))
        p.AddRange({"", "", length, "", "", "0", "1", "True", "True", "True", "False", "-1", "False", "metka", "150", length, "1", "150", "Контакт с грунтом: Сваи висячие", "stop"})
        Return p.ToArray()
    End Function

    ' Point Т1 as above; Т2 the same without the pile section (a missing value); Т3 a 10 m pile.
    Private Shared Function StaFile() As String
        Directory.CreateDirectory(Dir)
        Dim file = Path.Combine(Dir, "points.sta")
        Dim lines As New List(Of String) From {"3"}
        For Each p In {Point("Т1", "300", "5000", Points), Point("Т2", "", "5000", Points), Point("Т3", "300", "10000", {"1|3000|Глинистый", "9|7000|Песчаный", "9.8|7500|Песчаный", "10.5|8000|Песчаный", "11.5|8500|Песчаный"})}
            lines.AddRange(p.Select(Function(x) """" & x & """"))
        Next
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ' Opens Form44 from the main window on cap Ф1 and loads the file through its menu.
    Private Shared Function Open(file As String) As rennolix.Form44
        Dim w = Steps.Ready()
        Dim f As rennolix.Form44 = Nothing
        Ui.Answering(Sub()
                         Ui.Press(w.Command49)
                         f = MyProject.Forms.Form44
                     End Sub)
        Dim said = Ui.Answering(Sub()
                                    Steps.Choose(w.getfileOpen, file)
                                    f.OpenMenuItem.PerformClick()
                                End Sub)
        Assert.Contains(said, Function(s) s.Contains("Всем ростверкам присвоены первая из списка точка зондирования"))
        Return f
    End Function

    ' Runs a on Form44 opened with the file on cap Ф1; the report and Form44 are closed after it.
    Private Shared Sub WithSounding(file As String, a As Action(Of rennolix.Form44))
        Using Steps.OneCap()
            Dim f = Open(file)
            Try
                a(f)
            Finally
                Close(f)
            End Try
        End Using
    End Sub

    ' Closes the report, if one is shown, and Form44.
    Private Shared Sub Close(f As rennolix.Form44)
        Ui.Run(Sub()
                   If MyProject.Forms.Form3.Visible Then MyProject.Forms.Form3.Close()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnOpenedFileIsCopiedToTheWorkFileAndItsCapacityIsReportedInForm3()
        Ui.PassKeyChecks()
        Dim file = StaFile()
        WithSounding(file, Sub(f)
            Assert.Equal(IO.File.ReadAllBytes(file), IO.File.ReadAllBytes(Ui.Run(Function() stempdir_) & "zond_sys.dat"))
            Assert.Equal({"Т1", "Т2", "Т3"}, Ui.Run(Function() f.Combo9.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()))
            Assert.Equal("Т1", Ui.Run(Function() sros(1, 135)))
            Assert.Equal(9, Ui.Run(Function() f.GridOne.Rows))

            Ui.Answering(Sub() f.Command2.PerformClick())
            Assert.Equal(" Fu = 611.25kH", Ui.Run(Function() f.Label10.Text))
            Assert.Equal(" Fd = 489.0kH", Ui.Run(Function() f.Label13.Text))
            Assert.Equal(" Fu(отрыв) = 240.0kH", Ui.Run(Function() f.Label100.Text))
            Dim report = Ui.Run(Function() If(MyProject.Forms.Form3.Visible, MyProject.Forms.Form3.RichTextBox1.Text, ""))
            Assert.Contains("= 611.25kH", report)
            Assert.Contains("= 489.0kH", report)

            ' qc exactly 1000 kPa at the tip still takes B1 0.9: Fu = 240 + 0.9 * 1000 * 0.09.
            Ui.Run(Sub()
                       f.GridOne.TextMatrix(5, 1) = "1000"
                       f.GridOne.TextMatrix(6, 1) = "1000"
                   End Sub)
            Ui.Answering(Sub() f.Command2.PerformClick())
            Assert.Equal(" Fu = 321.0kH", Ui.Run(Function() f.Label10.Text))
        End Sub)
    End Sub

    <Fact>
    Public Sub ATxtImportFillsTheSoundingTableAndIsComputed()
        Ui.PassKeyChecks()
        WithSounding(StaFile(), Sub(f)
            Dim txt = Path.Combine(Dir, "import.txt")
            IO.File.WriteAllLines(txt, Points.Select(Function(p) p.Replace("|", ",").Replace("Глинистый", "суглинок").Replace("Песчаный", "песок")))
            Ui.Answering(Sub()
                             Steps.Choose(MyProject.Forms.Form1.getfileOpen, txt)
                             f.Command14.PerformClick()
                         End Sub)
            ' The rows of the file, their soil named by its first letter, and one empty row.
            Assert.Equal(Points.Length + 2, Ui.Run(Function() f.GridOne.Rows))
            Assert.Equal({"4.8", "7000", "Песчаный"}, Ui.Run(Function() {f.GridOne.TextMatrix(5, 0), f.GridOne.TextMatrix(5, 1), f.GridOne.TextMatrix(5, 2)}))
            Assert.Equal("Глинистый", Ui.Run(Function() f.GridOne.TextMatrix(1, 2)))
            Ui.Answering(Sub() f.Command2.PerformClick())
            Assert.Equal(" Fu = 611.25kH", Ui.Run(Function() f.Label10.Text))
        End Sub)
    End Sub

    ' Command33 adds a point with the values on the form, Label4 deletes a sounding row, "Сохранить
    ' как..." writes the points to a file that opens again as it was saved, and Command32 deletes
    ' a point that no cap uses.
    <Fact>
    Public Sub PointsAreAddedEditedSavedAndDeleted()
        WithSounding(StaFile(), Sub(f)
            Dim items = Function() Ui.Run(Function() f.Combo9.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
            Ui.Answering(Sub() f.Command33.PerformClick(), "Т4")
            Assert.Equal({"Т1", "Т2", "Т3", "Т4"}, items())
            Assert.Equal({"Т4", "300", "5000"}, Ui.Run(Function() {f.Combo9.Text, f.Text1(0).Text, f.Text1(2).Text}))

            Ui.Run(Sub() f.GridOne.Row = 2)
            Ui.Answering(Sub() Steps.Click(f.Label4), "Yes")
            Assert.Equal({"1", "3", "4"}, Ui.Run(Function() {f.GridOne.TextMatrix(1, 0), f.GridOne.TextMatrix(2, 0), f.GridOne.TextMatrix(3, 0)}))

            Dim saved = Path.Combine(Dir, "saved.sta")
            IO.File.Delete(saved)
            Ui.Answering(Sub()
                             Steps.Choose(MyProject.Forms.Form1.getfileSave, saved)
                             f.SaveKeyMenuItem.PerformClick()
                         End Sub)
            Close(f) : f = Open(saved)
            Assert.Equal({"Т1", "Т2", "Т3", "Т4"}, items())
            Ui.Run(Sub() f.Combo9.SelectedIndex = 3)
            Assert.Equal({"300", "5000", "3", "4.8"}, Ui.Run(Function() {f.Text1(0).Text, f.Text1(2).Text, f.GridOne.TextMatrix(2, 0), f.GridOne.TextMatrix(4, 0)}))

            Ui.Answering(Sub() f.Command32.PerformClick(), "Yes")
            Assert.Equal({"Т1", "Т2", "Т3"}, items())
            Assert.Equal("Т1", Ui.Run(Function() f.Combo9.Text))
        End Sub)
    End Sub

    <Fact>
    Public Sub APointWithAMissingValueGetsTheCodesOwnMessage()
        WithSounding(StaFile(), Sub(f)
            Ui.Run(Sub() f.Combo9.SelectedIndex = 1)
            Assert.Equal("", Ui.Run(Function() f.Text1(0).Text))
            Dim said = Ui.Answering(Sub() f.Command2.PerformClick())
            Assert.Contains("Задайте размер сечения сваи.", Assert.Single(said))
            Assert.Equal("", Ui.Run(Function() f.Label10.Text))
        End Sub)
    End Sub

    <Fact>
    Public Sub EndBearingPilesHaveNoCapacityFromSoundingAndForm1FollowsTheChoice()
        Ui.PassKeyChecks()
        WithSounding(StaFile(), Sub(f)
            Dim w = Ui.MainWindow
            Ui.Run(Sub() f.Command40.PerformClick())
            Assert.Equal("Контакт с грунтом: Сваи - стойки", Ui.Run(Function() w.Command40.Text))
            Assert.Equal(1, Ui.Run(Function() isvsto))
            Ui.Answering(Sub() f.Command2.PerformClick())
            Assert.Equal(" Fu = 0.0kH", Ui.Run(Function() f.Label10.Text))
            ' The side friction (uplift) is still given.
            Assert.Equal(" Fu(отрыв) = 240.0kH", Ui.Run(Function() f.Label100.Text))
            Ui.Run(Sub() f.Command40.PerformClick())
            Assert.Equal("Контакт с грунтом: Сваи висячие", Ui.Run(Function() w.Command40.Text))
            Assert.Equal(0, Ui.Run(Function() isvsto))
        End Sub)
    End Sub

    <Fact>
    Public Sub NegativeFrictionIsRefusedForProbeTypeI()
        WithSounding(StaFile(), Sub(f)
            Dim said = Ui.Answering(Sub() f.argreg.PerformClick())
            Assert.Contains("недоступен", Assert.Single(said))
            Assert.False(Ui.Run(Function() f.argreg.Checked))
        End Sub)
    End Sub

    <Fact>
    Public Sub ClosingHidesTheWindowAndHandsItsPointsToTheMainWindow()
        Using Steps.OneCap()
            Dim f = Open(StaFile())
            Dim w = Ui.MainWindow
            Close(f)
            Assert.False(Ui.Run(Function() f.Visible OrElse f.IsDisposed))
            Assert.True(Ui.Run(Function() w.Enabled))
            Assert.Equal({"Т1", "Т2", "Т3"}, Ui.Run(Function() w.Combo13.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()))
            Assert.Equal("Т1", Ui.Run(Function() w.Combo13.Text))
        End Using
    End Sub

    ' Probe type II gives the side friction of each layer (column fs): choosing it adds the column.
    ' Negative friction then needs its way of counting chosen in PileCapacityForm first. With fs
    ' 40 kPa at every point in sand: the first layer takes fs (0 + 40) / 2 = 20 and Bi 0.75, the
    ' other 4 m take Bi 0.6, so Fu = (0.75 * 20 * 1 + 0.6 * 40 * 4) * 1.2 + 371.25 = 504.45.
    <Fact>
    Public Sub ProbeTypeIIAddsTheLayerFrictionColumnAndComputesWithIt()
        Ui.PassKeyChecks()
        WithSounding(StaFile(), Sub(f)
            Dim kept = Ui.Run(Function() {MyProject.Forms.PileCapacityForm.argreg.Checked, MyProject.Forms.PileCapacityForm.argreg2.Checked})
            Try
                Ui.Run(Sub() f.Combo2.SelectedIndex = 1)
                Assert.Equal(4, Ui.Run(Function() f.GridOne.Cols))

                Ui.Run(Sub()
                           MyProject.Forms.PileCapacityForm.argreg.Checked = False
                           MyProject.Forms.PileCapacityForm.argreg2.Checked = False
                       End Sub)
                Dim said = Ui.Answering(Sub() f.argreg.PerformClick())
                Assert.Contains("Предварительно необходимо выбрать", Assert.Single(said))
                Assert.False(Ui.Run(Function() f.argreg.Checked))
                Ui.Run(Sub() MyProject.Forms.PileCapacityForm.argreg2.Checked = True)
                Assert.Empty(Ui.Answering(Sub() f.argreg.PerformClick()))
                Assert.True(Ui.Run(Function() f.argreg.Checked))
                Ui.Run(Sub() f.argreg.PerformClick())
                Assert.False(Ui.Run(Function() f.argreg.Checked))

                Ui.Run(Sub()
                           For r = 1 To f.GridOne.Rows - 2
                               f.GridOne.TextMatrix(r, 2) = "Песчаный"
                               f.GridOne.TextMatrix(r, 3) = "40"
                           Next
                       End Sub)
                Ui.Answering(Sub() f.Command2.PerformClick())
                Assert.Equal(" Fu = 504.45kH", Ui.Run(Function() f.Label10.Text))
                ' Uplift takes the side friction down to the tip, the tip layer's 0.2 m included.
                Assert.Equal(" Fu(отрыв) = 133.2kH", Ui.Run(Function() f.Label100.Text))
            Finally
                Ui.Run(Sub()
                           MyProject.Forms.PileCapacityForm.argreg.Checked = kept(0)
                           MyProject.Forms.PileCapacityForm.argreg2.Checked = kept(1)
                       End Sub)
            End Try
        End Sub)
    End Sub

    ' The main window's own calculation of a cap (nesush_z) sets the cap's point in Form44 and runs
    ' its calculation quietly through Timer1: no message, no report, Fd in tonnes in NnZ
    ' (489.0 kN * 0.10194).
    <Fact>
    Public Sub TheMainWindowsQuietCalculationTakesTheCapacityAtTheCapsPoint()
        Ui.PassKeyChecks()
        Using Steps.OneCap()
            Dim w = Ui.MainWindow
            Close(Open(StaFile()))
            Dim said = Ui.Answering(Sub() Ui.Handler(w, "nesush_z"))
            Assert.Empty(said)
            Assert.Equal(49.85, Ui.Run(Function() NnZ), 2)
            Assert.Equal(0, Ui.Run(Function() Tm44Index))
            Assert.False(Ui.Run(Function() MyProject.Forms.Form44.Visible OrElse MyProject.Forms.Form3.Visible))
        End Using
    End Sub

    ' Unregistered, a pile tip deeper than 5 m is not computed: the tip layer is found but its
    ' resistance is not taken (Fu stays 0), whatever the soundings.
    <Fact>
    Public Sub UnregisteredAPileTipDeeperThan5mIsNotComputed()
        WithSounding(StaFile(), Sub(f)
            Ui.Run(Sub() f.Combo9.SelectedIndex = 2)
            Assert.Equal("10000", Ui.Run(Function() f.Text1(2).Text))
            Ui.Answering(Sub() f.Command2.PerformClick())
            Assert.Equal(" Fu = 0.0kH", Ui.Run(Function() f.Label10.Text))
        End Sub)
    End Sub
End Class
End Namespace

Imports System.Collections.Generic
Imports System.Linq
Imports rennolix.Tests.ActualMarksGroup
Namespace DrawingConstructorGroup

''' <summary>
''' The drawing constructor (MainForm2): the AutoLISP file rsm.lsp of Command12, the anchor
''' bases, the graphics settings (acad) and the marks added by hand.
''' </summary>
Public Class DrawingConstructorTests
    Implements IDisposable

    Private Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly _common As String

    ''' <summary>
    ''' The small project's marks exported from fact_m into the constructor, and the program's
    ''' common folder (its own, apart from the work folder) holding the line types of linetype.txt,
    ''' as AutoCAD's side writes them there.
    ''' </summary>
    Public Sub New()
        CapsProject.Open()
        CapsProject.ShowMarks()
        CapsProject.ExportAll()
        _common = Ui.Run(Function() stempdir_common)
        Assert.NotEqual(Ui.Run(Function() stempdir_), _common)
        IO.File.WriteAllLines(_common & "linetype.txt", {"CONTINUOUS", "DASHED", "CENTER", "HIDDEN"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   F.acad.Close()
                   For Each i In {0, 1, 2, 3, 6}
                       F.acad.Combo1(i).Items.Clear()
                   Next
                   F.MainForm2.Enabled = True
                   F.MainForm2.Text1(22).Text = ""
               End Sub)
        CapsProject.Close()
        IO.File.Delete(_common & "linetype.txt")
        IO.File.Delete(_common & "rsm.lsp")
    End Sub

    ''' <summary>The graphics settings with the first line type in each list.</summary>
    Private Sub SetLineTypes()
        Ui.Answering(Sub() F.MainForm2.m_nastr.PerformClick())
        Ui.Run(Sub()
                   For Each i In {0, 1, 2, 3, 6}
                       F.acad.Combo1(i).SelectedIndex = 0
                   Next
                   F.acad.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Command12WritesTheSizesOfTheMarkToRsmLsp()
        Ui.PassKeyChecks()
        SetLineTypes()
        Ui.Run(Sub()
                   F.MainForm2.Combo1.SelectedIndex = 1
                   F.MainForm2.Text1(22).Text = "2"
               End Sub)
        Dim lsp = Ui.Run(Function() stempdir_) & "rsm.lsp"
        IO.File.Delete(lsp)
        Dim said = Ui.Answering(Sub() F.MainForm2.Command12.PerformClick())
        Assert.Empty(said)
        Dim text = IO.File.ReadAllText(lsp)
        ' Рсм2: the plate 1500 x 1500 and the pedestal 500 x 500 in its middle, in mm from the
        ' insertion point, its width dimension and its name.
        Assert.Contains("(command ""_line"" (list (+ x1 0) (+ y1 1500)) (list (+ x1 0) (+ y1 0)) (list (+ x1 1500) (+ y1 0)) (list (+ x1 1500) (+ y1 1500))", text)
        Assert.Contains("(command ""_line"" (list (+ x1 500) (+ y1 1000)) (list (+ x1 500) (+ y1 500)) (list (+ x1 1000) (+ y1 500)) (list (+ x1 1000) (+ y1 1000))", text)
        Assert.Contains("(command ""_dimlinear"" (list (+ x1 0) (+ y1 0)) (list (+ x1 1500) (+ y1 0))", text)
        Assert.Contains("""Рсм2"")", text)
        ' The same file goes to the common folder.
        Assert.Equal(text, IO.File.ReadAllText(_common & "rsm.lsp"))
    End Sub

    <Fact>
    Public Sub Command12RefusesWithoutMarksPerSheetLineTypesOrTheMarkIndex()
        Ui.Run(Sub() F.MainForm2.Combo1.SelectedIndex = 0)
        Dim said = Ui.Answering(Sub() F.MainForm2.Command12.PerformClick())
        Assert.Contains("Не заданны марки на лист.", said.Single())
        Ui.Run(Sub()
                   F.MainForm2.Text1(22).Text = "1"
                   F.acad.Combo1(0).Items.Clear()
               End Sub)
        said = Ui.Answering(Sub() F.MainForm2.Command12.PerformClick())
        Assert.Contains("Не заданны типы линий.", said.Single())
        SetLineTypes()
        ' A mark added by hand without the letter index of the actual marks.
        Ui.Run(Sub()
                   F.MainForm2.Combo1.Text = "М9"
                   F.MainForm2.Text1(0).Text = "1000" : F.MainForm2.Text1(1).Text = "1000"
               End Sub)
        Ui.Answering(Sub() F.MainForm2.Command1.PerformClick())
        said = Ui.Answering(Sub() F.MainForm2.Command12.PerformClick())
        Assert.Contains("Заданный буквенный индекс марки Рсм отсутствует в марке М9", said.Single())
    End Sub

    <Fact>
    Public Sub MarkAddedByHandTakesItsPlateSize()
        Ui.Run(Sub()
                   F.MainForm2.Combo1.Text = "Рсм9"
                   F.MainForm2.Text1(0).Text = "2000" : F.MainForm2.Text1(1).Text = "1800"
               End Sub)
        Assert.Empty(Ui.Answering(Sub() F.MainForm2.Command1.PerformClick()))
        Ui.Run(Sub()
                   Assert.Equal(3, F.MainForm2.Combo1.Items.Count)
                   Assert.Equal(3, CfIndex)
                   Assert.Equal({2000, 1800, 2000, 1800}, {SxTable(3, 1), CInt(SyTable(3, 1)), KTable2(3, 1), KTable4(3, 1)})
                   Assert.Equal("Марки ростверков -  3", F.MainForm2.Frame1.Text)
               End Sub)
        ' The same name again, and a side over 10 m.
        Dim said = Ui.Answering(Sub() F.MainForm2.Command1.PerformClick())
        Assert.Contains("Такая марка уже существует", said.Single())
        Ui.Run(Sub()
                   F.MainForm2.Combo1.Text = "Рсм10"
                   F.MainForm2.Text1(0).Text = "12000"
               End Sub)
        said = Ui.Answering(Sub() F.MainForm2.Command1.PerformClick())
        Assert.Contains("Укажити размеры поменьше", said.Single())
        Assert.Equal(3, Ui.Run(Function() F.MainForm2.Combo1.Items.Count))
    End Sub

    <Fact>
    Public Sub AnchorBaseSavesAndLoadsBackEqual()
        Dim file = IO.Path.Combine(_common, "base.aub")
        ' The base of the marks: a pair of bolts on the first pedestal and a stop.
        Ui.Run(Sub()
                   For k = 1 To 2
                       BxTable(k, 1, 1) = -150 : ByTable(k, 1, 1) = 0 : BxTable(k, 1, 2) = 150 : ByTable(k, 1, 2) = 0
                       HbTable(k, 1, 1) = 120 : HbTable(k, 1, 2) = 120
                       VbmTable(k, 1, 1) = 2 : VbmTable(k, 1, 13) = 3
                       OxTable(k, 1, 1) = 0 : OyTable(k, 1, 1) = 100 : OoTable(k, 1, 1) = 33000
                   Next
               End Sub)
        Ui.Answering(Sub() F.MainForm2.SectionHeightMenuItem.PerformClick(), "120")
        Dim said = Ui.Answering(Sub()
                                    F.MainForm2.getfileSave.FileName = file
                                    F.MainForm2.m_savebolt.PerformClick()
                                End Sub, "Save")
        Assert.True(IO.File.Exists(file))
        ' Changed after saving, then loaded back.
        Ui.Run(Sub()
                   BxTable(1, 1, 1) = 33000 : BxTable(2, 1, 2) = 0 : HbTable(1, 1, 1) = 0 : VbmTable(1, 1, 13) = 0 : OyTable(2, 1, 1) = 33000
               End Sub)
        Ui.Answering(Sub() F.MainForm2.SectionHeightMenuItem.PerformClick(), "80")
        said = Ui.Answering(Sub()
                                F.MainForm2.getfileOpen.FileName = file
                                F.MainForm2.m_loadbolt.PerformClick()
                            End Sub, "Open")
        Ui.Run(Sub()
                   For k = 1 To 2
                       Assert.Equal({-150, 150, 120, 2, 3, 100}, {BxTable(k, 1, 1), BxTable(k, 1, 2), HbTable(k, 1, 1), VbmTable(k, 1, 1), VbmTable(k, 1, 13), OyTable(k, 1, 1)})
                   Next
                   Assert.Equal("120 - Высота сечения, мм", F.MainForm2.SectionHeightMenuItem.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherAnchorBaseReplacesTheBaseOfTheMarkOnlyWhenConfirmed()
        Ui.Run(Sub() Ui.MainWindow.Combo12(0).Items.Add("Б2"))
        CapsProject.ExportAll()
        Ui.Run(Sub()
                   F.MainForm2.Combo1.SelectedIndex = 0
                   BxTable(1, 1, 1) = -150 : BxTable(2, 1, 1) = -150
               End Sub)
        Dim said = Ui.Answering(Sub() F.MainForm2.Combo3.SelectedIndex = 1, "No")
        Assert.Contains("Заменить базу Б1 на базу Б2 ?", said.Single())
        Assert.Equal(0, Ui.Run(Function() F.MainForm2.Combo3.SelectedIndex))
        ' Б2 is used by no mark yet: Рсм1 gets an empty base, Рсм2 keeps Б1 and its bolts.
        said = Ui.Answering(Sub() F.MainForm2.Combo3.SelectedIndex = 1, "Yes")
        Assert.Single(said)
        Ui.Run(Sub()
                   Assert.Equal({1, 0}, F.MainForm2.Combo4.Items.Cast(Of Object).Select(Function(o) CInt(Val(o.ToString()))))
                   Assert.Equal({33000, -150}, {BxTable(1, 1, 1), BxTable(2, 1, 1)})
               End Sub)
    End Sub

    <Fact>
    Public Sub GraphicsSettingsOfferTheLineTypesOfLinetypeTxt()
        Ui.Answering(Sub() F.MainForm2.m_nastr.PerformClick())
        Ui.Run(Sub()
                   Assert.True(F.acad.Visible)
                   Assert.False(F.MainForm2.Enabled)
                   For Each i In {0, 1, 2, 3, 6}
                       Assert.Equal({"CONTINUOUS", "DASHED", "CENTER", "HIDDEN"}, F.acad.Combo1(i).Items.Cast(Of Object).Select(Function(o) o.ToString()))
                   Next
                   F.acad.Combo1(1).SelectedIndex = 2
                   F.acad.Close()
                   Assert.True(F.MainForm2.Enabled)
               End Sub)
        ' Opened again, the lists are read again and the choice is kept.
        Ui.Answering(Sub() F.MainForm2.m_nastr.PerformClick())
        Assert.Equal("CENTER", Ui.Run(Function() F.acad.Combo1(1).Text))
    End Sub
End Class

''' <summary>
''' The pile reinforcement settings (MainForm, "Армирование сваи") and the main window's pile
''' reinforcement that its buttons start.
''' </summary>
Public Class PileReinforcementSettingsTests
    Implements IDisposable

    Private Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly _pile As String()

    Public Sub New()
        CapsProject.Open()
        _pile = Ui.Run(Function() {F.MainForm.Text2(10).Text, F.MainForm.Text2(3).Text, CStr(F.MainForm.Combo3.SelectedIndex)})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   F.MainForm.Text2(10).Text = _pile(0) : F.MainForm.Text2(3).Text = _pile(1)
                   F.MainForm.Combo3.SelectedIndex = CInt(_pile(2))
                   F.MainForm.Hide()
               End Sub)
        CapsProject.Close()
    End Sub

    <Fact>
    Public Sub ArmirButtonsRunTheMainWindowsPileReinforcement()
        ' The reinforcement module is not here: its buttons as its load leaves them (Form1.13).
        Ui.Run(Sub()
                   F.MainForm.Show()
                   F.MainForm.Command26.Enabled = True : F.MainForm.Command3.Enabled = True
               End Sub)
        ' The small project has no loads: the main window's reinforcement says so.
        Dim said = Ui.Answering(Sub() Ui.Press(F.MainForm.Command26))
        Assert.Contains("Не заданы нагрузки.", said.Single())
        said = Ui.Answering(Sub() Ui.Press(F.MainForm.Command3))
        Assert.Contains("Не заданы нагрузки.", said.Single())
        Assert.Equal(0, Ui.Run(Function() iarm_sva))
    End Sub

    <Fact>
    Public Sub SeriesFindsThePileMarkAndApplySetsLengthAndSection()
        Ui.Run(Sub()
                   F.MainForm.Show()
                   F.MainForm.Text2(10).Text = "5"
                   F.MainForm.Text2(3).Text = "300"
               End Sub)
        Assert.Empty(Ui.Answering(Sub() F.MainForm.Command1.PerformClick()))
        Assert.Equal("C50.30-1", Ui.Run(Function() F.MainForm.Combo3.Text))
        Ui.Run(Sub()
                   F.MainForm.Combo3.Text = "C40.20-1"
                   F.MainForm.Command2.PerformClick()
               End Sub)
        Assert.Equal({"4.0", "200"}, Ui.Run(Function() {F.MainForm.Text2(10).Text, F.MainForm.Text2(3).Text}))
        Ui.Run(Sub() F.MainForm.Text2(10).Text = "4.5")
        Dim said = Ui.Answering(Sub() F.MainForm.Command1.PerformClick())
        Assert.Contains("нет сваи длиной 4.5 м", said.Single())
    End Sub
End Class
End Namespace

Imports System.Collections.Generic
Imports System.Linq
Namespace ActualMarksGroup

' A small project, held as the main window holds an opened one (PileGrid rows, the cap table
' sros, the pile coordinates srosk, the reinforcement results IsfmTable, the scheme sh_f and the
' anchor bases): caps of two sizes on 0.3 m driven piles 5 m long, within the demo limits (sides
' up to 1.5 m, piles up to 5 m).
'   Р1 1.2 x 1.2 m, h 0.6 m, pedestal 0.4 x 0.4 x 0.3 m, 4 piles, placed twice on the scheme;
'   Р2 1.5 x 1.5 m, h 0.9 m, pedestal 0.5 x 0.5 x 0.3 m, 5 piles, placed once;
'   Р3 (with three caps) the same cap as Р1 under another name, placed once.
Friend Module CapsProject
    Private ReadOnly Property Fm As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Private _sdir As String
    Private _row As Short
    Private ReadOnly _template(165) As String

    Private Property CurrentRow As Short
        Get
            Return CShort(GetType(rennolix.Form1).GetField("_currentGridRow", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Ui.MainWindow))
        End Get
        Set(value As Short)
            GetType(rennolix.Form1).GetField("_currentGridRow", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Ui.MainWindow, value)
        End Set
    End Property

    Private Sub Cap(r As Short, name As String, sx As String, h As String, ped As String, piles As String(), bars As Short())
        Dim w = Ui.MainWindow
        w.PileGrid.TextMatrix(r, 0) = r & "к"
        w.PileGrid.TextMatrix(r, 1) = name
        For j = 1 To 165 : sros(r, j) = _template(j) : Next
        sros(r, 1) = name
        sros(r, 3) = sx : sros(r, 4) = sx
        sros(r, 5) = "-0.3"
        sros(r, 7) = "0.3"
        sros(r, 32) = h & "/1.5/5"
        sros(r, 42) = ped & "/0" : sros(r, 43) = ped & "/0"
        sros(r, 44) = "0.3"
        sros(r, 45) = "0.05"
        sros(r, 49) = " 6" : sros(r, 91) = " 0"
        sros(r, 52) = " 0" : sros(r, 67) = "0"
        sros(r, 59) = "200" : sros(r, 60) = "5"
        sros(r, 79) = "True" : sros(r, 80) = "False"
        sros(r, 113) = "4" : sros(r, 114) = "0000000"
        sros(r, 129) = "5"
        sros(r, 93) = New String("0"c, 80)
        For j = 1 To 301 : srosk(r, j) = "" : Next
        srosk(r, 1) = CStr(piles.Length \ 2)
        For i = 0 To piles.Length - 1
            srosk(r, i + 2) = piles(i)
        Next
        For i = 1 To 14
            IsfmTable(r, i) = bars(i - 1)
        Next
        SfmTable(r, 1) = "" : SfmTable(r, 2) = ""
    End Sub

    ''' <summary>Opens the project in the running program; caps = 2 or 3.</summary>
    Friend Sub Open(Optional caps As Short = 2)
        ' The main window's first activation (kaktiv = 1) prepares its pictures and windows.
        Assert.True(Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000))
        Ui.Run(Sub()
                   Dim w = Ui.MainWindow
                   ' The program's folder, where its art (the arrow icons) lies beside it.
                   _sdir = sdir_
                   sdir_ = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
                   Ms1ChangeIndex = 1
                   w.PileGrid.Rows = caps + 1
                   ' The rest of each cap's record as the main window stores a cap (prisvoenie)
                   ' from its fields as they are.
                   _row = CurrentRow
                   CurrentRow = 1
                   GetType(rennolix.Form1).GetMethod("prisvoenie", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(w, Nothing)
                   For j = 1 To 165 : _template(j) = sros(1, j) : Next
                   CurrentRow = _row
                   Dim p1 = {"-0.3", "-0.3", "0.3", "-0.3", "-0.3", "0.3", "0.3", "0.3"}
                   Dim b1 As Short() = {12, 4, 12, 4, 10, 7, 10, 7, 12, 7, 12, 7, 12, 2}
                   Cap(1, "Р1", "1.2", "0.6", "0.4", p1, b1)
                   Cap(2, "Р2", "1.5", "0.9", "0.5", {"-0.5", "-0.5", "0.5", "-0.5", "0", "0", "-0.5", "0.5", "0.5", "0.5"},
                       {14, 4, 14, 4, 10, 8, 10, 8, 14, 8, 14, 8, 12, 2})
                   If caps = 3 Then Cap(3, "Р3", "1.2", "0.6", "0.4", p1, b1)
                   ' The last cap is the current row of the main window.
                   w.PileGrid.Row = caps : w.PileGrid.Col = 1
                   Ms1ChangeIndex = 0
                   Dim places As New List(Of String()) From {New String() {"Р1", "1", "0", "0"}, New String() {"Р1", "1", "3000", "0"}, New String() {"Р2", "1", "6000", "0"}}
                   If caps = 3 Then places.Add(New String() {"Р3", "1", "9000", "0"})
                   Fm.sh_f.MS1.Rows = places.Count + 1
                   For r = 1 To places.Count
                       For c = 0 To 3
                           Fm.sh_f.MS1.TextMatrix(r, c) = places(r - 1)(c)
                       Next
                   Next
                   w.Combo12(0).Items.Clear()
                   w.Combo12(0).Items.Add("Б1")
                   ' The marks' settings as a new project has them.
                   Fm.fact_m.Text1.Text = "1" : Fm.fact_m.Text2.Text = "Рсм" : Fm.fact_m.Text3.Text = ""
                   Fm.fact_m.Text4.Text = "Кс" : Fm.fact_m.Text5.Text = "1" : Fm.fact_m.Text6.Text = ""
               End Sub)
    End Sub

    ''' <summary>Puts the main window and the windows of the marks back as they were.</summary>
    Friend Sub Close()
        Ui.Run(Sub()
                   Dim w = Ui.MainWindow
                   Fm.fact_m.Hide()
                   Fm.MainForm2.Hide()
                   Fm.acad.Hide()
                   Ms1ChangeIndex = 1
                   For r = 1 To w.PileGrid.Rows - 1
                       For j = 1 To 165 : sros(r, j) = "" : Next
                       For j = 1 To 301 : srosk(r, j) = "" : Next
                       For j = 1 To 14 : IsfmTable(r, j) = 0 : Next
                       SfmTable(r, 1) = "" : SfmTable(r, 2) = ""
                   Next
                   w.PileGrid.Rows = 2
                   w.PileGrid.TextMatrix(1, 0) = "" : w.PileGrid.TextMatrix(1, 1) = ""
                   Ms1ChangeIndex = 0
                   Fm.sh_f.MS1.Rows = 1
                   w.Combo12(0).Items.Clear()
                   sdir_ = _sdir
               End Sub)
    End Sub

    ''' <summary>fact_m as the main window shows it, with the marks assigned (its Command1).</summary>
    Friend Function ShowMarks() As List(Of String)
        ' Its first activation, which the window manager gives it once it is shown, fills the
        ' table too: the steps go on after it.
        Ui.Run(Sub() Fm.fact_m.Show())
        Ui.WaitFor(Function() CBool(GetType(rennolix.fact_m).GetField("IsActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Fm.fact_m)))
        Return Ui.Answering(Sub() Fm.fact_m.Command1.PerformClick())
    End Function

    ''' <summary>fact_m's "export marks to the drawing constructor", all marks (answer 0).</summary>
    Friend Function ExportAll() As List(Of String)
        Return Ui.Answering(Sub() Fm.fact_m.m_exp.PerformClick(), "0")
    End Function

    Friend Function Row(g As AxMSFlexGridLib.AxMSFlexGrid, r As Integer) As String
        Return String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.TextMatrix(r, c)))
    End Function

    Friend Function FindRow(g As AxMSFlexGridLib.AxMSFlexGrid, text As String) As String
        For r = 0 To g.Rows - 1
            Dim s = Row(g, r)
            If s.Contains(text) Then Return s
        Next
        Return ""
    End Function
End Module

''' <summary>
''' Actual marks and material use (fact_m): marks by Command1, totals by Command2, the copies and
''' the export to the drawing constructor.
''' </summary>
Public Class ActualMarksTests
    Implements IDisposable

    Private Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        CapsProject.Close()
    End Sub

    <Fact>
    Public Sub Command1AssignsOneMarkPerDistinctCapAndPileGroup()
        CapsProject.Open(3)
        CapsProject.ShowMarks()
        Ui.Run(Sub()
                   Assert.Equal({"Рсм1", "Кс1"}, {SfmTable(1, 1), SfmTable(1, 2)})
                   Assert.Equal({"Рсм2", "Кс2"}, {SfmTable(2, 1), SfmTable(2, 2)})
                   ' Р3 is Р1 under another name: it takes Р1's marks.
                   Assert.Equal({"Рсм1", "Кс1"}, {SfmTable(3, 1), SfmTable(3, 2)})
                   Assert.StartsWith("Р2|Рсм2/Кс2|0.9|1.5 (-0.3)|1.5x1.5|Б1|300|5000|5|300x300|", Row(F.fact_m.Grid1, 2))
               End Sub)
        ' Р3 with the Y of its fourth pile moved (0.3 -> 0.4 m) is a pile group of its own.
        Ui.Run(Sub() srosk(3, 9) = "0.4")
        CapsProject.ShowMarks()
        Ui.Run(Sub() Assert.Equal({"Кс1", "Кс3"}, {SfmTable(1, 2), SfmTable(3, 2)}))
    End Sub

    <Fact>
    Public Sub ExcludedNumbersAreSkippedAndFixedMarksKept()
        CapsProject.Open(3)
        Ui.Run(Sub()
                   F.fact_m.Text3.Text = "1"
                   SfmTable(2, 1) = "Рсм5!"
               End Sub)
        CapsProject.ShowMarks()
        Ui.Run(Sub()
                   Assert.Equal("Рсм2", SfmTable(1, 1))
                   Assert.Equal("Рсм5!", SfmTable(2, 1))
                   Assert.Equal("Рсм2", SfmTable(3, 1))
                   Dim g = F.fact_m.Grid1
                   g.Row = 2 : g.Col = 1
                   Assert.Equal(Drawing.Color.Yellow.ToArgb(), g.CellBackColor.ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub Command2TotalsTheMaterialsOfTheProject()
        CapsProject.Open()
        CapsProject.ShowMarks()
        Dim said = Ui.Answering(Sub() F.fact_m.Command2.PerformClick())
        Assert.Empty(said)
        Ui.Run(Sub()
                   Dim g = F.fact_m.Grid1
                   ' Cap concrete: plate + pedestal - pile heads; piles: section x length x count.
                   Dim v1 = 1.2 * 1.2 * 0.3 + 0.4 * 0.4 * 0.3 - 4 * 0.09 * 0.05
                   Dim v2 = 1.5 * 1.5 * 0.6 + 0.5 * 0.5 * 0.3 - 5 * 0.09 * 0.05
                   Assert.StartsWith("Р1|Рсм1/Кс1|0.6|1.5 (-0.3)|1.2x1.2|2|", Row(g, 1))
                   Assert.Contains("|" & Format(v1, "0.0##") & "/1.8|", Row(g, 1))
                   Assert.Contains("|" & Format(v2, "0.0##") & "/2.25|", Row(g, 2))
                   Assert.Contains("|Итого:|3|", Row(g, 3))
                   Assert.Contains("|V: " & Format(2 * v1 + v2, "0.0##") & " / 5.85|", Row(g, 3))
                   ' Underlay 50 mm under the pedestals, blinding 100 mm 0.1 m wider than the plates.
                   Assert.Contains("Подливка: " & Format(0.05 * (2 * 0.16 + 0.25), "0.0##") & " м3", Row(g, 4))
                   Assert.Contains("Подготов.: " & Format(0.1 * (2 * (1.4 * 1.4 - 0.36) + 1.7 * 1.7 - 0.45), "0.0##") & " м3", Row(g, 5))
                   ' Pile steel: 4 bars d12, 5 m long, 13 piles, 0.888 kg/m.
                   Assert.Contains("d12: ", FindRow(g, "d12: "))
                   Assert.True(Val(FindRow(g, "тоннаж:").Split("|"c)(8)) >= 0.888 * 4 * 5 * 13 / 1000)
                   Assert.Contains("|количество свай|C30.20-1 B2.5|13 шт.|", FindRow(g, "количество свай"))
               End Sub)
    End Sub

    ' A cap whose pile concrete is not chosen yet (a new cap's -1) lists its piles with "*", as
    ' the marks table shows it.
    <Fact>
    Public Sub TotalsListPilesWithNoConcreteChosenAsStar()
        CapsProject.Open()
        Ui.Run(Sub() sros(2, 91) = "-1")
        CapsProject.ShowMarks()
        Assert.Empty(Ui.Answering(Sub() Ui.Press(F.fact_m.Command2)))
        Ui.Run(Sub()
                   Assert.Contains("|C30.20-1 B2.5|8 шт.|", FindRow(F.fact_m.Grid1, "C30.20-1 B2.5"))
                   Assert.Contains("|C30.20-1 *|5 шт.|", FindRow(F.fact_m.Grid1, "C30.20-1 *"))
               End Sub)
    End Sub

    <Fact>
    Public Sub UnderlayThicknessSetInTheMenuChangesTheTotals()
        CapsProject.Open()
        CapsProject.ShowMarks()
        Dim said = Ui.Answering(Sub() F.fact_m.m_podl.PerformClick(), "100")
        Assert.Equal("100 - Толщина подливки, мм", Ui.Run(Function() F.fact_m.m_podl.Text))
        ' Cancel (an empty answer) keeps it.
        Ui.Answering(Sub() F.fact_m.m_podl.PerformClick(), "Cancel")
        Assert.Equal("100 - Толщина подливки, мм", Ui.Run(Function() F.fact_m.m_podl.Text))
        Ui.Answering(Sub() F.fact_m.Command2.PerformClick())
        Try
            Assert.Contains("Подливка: " & Format(0.1 * (2 * 0.16 + 0.25), "0.0##") & " м3", Ui.Run(Function() Row(F.fact_m.Grid1, 4)))
        Finally
            Ui.Run(Sub() F.fact_m.m_podl.Text = "50 - Толщина подливки, мм")
        End Try
    End Sub

    <Fact>
    Public Sub TheTableIsCopiedAsTextAndAsPicture()
        CapsProject.Open()
        CapsProject.ShowMarks()
        Dim said = Ui.Answering(Sub() F.fact_m.m_copy_txt.PerformClick())
        Assert.Contains("Таблица скопирована.", said.Single())
        Dim lines = Ui.Run(Function() My.Computer.Clipboard.GetText()).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("Р2" & vbTab & "Рсм2/Кс2" & vbTab & "0.9" & vbTab, lines(2))
        Ui.Run(Sub() My.Computer.Clipboard.Clear())
        ' The picture is taken by Timer1, once the menu has closed.
        said = Ui.Answering(Sub()
                                F.fact_m.m_copy_img.PerformClick()
                                Do While F.fact_m.Timer1.Enabled
                                    Application.DoEvents()
                                Loop
                            End Sub)
        Assert.Contains("Таблица скопирована.", said.Single())
        Assert.True(Ui.Run(Function() My.Computer.Clipboard.ContainsImage()))
    End Sub

    <Fact>
    Public Sub PileGroupScheduleCountsThePlacementsOnTheScheme()
        CapsProject.Open(3)
        CapsProject.ShowMarks()
        Dim said = Ui.Answering(Sub() F.fact_m.m_ved_kust.PerformClick())
        Assert.Contains("Таблица ведомости кустов скопирована.", said.Single())
        Dim lines = Ui.Run(Function() My.Computer.Clipboard.GetText()).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Кс1: Р1 placed twice and Р3 once, 4 piles each; Кс2: Р2 once, 5 piles.
        Assert.Equal({"Кс1" & vbTab & "3" & vbTab & "4" & vbTab & "0.3", "Кс2" & vbTab & "1" & vbTab & "5" & vbTab & "0.3"}, lines.Skip(1))
    End Sub

    <Fact>
    Public Sub ExportFillsTheDrawingConstructorWithTheMarks()
        CapsProject.Open()
        CapsProject.ShowMarks()
        Dim said = CapsProject.ExportAll()
        Assert.Contains("для экспорта в DWG Конструктор", said.Single())
        Ui.Run(Sub()
                   Dim a = F.MainForm2
                   Assert.True(a.Visible)
                   Assert.False(F.fact_m.Visible)
                   Assert.Equal({"Рсм1", "Рсм2"}, a.Combo1.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                   Assert.Equal({"Б1"}, a.Combo3.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                   Assert.Equal("Марки фундаментов -  2", a.Frame1.Text)
                   ' Sizes in mm: plate, plate height without the pedestal, pedestal and its position.
                   Assert.Equal({1500, 1500, 600, 500, 500, 500, 1000}, {SxTable(2, 1), CInt(SyTable(2, 1)), HcTable(2, 1), PxTable(2, 1), PyTable(2, 1), KTable5(2, 1), KTable6(2, 1)})
                   Assert.Equal(1200, SxTable(1, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportRefusesWithoutAnchorBaseOrWithMarksOfAnotherIndex()
        CapsProject.Open()
        CapsProject.ShowMarks()
        Ui.Run(Sub() Ui.MainWindow.Combo12(0).Items.Clear())
        Dim said = CapsProject.ExportAll()
        Assert.Contains("как минимум одну анкерную базу", said.Single())
        Ui.Run(Sub()
                   Ui.MainWindow.Combo12(0).Items.Add("Б1")
                   SfmTable(2, 1) = "Ф2"
               End Sub)
        said = CapsProject.ExportAll()
        Assert.Contains("не совпадающей с заданной Рсм", said.Single())
        ' A number that is no mark.
        CapsProject.ShowMarks()
        said = Ui.Answering(Sub() F.fact_m.m_exp.PerformClick(), "7")
        Assert.Contains("Неверно заданы номера марок.", said.Last())
        Assert.False(Ui.Run(Function() F.MainForm2.Visible))
    End Sub

    <Fact>
    Public Sub TheMainWindowsMarksMenuOpensTheActualMarks()
        Ui.Run(Sub() Ui.Press(Ui.MainWindow.OfSixthMenuItem))
        Assert.True(Ui.Run(Function() F.fact_m.Visible))
        Ui.Run(Sub() F.fact_m.Hide())
    End Sub
End Class
End Namespace

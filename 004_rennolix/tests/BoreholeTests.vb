Imports System.Collections.Generic
Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports rennolix.My

Namespace BoreholeGroup
' Steps shared by the borehole, sounding and soil-weight tests.
Friend Module Steps
    ' The main window after its first activation, the licence agreement accepted as a new user
    ' does.
    Friend Function Ready() As rennolix.Form1
        Dim w = Ui.MainWindow
        Assert.True(Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000))
        Ui.Run(Sub() If MyProject.Forms.sogl.Visible Then MyProject.Forms.sogl.Button1.PerformClick())
        Return w
    End Function

    ' One cap, Ф1 (height 1.2 / depth 1.7 / piles 5 m), in the main window's grid, its data
    ' stored from the fields by Form1's own prisvoenie; the grid gets its rows back on Dispose.
    Friend Function OneCap() As IDisposable
        Dim w = Ready()
        Dim rows = Ui.Run(Function() w.PileGrid.Rows)
        Ui.Run(Sub()
                   Ms1ChangeIndex = 1
                   w.PileGrid.Rows = 2
                   w.PileGrid.Row = 1
                   w.PileGrid.Col = 0 : w.PileGrid.Text = "1к" : w.PileGrid.Col = 1 : w.PileGrid.Text = "Ф1"
                   Ms1ChangeIndex = 0
                   sros(1, 1) = "Ф1"
                   w.Text2(10).Text = "1.2/1.7/5"
                   GetType(rennolix.Form1).GetField("_currentGridRow", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(w, CShort(1))
                   Handler(w, "prisvoenie")
               End Sub)
        Return New Restore(Sub() Ui.Run(Sub()
                                            Ms1ChangeIndex = 1 : w.PileGrid.Rows = rows : Ms1ChangeIndex = 0
                                            For j = 0 To 165 : sros(1, j) = Nothing : Next
                                            w.Enabled = True
                                        End Sub))
    End Function

    Private Class Restore
        Implements IDisposable
        Private ReadOnly a As Action
        Sub New(a As Action)
            Me.a = a
        End Sub
        Sub Dispose() Implements IDisposable.Dispose
            a()
        End Sub
    End Class

    ' True from Choose until it answers its file dialog, which Ui.Answering leaves to it meanwhile.
    Friend Choosing As Boolean

    ' Answers the file dialog d with the file, once the next step opens it.
    Friend Sub Choose(d As FileDialog, file As String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 10}
        Choosing = True
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
        AddHandler t.Tick, Sub()
                               Dim f = CType(field("form"), Form)
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               t.Stop()
                               Choosing = False
                               CType(field("fileNameComboBox"), ComboBox).Text = file
                               CType(field("openSaveButton"), Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ' A click or double click on a control, through its own events.
    Friend Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Friend Sub DblClick(g As AxMSFlexGridLib.AxMSFlexGrid, row As Integer, col As Integer)
        g.Row = row : g.Col = col
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {EventArgs.Empty})
    End Sub
End Module

' Boreholes and soil layers (BoreholeForm), opened from the main window's "Скважины" menu on a
' cap of its own; the geology is imported from a .txt in the layout Label17 reads.
Public Class BoreholeTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "borehole_tests")

    ' The 31 values Label17 reads for one soil: number, name, E (two values), YII, FII, CII, nu,
    ' collapsible, type, YI, FI, CI, colour (R, G, B), IL, rock quality and Rc,n, sand size,
    ' density, Ip, e, moisture, frozen, category, weathering, Esw, Esh, psw, and 0 above or 1 below
    ' groundwater. The name is quoted, as text with blanks is read.
    Friend Shared Function Soil(no As Integer, name As String, type As Integer, il As String, ip As String, e As String, moisture As String, Optional below As Integer = 0) As String()
        Return {CStr(no), """" & name & """", "20", "60", "1.8", "30", "5", "0.3", "Нет", CStr(type), "1.7", "28", "3", "200", "180", "120", il, "0", "0", "1", "0", ip, e, moisture, "0", "0", "0", "0", "0", "0", CStr(below)}
    End Function

    ' Sand (type 1), loam (type 11) and clay (type 5, IL <= 0.25) above groundwater.
    Friend Shared ReadOnly Soils As String()() = {Soil(1, "Песок", 1, "0", "0", "0.6", "1"), Soil(2, "Суглинок", 11, "0.3", "0", "0.7", "0.8"), Soil(3, "Глина", 5, "0.2", "20", "0.8", "0.9")}

    ' Two boreholes: name, collar, groundwater, aquiclude, then their layers (soil, thickness mm).
    Friend Shared Function GeoFile(soils As String()(), ParamArray holes As String()) As String
        Directory.CreateDirectory(Dir)
        Dim l As New List(Of String) From {"геология", "zenmetro_geo_rostverk_element_start"}
        For Each s In soils : l.AddRange(s) : Next
        l.AddRange({"zenmetro_geo_rostverk_element_end", "zenmetro_geo_skvaj_start"})
        For Each h In holes : l.AddRange(h.Split("|"c)) : Next
        l.AddRange({"zenmetro_geo_skvaj_end", "zenmetro_geo_prosad_start", "zenmetro_geo_prosad_end"})
        Dim file = Path.Combine(Dir, "geo" & l.GetHashCode() & ".txt")
        IO.File.WriteAllLines(file, l)
        Return file
    End Function

    Friend Shared ReadOnly TwoHoles As String() = {"C1|150|140|139|3|1|2000|2|3000|3|4000", "C2|151|141|140|3|1|2500|2|2500|3|4000"}

    Friend Shared ReadOnly Property B As rennolix.BoreholeForm
        Get
            Return MyProject.Forms.BoreholeForm
        End Get
    End Property

    ' The borehole window from the main window's menu item, as a user opens it.
    Friend Shared Sub Open()
        Dim w = Steps.Ready()
        Ui.Answering(Sub() Ui.Press(w.SkvvaaMenuItem))
        Assert.True(Ui.Run(Function() B.Visible AndAlso Not w.Enabled))
    End Sub

    Friend Shared Sub Close()
        Ui.Run(Sub() B.Close())
        Assert.True(Ui.Run(Function() Not B.Visible AndAlso Not B.IsDisposed AndAlso MyProject.Forms.Form1.Enabled))
    End Sub

    ' Label17: "load geology from a file", thicknesses in mm; the check runs at the end.
    Friend Shared Function Import(file As String) As List(Of String)
        Return Ui.Answering(Sub()
                                Steps.Choose(MyProject.Forms.Form1.getfileOpen, file)
                                Steps.Click(B.Label17)
                            End Sub, "Yes", "Yes")
    End Function

    Private Shared Function Layers(hole As Integer) As Integer()
        Return Ui.Run(Function() Enumerable.Range(1, LskvTable(hole, 1)).SelectMany(Function(i) {LskvTable(hole, 1 + i), LskvTable(hole, 31 + i)}).ToArray())
    End Function

    Private Shared Function Result() As String
        Return Ui.Run(Function() If(B.Label3.Visible, B.Label3.Text, ""))
    End Function

    <Fact>
    Public Sub TwoImportedBoreholesOfThreeLayersPassTheCheck()
        Using Steps.OneCap()
            Open()
            Try
                Import(GeoFile(Soils, TwoHoles))
                Assert.Equal("Ошибок не обнаружено.", Result())
                Assert.Equal("1", Ui.Run(Function() B.Text4.Text))
                Assert.Equal({"Скважина|Устье, м|УГВ, м|Водоупор, м", "C1|150|140|139", "C2|151|141|140", "|||"}, Ui.Run(Function() Enumerable.Range(0, B.BoreholeGrid.Rows).Select(Function(r) String.Join("|", Enumerable.Range(0, 4).Select(Function(c) B.BoreholeGrid.TextMatrix(r, c)))).ToArray()))
                Assert.Equal({"Песок", "Суглинок", "Глина", ""}, Ui.Run(Function() Enumerable.Range(1, B.SoilGrid.Rows - 1).Select(Function(r) B.SoilGrid.TextMatrix(r, 1)).ToArray()))
                ' Each layer: its row in the soil set and its thickness in mm.
                Assert.Equal({1, 2000, 2, 3000, 3, 4000}, Layers(1))
                Assert.Equal({1, 2500, 2, 2500, 3, 4000}, Layers(2))
                ' The coded values read as words, the colour as the cell colour.
                Assert.Equal({"крупный", "сред.плотн.", "влажный"}, Ui.Run(Function() {B.SoilGrid.TextMatrix(1, 16), B.SoilGrid.TextMatrix(1, 17), B.SoilGrid.TextMatrix(1, 20)}))
                Assert.Equal(Color.FromArgb(200, 180, 120).ToArgb(), Ui.Run(Function()
                                                                                B.SoilGrid.Row = 2 : B.SoilGrid.Col = 13
                                                                                Return B.SoilGrid.CellBackColor.ToArgb()
                                                                            End Function))
            Finally
                Close()
            End Try
            ' Closed, the window hands its boreholes to the main window's list.
            Assert.Equal({"C1", "C2"}, Ui.Run(Function() MyProject.Forms.Form1.Combo9.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub AWrongLayerGetsTheCodesOwnMessage()
        Using Steps.OneCap()
            Open()
            Try
                ' A layer of a soil the set does not hold stops the import.
                Dim said = Import(GeoFile(Soils, TwoHoles(0), "C2|151|141|140|3|1|2500|4|2500|3|4000"))
                Assert.Contains(said, Function(s) s.Contains("Для скважины C2 не заданы характеристики грунта номер") AndAlso s.Contains("4 выше УГВ."))

                ' Clay of type 5 with IL 0.4, typed into the soil set, fails the check.
                Import(GeoFile(Soils, TwoHoles))
                Ui.Answering(Sub() Steps.DblClick(B.SoilGrid, 3, 14), "0.4")
                Assert.Equal("0.4", Ui.Run(Function() B.SoilGrid.TextMatrix(3, 14)))
                Ui.Answering(Sub() B.Command2.PerformClick())
                Assert.Equal("В наборе слой № 3. Для типа 5 значение IL>0.25.", Result())
                Assert.Equal("0", Ui.Run(Function() B.Text4.Text))
            Finally
                Close()
            End Try
        End Using
    End Sub

    ' Groundwater at 147.0 lies inside the loam of C1 (148.0 to 145.0): the layer is split, the
    ' part below taking the loam row marked "below groundwater" (as the clay under it), and the
    ' groundwater flag is set.
    ' Without the flag the check asks for it.
    <Fact>
    Public Sub GroundwaterInsideALayerSplitsItAndSetsTheFlag()
        Using Steps.OneCap()
            Open()
            Try
                Dim wet = BoreholeTests.Soils.Concat({Soil(2, "Суглинок водонасыщ.", 11, "0.3", "0", "0.7", "0.95", 1), Soil(3, "Глина водонасыщ.", 5, "0.2", "20", "0.8", "0.95", 1)}).ToArray()
                Import(GeoFile(wet, "C1|150|147|139|3|1|2000|2|3000|3|4000"))
                Assert.True(Ui.Run(Function() B.Check4.Checked))
                Assert.Equal({1, 2000, 2, 1000, 4, 2000, 5, 4000}, Layers(1))
                Assert.Equal("Ошибок не обнаружено.", Result())

                Ui.Run(Sub() B.Check4.Checked = False)
                Ui.Answering(Sub() B.Command2.PerformClick())
                Assert.StartsWith("Включите флажок ГРУНТОВЫЕ ВОДЫ или задайте УГВ ниже дна скважины.", Result())
            Finally
                Ui.Run(Sub() B.Check4.Checked = False)
                Close()
            End Try
        End Using
    End Sub

    ' A click on a borehole draws its column: layer boundaries across it, at their depths.
    <Fact>
    Public Sub TheProfileOfTheClickedBoreholeIsDrawn()
        Using Steps.OneCap()
            Open()
            Dim kept = Ui.Run(Function() B.Text1.Text)
            Try
                Import(GeoFile(Soils, TwoHoles))
                Dim dark = Ui.Run(Function()
                                      B.BoreholeGrid.Row = 2
                                      Steps.Click(B.BoreholeGrid)
                                      Dim img = CType(B.DrawingPanel.Image, Bitmap)
                                      Dim w = B.DrawingPanel.ClientRectangle.Width, h = B.DrawingPanel.ClientRectangle.Height
                                      ' C2: 2500, 2500 and 4000 mm over 90 % of the height.
                                      Return {0, 2500, 5000, 9000}.Select(Function(z) img.GetPixel(w \ 2, CInt((h - h * 0.9F) / 2 + z * h * 0.9F / 9000)).GetBrightness() < 0.3).ToArray()
                                  End Function)
                Assert.Equal({True, True, True, True}, dark)

                ' Changed data are not drawn until they are checked again.
                Ui.Run(Sub() B.Text1.Text = kept & "1")
                Assert.Equal("0", Ui.Run(Function() B.Text4.Text))
                Dim blank = Ui.Run(Function()
                                       Dim img = CType(B.DrawingPanel.Image, Bitmap)
                                       Dim w = B.DrawingPanel.ClientRectangle.Width, h = B.DrawingPanel.ClientRectangle.Height
                                       Return img.GetPixel(w \ 2, CInt((h - h * 0.9F) / 2 + 2500 * h * 0.9F / 9000)).GetBrightness() > 0.9
                                   End Function)
                Assert.True(blank)
            Finally
                Ui.Run(Sub() B.Text1.Text = kept)
                Close()
            End Try
        End Using
    End Sub

    ' Label9 copies a borehole under a new name, Label10 deletes one; Image5 copies the boreholes
    ' with their layers to the clipboard and Image6 pastes them back.
    <Fact>
    Public Sub BoreholesAreCopiedDeletedAndPastedBack()
        Using Steps.OneCap()
            Open()
            Try
                Import(GeoFile(Soils, TwoHoles))
                Ui.Run(Sub() B.BoreholeGrid.Row = 1)
                Ui.Answering(Sub() Steps.Click(B.Label9), "Yes", "C3")
                Assert.Equal("C3", Ui.Run(Function() B.BoreholeGrid.TextMatrix(3, 0)))
                Assert.Equal(Layers(1), Layers(3))

                Ui.Answering(Sub() Steps.Click(B.Image5), "Yes")
                Ui.Run(Sub() B.BoreholeGrid.Row = 1)
                Ui.Answering(Sub() Steps.Click(B.Label10), "Yes")
                Ui.Run(Sub() B.BoreholeGrid.Row = 1)
                Ui.Answering(Sub() Steps.Click(B.Label10), "Yes")
                Assert.Equal({"C3", ""}, Ui.Run(Function() {B.BoreholeGrid.TextMatrix(1, 0), B.BoreholeGrid.TextMatrix(2, 0)}))

                Ui.Answering(Sub() Steps.Click(B.Image6), "Yes", "Yes")
                Assert.Equal({"C1", "C2", "C3"}, Ui.Run(Function() {B.BoreholeGrid.TextMatrix(1, 0), B.BoreholeGrid.TextMatrix(2, 0), B.BoreholeGrid.TextMatrix(3, 0)}))
                Assert.Equal({1, 2500, 2, 2500, 3, 4000}, Layers(2))
            Finally
                Close()
            End Try
        End Using
    End Sub

    ' The composition of C1 (Label14): Label4 adds the soil chosen in the set, its thickness is
    ' typed in the layer grid, Label11 deletes a layer.
    <Fact>
    Public Sub LayersAreAddedToABoreholeAndDeleted()
        Using Steps.OneCap()
            Open()
            Try
                Import(GeoFile(Soils, TwoHoles))
                Ui.Run(Sub()
                           B.BoreholeGrid.Row = 1
                           Steps.Click(B.Label14)
                           B.SoilGrid.Row = 1
                           B.BoreholeLayerGrid.Row = B.BoreholeLayerGrid.Rows - 1
                       End Sub)
                Ui.Answering(Sub() Steps.Click(B.Label4))
                Ui.Answering(Sub() Steps.DblClick(B.BoreholeLayerGrid, 4, 1), "1500")
                Assert.Equal({1, 2000, 2, 3000, 3, 4000, 1, 1500}, Layers(1))

                Ui.Run(Sub() B.BoreholeLayerGrid.Row = 2)
                Ui.Answering(Sub() Steps.Click(B.Label11), "Yes")
                Assert.Equal({1, 2000, 3, 4000, 1, 1500}, Layers(1))
            Finally
                Close()
            End Try
        End Using
    End Sub

    ' "Котлован" opens Form_3 over the borehole window, "Выгрузка" opens vyg.
    <Fact>
    Public Sub TheExcavationAndExportWindowsOpen()
        Using Steps.OneCap()
            Open()
            Try
                Ui.Run(Sub() B.Command1.PerformClick())
                Assert.True(Ui.Run(Function() MyProject.Forms.Form_3.Visible AndAlso Not B.Enabled))
                Ui.Run(Sub() MyProject.Forms.Form_3.Close())
                Assert.True(Ui.Run(Function() B.Enabled))
                Ui.Run(Sub() Steps.Click(B.Label31))
                Assert.True(Ui.Run(Function() MyProject.Forms.vyg.Visible))
                Ui.Run(Sub() MyProject.Forms.vyg.Close())
            Finally
                Close()
            End Try
        End Using
    End Sub
End Class
End Namespace

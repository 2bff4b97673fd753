Imports System.Drawing
Imports System.Linq
Imports rennolix.My
Imports rennolix.Tests.BoreholeGroup

Namespace SoilWeightGroup
' The weighted unit weight of the soil above the cap base (SoilWeightForm), opened from the main
' window's "Y" button (Label57(0)) on cap Ф1 (depth 1.7 m): the layers are typed into its grid.
Public Class SoilWeightTests
    Private Shared ReadOnly Property S As rennolix.SoilWeightForm
        Get
            Return MyProject.Forms.SoilWeightForm
        End Get
    End Property

    ' Types a value into a cell of the layer grid, as a double click asks for it.
    Private Shared Function Type(row As Integer, col As Integer, value As String) As List(Of String)
        Return Ui.Answering(Sub() Steps.DblClick(S.FirstSoilGrid, row, col), value)
    End Function

    Private Shared Sub Open(w As rennolix.Form1)
        Ui.Answering(Sub() Ui.Press(w._Label57_0))
        Activated()
        Assert.True(Ui.Run(Function() S.Visible AndAlso S.FirstSoilGrid.Visible))
        Assert.Equal("1.7 м", Ui.Run(Function() S.Label3.Text))
    End Sub

    ' The window computes when it is activated (under Xvfb it is not always activated when shown).
    Private Shared Sub Activated()
        Ui.Run(Sub() Ui.Handler(S, "SoilWeightForm_Activated"))
    End Sub

    Private Shared Sub Close()
        Ui.Run(Sub()
                   S.Close()
                   S.FirstSoilGrid.Rows = 2
                   For c = 0 To S.FirstSoilGrid.Cols - 1 : S.FirstSoilGrid.TextMatrix(1, c) = "" : Next
               End Sub)
    End Sub

    Private Shared Function Result() As String
        Return Ui.Run(Function() S.Label4.Text.Trim())
    End Function

    ' 1.2 m at 1.8 t/m3 and 0.5 m at 2.0 t/m3 over 1.7 m: (2.16 + 1.0) / 1.7 = 1.859, taken over
    ' before the "/" of the main window's field.
    <Fact>
    Public Sub TheWeightedUnitWeightOfTheLayersIsComputedAndTakenOver()
        Using Steps.OneCap()
            Dim w = Ui.MainWindow
            Dim kept = Ui.Run(Function() w.Text2(30).Text)
            Open(w)
            Try
                Ui.Run(Sub() w.Text2(30).Text = "1.9/0.5")
                Assert.Equal("Задайте как минимум 2 грунтовых слоя !", Result())
                Type(1, 1, "1.2")
                Assert.Equal("Общая высота слоев не равна заглублению !", Result())
                Type(2, 1, "0.5")
                Assert.Equal("Задайте все исходные данные !", Result())
                Assert.Equal({"Не требуется", "Не требуется", "Нет"}, Ui.Run(Function() {S.FirstSoilGrid.TextMatrix(1, 2), S.FirstSoilGrid.TextMatrix(1, 3), S.FirstSoilGrid.TextMatrix(1, 5)}))
                Type(1, 4, "1.8")
                Assert.False(Ui.Run(Function() S.Command1.Enabled))
                Type(2, 4, "2,0")
                Assert.Equal("Y' = 1.859", Result())
                Ui.Run(Sub() S.Command1.PerformClick())
                Assert.Equal("1.859/0.5", Ui.Run(Function() w.Text2(30).Text))
            Finally
                Close()
                Ui.Run(Sub() w.Text2(30).Text = kept)
            End Try
        End Using
    End Sub

    ' Groundwater 0.5 m above the base (the borehole window's flag and level): the layer below it
    ' takes the buoyant weight (Ys - 1) / (1 + e) = (2.7 - 1) / 1.7 = 1.0 from its particle weight
    ' and void ratio, so (1.8 * 1.2 + 1.0 * 0.5) / 1.7 = 1.565.
    <Fact>
    Public Sub ALayerBelowGroundwaterTakesItsBuoyantWeight()
        Using Steps.OneCap()
            Dim w = Ui.MainWindow
            Dim b = Ui.Run(Function() MyProject.Forms.BoreholeForm)
            Ui.Run(Sub()
                       b.Check4.Checked = True
                       b.Text9.Text = "0.5"
                   End Sub)
            Open(w)
            Try
                Assert.Equal("0.5 м (выше подошвы)", Ui.Run(Function() S.Label5.Text))
                Type(1, 1, "1.2")
                Type(2, 1, "0.5")
                Type(1, 4, "1.8")
                Assert.Equal("Есть", Ui.Run(Function() S.FirstSoilGrid.TextMatrix(2, 5)))
                Dim said = Type(2, 4, "1.5")
                Assert.Contains("вычисляется программой", Assert.Single(said))
                Type(2, 2, "2.7")
                Type(2, 3, "0.7")
                Assert.Equal("1.0", Ui.Run(Function() S.FirstSoilGrid.TextMatrix(2, 4)))
                Assert.Equal("Y' = 1.565", Result())
            Finally
                Close()
                Ui.Run(Sub()
                           b.Check4.Checked = False
                           b.Text9.Text = ""
                       End Sub)
            End Try
        End Using
    End Sub

    ' Yч (the main window's pzych): the layers of the cap's borehole from the base of the
    ' conditional foundation (the pile tips) up over hч, weighted by height (raschet1).
    <Fact>
    Public Sub YchWeighsTheBoreholesLayersOverHchAboveThePileTips()
        Using Steps.OneCap()
            Dim w = Ui.MainWindow
            Dim soils = BoreholeTests.Soils.Select(Function(x, i)
                                                       Dim c = CType(x.Clone(), String())
                                                       c(4) = {"1.8", "1.9", "2.0"}(i)
                                                       Return c
                                                   End Function).ToArray()
            BoreholeTests.Open()
            BoreholeTests.Import(BoreholeTests.GeoFile(soils, BoreholeTests.TwoHoles))
            BoreholeTests.Close()
            Dim b = Ui.Run(Function() MyProject.Forms.BoreholeForm)
            Try
                Ui.Run(Sub()
                           b.Text1.Text = "150" : b.Text7.Text = "4"
                           w.Combo9.Items.Clear() : w.Combo9.Items.AddRange({"C1", "C2"}) : w.Combo9.SelectedIndex = 0
                       End Sub)
                ' The pile tips lie 1.2 + 5 m below the top of C1 (150.0, the zero mark): hч = 4 m
                ' above them takes 2.8 m of the loam (YII 1.9) and 1.2 m of the clay (YII 2.0).
                Ui.Answering(Sub()
                                 Ui.Press(w.PzychMenuItem)
                                 Activated()
                             End Sub)
                Dim g = Ui.Run(Function() S.SecondSoilGrid)
                Assert.True(Ui.WaitFor(Function() S.Visible AndAlso S.Label4.Text.Contains("Yч")))
                Assert.Equal({"2.8|1.9", "1.2|2", "|"}, Ui.Run(Function() Enumerable.Range(1, g.Rows - 1).Select(Function(r) g.TextMatrix(r, 1) & "|" & g.TextMatrix(r, 4)).ToArray()))
                Assert.Equal("Yч = 1.93", Result())
                Ui.Run(Sub() S.Close())
                ' hч not given: the code's own message and no window.
                Dim said = Ui.Answering(Sub()
                                            b.Text7.Text = "0"
                                            Ui.Press(w.PzychMenuItem)
                                        End Sub)
                Assert.Contains(said, Function(x) x.Contains("равно нулю"))
                Assert.False(Ui.Run(Function() S.Visible))
            Finally
                Ui.Run(Sub()
                           S.Close()
                           b.Text1.Text = "" : b.Text7.Text = ""
                           w.Combo9.Items.Clear()
                       End Sub)
            End Try
        End Using
    End Sub
End Class
End Namespace

Imports rennolix.My

Namespace PileCapacityGroup

' Bearing capacity of one pile by soil (PileCapacityForm, "Расчет" = Command1) per SNiP 2.02.03-85
' section 4, on a borehole described in the borehole window.
Public Class PileCapacityTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() If Application.OpenForms.OfType(Of PileCapacityForm)().Any() Then MyProject.Forms.PileCapacityForm.Hide())
    End Sub

    ' One borehole "1" with its top at the zero mark and no ground water: 3 m of loam (IL 0.3) over
    ' 10 m of fine sand of medium density, as the borehole window keeps them (soil table, borehole
    ' list, layer table).
    Friend Shared Sub TwoLayerBorehole()
        Dim b = MyProject.Forms.BoreholeForm
        b.Text1.Text = "0"
        b.Text10.Text = "0"
        b.Check4.CheckState = CheckState.Unchecked
        With b.SoilGrid
            .Rows = 3
            Dim soil()() As String = {
                New String() {"1", "Суглинок", "", "1500", "1.9", "20", "2", "", "", "11", "1.9", "18", "1.5", "", "0.3", "", "", "", "12", "0.7", "0.8"},
                New String() {"2", "Песок мелкий", "", "3000", "2.0", "32", "0.1", "", "", "2", "2.0", "30", "0.1", "", "", "", "мелкий", "ср.плотн.", "", "0.6", "0.5"}}
            For r = 1 To 2
                For c = 0 To soil(r - 1).Length - 1
                    .TextMatrix(r, c) = soil(r - 1)(c)
                Next
            Next
        End With
        With b.BoreholeGrid
            .Rows = 3
            .TextMatrix(1, 0) = "1"
            .TextMatrix(1, 1) = "0"
            .TextMatrix(1, 2) = ""
            .TextMatrix(2, 0) = "" : .TextMatrix(2, 1) = "" : .TextMatrix(2, 2) = ""
        End With
        LskvTable(1, 1) = 2
        LskvTable(1, 2) = 1 : LskvTable(1, 32) = 3000
        LskvTable(1, 3) = 2 : LskvTable(1, 33) = 10000
    End Sub

    ' A driven 300x300 pile of B25 concrete under a cap 0.6 m high whose top is at the zero mark,
    ' on borehole "1" (none when hole is Nothing).
    Friend Shared Function Pile(length As String, Optional hole As String = "1") As PileCapacityForm
        Dim p = MyProject.Forms.PileCapacityForm
        p.Combo9.Items.Clear()
        If hole IsNot Nothing Then
            p.Combo9.Items.Add(hole)
            p.Combo9.SelectedIndex = 0
        End If
        p.Option2.Checked = True
        p.Combo11.SelectedIndex = 8
        p.Text2(3).Text = "300"
        p.Text2(48).Text = "0"
        p.Text2(10).Text = "0.6/0.1/" & length
        Return p
    End Function

    ' The answers to a calculation's dialogs: the first to the notice of the cluster's negative
    ' force (on by default) or to an input box.
    Private Shared Function Answers(first As String) As String()
        Return {first}
    End Function

    ' Clicks "Расчет" on the pile; returns the dialogs it opened.
    Friend Shared Function Calculate(length As String, Optional hole As String = "1") As List(Of String)
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        Return Ui.Answering(Sub()
                                TwoLayerBorehole()
                                Dim p = Pile(length, hole)
                                p.Show()
                                Ui.Press(p.Command1)
                            End Sub, Answers("OK"))
    End Function

    Private Shared Function Fd() As Double
        Return Ui.Run(Function() Val(MyProject.Forms.PileCapacityForm.Text2(1).Text))
    End Function

    ' The pile's tip is 0.6 + 5 = 5.6 m below the natural relief (FN, the depth SNiP's tables use),
    ' 2.6 m into the fine sand. Table 1 (R, fine sand): 2200 kPa at 5 m, 2400 at 7 m, so
    ' R = 2260 kPa. Table 2 (f, fine sand / IL 0.3 column: 23, 30, 35, 38, 40, 42 kPa at 1..6 m, less
    ' than 1 m as 1 m) at the mid-depth of each piece, the layers cut at whole metres:
    ' 0.6-1: 23*0.4 = 9.2; 1-2: 26.5; 2-3: 32.5; 3-4: 36.5; 4-5: 39; 5-5.6: 40.6*0.6 = 24.36;
    ' sum 168.06 kPa*m. u = 1.2 m, A = 0.09 m2, Yc = Ycr = Ycf = 1:
    ' Fd = (1.2*168.06 + 0.09*2260) kN = 405.072 kN = 41.306 t; Fdu = 0.8*201.672 kN = 16.452 t.
    <Fact>
    Public Sub CalculateGivesFdOfTwoLayersBySnipTables()
        Ui.PassKeyChecks()
        ' The report is written without its error path's retry prompt.
        Assert.Equal(1, Calculate("5").Count)
        Assert.Empty(Ui.Errors)
        Assert.Equal(41.306, Fd())
        Assert.Equal(16.452, Ui.Run(Function() Val(MyProject.Forms.PileCapacityForm.Text2(0).Text)))
        Assert.Contains("R = 230.456т/м2", Ui.Run(Function() MyProject.Forms.PileCapacityForm.HelpTextBox.Text))
    End Sub

    ' Negative friction to a given depth (menu: by given depth, depth 2400 mm = the loam below the
    ' cap, fi with a minus sign): the loam's 68.2 kPa*m count against the pile,
    ' Fd = (1.2*(168.06 - 2*68.2) + 203.4) kN = 241.392 kN = 24.615 t.
    <Fact>
    Public Sub NegativeFrictionTurnsFiOfTheGivenDepthAgainstThePile()
        Ui.PassKeyChecks()
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        Try
            Ui.Answering(Sub()
                             TwoLayerBorehole()
                             Dim p = Pile("5")
                             p.Show()
                             Ui.Press(p.argreg)
                             Ui.Press(p.MenuItem22)
                             Ui.Press(p.erffef)
                             Ui.Press(p.Command1)
                         End Sub, Answers("2400"))
            Assert.Equal(24.615, Fd())
        Finally
            Ui.Run(Sub()
                       Dim p = MyProject.Forms.PileCapacityForm
                       If p.argreg.Checked Then p.argreg_Click(p.argreg, EventArgs.Empty)
                       p.erffef.Checked = False : p.argreg2.Checked = True
                   End Sub)
        End Try
    End Sub

    ' The code's own refusals: a pile longer than the borehole, and no borehole chosen.
    <Fact>
    Public Sub PileBelowTheBoreholeOrNoBoreholeIsRefused()
        Ui.Run(Sub() MyProject.Forms.PileCapacityForm.Text2(1).Text = "")
        Dim said = Calculate("20")
        Assert.Contains(said, Function(s) s.Contains("Длина сваи превысила глубину скважины."))
        Assert.Equal(6S, info)
        Assert.Equal(0, Fd())
        said = Calculate("5", Nothing)
        Assert.Contains(said, Function(s) s.Contains("Ошибка отрисовки скважины."))
        Assert.Equal(0, Fd())
    End Sub

    ' The graph ("График Fd(Fdu)", Command12) of a listed borehole "2" that the borehole list
    ' lacks (its row is the list's empty last one) draws nothing and leaves the input panel
    ' (Frame2) and the list's chosen row as they were.
    <Fact>
    Public Sub GraphOfABoreholeWithoutARowPutsTheFormBack()
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        Ui.Answering(Sub()
                         TwoLayerBorehole()
                         Dim p = Pile("5")
                         p.Combo9.Items.Add("2") : p.Combo9.SelectedIndex = 1
                         p.Show()
                         MyProject.Forms.BoreholeForm.BoreholeGrid.Row = 1
                         Ui.Press(p.Command12)
                     End Sub)
        Assert.True(Ui.Run(Function() MyProject.Forms.PileCapacityForm.Frame2.Visible AndAlso Not MyProject.Forms.PileCapacityForm.picbox1.Visible))
        Assert.Equal(1, Ui.Run(Function() MyProject.Forms.BoreholeForm.BoreholeGrid.Row))
    End Sub

    ' A bored pile (Option4, the second type: Ycf = 0.9 in all soils, table 5) of 300 mm: in sand
    ' R comes from formula (12), R = 0.75*a4*(a1*YI'*d + a2*a3*YI*h), with table 6 at ФI = 30
    ' (between 29 and 31): a1 = (24.4 + 34.6)/2 = 29.5, a2 = (45.5 + 64)/2 = 54.75, a3 at
    ' h/d = 5.6/0.3 = 18.67 (0.64 at 17.5, 0.63 at 20) = 0.6353, a4 (d <= 0.8) = 0.265; YI' = 2.0,
    ' YI = (1.9*2.4 + 2.0*2.6)/5 = 1.952: R = 79.09 t/m2, Fd2 = pi*0.15^2*79.09 = 5.590 t;
    ' Fd1 = 0.9*168.06 kPa*m*pi*0.3 m = 142.55 kN = 14.536 t (168.06: the sum of fi*hi worked out
    ' for the first test); Fd = 20.127 t.
    <Fact>
    Public Sub BoredPileTakesRInSandFromFormula12()
        Ui.PassKeyChecks()
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        Ui.Answering(Sub()
                         TwoLayerBorehole()
                         Dim p = Pile("5")
                         p.Option4.Checked = True
                         p.Combo1.SelectedIndex = 1
                         p.Show()
                         Ui.Press(p.Command1)
                     End Sub, Answers("OK"))
        Assert.Contains("R = 0.75*a4*(a1*YI'*d + a2*a3*YI*h) = 79.09т/м2", Ui.Run(Function() MyProject.Forms.PileCapacityForm.HelpTextBox.Text))
        ' Each type is named in the list, and the report names the pile by it.
        Assert.DoesNotContain("", Ui.Run(Function() MyProject.Forms.PileCapacityForm.Combo1.Items.Cast(Of Object).Select(Function(o) o.ToString())))
        Assert.Contains("Свая вибронабивная", Ui.Run(Function() MyProject.Forms.PileCapacityForm.HelpTextBox.Text))
        Assert.Equal(20.127, Fd(), 2)
        ' Back to a driven pile, the bored type's Ycf no longer applies (Ycf = 1, as in the first test).
        Calculate("5")
        Assert.Equal(41.306, Fd())
    End Sub

    ' In a cluster ("В кусте", Command13) the pile's capacity is divided by the reliability
    ' coefficient Yk of SNiP 2.02.03-85 p.3.10 by the number of piles: 6 to 10 piles give 1.65, so
    ' the pile of the first test (Fd = 41.306 t, Fdu = 16.452 t) carries 41.306/1.65 = 25.034 t and
    ' 16.452/1.65 = 9.971 t in a cluster of 8.
    <Fact>
    Public Sub ClusterDividesByYkOfThePileCount()
        Ui.PassKeyChecks()
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        ' The start's one-shot Timer2 chooses СП 24; it ticks first, so that SNiP below stays.
        Ui.WaitFor(Function() Not MyProject.Forms.PileCapacityForm.Timer2.Enabled)
        Try
            Dim said = Ui.Answering(Sub()
                                        TwoLayerBorehole()
                                        Dim p = Pile("5")
                                        p.Show()
                                        ' The start leaves СП 24 chosen; Yk is SNiP's, whose item its designer hides.
                                        p.snip_Click(p.SnipStandardItem, EventArgs.Empty)
                                        Ui.Press(p.PileCountItem)
                                        Ui.Press(p.Command13)
                                    End Sub, Answers("8"))
            Dim cluster = said.Last()
            Assert.Contains("F(прижим) = 25.034т", cluster)
            Assert.Contains("F(выдергивание) = 9.971т", cluster)
            Assert.Contains("Yk(прижим) = 1.65", cluster)
        Finally
            Ui.Run(Sub() MyProject.Forms.PileCapacityForm.PileCountItem.Text = "1 - количество свай в кусте, шт.")
        End Try
    End Sub

    ' At 8 points (Option7(2)) the pile of the first test has its tip in sand of medium density, not
    ' dense, that is saturated (Sr column "насыщен"): Yeq1 = 0.7 (0.85 for sand not saturated),
    ' Yeq4 = 0.85, Yeq3 = 1, so Fd2,eq = 20.741*0.7*0.85 = 12.341 t, and with Fd1,eq = 13.984 t
    ' Fd,eq = 26.325 t (the unsaturated factor would give 14.985 t and 28.969 t).
    <Fact>
    Public Sub SeismicYeq1OfSaturatedSandUnderTheTip()
        Ui.PassKeyChecks()
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        Try
            Ui.Answering(Sub()
                             TwoLayerBorehole()
                             MyProject.Forms.BoreholeForm.SoilGrid.TextMatrix(2, 20) = "насыщен"
                             Dim p = Pile("5")
                             p.Option7(2).Checked = True
                             p.Show()
                             Ui.Press(p.Command1)
                         End Sub, Answers("OK"))
            Assert.Contains("Fd2,eq = Ycr*A*R*Yeq1*Yeq4*Yeq3 = 12.341т", Ui.Run(Function() MyProject.Forms.PileCapacityForm.HelpTextBox.Text))
            Assert.Equal("26.325", Ui.Run(Function() MyProject.Forms.PileCapacityForm.Text2(6).Text))
        Finally
            Ui.Run(Sub() MyProject.Forms.PileCapacityForm.Option7(0).Checked = True)
        End Try
    End Sub

    ' Stability of the soil beside the pile (Check8, always) of a structure of special importance
    ' (Check7), under moments Mc = 2 tm and Mt = 1 tm: the coefficient n_ of formula (26) is 4 at
    ' L1 <= 2.6 and 2.5 at L1 >= 5, and between them it falls linearly, n_ = 4 - (L1-2.6)/2.4*1.5,
    ' so that it meets both. The pile of the first test has L1 between them.
    <Fact>
    Public Sub NOfAnImportantStructureFallsFrom4To2_5AsL1GoesFrom2_6To5()
        Ui.PassKeyChecks()
        Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        Try
            Ui.Answering(Sub()
                             TwoLayerBorehole()
                             Dim p = Pile("5")
                             p.Check7.Checked = True : p.Check8.Checked = True
                             p.Text2(12).Text = "2" : p.Text2(13).Text = "1"
                             p.Show()
                             Ui.Press(p.Command1)
                         End Sub, Answers("OK"))
            Dim r = Ui.Run(Function() MyProject.Forms.PileCapacityForm.HelpTextBox.Text)
            Dim l1 = Val(Text.RegularExpressions.Regex.Match(r, "L1 = \(hсв-L0\)\*Ae = ([0-9.]+)").Groups(1).Value)
            Dim n = Val(Text.RegularExpressions.Regex.Match(r, "2\.6 < L1 < 5 принимаем коэффициент n_ = ([0-9.]+)").Groups(1).Value)
            Assert.InRange(l1, 2.7, 4.9)
            Assert.Equal(4 - (l1 - 2.6) / 2.4 * 1.5, n, 2)
        Finally
            Ui.Run(Sub()
                       Dim p = MyProject.Forms.PileCapacityForm
                       p.Check7.Checked = False : p.Check8.Checked = False
                       p.Text2(12).Text = "" : p.Text2(13).Text = ""
                   End Sub)
        End Try
    End Sub
End Class

End Namespace

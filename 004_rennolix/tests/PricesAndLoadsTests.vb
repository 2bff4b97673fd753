Imports System.Linq
Namespace PricesAndLoadsGroup

''' <summary>
''' Prices and optimisation parameters (stoim), opened from the main window's "Стоимость
''' материалов и работ": the price base ibaza2 that the cost calculation reads.
''' </summary>
Public Class PricesTests
    Implements IDisposable

    Private Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly _base(165) As Integer

    Public Sub New()
        Assert.True(Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000))
        Ui.Run(Sub() Array.Copy(ibaza2, _base, 166))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   F.stoim.Close()
                   Array.Copy(_base, ibaza2, 166)
                   Ui.MainWindow.Enabled = True
               End Sub)
    End Sub

    Private Shared Sub DoubleClick(g As AxMSFlexGridLib.AxMSFlexGrid, r As Integer, c As Integer)
        g.Row = r : g.Col = c
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PricesShowTheBaseAndEditsGoToTheSlotsTheCostCalculationReads()
        Ui.Run(Sub() Ui.Press(Ui.MainWindow.m_podbor1(12)))
        Assert.True(Ui.WaitFor(Function() F.stoim.Visible AndAlso F.stoim.MS1(0).TextMatrix(2, 1) <> ""))
        Ui.Run(Sub()
                   Assert.False(Ui.MainWindow.Enabled)
                   ' Driven pile N8 at 4417 as the base of the program has it; the rebar price.
                   Assert.Equal(Str(ibaza2(1)), F.stoim.MS1(0).TextMatrix(2, 1))
                   Assert.Equal(Str(ibaza2(108)), F.stoim.MS1(7).TextMatrix(1, 2))
               End Sub)
        ' The rebar price (slot 108) and the pile concrete price (109) of the cost calculation.
        Ui.Answering(Sub() DoubleClick(F.stoim.MS1(7), 1, 2), "61000")
        Ui.Answering(Sub() DoubleClick(F.stoim.MS1(7), 1, 3), "5200,5")
        ' Column 4 is kept in hundredths.
        Ui.Answering(Sub() DoubleClick(F.stoim.MS1(7), 1, 4), "1,25")
        Ui.Run(Sub()
                   Assert.Equal({61000, 5200, 125}, {ibaza2(108), ibaza2(109), ibaza2(110)})
                   Assert.Equal("1.25", F.stoim.MS1(7).TextMatrix(1, 4))
                   ' Rebar per m3 of pile concrete, and the haul distance only while it is on.
                   F.stoim.Text1.Text = "95"
                   Assert.Equal(95, ibaza2(135))
                   F.stoim.Check3.CheckState = CheckState.Checked
                   F.stoim.Combo1.SelectedIndex = 2
                   Assert.Equal(2, ibaza2(113))
                   F.stoim.Check3.CheckState = CheckState.Unchecked
                   Assert.Equal(-1, ibaza2(113))
               End Sub)
        ' Cancel keeps the value.
        Ui.Answering(Sub() DoubleClick(F.stoim.MS1(7), 1, 2), "Cancel")
        Assert.Equal(61000, Ui.Run(Function() ibaza2(108)))
        Ui.Run(Sub() F.stoim.Close())
        Assert.True(Ui.Run(Function() Ui.MainWindow.Enabled))
    End Sub
End Class
End Namespace

Imports System.Linq

Namespace StartGroup
' The program's start: Sub Main → My.Application → Form1, its first activation and the start's
' end (Timer15's key check, then Timer10, which unlocks the main window).
Public Class StartTests

    <Fact>
    Public Sub UnregisteredTheMainWindowUnlocksAndAddsACap()
        Dim f = Ui.MainWindow
        Assert.True(Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f))
        ' Timer10 ended the start: its frames take input and its messages were shown.
        Assert.True(Ui.Run(Function() f.Frame1.Enabled AndAlso f.Frame2.Enabled AndAlso f.Frame3.Enabled AndAlso f.Frame13.Enabled))
        Assert.True(Ui.Run(Function() f.file_.Available AndAlso f.KeyMenuItem.Text = "Ключ"))
        ' Unregistered: the key menu stays shown, the calculations' key flags don't pass.
        Assert.True(Ui.Run(Function() f.KeyMenuItem.Available AndAlso dsys4 <> 4 AndAlso dsys44 <> 4 AndAlso dsys5 <> 5))
        Dim rows = Ui.Run(Function() f.PileGrid.Rows)
        Ui.Answering(Sub() Ui.Press(f.Command33), "Р1")
        Assert.Equal(rows + 1, Ui.Run(Function() f.PileGrid.Rows))
        Assert.Equal("Р1", Ui.Run(Function() f.PileGrid.TextMatrix(rows, 1)))
        Assert.Empty(Ui.Errors)
    End Sub

    <Fact>
    Public Sub TheWholeMenuBarShowsAtTheProgramsSizeAlsoDuringACalculation()
        Dim f = Ui.MainWindow
        Dim cut = Function() String.Join(" ", f.MainMenu1.Items.OfType(Of ToolStripItem)().
                                            Where(Function(i) i.Available AndAlso (i.Placement <> ToolStripItemPlacement.Main OrElse i.Bounds.Right > f.MainMenu1.DisplayRectangle.Right)).
                                            Select(Function(i) i.Text))
        Assert.Equal("", Ui.Run(Function() cut()))
        ' locking shows the stop item, in its longer caption, beside all the others.
        Ui.Run(Sub()
                   Ui.Handler(f, "locking")
                   f.MainMenu1.PerformLayout()
               End Sub)
        Try
            Assert.Equal("", Ui.Run(Function() cut()))
        Finally
            Ui.Run(Sub()
                       Ui.Handler(f, "unlocking")
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub SecondCopyFindsTheMutexTaken()
        Dim f = Ui.MainWindow
        Assert.True(Ui.WaitFor(Function() kaktiv = 1))
        ' What Form1_Activated checks: the named mutex of the running copy is already there.
        Assert.True(Ui.Run(Function()
                               CreateMutex(0, 1, "zenmetro_sv")
                               Return Err.LastDllError = 183
                           End Function))
    End Sub
End Class
End Namespace

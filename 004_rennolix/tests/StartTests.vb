Namespace StartGroup
' The program's start: Sub Main → My.Application → Form1, and its first activation.
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensInDemoModeAndFinishesItsFirstActivation()
        Dim f = Ui.MainWindow
        ' The first activation takes the single-instance mutex, tries the update check and
        ' preloads the windows; kaktiv = 1 marks it done.
        Assert.True(Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f))
        Assert.True(Ui.Run(Function() f.Visible AndAlso f.MainMenu1.Items.Count > 0))
        ' Unregistered: the key menu stays shown.
        Assert.True(Ui.Run(Function() f.KeyMenuItem.Available))
        Assert.Empty(Ui.Errors)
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

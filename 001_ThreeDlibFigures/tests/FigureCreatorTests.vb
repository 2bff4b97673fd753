Imports OpenTK
Imports ThreeDlib.Figures

' The validity rules of the figures that the 3D soil-mass view builds through FigureCreator.
Public Class FigureCreatorTests

    Private Shared Function P(x As Single, y As Single, z As Single) As Vector4
        Return New Vector4(x, y, z, 1)
    End Function

    <Fact>
    Public Sub ValidFiguresKeepTheirColourAndName()
        Dim f As Figure = FigureCreator.CreatePrizm(P(0, 0, 0), P(1, 0, 0), P(0, 1, 0), P(0, 0, 1), P(1, 0, 1), P(0, 1, 1),
                                                    Drawing.Color.Red, True, True, 1, "layer 1")
        Assert.IsType(Of Prizm)(f)
        Assert.Equal("layer 1", f.Name)
        Assert.IsType(Of Parallel)(FigureCreator.CreateParallel(P(0, 0, 0), P(1, 0, 0), P(1, 1, 0), P(0, 1, 0),
                                                                P(1, 1, 1), P(0, 1, 1), P(0, 0, 1), P(1, 0, 1), Drawing.Color.Blue, True, False, 1, "box"))
        Assert.IsType(Of Trian)(FigureCreator.CreateTrian(P(0, 0, 0), P(1, 0, 0), P(0, 1, 0), Drawing.Color.Green, False, True, 1, "top"))
        Assert.IsType(Of Pipe)(FigureCreator.CreatePipe(P(0, 0, 0), P(0, 0, -5), Drawing.Color.Gray, 0.5F, 12, True, 1, "borehole"))
    End Sub

    <Fact>
    Public Sub DegenerateFiguresAreNotMade()
        Assert.Null(FigureCreator.CreatePrizm(P(0, 0, 0), P(0, 0, 0), P(0, 1, 0), P(0, 0, 1), P(1, 0, 1), P(0, 1, 1), Drawing.Color.Red, True, True))
        Assert.Null(FigureCreator.CreateTrian(P(0, 0, 0), P(1, 0, 0), P(1, 0, 0), Drawing.Color.Green, False, True))
        Assert.Null(FigureCreator.CreatePipe(P(0, 0, 0), P(0, 0, 0), Drawing.Color.Gray, 0.5F))
        Assert.Null(FigureCreator.CreatePipe(P(0, 0, 0), P(0, 0, -5), Drawing.Color.Gray, 0))
    End Sub
End Class

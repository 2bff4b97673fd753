Imports OpenTK
Imports ThreeDlib.Figures

' The validity rules of the figures that the 3D soil-mass view builds through FigureCreator.
Public Class FigureCreatorTests

    ''' <summary>
    ''' Every point gets W = 1, so the points differ only in x, y and z.
    ''' </summary>
    Private Shared Function P(x As Single, y As Single, z As Single) As Vector4
        Return New Vector4(x, y, z, 1)
    End Function

    <Fact>
    Public Sub DegenerateFiguresAreNotMade()
        ' Each call breaks one rule: the prism's first two corners coincide, the triangle repeats
        ' a corner, the first pipe's ends coincide, and the second pipe has radius 0.
        Assert.Null(FigureCreator.CreatePrizm(P(0, 0, 0), P(0, 0, 0), P(0, 1, 0), P(0, 0, 1), P(1, 0, 1), P(0, 1, 1), Drawing.Color.Red, True, True))
        Assert.Null(FigureCreator.CreateTrian(P(0, 0, 0), P(1, 0, 0), P(1, 0, 0), Drawing.Color.Green, False, True))
        Assert.Null(FigureCreator.CreatePipe(P(0, 0, 0), P(0, 0, 0), Drawing.Color.Gray, 0.5F))
        Assert.Null(FigureCreator.CreatePipe(P(0, 0, 0), P(0, 0, -5), Drawing.Color.Gray, 0))
    End Sub
End Class

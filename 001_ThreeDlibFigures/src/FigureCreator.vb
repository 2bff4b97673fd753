Imports OpenTK

' Makes the figures of the 3D soil mass. Each function returns Nothing when the points do not
' make a valid figure (see each figure's Init).
Public NotInheritable Class FigureCreator

    Private Sub New()
    End Sub

    ' A box: p1-p4 the bottom corners in turn, p5-p8 the top corners above p3, p4, p1, p2.
    Public Shared Function CreateParallel(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal p3 As Vector4, ByVal p4 As Vector4,
                                          ByVal p5 As Vector4, ByVal p6 As Vector4, ByVal p7 As Vector4, ByVal p8 As Vector4,
                                          ByVal clr As Drawing.Color, ByVal isBorders As Boolean, ByVal isFaces As Boolean,
                                          Optional ByVal lineWidth As Double = 1, Optional ByVal name As String = Nothing) As Figure
        Dim f As New Parallel(p1, p2, p3, p4, p5, p6, p7, p8, clr, isBorders, isFaces, lineWidth, name)
        If Not f.IsValid Then Return Nothing
        Return f
    End Function

    ' A prism: triangle p1-p2-p3 below, p4-p5-p6 above.
    Public Shared Function CreatePrizm(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal p3 As Vector4,
                                       ByVal p4 As Vector4, ByVal p5 As Vector4, ByVal p6 As Vector4,
                                       ByVal clr As Drawing.Color, ByVal isBorders As Boolean, ByVal isFaces As Boolean,
                                       Optional ByVal lineWidth As Double = 1, Optional ByVal name As String = Nothing) As Figure
        Dim f As New Prizm(p1, p2, p3, p4, p5, p6, clr, isBorders, isFaces, lineWidth, name)
        If Not f.IsValid Then Return Nothing
        Return f
    End Function

    ' A triangle of a surface.
    Public Shared Function CreateTrian(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal p3 As Vector4,
                                       ByVal clr As Drawing.Color, ByVal isBorders As Boolean, ByVal isFaces As Boolean,
                                       Optional ByVal lineWidth As Double = 1, Optional ByVal name As String = Nothing) As Figure
        Dim f As New Trian(p1, p2, p3, clr, isBorders, isFaces, lineWidth, name)
        If Not f.IsValid Then Return Nothing
        Return f
    End Function

    ' A pipe (cylinder) of the given radius along p1-p2, its round side made of segments faces.
    Public Shared Function CreatePipe(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal clr As Drawing.Color,
                                      ByVal radius As Single, Optional ByVal segments As Integer = 24,
                                      Optional ByVal isFaces As Boolean = True,
                                      Optional ByVal lineWidth As Double = 1, Optional ByVal name As String = Nothing) As Figure
        Dim f As New Pipe(p1, p2, clr, radius, segments, isFaces, lineWidth, name)
        If Not f.IsValid Then Return Nothing
        Return f
    End Function
End Class

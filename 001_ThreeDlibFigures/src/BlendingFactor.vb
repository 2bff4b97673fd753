Imports OpenTK.Graphics.OpenGL

' The blend factors the figures pass to GL.BlendFunc, under the names of later OpenTK versions;
' OpenTK 2.0 keeps them in BlendingFactorSrc and BlendingFactorDest.
Public NotInheritable Class BlendingFactor
    Public Const SrcAlpha As BlendingFactorSrc = BlendingFactorSrc.SrcAlpha
    Public Const OneMinusSrcAlpha As BlendingFactorDest = BlendingFactorDest.OneMinusSrcAlpha

    Private Sub New()
    End Sub
End Class

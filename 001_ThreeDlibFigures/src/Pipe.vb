Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL

' A pipe (a pile or a borehole): a cylinder of Radius along P1-P2, its round side made of
' Segments faces; the borders are its two end circles.
Public Class Pipe
    Inherits BorderFaceFigure

    Private _P1 As Vector4
    Private _P2 As Vector4
    Private _Radius As Single
    Private _Segments As Integer

    Public Property P1() As Vector4
        Get
            Return _P1
        End Get
        Set(ByVal value As Vector4)
            _P1 = value
        End Set
    End Property
    Public Property P2() As Vector4
        Get
            Return _P2
        End Get
        Set(ByVal value As Vector4)
            _P2 = value
        End Set
    End Property
    Public Property Radius() As Single
        Get
            Return _Radius
        End Get
        Set(ByVal value As Single)
            _Radius = value
        End Set
    End Property
    Public Property Segments() As Integer
        Get
            Return _Segments
        End Get
        Set(ByVal value As Integer)
            _Segments = value
        End Set
    End Property

    Public Sub New(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal clr As Drawing.Color,
                   ByVal radius As Single, Optional ByVal segments As Integer = 24,
                   Optional ByVal isFaces As Boolean = True,
                   Optional ByVal lineWidth As Double = 1, Optional ByVal Name As String = Nothing)
        MyBase.New(clr, True, isFaces, lineWidth, Name)
        Me.P1 = p1
        Me.P2 = p2
        Me.Radius = radius
        Me.Segments = segments
        isValid_ = Init()
    End Sub

    ' The points of the circle of radius Radius around c, square to the axis.
    Private Function Circle(ByVal c As Vector4) As Vector4()
        Dim axis As Vector3 = Vector3.Normalize(P2.Xyz - P1.Xyz)
        ' Any direction not along the axis gives the circle's first radius.
        Dim other As Vector3 = If(Math.Abs(axis.Z) < 0.9, Vector3.UnitZ, Vector3.UnitX)
        Dim u As Vector3 = Vector3.Normalize(Vector3.Cross(axis, other))
        Dim v As Vector3 = Vector3.Cross(axis, u)
        Dim pts(Segments - 1) As Vector4
        For i As Integer = 0 To Segments - 1
            Dim a As Double = 2 * Math.PI * i / Segments
            Dim p As Vector3 = c.Xyz + Radius * (CSng(Math.Cos(a)) * u + CSng(Math.Sin(a)) * v)
            pts(i) = New Vector4(p, c.W)
        Next
        Return pts
    End Function

    Public Overrides Sub Draw()
        If Not IsEnable Then Exit Sub

        Dim c1() As Vector4 = Circle(P1)
        Dim c2() As Vector4 = Circle(P2)

        GL.Enable(EnableCap.Blend)
        GL.BlendFunc(BlendingFactor.SrcAlpha, BlendingFactor.OneMinusSrcAlpha)

        If IsBorders And Ibor = 0 Then
            GL.LineWidth(CSng(Me.LineWidth))
            GL.Enable(EnableCap.LineSmooth)
            GL.Color4(Color4.Black)
            For Each c() As Vector4 In {c1, c2}
                GL.Begin(BeginMode.LineLoop)
                For Each p As Vector4 In c
                    GL.Vertex4(p)
                Next
                GL.End()
            Next
            GL.LineWidth(1)
        End If

        If Me.IsFaces Then
            GL.Color4(Me.Color)
            ' Round side, closed by repeating the first pair.
            GL.Begin(BeginMode.QuadStrip)
            For i As Integer = 0 To Segments
                GL.Vertex4(c1(i Mod Segments))
                GL.Vertex4(c2(i Mod Segments))
            Next
            GL.End()
            ' Ends
            For Each c() As Vector4 In {c1, c2}
                GL.Begin(BeginMode.Polygon)
                For Each p As Vector4 In c
                    GL.Vertex4(p)
                Next
                GL.End()
            Next
        End If

        GL.Disable(EnableCap.Blend)
    End Sub
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return isValid_
        End Get
    End Property
    ' Valid when the ends are distinct, the radius positive and the side has three faces or more.
    Protected Overrides Function Init() As Boolean
        Return P1.Xyz <> P2.Xyz And Radius > 0 And Segments >= 3
    End Function
End Class

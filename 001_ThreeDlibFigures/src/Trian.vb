Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL

' A triangle of a surface (a layer's top or bottom), corners P1, P2, P3.
Public Class Trian
    Inherits BorderFaceFigure

    ''' <summary>
    ''' The fourth component goes to GL.Vertex4 unchanged, and Init compares it along with X, Y and
    ''' Z.
    ''' </summary>
    Private _P1 As Vector4
    Private _P2 As Vector4
    Private _P3 As Vector4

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
    Public Property P3() As Vector4
        Get
            Return _P3
        End Get
        Set(ByVal value As Vector4)
            _P3 = value
        End Set
    End Property

    ''' <summary>
    ''' Init runs last, after all three corners are stored, so isValid_ reflects them;
    ''' FigureCreator.CreateTrian returns Nothing when it is False.
    ''' </summary>
    Public Sub New(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal p3 As Vector4,
                   ByVal clr As Drawing.Color, ByVal isBorders As Boolean, ByVal isFaces As Boolean,
                   Optional ByVal lineWidth As Double = 1, Optional ByVal Name As String = Nothing)
        MyBase.New(clr, isBorders, isFaces, lineWidth, Name)
        Me.P1 = p1
        Me.P2 = p2
        Me.P3 = p3
        isValid_ = Init()
    End Sub

    Public Overrides Sub Draw()
        ' A disabled triangle returns before any GL state is changed.
        If Not IsEnable Then Exit Sub

        ' Blending on the colour's alpha lets figures behind a translucent face show through; it
        ' is turned off again at the end of Draw.
        GL.Enable(EnableCap.Blend)
        GL.BlendFunc(BlendingFactor.SrcAlpha, BlendingFactor.OneMinusSrcAlpha)

        If IsBorders Then
            GL.LineWidth(CSng(Me.LineWidth))
            GL.Enable(EnableCap.LineSmooth)
            GL.Color4(Color4.Black)
            ' With Ibor = 0 all three edges are outlined as one closed loop.
            If Ibor = 0 Then
                GL.Begin(BeginMode.LineLoop)
                GL.Vertex4(P1)
                GL.Vertex4(P2)
                GL.Vertex4(P3)
                GL.End()
            Else
                ' Only level edges
                GL.Begin(BeginMode.Lines)
                ' The heights must match exactly. For example, with P1.Z = P2.Z = -2 and P3.Z =
                ' -5, only edge P1-P2 is drawn. When no edge is level, the Lines block gets no
                ' vertices.
                If P1.Z = P2.Z Then
                    GL.Vertex4(P1)
                    GL.Vertex4(P2)
                End If
                If P2.Z = P3.Z Then
                    GL.Vertex4(P2)
                    GL.Vertex4(P3)
                End If
                If P3.Z = P1.Z Then
                    GL.Vertex4(P3)
                    GL.Vertex4(P1)
                End If
                GL.End()
            End If
            ' The width is reset so lines drawn later are not widened.
            GL.LineWidth(1)
        End If

        If Me.IsFaces Then
            GL.Color4(Me.Color)
            GL.Begin(BeginMode.Triangles)
            GL.Vertex4(P1)
            GL.Vertex4(P2)
            GL.Vertex4(P3)
            GL.End()
        End If

        GL.Disable(EnableCap.Blend)
    End Sub
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return isValid_
        End Get
    End Property
    ' Valid when the three corners are distinct.
    Protected Overrides Function Init() As Boolean
        ' Corners that differ only in their fourth component count as distinct, and three distinct
        ' corners on one line still pass. For example, (0,0,0), (1,0,0), (1,0,0) fails because P2
        ' = P3.
        Return P1 <> P2 And P2 <> P3 And P1 <> P3
    End Function
End Class

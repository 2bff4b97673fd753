Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL

' A box of eight corners: P1-P4 the bottom corners in turn, P5-P8 the top corners above P3, P4,
' P1 and P2, the order in which the .3d$ file lists them.
Public Class Parallel
    Inherits BorderFaceFigure

    Private _P(7) As Vector4

    Public Property P1() As Vector4
        Get
            Return _P(0)
        End Get
        Set(ByVal value As Vector4)
            _P(0) = value
        End Set
    End Property
    Public Property P2() As Vector4
        Get
            Return _P(1)
        End Get
        Set(ByVal value As Vector4)
            _P(1) = value
        End Set
    End Property
    Public Property P3() As Vector4
        Get
            Return _P(2)
        End Get
        Set(ByVal value As Vector4)
            _P(2) = value
        End Set
    End Property
    Public Property P4() As Vector4
        Get
            Return _P(3)
        End Get
        Set(ByVal value As Vector4)
            _P(3) = value
        End Set
    End Property
    Public Property P5() As Vector4
        Get
            Return _P(4)
        End Get
        Set(ByVal value As Vector4)
            _P(4) = value
        End Set
    End Property
    Public Property P6() As Vector4
        Get
            Return _P(5)
        End Get
        Set(ByVal value As Vector4)
            _P(5) = value
        End Set
    End Property
    Public Property P7() As Vector4
        Get
            Return _P(6)
        End Get
        Set(ByVal value As Vector4)
            _P(6) = value
        End Set
    End Property
    Public Property P8() As Vector4
        Get
            Return _P(7)
        End Get
        Set(ByVal value As Vector4)
            _P(7) = value
        End Set
    End Property

    Public Sub New(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal p3 As Vector4, ByVal p4 As Vector4,
                   ByVal p5 As Vector4, ByVal p6 As Vector4, ByVal p7 As Vector4, ByVal p8 As Vector4,
                   ByVal clr As Drawing.Color, ByVal isBorders As Boolean, ByVal isFaces As Boolean,
                   Optional ByVal lineWidth As Double = 1, Optional ByVal Name As String = Nothing)
        MyBase.New(clr, isBorders, isFaces, lineWidth, Name)
        Me.P1 = p1
        Me.P2 = p2
        Me.P3 = p3
        Me.P4 = p4
        Me.P5 = p5
        Me.P6 = p6
        Me.P7 = p7
        Me.P8 = p8
        isValid_ = Init()
    End Sub

    ' Top corners in the turn of the bottom ones: above P1, P2, P3, P4.
    Private Function Top() As Vector4()
        Return New Vector4() {P7, P8, P5, P6}
    End Function

    Public Overrides Sub Draw()
        If Not IsEnable Then Exit Sub

        ' The corners come as left-bottom, right-bottom, left-top, right-top of the cell in plan
        ' (the .3d$ file's order): drawn round the cell they are 1, 2, 4, 3.
        Dim b() As Vector4 = {P1, P2, P4, P3}
        Dim tops() As Vector4 = Top()
        Dim t() As Vector4 = {tops(0), tops(1), tops(3), tops(2)}

        GL.Enable(EnableCap.Blend)
        GL.BlendFunc(BlendingFactor.SrcAlpha, BlendingFactor.OneMinusSrcAlpha)

        If IsBorders Then
            GL.LineWidth(CSng(Me.LineWidth))
            GL.Enable(EnableCap.LineSmooth)
            GL.Color4(Color4.Black)
            ' Bottom outline
            GL.Begin(BeginMode.LineLoop)
            For i As Integer = 0 To 3
                GL.Vertex4(b(i))
            Next
            GL.End()
            GL.Begin(BeginMode.Lines)
            For i As Integer = 0 To 3
                Dim j As Integer = (i + 1) Mod 4
                ' With Ibor = 1 only level top edges are outlined and no side edges, so the
                ' boxes of one layer show the layer's outline rather than every cell.
                If Ibor = 0 Or t(i).Z = t(j).Z Then
                    GL.Vertex4(t(i))
                    GL.Vertex4(t(j))
                End If
                If Ibor = 0 Then
                    GL.Vertex4(b(i))
                    GL.Vertex4(t(i))
                End If
            Next
            GL.End()
            GL.LineWidth(1)
        End If

        If Me.IsFaces Then
            GL.Color4(Me.Color)
            GL.Begin(BeginMode.Quads)
            For i As Integer = 0 To 3
                GL.Vertex4(b(i))
            Next
            For i As Integer = 3 To 0 Step -1
                GL.Vertex4(t(i))
            Next
            GL.End()
            ' Sides: bottom and top corners in turn, closed by repeating the first pair.
            GL.Begin(BeginMode.QuadStrip)
            For i As Integer = 0 To 4
                GL.Vertex4(b(i Mod 4))
                GL.Vertex4(t(i Mod 4))
            Next
            GL.End()
        End If

        GL.Disable(EnableCap.Blend)
    End Sub
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return isValid_
        End Get
    End Property
    ' Valid when no two of the eight corners coincide.
    Protected Overrides Function Init() As Boolean
        For i As Integer = 0 To 7
            For j As Integer = i + 1 To 7
                If _P(i) = _P(j) Then Return False
            Next
        Next
        Return True
    End Function
End Class

' Describes a triangular prism by six corner points and draws it with OpenGL immediate mode. P1,
' P2, P3 form one end triangle and P4, P5, P6 the other, with P1–P4, P2–P5 and P3–P6 as the side
' edges. The constructor stores the points before calling Init, which checks only that no two
' corners coincide, and keeps the result for IsValid. Draw renders black outlines in one of two
' ways chosen by Ibor and, when IsFaces is set, alpha-blended faces in Color.
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL

Public Class Prizm
    Inherits BorderFaceFigure

    ''' <summary>
    ''' Corners of the prism, paired by index across the two ends (P1 with P4, P2 with P5, P3 with
    ''' P6) to form the side edges.
    ''' </summary>
    Private _P1 As Vector4
    Private _P2 As Vector4
    Private _P3 As Vector4
    Private _P4 As Vector4
    Private _P5 As Vector4
    Private _P6 As Vector4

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
    Public Property P4() As Vector4
        Get
            Return _P4
        End Get
        Set(ByVal value As Vector4)
            _P4 = value
        End Set
    End Property
    Public Property P5() As Vector4
        Get
            Return _P5
        End Get
        Set(ByVal value As Vector4)
            _P5 = value
        End Set
    End Property
    Public Property P6() As Vector4
        Get
            Return _P6
        End Get
        Set(ByVal value As Vector4)
            _P6 = value
        End Set
    End Property

    ''' <summary>
    ''' The points must be assigned before Init runs, since Init reads them through the properties.
    ''' The flags and color are also assigned here, with the System.Drawing color converted to
    ''' Color4.
    ''' </summary>
    Public Sub New(ByVal p1 As Vector4, ByVal p2 As Vector4, ByVal p3 As Vector4,
                   ByVal p4 As Vector4, ByVal p5 As Vector4,
                   ByVal p6 As Vector4, ByVal clr As Drawing.Color, ByVal isBorders As Boolean,
                   ByVal isFaces As Boolean,
                   Optional ByVal lineWidth As Double = 1, Optional ByVal Name As String = Nothing)
        MyBase.New(clr, isBorders, isFaces, lineWidth, Name)
        Me.P1 = p1
        Me.P2 = p2
        Me.P3 = p3
        Me.P4 = p4
        Me.P5 = p5
        Me.P6 = p6
        Me.IsBorders = isBorders
        Me.IsFaces = isFaces
        Me.Color = CType(clr, Color4)
        isValid_ = Init()
    End Sub

    Public Overrides Sub Draw()
        ' A disabled figure returns before any GL state is changed.
        If Not IsEnable Then Exit Sub

        ' Source-alpha blending lets a translucent Color show what lies behind the faces. It is
        ' switched off again at the end of Draw.
        GL.Enable(EnableCap.Blend)
        GL.BlendFunc(BlendingFactor.SrcAlpha, BlendingFactor.OneMinusSrcAlpha)

        ' чертим контуры
        If (IsBorders And Ibor = 0) Then

            ' Mode Ibor = 0. In VB the comparison binds before And, so this branch runs when
            ' IsBorders is set and Ibor is 0. Both end triangles are drawn as closed loops and the
            ' side edges as separate segments.
            GL.LineWidth(CSng(Me.LineWidth))
            GL.Enable(EnableCap.LineSmooth)
            GL.Color4(Color4.Black)
            ' Triangle
            GL.Begin(BeginMode.LineLoop)

            GL.Vertex4(P5)
            GL.Vertex4(P6)
            GL.Vertex4(P4)
            GL.End()
            ' Triangle
            GL.Begin(BeginMode.LineLoop)

            GL.Vertex4(P1)
            GL.Vertex4(P2)
            GL.Vertex4(P3)
            GL.End()

            ' Lines
            GL.Begin(BeginMode.Lines)

            ' Lines mode pairs consecutive vertices, so these six make the segments P1–P4, P2–P5
            ' and P3–P6.
            GL.Vertex4(P1)
            GL.Vertex4(P4)
            GL.Vertex4(P2)
            GL.Vertex4(P5)
            GL.Vertex4(P3)
            GL.Vertex4(P6)


            GL.End()

            'возвращение нормальной толщины при отрисовки в стандартные контурах
            GL.LineWidth(1)


        End If
        ' контура с учётом проекции
        If (IsBorders And Ibor = 1) Then

            ' Mode Ibor = 1 draws the P1–P2–P3 end, closed by repeating P1, and no side edges.
            ' Each edge of the P4–P6 end is drawn only when its coordinate test passes.
            GL.LineWidth(CSng(Me.LineWidth))
            GL.Enable(EnableCap.LineSmooth)
            GL.Begin(BeginMode.LineStrip)
            GL.Color4(Color4.Black)
            GL.Vertex4(P1)
            GL.Vertex4(P2)
            GL.Vertex4(P3)
            GL.Vertex4(P1)
            GL.End()
            GL.Begin(BeginMode.Lines)
            ' P5.Z = P6.Z
            If P5.Z = P6.Z Then
                GL.Vertex4(P5)
                GL.Vertex4(P6)
            End If
            ' P5.Z <> P6.Z & P5.Y <> P6.Y & |P5.X - P6.X| > 0.1
            If P5.Z <> P6.Z And P5.Y <> P6.Y And Math.Abs(P5.X - P6.X) > 0.1 Then

                ' For example, P5 = (0,0,1) and P6 = (2,1,2) differ in Z and Y, and |0 − 2| = 2 >
                ' 0.1, so the edge is drawn. The equal-Z test above and this one exclude each
                ' other, so the segment is emitted at most once.
                GL.Vertex4(P5)
                GL.Vertex4(P6)

            End If
            'P4.Z=P5.Z
            If P4.Z = P5.Z Then
                GL.Vertex4(P4)
                GL.Vertex4(P5)
            End If
            ' For edges from P4, the tolerance is on Y and the inequality is on X, the reverse of
            ' the P5–P6 test.
            If P4.Z <> P5.Z And P4.X <> P5.X And Math.Abs(P4.Y - P5.Y) > 0.1 Then
                GL.Vertex4(P4)
                GL.Vertex4(P5)
            End If

            'P4.Z=P6.Z
            If P4.Z = P6.Z Then
                GL.Vertex4(P4)
                GL.Vertex4(P6)
            End If
            If P4.Z <> P6.Z And P4.X <> P6.X And Math.Abs(P4.Y - P6.Y) > 0.1 Then
                GL.Vertex4(P4)
                GL.Vertex4(P6)
            End If
            GL.End()

            'возвращение нормальной толщины при отрисовки в стандартные контурах
            GL.LineWidth(1)


        End If
        ' Грани
        If Me.IsFaces Then
            ' Triangles
            GL.Color4(Me.Color)
            GL.Begin(BeginMode.Triangles)

            ' Six vertices in Triangles mode make exactly two triangles: the two ends of the
            ' prism.
            GL.Vertex4(P1)
            GL.Vertex4(P2)
            GL.Vertex4(P3)
            GL.Vertex4(P4)
            GL.Vertex4(P5)
            GL.Vertex4(P6)


            GL.End()


            ' Quad Strip
            GL.Color4(Me.Color)
            GL.Begin(BeginMode.QuadStrip)


            ' QuadStrip takes vertices in pairs, so these eight give three quads: (P1,P4,P2,P5),
            ' (P2,P5,P3,P6) and (P3,P6,P1,P4). Repeating P1 and P4 closes the side wall.
            GL.Vertex4(P1)
            GL.Vertex4(P4)
            GL.Vertex4(P2)
            GL.Vertex4(P5)
            GL.Vertex4(P3)
            GL.Vertex4(P6)
            GL.Vertex4(P1)
            GL.Vertex4(P4)

            GL.End()

        End If


        GL.Disable(EnableCap.Blend)
    End Sub
    ''' <summary>
    ''' Holds the result of Init from construction. It is not recomputed when points change through
    ''' the setters.
    ''' </summary>
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return isValid_
        End Get
    End Property
    Protected Overrides Function Init() As Boolean
        ' Only indices 0 to 5 are filled and compared.
        Dim v(8) As Vector4
        v(0) = P1
        v(1) = P2
        v(2) = P3
        v(3) = P4
        v(4) = P5
        v(5) = P6


        For i As Integer = 0 To 5 'index

            For j As Integer = i + 1 To 5 ' indexing to the end  

                ' Vector4 equality compares all four components exactly, so corners that differ by
                ' any amount count as distinct. The loops check 15 pairs, and any match makes the
                ' prism invalid.
                If v(i) = v(j) Then Return False

            Next
        Next

        Return True
    End Function
End Class

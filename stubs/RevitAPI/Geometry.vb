' Stand-in for the Revit host's API (Autodesk.Revit.DB geometry), written for this project:
' points, lines, arcs, planes and curve lists in feet, as the MelvoNor add-in builds them.
Namespace Autodesk.Revit.DB

    ''' <summary>
    ''' XYZ arithmetic carries the geometry: lines keep a normalized direction, planes derive their
    ''' X and Y axes from the normal, and arcs compute end points along those axes.
    ''' </summary>
    Public Class XYZ
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub
        Public Shared ReadOnly Property Zero As New XYZ(0, 0, 0)
        Public Shared ReadOnly Property BasisX As New XYZ(1, 0, 0)
        Public Shared ReadOnly Property BasisY As New XYZ(0, 1, 0)
        Public Shared ReadOnly Property BasisZ As New XYZ(0, 0, 1)
        Public Shared Operator +(a As XYZ, b As XYZ) As XYZ
            Return New XYZ(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator
        Public Shared Operator -(a As XYZ, b As XYZ) As XYZ
            Return New XYZ(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Operator
        Public Shared Operator *(a As XYZ, d As Double) As XYZ
            Return New XYZ(a.X * d, a.Y * d, a.Z * d)
        End Operator
        Public Function DotProduct(source As XYZ) As Double
            Return X * source.X + Y * source.Y + Z * source.Z
        End Function
        Public Function CrossProduct(source As XYZ) As XYZ
            Return New XYZ(Y * source.Z - Z * source.Y, Z * source.X - X * source.Z, X * source.Y - Y * source.X)
        End Function
        Public Function DistanceTo(source As XYZ) As Double
            Return Math.Sqrt((Me - source).DotProduct(Me - source))
        End Function
        Public Function Normalize() As XYZ
            Return Me * (1 / DistanceTo(Zero))
        End Function
    End Class

    Public MustInherit Class Curve
        ''' <summary>0 gives the start point, 1 the end point.</summary>
        Public MustOverride Function GetEndPoint(index As Integer) As XYZ
    End Class

    Public Class Line
        Inherits Curve
        Public ReadOnly Property Origin As XYZ
        Public ReadOnly Property Direction As XYZ
        Public ReadOnly Property IsBound As Boolean
        Private _end As XYZ

        ''' <summary>The segment from p1 to p2; the two points must differ.</summary>
        Public Shared Function CreateBound(endpoint1 As XYZ, endpoint2 As XYZ) As Line
            ' Segments down to 1e-9 ft pass in this stub, while Revit rejects any shorter than
            ' Application.ShortCurveTolerance.
            If endpoint1.DistanceTo(endpoint2) < 0.000000001 Then Throw New ArgumentException("Curve length is too small.")
            Return New Line(endpoint1, (endpoint2 - endpoint1).Normalize(), True) With {._end = endpoint2}
        End Function

        ''' <summary>The infinite line through origin along direction.</summary>
        Public Shared Function CreateUnbound(origin As XYZ, direction As XYZ) As Line
            Return New Line(origin, direction.Normalize(), False)
        End Function

        Private Sub New(origin As XYZ, direction As XYZ, bound As Boolean)
            Me.Origin = origin
            Me.Direction = direction
            IsBound = bound
        End Sub

        Public Overrides Function GetEndPoint(index As Integer) As XYZ
            If Not IsBound Then Throw New InvalidOperationException("An unbound line has no end points.")
            ' Any index other than 0 gives the end point in this stub, while Revit throws for an
            ' index outside 0 and 1.
            Return If(index = 0, Origin, _end)
        End Function
    End Class

    Public Class Plane
        Public ReadOnly Property Origin As XYZ
        Public ReadOnly Property Normal As XYZ
        Public ReadOnly Property XVec As XYZ
        Public ReadOnly Property YVec As XYZ
        Public Shared Function CreateByNormalAndOrigin(normal As XYZ, origin As XYZ) As Plane
            Return New Plane(normal.Normalize(), origin)
        End Function
        Private Sub New(normal As XYZ, origin As XYZ)
            Me.Normal = normal
            Me.Origin = origin
            XVec = If(Math.Abs(normal.Z) > 0.999999, XYZ.BasisX, XYZ.BasisZ.CrossProduct(normal).Normalize())
            YVec = normal.CrossProduct(XVec)
        End Sub
    End Class

    ''' <summary>A circular arc in a plane, angles in radians from the plane's X axis.</summary>
    Public Class Arc
        Inherits Curve
        Public ReadOnly Property Center As XYZ
        Public ReadOnly Property Radius As Double
        Private ReadOnly _plane As Plane
        Private ReadOnly _start As Double
        Private ReadOnly _end As Double
        Public Shared Function Create(plane As Plane, radius As Double, startAngle As Double, endAngle As Double) As Arc
            Return New Arc(plane, radius, startAngle, endAngle)
        End Function
        Private Sub New(plane As Plane, radius As Double, startAngle As Double, endAngle As Double)
            _plane = plane
            Center = plane.Origin
            Me.Radius = radius
            _start = startAngle
            _end = endAngle
        End Sub
        Public Overrides Function GetEndPoint(index As Integer) As XYZ
            Dim a = If(index = 0, _start, _end)
            Return Center + _plane.XVec * (Radius * Math.Cos(a)) + _plane.YVec * (Radius * Math.Sin(a))
        End Function
    End Class

    Public Class CurveArray
        Inherits List(Of Curve)
        Public Sub Append(curve As Curve)
            Add(curve)
        End Sub
    End Class

    Public Class CurveArrArray
        Inherits List(Of CurveArray)
        Public Sub Append(curveArray As CurveArray)
            Add(curveArray)
        End Sub
    End Class

    Public Class CurveLoop
        Inherits List(Of Curve)
        Public Shared Function Create(curves As IList(Of Curve)) As CurveLoop
            Dim c As New CurveLoop
            ' This stub does not check that the curves join end to end, unlike Revit, which throws
            ' for curves that are not contiguous.
            c.AddRange(curves)
            Return c
        End Function
    End Class

End Namespace

' Stand-in for the Revit host's API (Autodesk.Revit.DB.Structure), written for this project: bar
' and hook types, rebar shapes and the bars that the MelvoNor add-in places in a host.
Namespace Autodesk.Revit.DB.Structure

    Public Enum StructuralType
        UnknownFraming
        Footing
    End Enum

    Public Enum RebarStyle
        Standard
    End Enum

    Public Enum RebarHookOrientation
        Right
        Left
    End Enum

    Public Enum RebarFreeFormValidationResult
        Success
    End Enum

    ''' <summary>A bar type; lengths in feet.</summary>
    Public Class RebarBarType
        Inherits Element
        Public Property BarDiameter As Double
        Public Property StandardBendDiameter As Double
        Public Property StandardHookBendDiameter As Double
        Public Shared Function Create(doc As Document) As RebarBarType
            Return doc.Add(New RebarBarType)
        End Function
    End Class

    Public Class RebarHookType
        Inherits Element
        ''' <summary>Radians.</summary>
        Public Property HookAngle As Double
        Public Property StraightLineMultiplier As Double
        Public Shared Function Create(doc As Document, angle As Double, multiplier As Double) As RebarHookType
            Return doc.Add(New RebarHookType With {.HookAngle = angle, .StraightLineMultiplier = multiplier})
        End Function
    End Class

    Public Class RebarShape
        Inherits Element
    End Class

    ''' <summary>A bar (or set of Quantity bars spread over ArrayLength feet) in a host.</summary>
    Public Class Rebar
        Inherits Element
        Public Property BarType As RebarBarType
        Public Property StartHookType As RebarHookType
        Public Property EndHookType As RebarHookType
        Public Property Shape As RebarShape
        Public Property Normal As XYZ
        ''' <summary>Centre line of one bar, in feet.</summary>
        Public Property Curves As New List(Of Curve)
        Public Property Quantity As Integer = 1
        Public Property ArrayLength As Double

        Public Function GetHostId() As ElementId
            Return Owner.Id
        End Function

        Public Function GetShapeDrivenAccessor() As RebarShapeDrivenAccessor
            Return New RebarShapeDrivenAccessor(Me)
        End Function

        Public Shared Function CreateFromCurves(doc As Document, style As RebarStyle, barType As RebarBarType, startHook As RebarHookType, endHook As RebarHookType, host As Element, norm As XYZ, curves As IList(Of Curve), startHookOrient As RebarHookOrientation, endHookOrient As RebarHookOrientation, useExistingShapeIfPossible As Boolean, createNewShape As Boolean) As Rebar
            Dim r = doc.Add(New Rebar With {.BarType = barType, .StartHookType = startHook, .EndHookType = endHook, .Normal = norm, .Owner = host})
            r.Curves.AddRange(curves)
            Return r
        End Function

        ''' <summary>A bar of the shape with its origin at the point; the shape's lengths are
        ''' set afterwards through its parameters.</summary>
        Public Shared Function CreateFromRebarShape(doc As Document, rebarShape As RebarShape, barType As RebarBarType, host As Element, origin As XYZ, xVec As XYZ, yVec As XYZ) As Rebar
            Dim r = doc.Add(New Rebar With {.BarType = barType, .Shape = rebarShape, .Normal = xVec.CrossProduct(yVec), .Owner = host})
            r.Curves.Add(Line.CreateBound(origin, origin + xVec))
            Return r
        End Function

        Public Shared Function CreateFreeForm(doc As Document, barType As RebarBarType, host As Element, curves As IList(Of CurveLoop), ByRef [error] As RebarFreeFormValidationResult) As Rebar
            Dim r = doc.Add(New Rebar With {.BarType = barType, .Owner = host})
            For Each c In curves
                r.Curves.AddRange(c)
            Next
            [error] = RebarFreeFormValidationResult.Success
            Return r
        End Function
    End Class

    Public Class RebarShapeDrivenAccessor
        Private ReadOnly _rebar As Rebar
        Friend Sub New(rebar As Rebar)
            _rebar = rebar
        End Sub
        ''' <summary>numberOfBarPositions bars spread over arrayLength feet along the normal.</summary>
        Public Sub SetLayoutAsFixedNumber(numberOfBarPositions As Integer, arrayLength As Double, barsOnNormalSide As Boolean, includeFirstBar As Boolean, includeLastBar As Boolean)
            _rebar.Quantity = numberOfBarPositions
            _rebar.ArrayLength = arrayLength
        End Sub
    End Class

End Namespace

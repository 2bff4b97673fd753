' Stand-in for the Revit host's API (Autodesk.Revit.DB utilities), written for this project:
' mirroring and rotating placed instances, joining geometry, adaptive components.
Namespace Autodesk.Revit.DB

    Public Class ElementTransformUtils

        ''' <summary>Places a mirrored copy of a placed instance; the original stays.</summary>
        Public Shared Sub MirrorElement(document As Document, elementToMirror As ElementId, plane As Plane)
            Dim src = DirectCast(document.GetElement(elementToMirror), FamilyInstance)
            Dim p = src.Location.Point
            Dim q = p - plane.Normal * (2 * (p - plane.Origin).DotProduct(plane.Normal))
            Dim copy = document.Add(New FamilyInstance(src.Symbol) With {.LevelId = src.LevelId, .Mirrored = Not src.Mirrored,
                .Location = New LocationPoint With {.Point = q, .Rotation = -src.Location.Rotation}})
            src.CopyParametersTo(copy)
        End Sub

        ''' <summary>Turns a placed instance about a vertical axis by angle radians, counterclockwise.</summary>
        Public Shared Sub RotateElement(document As Document, elementId As ElementId, axis As Line, angle As Double)
            Dim loc = DirectCast(document.GetElement(elementId), FamilyInstance).Location
            Dim d = loc.Point - axis.Origin
            ' Only the axis's origin is read here, so the instance always turns about the vertical
            ' through that point and keeps its height, unlike Revit's RotateElement, which turns
            ' the element about the given line in whatever direction that line points.
            loc.Point = New XYZ(axis.Origin.X + d.X * Math.Cos(angle) - d.Y * Math.Sin(angle), axis.Origin.Y + d.X * Math.Sin(angle) + d.Y * Math.Cos(angle), loc.Point.Z)
            loc.Rotation += angle
        End Sub

    End Class

    Public Class JoinGeometryUtils

        Public Shared Function AreElementsJoined(document As Document, firstElement As Element, secondElement As Element) As Boolean
            Return document.JoinedPairs.Any(Function(t) (t.Item1.Equals(firstElement.Id) AndAlso t.Item2.Equals(secondElement.Id)) OrElse (t.Item1.Equals(secondElement.Id) AndAlso t.Item2.Equals(firstElement.Id)))
        End Function

        Public Shared Sub JoinGeometry(document As Document, firstElement As Element, secondElement As Element)
            If AreElementsJoined(document, firstElement, secondElement) Then Throw New InvalidOperationException("The elements are already joined.")
            document.JoinedPairs.Add(Tuple.Create(firstElement.Id, secondElement.Id))
        End Sub

    End Class

    Public Class AdaptiveComponentInstanceUtils

        ''' <summary>An instance of an adaptive family with its placement points at the origin.</summary>
        Public Shared Function CreateAdaptiveComponentInstance(document As Document, familySymbol As FamilySymbol) As FamilyInstance
            Dim inst = document.Add(New FamilyInstance(familySymbol))
            For i = 1 To familySymbol.Family.PlacementPoints
                document.Add(New ReferencePoint With {.Owner = inst})
            Next
            Return inst
        End Function

        Public Shared Function GetInstancePlacementPointElementRefIds(famInst As FamilyInstance) As IList(Of ElementId)
            Return famInst.Doc.Elements.OfType(Of ReferencePoint)().Where(Function(p) p.Owner Is famInst).Select(Function(p) p.Id).ToList()
        End Function

    End Class

End Namespace

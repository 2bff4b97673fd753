' Stand-in for the Revit host's API (Autodesk.Revit.Creation), written for this project: placing
' family instances in a project and making extrusions in a family document.
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure

Namespace Autodesk.Revit.Creation

    Public Class Document
        Private ReadOnly _doc As Autodesk.Revit.DB.Document
        Friend Sub New(doc As Autodesk.Revit.DB.Document)
            _doc = doc
        End Sub

        ''' <summary>Places an instance of the type at the point on the level.</summary>
        Public Function NewFamilyInstance(location As XYZ, symbol As FamilySymbol, level As Level, structuralType As StructuralType) As FamilyInstance
            Return _doc.Add(New FamilyInstance(symbol) With {.Location = New LocationPoint With {.Point = location}, .LevelId = level.Id})
        End Function
    End Class

    Public Class FamilyItemFactory
        Private ReadOnly _doc As Autodesk.Revit.DB.Document
        Friend Sub New(doc As Autodesk.Revit.DB.Document)
            _doc = doc
        End Sub

        ''' <summary>Extrudes the closed profile on the sketch plane by [end] feet.</summary>
        Public Function NewExtrusion(isSolid As Boolean, profile As CurveArrArray, sketchPlane As SketchPlane, [end] As Double) As Extrusion
            Return _doc.Add(New Extrusion With {.IsSolid = isSolid, .Profile = profile, .SketchPlane = sketchPlane, .EndOffset = [end]})
        End Function
    End Class

End Namespace

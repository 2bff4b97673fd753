' Stand-in for the Revit host's API (Autodesk.Revit.DB elements), written for this project: the
' elements and parameters that the MelvoNor add-in creates, reads and changes, kept in memory.
Namespace Autodesk.Revit.DB

    Public Class Element
        Private ReadOnly _params As New Dictionary(Of String, Global.Autodesk.Revit.DB.Parameter)
        Private _name As String = ""
        Friend Doc As Document
        Friend CategoryName As String = ""
        ''' <summary>The element this one depends on: deleting that deletes this too.</summary>
        Friend Owner As Element

        Public Property Id As ElementId
            Get
                Return _id
            End Get
            Friend Set(value As ElementId)
                _id = value
            End Set
        End Property
        Private _id As ElementId

        Public Overridable Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        Public ReadOnly Property Document As Document
            Get
                Return Doc
            End Get
        End Property

        ''' <summary>A built-in parameter; every element of the stand-in has each of them.</summary>
        Public ReadOnly Property Parameter(parameterId As BuiltInParameter) As Global.Autodesk.Revit.DB.Parameter
            Get
                Return AddParameter(parameterId.ToString())
            End Get
        End Property

        ''' <summary>A shared parameter; every element of the stand-in has each of them.</summary>
        Public ReadOnly Property Parameter(guid As Guid) As Global.Autodesk.Revit.DB.Parameter
            Get
                Return AddParameter(guid.ToString())
            End Get
        End Property

        ''' <summary>A parameter by name, or Nothing when the element has none of that name.</summary>
        Public Function LookupParameter(name As String) As Global.Autodesk.Revit.DB.Parameter
            Dim p As Global.Autodesk.Revit.DB.Parameter = Nothing
            _params.TryGetValue(name, p)
            Return p
        End Function

        Friend Function AddParameter(name As String) As Global.Autodesk.Revit.DB.Parameter
            If Not _params.ContainsKey(name) Then _params(name) = New Global.Autodesk.Revit.DB.Parameter(name)
            Return _params(name)
        End Function

        Friend Sub CopyParametersTo(target As Element)
            For Each p In _params.Values
                target.AddParameter(p.Name).Value = p.Value
            Next
        End Sub

        ''' <summary>Elements that depend on this one (directly or through others).</summary>
        Public Function GetDependentElements(filter As ElementFilter) As IList(Of ElementId)
            Dim deps As New List(Of Element)
            Dim n = -1
            Do While n <> deps.Count
                n = deps.Count
                deps.AddRange(Doc.Elements.Where(Function(x) Not deps.Contains(x) AndAlso (x.Owner Is Me OrElse deps.Contains(x.Owner))).ToList())
            Loop
            Return deps.Where(Function(x) filter Is Nothing OrElse filter.PassesFilter(x)).Select(Function(x) x.Id).ToList()
        End Function
    End Class

    Public Class Parameter
        Public ReadOnly Property Name As String
        Friend Value As Object
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
        Public Function [Set](value As Double) As Boolean
            Me.Value = value
            Return True
        End Function
        Public Function [Set](value As String) As Boolean
            Me.Value = value
            Return True
        End Function
        Public Function [Set](value As ElementId) As Boolean
            Me.Value = value
            Return True
        End Function
        Public Function AsDouble() As Double
            Return If(TypeOf Value Is Double, CDbl(Value), 0.0)
        End Function
        Public Function AsString() As String
            Return TryCast(Value, String)
        End Function
        Public Function AsElementId() As ElementId
            Return TryCast(Value, ElementId)
        End Function
    End Class

    Public Class Color
        Public ReadOnly Property Red As Byte
        Public ReadOnly Property Green As Byte
        Public ReadOnly Property Blue As Byte
        Public Sub New(red As Byte, green As Byte, blue As Byte)
            Me.Red = red
            Me.Green = green
            Me.Blue = blue
        End Sub
    End Class

    Public Class Material
        Inherits Element
        Public Property Color As Color = New Color(128, 128, 128)
        Public Shared Function Create(document As Document, name As String) As ElementId
            Return document.Add(New Material With {.Name = name}).Id
        End Function
    End Class

    Public Class Level
        Inherits Element
        ''' <summary>Height above the project's zero, in feet.</summary>
        Public Property Elevation As Double
        Public Shared Function Create(document As Document, elevation As Double) As Level
            Dim n = document.Elements.OfType(Of Level)().Count() + 1
            Return document.Add(New Level With {.Elevation = elevation, .Name = "Уровень " & n})
        End Function
    End Class

    ''' <summary>A family loaded into a project.</summary>
    Public Class Family
        Inherits Element
        Friend ReadOnly FamilyDocument As Document
        Friend Sub New(familyDoc As Document)
            FamilyDocument = familyDoc
            CategoryName = familyDoc.FamilyCategory
        End Sub
        Friend ReadOnly Property InstanceParameters As List(Of String)
            Get
                Return FamilyDocument.FamilyParameters
            End Get
        End Property
        Friend ReadOnly Property PlacementPoints As Integer
            Get
                Return FamilyDocument.FamilyPlacementPoints
            End Get
        End Property
        Public Function GetFamilySymbolIds() As ISet(Of ElementId)
            Return New HashSet(Of ElementId)(Doc.Elements.OfType(Of FamilySymbol)().Where(Function(s) s.Family Is Me).Select(Function(s) s.Id))
        End Function
    End Class

    ''' <summary>A type of a loaded family.</summary>
    Public Class FamilySymbol
        Inherits Element
        Public ReadOnly Property IsActive As Boolean
        Public ReadOnly Property Family As Family
            Get
                Return DirectCast(Owner, Family)
            End Get
        End Property
        Public Sub Activate()
            _IsActive = True
        End Sub
        ''' <summary>A new type of the same family with this type's parameter values.</summary>
        Public Function Duplicate(name As String) As FamilySymbol
            Dim s = Doc.Add(New FamilySymbol With {.Name = name, .Owner = Owner, .CategoryName = CategoryName})
            CopyParametersTo(s)
            Return s
        End Function
    End Class

    Public Class LocationPoint
        Public Property Point As XYZ
        ''' <summary>Turn about the vertical axis, radians counterclockwise.</summary>
        Public Property Rotation As Double
    End Class

    ''' <summary>A placed family instance; its name is its type's name.</summary>
    Public Class FamilyInstance
        Inherits Element
        Public Property Symbol As FamilySymbol
        ''' <summary>Nothing for an adaptive component, which its placement points locate.</summary>
        Public Property Location As LocationPoint
        Public Property LevelId As ElementId
        Public Property Mirrored As Boolean

        Friend Sub New(type As FamilySymbol)
            Symbol = type
            Owner = type
            CategoryName = type.CategoryName
            For Each p In type.Family.InstanceParameters
                AddParameter(p)
            Next
        End Sub

        Public Overrides Property Name As String
            Get
                Return Symbol.Name
            End Get
            Set(value As String)
                Throw New InvalidOperationException("An instance takes the name of its type.")
            End Set
        End Property

        Public Function GetTypeId() As ElementId
            Return Symbol.Id
        End Function

        Public Function ChangeTypeId(typeId As ElementId) As ElementId
            Symbol = DirectCast(Doc.GetElement(typeId), FamilySymbol)
            Owner = Symbol
            Return Id
        End Function
    End Class

    ''' <summary>A point of a family instance, e.g. an adaptive placement point.</summary>
    Public Class ReferencePoint
        Inherits Element
        Public Property Position As XYZ = XYZ.Zero
    End Class

    Public Class SketchPlane
        Inherits Element
        Private _plane As Plane
        Public Shared Function Create(document As Document, plane As Plane) As SketchPlane
            Return document.Add(New SketchPlane With {._plane = plane})
        End Function
        Public Function GetPlane() As Plane
            Return _plane
        End Function
    End Class

    ''' <summary>A solid (or void) made by extruding a profile up from its sketch plane.</summary>
    Public Class Extrusion
        Inherits Element
        Public Property IsSolid As Boolean
        Public Property Profile As CurveArrArray
        Public Property SketchPlane As SketchPlane
        ''' <summary>Height of the extrusion above its sketch plane, in feet.</summary>
        Public Property EndOffset As Double
    End Class

End Namespace

' Stand-in for the Revit host's API (Autodesk.Revit.DB: Document, Transaction, element
' collection), written for this project: a document keeps in memory every element that the
' MelvoNor add-in creates, so that a run's result can be read back.
'
' The stand-in's family file (.rfa) is plain text, one "Key=value" a line:
'   Category=OST_StructuralFoundation   the family's category (OST_Rebar makes a rebar shape family)
'   Parameter=Name                      an instance parameter of the family
'   TypeParameter=Name                  a type parameter of the family
'   PlacementPoints=8                   adaptive placement points of each instance
'   Type=Name                           a type; a family without one gets a type named as the family
' Document.SaveAs writes a family document in the same form (its geometry stays in memory).
Imports System.IO

Namespace Autodesk.Revit.DB

    Public Enum BuiltInCategory
        OST_StructuralFoundation
    End Enum

    Public Enum BuiltInParameter
        ALL_MODEL_INSTANCE_COMMENTS
        MATERIAL_ID_PARAM
        REBAR_SHAPE_PARAM_H
        REBAR_SHAPE_PARAM_DIST
    End Enum

    Public Class ElementId
        Public ReadOnly Property IntegerValue As Integer
        Public Sub New(id As Integer)
            IntegerValue = id
        End Sub
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is ElementId AndAlso DirectCast(obj, ElementId).IntegerValue = IntegerValue
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return IntegerValue
        End Function
    End Class

    ''' <summary>The elements selected when a command starts.</summary>
    Public Class ElementSet
        Inherits List(Of Element)
    End Class

    Public Class Document
        Private ReadOnly _elements As New List(Of Element)
        Private _nextId As Integer = 1
        Friend ReadOnly JoinedPairs As New List(Of Tuple(Of ElementId, ElementId))
        ' What a family document defines (read from its file, copied to the family it loads as).
        Friend FamilyCategory As String = ""
        Friend ReadOnly FamilyParameters As New List(Of String)
        Friend ReadOnly FamilyTypeParameters As New List(Of String)
        Friend ReadOnly FamilyTypes As New List(Of String)
        Friend FamilyPlacementPoints As Integer

        Public ReadOnly Property Application As Autodesk.Revit.ApplicationServices.Application
        Public ReadOnly Property PathName As String = ""
        Public ReadOnly Property Create As Autodesk.Revit.Creation.Document
        Public ReadOnly Property FamilyCreate As Autodesk.Revit.Creation.FamilyItemFactory

        ''' <summary>A new, empty project document.</summary>
        Public Sub New(app As Autodesk.Revit.ApplicationServices.Application)
            Application = app
            Create = New Autodesk.Revit.Creation.Document(Me)
        End Sub

        ''' <summary>A family document read from a stand-in family file.</summary>
        Friend Sub New(app As Autodesk.Revit.ApplicationServices.Application, fileName As String)
            Me.New(app)
            FamilyCreate = New Autodesk.Revit.Creation.FamilyItemFactory(Me)
            _PathName = LocalPath(fileName)
            For Each line In File.ReadAllLines(PathName)
                Dim k = line.IndexOf("="c)
                If k < 0 Then Continue For
                Dim value = line.Substring(k + 1).Trim()
                Select Case line.Substring(0, k).Trim()
                    Case "Category" : FamilyCategory = value
                    Case "Parameter" : FamilyParameters.Add(value)
                    Case "TypeParameter" : FamilyTypeParameters.Add(value)
                    Case "Type" : FamilyTypes.Add(value)
                    Case "PlacementPoints" : FamilyPlacementPoints = CInt(value)
                End Select
            Next
        End Sub

        ''' <summary>The host takes Windows paths; here a backslash separates folders too.</summary>
        Friend Shared Function LocalPath(fileName As String) As String
            Return fileName.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary>The file name without folder and extension.</summary>
        Public ReadOnly Property Title As String
            Get
                Return Path.GetFileNameWithoutExtension(PathName)
            End Get
        End Property

        Friend ReadOnly Property Elements As List(Of Element)
            Get
                Return _elements
            End Get
        End Property

        Friend Function Add(Of T As Element)(e As T) As T
            e.Id = New ElementId(_nextId)
            _nextId += 1
            e.Doc = Me
            _elements.Add(e)
            Return e
        End Function

        ''' <summary>The id the next new element gets (transactions roll back from it).</summary>
        Friend ReadOnly Property NextId As Integer
            Get
                Return _nextId
            End Get
        End Property

        Public Function GetElement(id As ElementId) As Element
            If id Is Nothing Then Return Nothing
            Return _elements.FirstOrDefault(Function(e) e.Id.Equals(id))
        End Function

        ''' <summary>Deletes the element and every element that depends on it.</summary>
        Public Function Delete(elementId As ElementId) As ICollection(Of ElementId)
            Dim gone As New List(Of Element)
            Dim e = GetElement(elementId)
            If e IsNot Nothing Then gone.Add(e)
            Dim n = 0
            Do While n <> gone.Count
                n = gone.Count
                gone.AddRange(_elements.Where(Function(x) Not gone.Contains(x) AndAlso gone.Contains(x.Owner)).ToList())
            Loop
            For Each x In gone
                _elements.Remove(x)
            Next
            Return gone.Select(Function(x) x.Id).ToList()
        End Function

        ''' <summary>The stand-in derives nothing from the elements, so nothing is recomputed.</summary>
        Public Sub Regenerate()
        End Sub

        ''' <summary>Loads a family file into this project. False when the file is missing or a
        ''' family of that name is already loaded.</summary>
        Public Function LoadFamily(filename As String, ByRef family As Family) As Boolean
            family = Nothing
            filename = LocalPath(filename)
            Dim name = Path.GetFileNameWithoutExtension(filename)
            If Not File.Exists(filename) OrElse _elements.OfType(Of Family)().Any(Function(f) f.Name = name) Then Return False
            family = New Document(Application, filename).LoadFamily(Me)
            Return True
        End Function

        ''' <summary>Loads this family document into a project as a family with its types.</summary>
        Public Function LoadFamily(targetDocument As Document) As Family
            Dim fam = targetDocument.Add(New Family(Me) With {.Name = Title})
            If FamilyCategory = "OST_Rebar" Then
                targetDocument.Add(New [Structure].RebarShape With {.Name = Title, .Owner = fam})
                Return fam
            End If
            Dim types = If(FamilyTypes.Count = 0, New List(Of String) From {Title}, FamilyTypes)
            For Each t In types
                Dim s = targetDocument.Add(New FamilySymbol With {.Name = t, .Owner = fam, .CategoryName = FamilyCategory})
                For Each p In FamilyTypeParameters
                    s.AddParameter(p)
                Next
            Next
            Return fam
        End Function

        ''' <summary>The family document a family was loaded from.</summary>
        Public Function EditFamily(loadedFamily As Family) As Document
            Return loadedFamily.FamilyDocument
        End Function

        ''' <summary>Writes the family document as a stand-in family file.</summary>
        Public Sub SaveAs(filepath As String)
            filepath = LocalPath(filepath)
            If File.Exists(filepath) Then Throw New InvalidOperationException("The file already exists: " & filepath)
            Dim lines As New List(Of String) From {"Category=" & FamilyCategory}
            lines.AddRange(FamilyParameters.Select(Function(p) "Parameter=" & p))
            lines.AddRange(FamilyTypeParameters.Select(Function(p) "TypeParameter=" & p))
            If FamilyPlacementPoints > 0 Then lines.Add("PlacementPoints=" & FamilyPlacementPoints)
            lines.AddRange(FamilyTypes.Select(Function(t) "Type=" & t))
            File.WriteAllLines(filepath, lines)
            _PathName = filepath
        End Sub

        Public Function Close() As Boolean
            Return True
        End Function

        Public Function Close(saveModified As Boolean) As Boolean
            Return True
        End Function
    End Class

    Public Class Transaction
        Implements IDisposable
        Private ReadOnly _doc As Document
        Private _firstId As Integer = -1
        Public Property Name As String

        Public Sub New(document As Document)
            _doc = document
        End Sub
        Public Sub New(document As Document, name As String)
            _doc = document
            Me.Name = name
        End Sub

        Public Sub Start()
            _firstId = _doc.NextId
        End Sub
        Public Sub Start(transactionName As String)
            Name = transactionName
            Start()
        End Sub
        Public Sub Commit()
            _firstId = -1
        End Sub

        ''' <summary>A transaction left uncommitted removes the elements it created.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If _firstId < 0 Then Return
            _doc.Elements.RemoveAll(Function(e) e.Id.IntegerValue >= _firstId)
            _firstId = -1
        End Sub
    End Class

    Public MustInherit Class ElementFilter
        Public MustOverride Function PassesFilter(element As Element) As Boolean
    End Class

    Public Class ElementClassFilter
        Inherits ElementFilter
        Private ReadOnly _type As Type
        Public Sub New(type As Type)
            _type = type
        End Sub
        Public Overrides Function PassesFilter(element As Element) As Boolean
            Return _type.IsInstanceOfType(element)
        End Function
    End Class

    ''' <summary>The document's elements that pass every filter applied so far.</summary>
    Public Class FilteredElementCollector
        Implements IEnumerable(Of Element)
        Private ReadOnly _doc As Document
        Private ReadOnly _filters As New List(Of Func(Of Element, Boolean))

        Public Sub New(document As Document)
            _doc = document
        End Sub

        Public Function OfClass(type As Type) As FilteredElementCollector
            _filters.Add(Function(e) type.IsInstanceOfType(e))
            Return Me
        End Function

        Public Function OfCategory(category As BuiltInCategory) As FilteredElementCollector
            _filters.Add(Function(e) e.CategoryName = category.ToString())
            Return Me
        End Function

        Public Function ToElements() As IList(Of Element)
            Return _doc.Elements.Where(Function(e) _filters.All(Function(f) f(e))).ToList()
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Element) Implements IEnumerable(Of Element).GetEnumerator
            Return ToElements().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Module ElementEnumerableExtensions
        ''' <summary>The elements of a query over a collector, as a list.</summary>
        <Runtime.CompilerServices.Extension>
        Public Function ToElements(elements As IEnumerable(Of Element)) As IList(Of Element)
            Return elements.ToList()
        End Function
    End Module

End Namespace

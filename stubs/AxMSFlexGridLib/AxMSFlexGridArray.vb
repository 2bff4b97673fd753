' Replaces the VB upgrade's control array of MSFlexGrid controls (AxMSFlexGridArray.AxMSFlexGridArray):
' holds the grids by index and raises their events with the grid as sender, so a handler of
' the array finds the grid's index with GetIndex.
Imports System.ComponentModel
Imports AxMSFlexGridLib

Namespace AxMSFlexGridArray

    Public Class AxMSFlexGridArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly items As New SortedDictionary(Of Short, AxMSFlexGrid)

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event RowColChange As EventHandler
        Public Event Enter As EventHandler
        Public Event KeyPressEvent As DMSFlexGridEvents_KeyPressEventHandler
        Public Event MouseDownEvent As DMSFlexGridEvents_MouseDownEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As AxMSFlexGrid, ByVal index As Short)
            ' Setting an index that already holds a grid unhooks that grid first, so its events
            ' stop reaching the array. A grid set at two indexes is hooked twice, so each of its
            ' events is raised twice.
            If items.ContainsKey(index) Then Unhook(items(index))
            items(index) = o
            AddHandler o.ClickEvent, AddressOf OnClickEvent
            AddHandler o.DblClick, AddressOf OnDblClick
            AddHandler o.RowColChange, AddressOf OnRowColChange
            AddHandler o.Enter, AddressOf OnEnter
            AddHandler o.KeyPressEvent, AddressOf OnKeyPressEvent
            AddHandler o.MouseDownEvent, AddressOf OnMouseDownEvent
        End Sub

        Public Function GetIndex(ByVal o As AxMSFlexGrid) As Short
            For Each kv In items
                If kv.Value Is o Then Return kv.Key
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal index As Short) As AxMSFlexGrid
            Get
                Return items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(items.Count)
            End Get
        End Property

        Public Function LBound() As Short
            Return If(items.Count = 0, 0S, items.Keys.First())
        End Function

        Public Function UBound() As Short
            Return If(items.Count = 0, -1S, items.Keys.Last())
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub Unhook(ByVal o As AxMSFlexGrid)
            RemoveHandler o.ClickEvent, AddressOf OnClickEvent
            RemoveHandler o.DblClick, AddressOf OnDblClick
            RemoveHandler o.RowColChange, AddressOf OnRowColChange
            RemoveHandler o.Enter, AddressOf OnEnter
            RemoveHandler o.KeyPressEvent, AddressOf OnKeyPressEvent
            RemoveHandler o.MouseDownEvent, AddressOf OnMouseDownEvent
        End Sub

        Private Sub OnClickEvent(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ClickEvent(sender, e)
        End Sub

        Private Sub OnDblClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent DblClick(sender, e)
        End Sub

        Private Sub OnRowColChange(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent RowColChange(sender, e)
        End Sub

        Private Sub OnEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub

        Private Sub OnKeyPressEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)
            RaiseEvent KeyPressEvent(sender, e)
        End Sub

        Private Sub OnMouseDownEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseDownEvent)
            RaiseEvent MouseDownEvent(sender, e)
        End Sub
    End Class
End Namespace

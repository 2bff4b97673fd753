' Replacement of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), written for this
' project from its callers: the base of the control arrays. An array holds controls by Short index
' (SetIndex/GetIndex, Item), and every event that the array type declares is raised when the same
' event of one of its controls fires, with that control as sender.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.ExceptionServices

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray
        Inherits Component
        Implements ISupportInitialize, IEnumerable

        Private ReadOnly controls As New SortedList(Of Short, Object)

        Protected Sub New()
        End Sub

        Protected Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Function BaseGetItem(Index As Short) As Object
            Return controls(Index)
        End Function

        Public Function GetIndex(o As Object) As Short
            For Each kv In controls
                If kv.Value Is o Then Return kv.Key
            Next
            Throw New ArgumentException("The object is not an element of this control array.")
        End Function

        Public Sub SetIndex(o As Object, Index As Short)
            controls(Index) = o
            HookEvents(o)
        End Sub

        Public Function Count() As Short
            Return CShort(controls.Count)
        End Function

        Public Function LBound() As Short
            If controls.Count = 0 Then Return 0
            Return controls.Keys(0)
        End Function

        Public Function UBound() As Short
            If controls.Count = 0 Then Return -1
            Return controls.Keys(controls.Count - 1)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return controls.Values.GetEnumerator()
        End Function

        ' Joins each event of this array type to the event of the same name on the control.
        Private Sub HookEvents(o As Object)
            For Each ev As EventInfo In Me.GetType().GetEvents()
                If Not GetType(BaseControlArray).IsAssignableFrom(ev.DeclaringType) Then Continue For
                Dim ctlEvent As EventInfo = o.GetType().GetEvent(ev.Name)
                If ctlEvent Is Nothing OrElse ctlEvent.EventHandlerType IsNot ev.EventHandlerType Then Continue For
                Dim fwd As New Forwarder(Me, ev)
                Dim raiseMethod As MethodInfo = GetType(Forwarder).GetMethod("Raise")
                ctlEvent.AddEventHandler(o, [Delegate].CreateDelegate(ctlEvent.EventHandlerType, fwd, raiseMethod))
            Next
        End Sub

        Private Class Forwarder
            Private ReadOnly owner As BaseControlArray
            Private ReadOnly backingField As FieldInfo

            Public Sub New(owner As BaseControlArray, ev As EventInfo)
                Me.owner = owner
                ' A VB event keeps its handlers in the private field <Name>Event of the declaring class.
                backingField = ev.DeclaringType.GetField(ev.Name & "Event", BindingFlags.Instance Or BindingFlags.NonPublic)
            End Sub

            Public Sub Raise(sender As Object, e As EventArgs)
                If backingField Is Nothing Then Return
                Dim handlers = TryCast(backingField.GetValue(owner), [Delegate])
                If handlers Is Nothing Then Return
                Try
                    handlers.DynamicInvoke(sender, e)
                Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
                    ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                End Try
            End Sub
        End Class
    End Class

    ' Arrays of Windows Forms controls: the events that any control raises.
    Public MustInherit Class ControlArrayBase(Of T As Class)
        Inherits BaseControlArray

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event TextChanged As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event Validating As CancelEventHandler

        Protected Sub New()
        End Sub

        Protected Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Default Public ReadOnly Property Item(Index As Short) As T
            Get
                Return CType(BaseGetItem(Index), T)
            End Get
        End Property
    End Class

End Namespace

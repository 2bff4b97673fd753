' Replacement of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), written for this
' project from its callers: the control arrays that the designers create. Each raises the events it
' declares (and those of ControlArrayBase) with the element as sender; GetIndex gives its index.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class TextBoxArray
        Inherits ControlArrayBase(Of TextBox)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArrayBase(Of Label)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArrayBase(Of Button)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits ControlArrayBase(Of RadioButton)
        ''' <summary>
        ''' Handlers of an array get only the events declared on it and in ControlArrayBase, and
        ''' only where the element's event of that name has the same handler type. The library's
        ''' control arrays declare the element's other events as well.
        ''' </summary>
        Public Event CheckedChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits ControlArrayBase(Of CheckBox)
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits ControlArrayBase(Of ComboBox)
        Public Event SelectedIndexChanged As EventHandler
        Public Event DropDown As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits ControlArrayBase(Of PictureBox)
        Public Event Paint As PaintEventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class PanelArray
        Inherits ControlArrayBase(Of Panel)
        Public Event Paint As PaintEventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits ControlArrayBase(Of GroupBox)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ''' <summary>
    ''' This array derives from BaseControlArray directly, so its handlers get only Click,
    ''' DoubleClick and CheckedChanged, not the ControlArrayBase events such as MouseDown.
    ''' </summary>
    Public Class ToolStripMenuItemArray
        Inherits BaseControlArray
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event CheckedChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Default Public ReadOnly Property Item(Index As Short) As ToolStripMenuItem
            Get
                Return CType(BaseGetItem(Index), ToolStripMenuItem)
            End Get
        End Property
    End Class

    Public Class TimerArray
        Inherits BaseControlArray
        Public Event Tick As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Default Public ReadOnly Property Item(Index As Short) As System.Windows.Forms.Timer
            Get
                Return CType(BaseGetItem(Index), System.Windows.Forms.Timer)
            End Get
        End Property
    End Class

End Namespace

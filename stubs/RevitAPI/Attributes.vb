' Stand-in for the Revit host's API (Autodesk.Revit.Attributes), written for this project: only
' the attributes that the MelvoNor add-in puts on its command.
Namespace Autodesk.Revit.Attributes

    Public Enum TransactionMode
        Manual
    End Enum

    Public Enum RegenerationOption
        Manual
    End Enum

    Public Enum JournalingMode
        NoCommandData
    End Enum

    ''' <summary>How the host wraps the command in transactions.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class TransactionAttribute
        Inherits Attribute
        Public ReadOnly Property Mode As TransactionMode
        Public Sub New(mode As TransactionMode)
            Me.Mode = mode
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class RegenerationAttribute
        Inherits Attribute
        Public ReadOnly Property [Option] As RegenerationOption
        Public Sub New([option] As RegenerationOption)
            Me.Option = [option]
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class JournalingAttribute
        Inherits Attribute
        Public ReadOnly Property Mode As JournalingMode
        Public Sub New(mode As JournalingMode)
            Me.Mode = mode
        End Sub
    End Class

End Namespace

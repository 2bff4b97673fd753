' Stand-in for the Revit host's API (Autodesk.Revit.UI), written for this project: what an
' external command receives from the host, and the host's message dialog.
Imports Autodesk.Revit.DB

Namespace Autodesk.Revit.UI

    Public Enum Result
        Succeeded
    End Enum

    Public Interface IExternalCommand
        Function Execute(commandData As ExternalCommandData, ByRef message As String, elements As ElementSet) As Result
    End Interface

    ''' <summary>The document that is open in the host's window.</summary>
    Public Class UIDocument
        Public ReadOnly Property Document As Document
        Public Sub New(doc As Document)
            Document = doc
        End Sub
    End Class

    Public Class UIApplication
        Public ReadOnly Property ActiveUIDocument As UIDocument
        Public ReadOnly Property Application As Autodesk.Revit.ApplicationServices.Application
        Public Sub New(activeDocument As UIDocument)
            ActiveUIDocument = activeDocument
            Application = activeDocument.Document.Application
        End Sub
    End Class

    ''' <summary>What the host hands to IExternalCommand.Execute.</summary>
    Public Class ExternalCommandData
        Public ReadOnly Property Application As UIApplication
        Public Sub New(app As UIApplication)
            Application = app
        End Sub
    End Class

    Public Enum TaskDialogResult
        Close
    End Enum

    Public Class TaskDialog
        ''' <summary>Shows the message in a message box with one button.</summary>
        Public Shared Function Show(title As String, mainInstruction As String) As TaskDialogResult
            MessageBox.Show(mainInstruction, title)
            Return TaskDialogResult.Close
        End Function
    End Class

End Namespace

' Stand-in for the Revit host's API (Autodesk.Revit.ApplicationServices), written for this
' project: the application opens family files (see Document.vb for the stand-in's family file).
Namespace Autodesk.Revit.ApplicationServices

    Public Class Application

        ''' <summary>Opens a family file as a family document.</summary>
        Public Function OpenDocumentFile(fileName As String) As Autodesk.Revit.DB.Document
            Return New Autodesk.Revit.DB.Document(Me, fileName)
        End Function

    End Class

End Namespace

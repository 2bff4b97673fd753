Module Module1
    ''' <summary>
    ''' Set by the buttons of zast and zast1 while the command waits on them: 0 while waiting,
    ''' 1 when the import is to run, -1 when it is cancelled or stopped.
    ''' </summary>
    Public istatus As Integer
    ''' <summary>
    ''' True while zast1 waits for the material choice; only then does a chosen material colour
    ''' its row.
    ''' </summary>
    Public b_view As Boolean
    ''' <summary>
    ''' The names of the document's materials, and at the same index in list1 their colours.
    ''' </summary>
    Public list As New List(Of String)
    Public list1 As New List(Of Autodesk.Revit.DB.Color)
End Module

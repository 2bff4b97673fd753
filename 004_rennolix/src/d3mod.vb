''' <summary>
''' Notice of a running 3D export; Form1 closes it when the export to Revit is written.
''' </summary>
Public Class d3mod
End Class

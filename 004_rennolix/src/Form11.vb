''' <summary>
''' "Calculation running" notice. Form1 writes the number of the load combination into Label3,
''' shows the form for the run and closes it at the end; while it is visible Form1 ignores
''' further starts.
''' </summary>
Public Class Form11
End Class

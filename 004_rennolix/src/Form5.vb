''' <summary>
''' Holds Text1, which the settlement exchange in Form1 (form1.27.vb) marks while it waits for
''' the reply of the settlement program.
''' </summary>
Public Class Form5
End Class

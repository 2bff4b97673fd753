''' <summary>
''' Grid window; Form1 only closes it when the program ends.
''' </summary>
Public Class setka_
End Class

' Re-enables and shows the main form when this window closes, and copies the result grid's picture
' to the clipboard when an image is clicked.
Option Strict Off
Option Explicit On
Friend Class CoefficientsForm
	Inherits System.Windows.Forms.Form
	
	
	Private Sub CoefficientsForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Form1.Enabled = True
		Form1.Show()
	End Sub
	
	
	Private Sub Image4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image4.Click
		' Emptying the clipboard first leaves only the picture on it.
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetImage(ResultGrid.Picture)
	End Sub
End Class

Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Requests that other windows leave to the main window in Timer18Index: 12 from the karst
	''' form, which has put the pile coordinates of the current cap into Grid1 with the piles of
	''' the karst area taken out ("-"): the table opens as the coordinate table (Picture1) for the
	''' calculation of the variant; 13 when the karst form is closed; 900 when kust is resized
	''' (the form draws its picture again itself). The request is taken back (0), which ends the
	''' waits of the senders.
	''' </summary>
	Private Sub Timer18_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer18.Tick
		Timer18.Enabled = False
		If Timer18Index = 12 And Grid1.Visible = False Then Call Picture1_Click(Picture1, New System.EventArgs())
		Timer18Index = 0
	End Sub
End Class

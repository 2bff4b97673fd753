' Cycles a button's arrow icon through four directions based on the ones digit of CplIndex, then
' runs Command9's click handler. It also splits a slash-delimited sros entry into segments kept in
' fields.
Option Strict Off
Option Explicit On
Partial Friend Class MainForm2
	Inherits System.Windows.Forms.Form
	
	Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
		Dim oldImage As Image = Command11.Image
		' Takes the ones digit of CplIndex. For 24 the digit is 4, so the icon turns right and
		' CplIndex becomes 21, giving the cycle 1,2,3,4,1. Any other digit leaves the icon and
		' index unchanged.
		Select Case CplIndex - Fix(CplIndex / 10) * 10
			Case 4
				Command11.Image = Image.FromFile(sdir_ & "arw05rt.ico")
				CplIndex = CplIndex - 3
				
			Case 1
				Command11.Image = Image.FromFile(sdir_ & "arw05dn.ico")
				CplIndex = CplIndex + 1
				
			Case 2
				Command11.Image = Image.FromFile(sdir_ & "arw05lt.ico")
				CplIndex = CplIndex + 1
				
			Case 3
				Command11.Image = Image.FromFile(sdir_ & "arw05up.ico")
				CplIndex = CplIndex + 1
				
		End Select
		' Disposes the previous image only when a new one replaced it.
		If oldImage IsNot Nothing AndAlso oldImage IsNot Command11.Image Then oldImage.Dispose()
		Vc3Value = 555
		Command9_Click(Command9, New System.EventArgs())
	End Sub
	
	Private Sub priss()
		Dim sit As String
		Dim sc As String
		Dim c As Short
		Dim pcm As Short
		Dim st3 As String
		Dim st2 As String
		Dim st1 As String
		st1 = ""
		st2 = ""
		st3 = ""
		pcm = 1
		' Counts slashes to choose the segment. "a/b/c/d" gives st2 "b" and st3 "c", and text
		' after the third slash is dropped.
		For c = 1 To Len(sros(ipris, 32))
			sit = Mid(sros(ipris, 32), c, 1)
			If sit = "/" Then
				pcm = pcm + 1
			Else
				If pcm = 1 Then st1 = st1 & sit
				If pcm = 2 Then st2 = st2 & sit
				If pcm = 3 Then st3 = st3 & sit
			End If
		Next 
		sc = st1
		_secondSegment = st2
		_sdlText = st3
	End Sub
End Class

Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' "Добавить новую марку": a new cap row in the list under the name typed. The cap shown is
	''' stored first; the new one starts from the fields as they stand (prisvoenie) and is shown.
	''' </summary>
	Private Sub Command33_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command33.Click
		Dim s As String
		Dim n As Short
		s = Trim(InputBox("Марка ростверка", "Добавить новую марку"))
		If s = "" Then Exit Sub
		For n = 1 To PileGrid.Rows - 1
			If sros(n, 1) = s Then MsgBox("Марка " & s & " уже есть в списке.", MsgBoxStyle.Exclamation, "Ввод данных") : Exit Sub
		Next n
		If PileGrid.Rows > 999 Then MsgBox("Слишком много марок", vbCritical, "Ввод данных") : Exit Sub
		prisvoenie()
		Ms1ChangeIndex = 1
		PileGrid.Rows = PileGrid.Rows + 1
		n = PileGrid.Rows - 1
		PileGrid.TextMatrix(n, 0) = Str(n) & "к"
		PileGrid.TextMatrix(n, 1) = s
		sros(n, 1) = s
		_currentGridRow = n
		prisvoenie()
		Ms1ChangeIndex = 2
		PileGrid.Row = n
		PileGrid.Col = 1
		Ms1ChangeIndex = 0
	End Sub
End Class

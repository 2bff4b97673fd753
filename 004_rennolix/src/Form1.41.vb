Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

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
		PileGrid.TextMatrix(n, 1) = s
		sros(n, 1) = s
		' No tests, as "Результаты испытаний" (Button3) reads an empty row.
		sros(n, 155) = "000001"
		_currentGridRow = n
		prisvoenie()
		PileGrid.TextMatrix(n, 0) = CapLabel(n)
		Ms1ChangeIndex = 2
		PileGrid.Row = n
		PileGrid.Col = 1
		Ms1ChangeIndex = 0
	End Sub

	''' <summary>
	''' "Н": the largest and the smallest vertical load of each cap over its combinations (RosnTable:
	''' the count, then N, Mx, My, Qx, Qy and the special column of each) in Nmax_min. Its buttons
	''' give ib_nmax 1 (Nmax) or 2 (Nmin), and the current cap is then checked (К_№) on that
	''' combination; closed without a choice (-1) nothing runs.
	''' </summary>
	Private Sub Command35_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command35.Click
		Dim r, k, kmax, kmin, kcur, kcurmin As Short
		Dim n, nmax, nmin As Single
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
		prisvoenie()
		Nmax_min.ResultsGrid.Rows.Clear()
		For r = 1 To PileGrid.Rows - 1
			kmax = 0 : kmin = 0
			For k = 1 To Math.Min(Val(RosnTable(r, 1)), 20)
				n = Val(RosnTable(r, 2 + (k - 1) * 6))
				If kmax = 0 Or n > nmax Then nmax = n : kmax = k
				If kmin = 0 Or n < nmin Then nmin = n : kmin = k
			Next k
			If kmax > 0 Then Nmax_min.ResultsGrid.Rows.Add(sros(r, 1), Format(nmax, "0.0##"), Format(nmin, "0.0##"), kmax & " / " & kmin)
			If r = PileGrid.Row Then kcur = kmax : kcurmin = kmin
		Next r
		ib_nmax = 0
		Nmax_min.ShowDialog()
		If ib_nmax = 2 Then kcur = kcurmin
		If ib_nmax < 1 Or kcur < 1 Then Exit Sub
		For r = 1 To Combo10.Items.Count - 1
			If Val(VB6.GetItemString(Combo10, r)) = kcur Then Combo10.SelectedIndex = r
		Next r
		If Grid1.Visible Then Command39_Click(Command39, New System.EventArgs()) Else Command36_Click(Command36, New System.EventArgs())
	End Sub

	''' <summary>
	''' WriteLine of the run-time library for this form's files: Mono's writes a value that is
	''' Nothing (a string never set, as many of the project's tables hold) as #ERROR 448# without
	''' the comma after it, so the project can't be read back; here it goes out as an empty string.
	''' </summary>
	Private Shared Sub WriteLine(ByVal FileNumber As Integer, ByVal ParamArray Output() As Object)
		Dim i As Integer
		For i = 0 To Output.Length - 1
			If Output(i) Is Nothing Then Output(i) = ""
		Next i
		Microsoft.VisualBasic.FileSystem.WriteLine(FileNumber, Output)
	End Sub

	''' <summary>
	''' The number of a cap in the list with the suffix of its type (sros 93, positions 67-68), as
	''' Timer13 labels a new row: "к" cap, "cx"/"cy" walls, "лx"/"лy" strip caps.
	''' </summary>
	Private Function CapLabel(ByVal n As Short) As String
		Dim k As Short = Val(Mid(sros(n, 93), 67, 2))
		If k < 0 Then k = 0
		If k > 4 Then Return Str(n)
		Return Str(n) & Choose(k + 1, "к", "cx", "cy", "лx", "лy")
	End Function
End Class

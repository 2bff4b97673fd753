' Checks and clamps pile coordinates entered in Grid1, builds a machine-specific registration
' value from hardware and system identifiers, and appends report header text to ReportBox. The
' coordinate check reads limits from the Text2 boxes and writes corrected values back into the
' grid. The registration routine fills many shared form-level fields (SysText*, dsys*, syscheck)
' that other code reads. setka1 only adds text to whatever ReportBox already holds.
Option Strict Off
Option Explicit On

Imports Scripting

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	Public WithEvents ReportBox As System.Windows.Forms.RichTextBox
	
	
	''' <summary>
	''' Column 0 holds X and column 1 holds Y for rows from 1 onward. A coordinate fails when its
	''' absolute value plus half of Text2(3) exceeds half the limit box. The failing value is moved
	''' to that edge on the same side. For example, with Text2(6)=2.4, Text2(3)=0.3 and X=1.2, 1.35
	''' &gt; 1.2, so X becomes 1.05.
	''' </summary>
	Private Sub CheckPileCoordinates()
		Dim b As Short
		Dim ua, i, j, k As Short
		Dim k0, s3 As String
		k0 = ""
		s3 = ""
		If Grid1.Visible = False Then
			Exit Sub
		End If
		' The current cell is saved because the loop moves Row and Col, and it is put back after
		' the loop.
		k = Grid1.Row
		j = Grid1.Col
		For i = 1 To Grid1.Rows - 1
			Grid1.Row = i
			Grid1.Col = 0
			If Grid1.Text <> "-" Then
				' This flag is only ever set here, never cleared, so one non-dash X cell leaves it
				' True.
				HasNonDashCell = True
			End If
			' The 0.000001 margin keeps a pile lying exactly on the edge from being flagged
			' because of floating-point rounding.
			If System.Math.Abs(Val(Grid1.Text)) + Val(Text2(3).Text) / 2 > Val(Text2(6).Text) / 2 + 0.000001 Then
				If k0 = "" Then
					k0 = k0 & Str(i)
				Else
					k0 = k0 & ", " & Str(i)
				End If
				' A zero coordinate gets Sign 0, so it stays 0 even when half of Text2(3) alone
				' exceeds the limit.
				Grid1.Text = (Val(Text2(6).Text) / 2 - Val(Text2(3).Text) / 2) * System.Math.Sign(Val(Grid1.Text))
				' Number-to-text conversion follows the current culture and may write a decimal
				' comma, but Val reads only a dot, so the comma is swapped.
				b = InStr(1, Grid1.Text, ",", 1)
				If b > 0 Then
					Grid1.Text = Strings.Left(Grid1.Text, b - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - b)
				End If
			End If
			SysText9 = SysText8
			Grid1.Col = 1
			If System.Math.Abs(Val(Grid1.Text)) + Val(Text2(3).Text) / 2 > Val(Text2(5).Text) / 2 + 0.000001 Then
				If s3 = "" Then
					s3 = s3 & Str(i)
				Else
					s3 = s3 & ", " & Str(i)
				End If
				Grid1.Text = (Val(Text2(5).Text) / 2 - Val(Text2(3).Text) / 2) * System.Math.Sign(Val(Grid1.Text))
				b = InStr(1, Grid1.Text, ",", 1)
				If b > 0 Then
					Grid1.Text = Strings.Left(Grid1.Text, b - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - b)
				End If
			End If
			
		Next 
		Grid1.Row = k
		Grid1.Col = j
		If k0 <> "" Then MsgBox("Сваи " & k0 & " с заданными координатами в таблице вышли за пределы подошвы ростверка по Х! Коодинаты свай скорректированы.", MsgBoxStyle.Exclamation, "Координаты свай")
		If s3 <> "" Then MsgBox("Сваи " & s3 & " с заданными координатами в таблице вышли за пределы подошвы ростверка по Y! Коодинаты свай скорректированы.", MsgBoxStyle.Exclamation, "Координаты свай")
		' Grid1 has one header row, so Rows - 1 is compared with the pile count typed in _Text2_0.
		If Grid1.Rows - 1 <> Val(_Text2_0.Text) Then MsgBox("Количество заданных свай не соответствует количеству свай в таблице с координатами!", MsgBoxStyle.Exclamation, "Количество свай")
		
	End Sub


	''' <summary>
	''' Each embedded string is turned into text by adding a fixed amount to every character code.
	''' Each new assignment to txtSubkey or txtKey replaces the previous one.
	''' </summary>
	Private Sub VerifyRegistration()
		Dim c As String
		Dim sdisk As Object
		Dim KeyPath As String
		Dim dwRv As Integer
		KeyPath = "HARDWARE\DESCRIPTION\System\CentralProcessor"
		dwRv = My.Computer.Registry.LocalMachine.OpenSubKey(KeyPath, False).SubKeyCount
		sdisk = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0", False)
		
		dsys1 = 0
		sdir1 = stempdir_
		
		Dim sDecoded, sdirRaw, sdir, se023, ssub, s5, s51 As String
		Dim i As Short
		Dim sKeys As String
		
		sDecoded = ""
		cboHKey.SelectedIndex = 0
		sKeys = cboHKey.Text
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 3)
		Next 
		cboHKey.Text = sDecoded
		
		SysText9 = SysText8
		sDecoded = ""
		sKeys = "plcqt^obYjf`olplcqYtfkaltp" & ChrW(29) & "kqY`roobkqsbopflk"
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 3)
		Next
		MainForm.txtKey.Text = sDecoded
		sDecoded = ""
		sKeys = "rxrsdlqnns"
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 1)
		Next
		txtSubkey.Text = sDecoded
		s51 = lblValue.Text
		sDecoded = ""
		sKeys = "asppclrrwnc"
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 2)
		Next
		txtSubkey.Text = sDecoded
		se023 = GetMotherBoardID()
		sDecoded = ""
		sKeys = "lnk`q_pj]ia"
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 4)
		Next
		txtSubkey.Text = sDecoded
		s5 = My.Computer.Info.OSFullName
		sDecoded = ""
		sKeys = "c\m_r\m`W_`n^mdkodjiWntno`hW^`iom\gkmj^`nnjmW+"
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 5)
		Next
		MainForm.txtKey.Text = sDecoded
		sDecoded = ""
		sKeys = "oqnbdrrnqm`ldrsqhmf"
		For i = 1 To Len(sKeys)
			sDecoded = sDecoded & Chr(Asc(Mid(sKeys, i, 1)) + 1)
		Next
		txtSubkey.Text = sDecoded
		With sdisk
			ssub = .GetValue("ProcessorNameString")
		End With
		
		' Only statements after this point jump to lab3. That handler sets dsys1 to -1 and
		' resumes.
		On Error GoTo lab3
		
		dsys = 0
		SysText = se023 & se023 & ssub & ssub & LCase(sdir_)
		sdir = ""
		' These branches apply only when the application path starts with a drive letter.
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then DriveInfo = FileSystem.GetDrive(FileSystem.GetDriveName(Strings.Left(My.Application.Info.DirectoryPath, 2)))
		
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then sdir = GetMotherBoardID() & GetProcessorID()
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			If Len(sdir) > 0 Then
				sdirRaw = sdir
				sdir = ""
				For i = 1 To Len(sdirRaw)
					' Only printable ASCII codes 33–126 are kept. If none remain, the drive serial
					' number is used instead.
					If (Asc(Mid(sdirRaw, i, 1)) >= 33) And (Asc(Mid(sdirRaw, i, 1)) <= 126) Then sdir = sdir & Mid(sdirRaw, i, 1)
				Next 
				If sdir = "" Then GoTo labs
				SysText = SysText & sdir
			Else
labs: 
234:
				SysText = SysText & Str(DriveInfo.SerialNumber)
			End If
		Else
			' For a path without a drive letter, DriveInfo holds whatever value it had before this
			' call.
			SysText = SysText & Str(DriveInfo.TotalSize)
		End If
		SysText1 = s51
		SysText2 = se023
		SysText3 = s5
		SysText4 = ssub
		
		' Each character code is multiplied by 573614 and added up, then the last digit is set to
		' 0. For "AB", (65+66)*573614 = 75143434, which becomes 75143430.
		For i = 1 To Len(SysText)
			c = Str(Asc(Mid(SysText, i, 1)))
			dsys = dsys + Val(c) * 573614
		Next 
		c = Str(dsys)
		c = Strings.Left(c, Len(c) - 1)
		c = c & "0"
		dsys = Val(c)
		
		' The stored values change only when the new value differs from dsyss by more than 1.
		If dsys <> dsyss And dsys - 1 <> dsyss And dsys + 1 <> dsyss Then
			dsyss = dsys
			dsysss = dsys
		End If
		
		SysText11 = s51
		SysText22 = se023
		SysText33 = s5
		SysText44 = ssub
		
		If (skey1 <> "") And (skey <> "") Then
			SsString = skey1
			For i = 1 To Len(skey)
				' Each character code of skey is subtracted from skey1. For skey1 "1000" and skey
				' "AB", the result is " 869".
				SsString = Str(Val(SsString) - Asc(Mid(skey, i, 1)))
			Next 
			syscheck = SsString
		Else
			' With no keys, the first item of the "pro" file is read. A missing file raises an
			' error that goes to lab3.
			FileOpen(1, stempdir_ & "pro", OpenMode.Input)
			Input(1, SsString)
			syscheck = "_"
			FileClose(1)
		End If
		
5677:
		dsys6 = 1
		dsys66 = 1
		Exit Sub
		
578:
		dsys5 = 5
		dsys55 = 5
		
		If dsys1 = -1 Then
567:
			Exit Sub
		End If
		Exit Sub
lab3:
1:
		dsys1 = -1
		Resume Next
2:
		Resume Next
3:
		i = MsgBox("Не могу зарегистрировать ключ !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Ключ")
		
	End Sub
	
	
	Private Sub setka1()
		' Each line is appended, so repeated calls keep adding the same header below the existing
		' report text.
		ReportBox.Text = ReportBox.Text & "Проверка на продавливание угловой сваей" & vbCrLf
		ReportBox.Text = ReportBox.Text & "согласно требований СП63.13330.2018 пункты 8.1.46...8.1.52" & vbCrLf
		ReportBox.Text = ReportBox.Text & "По формуле (8.87): F <= Fb,ult, где Fb,ult = Rbt*h0*u" & vbCrLf
		ReportBox.Text = ReportBox.Text & "Значение Fb,ult вычисляем с учетом коэффициентов b1 и b2," & vbCrLf
		ReportBox.Text = ReportBox.Text & "учитывающих работу бетона в угловой зоне" & vbCrLf
		ReportBox.Text = ReportBox.Text & "Формула (8.87) в преобразованном виде: " & vbCrLf
		ReportBox.Text = ReportBox.Text & "F <= Rbt*h01*[b1*(b02+c02/2)+b2*(b01+c01/2)]" & vbCrLf & vbCrLf
		ReportBox.Text = ReportBox.Text & "Рисунок. Схема продавливания ростверка угловой сваей" & vbCrLf
		ReportBox.Text = ReportBox.Text & vbCrLf
		ReportBox.Text = ReportBox.Text & "Проверка на продавливание (свая A):" & vbCrLf
	End Sub
	
End Class

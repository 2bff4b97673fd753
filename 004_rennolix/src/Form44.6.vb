Partial Friend Class Form44
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the sounding points to zond_sys.dat in the temp directory, in the layout m_of_Click
    ''' reads: the point count, then for each point its name, its values and "stop". The current
    ''' point takes the values on the form, the others keep the values already in the file. In
    ''' state 2 the current point is left out (it is being deleted). From the menu (state 0) the
    ''' file is also copied to the chosen .sta file.
    ''' </summary>
    Public Sub m_sf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveMenuItem.Click, SaveKeyMenuItem.Click
        Dim blocks As New Dictionary(Of String, List(Of String))
        Dim block As List(Of String)
        Dim is5 As Object
        Dim k12, i1, k1, k11, ir, ic As Short
        Dim nm As String
        Dim ks As String = stempdir_

        If _dropDownState = 0 Then
            If Combo9.Items.Count = 0 Then
                MsgBox("Не задано ни одной точки зондирования.", MsgBoxStyle.Exclamation, "Зондирование")
                Exit Sub
            End If
            If eventSender Is SaveKeyMenuItem Or Sf44String = "" Then
                Form1.getfileSave.Title = "Сохранение файла"
                Form1.getfileSave.Filter = "Фаилы (*.sta)|*.sta"
                If Form1.getfileSave.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                If Form1.getfileSave.FileName = "" Then Exit Sub
                Sf44String = Form1.getfileSave.FileName
                Form1.getfileOpen.FileName = Sf44String
            End If
        End If

        ' The blocks of the points already in the file are kept as they are.
        On Error GoTo 1
        If System.IO.File.Exists(ks & "zond_sys.dat") Then
            FileOpen(1, ks & "zond_sys.dat", OpenMode.Input)
            Input(1, k12)
            For i1 = 1 To k12
                Input(1, is5)
                nm = LCase(CStr(is5))
                block = New List(Of String)
                Do
                    Input(1, is5)
                    block.Add(CStr(is5))
                Loop Until CStr(is5) = "stop"
                blocks(nm) = block
            Next i1
            FileClose(1)
        End If

        On Error GoTo 2
        FileOpen(1, ks & "zond_sys.dat", OpenMode.Output)
        k12 = Combo9.Items.Count
        If _dropDownState = 2 Then k12 = k12 - 1
        WriteLine(1, k12)
        For i1 = 0 To Combo9.Items.Count - 1
            nm = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo9, i1)
            If i1 = Combo9.SelectedIndex And _dropDownState = 2 Then Continue For
            WriteLine(1, nm)
            If i1 <> Combo9.SelectedIndex And blocks.ContainsKey(LCase(nm)) Then
                For Each s As String In blocks(LCase(nm))
                    WriteLine(1, s)
                Next s
                Continue For
            End If
            WriteLine(1, CStr(Option1.Checked))
            WriteLine(1, CStr(Option2.Checked))
            WriteLine(1, CStr(Combo2.SelectedIndex))
            WriteLine(1, Text1(0).Text)
            WriteLine(1, Text1(1).Text)
            WriteLine(1, CStr(Combo1.SelectedIndex))
            WriteLine(1, Text1(8).Text)
            WriteLine(1, Text1(9).Text)
            WriteLine(1, CStr(GridOne.Rows))
            WriteLine(1, CStr(GridOne.Cols))
            ir = GridOne.Row : ic = GridOne.Col
            For k1 = 0 To GridOne.Rows - 1
                GridOne.Row = k1
                For k11 = 0 To GridOne.Cols - 1
                    GridOne.Col = k11
                    WriteLine(1, GridOne.Text)
                Next k11
            Next k1
            GridOne.Row = ir : GridOne.Col = ic
            WriteLine(1, CStr(CalcResultGrid.Rows))
            WriteLine(1, CStr(CalcResultGrid.Cols))
            ir = CalcResultGrid.Row : ic = CalcResultGrid.Col
            For k1 = 0 To CalcResultGrid.Rows - 1
                CalcResultGrid.Row = k1
                For k11 = 0 To CalcResultGrid.Cols - 1
                    CalcResultGrid.Col = k11
                    WriteLine(1, CalcResultGrid.Text)
                Next k11
            Next k1
            CalcResultGrid.Row = ir : CalcResultGrid.Col = ic
            WriteLine(1, Label10.Text)
            WriteLine(1, Label13.Text)
            WriteLine(1, Text1(2).Text)
            WriteLine(1, Label7.Text)
            WriteLine(1, Label8.Text)
            WriteLine(1, CStr(List1.Items.Count))
            For k11 = 0 To List1.Items.Count - 1
                WriteLine(1, Microsoft.VisualBasic.Compatibility.VB6.GetItemString(List1, k11))
            Next k11
            WriteLine(1, CStr(Combo3.SelectedIndex))
            WriteLine(1, CStr(Label6.Visible))
            WriteLine(1, CStr(Combo2.Visible))
            WriteLine(1, CStr(Option3.Checked))
            WriteLine(1, CStr(Option4.Checked))
            WriteLine(1, CStr(Combo4.SelectedIndex))
            WriteLine(1, CStr(Combo4.Enabled))
            ' "metka" is followed by the surface level, which the list keeps in StzTable column 2.
            WriteLine(1, "metka")
            WriteLine(1, Text1(3).Text)
            WriteLine(1, Text1(2).Text)
            WriteLine(1, Text1(4).Text)
            WriteLine(1, Text1(5).Text)
            WriteLine(1, Command40.Text)
            WriteLine(1, "stop")
        Next i1
        FileClose(1)
        Cmb9Index = 1

        If _dropDownState = 0 Then
            FileCopy(ks & "zond_sys.dat", Sf44String)
            Me.Text = "Зондирование (" & Sf44String & ")"
        End If
        On Error GoTo 0
        Exit Sub
1:
        If FreeFile() = 2 Then FileClose(1)
        MsgBox("Ошибка чтения файла.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        Exit Sub
2:
        If FreeFile() = 2 Then FileClose(1)
        MsgBox("Ошибка записи файла.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Driven piles (Option1) take the probe type; bored piles (Option2) take the concreting
    ''' method. The sounding table is then set to the columns the pile type needs.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        If Not (IsLoaded) Then Exit Sub
        Label6.Visible = Option1.Checked
        Combo2.Visible = Option1.Checked
        Combo4.Enabled = Option2.Checked
        Combo2_SelectedIndexChanged(Combo2, New System.EventArgs())
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        Dim Index As Short = Text1.GetIndex(eventSender)
        If IsLoaded = False Then Exit Sub
        Dim K As Short
        ' Val reads only a point as the decimal separator, so a comma is turned into one.
        K = InStr(1, Text1(Index).Text, ",", CompareMethod.Text)
        If K > 0 Then
            Text1(Index).Text = Strings.Left(Text1(Index).Text, K - 1) & "." & Strings.Right(Text1(Index).Text, Len(Text1(Index).Text) - K)
        End If
    End Sub

    ''' <summary>
    ''' One-shot: disabled first, then the calculation runs once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Command2_Click(Command2, New System.EventArgs())
    End Sub

End Class

''' <summary>
''' Licence agreement. Accepting it writes the acceptance file that Form1.Timer33 checks
''' (stempdir_ & processor ID & ".txt": a text line and its checksum); declining ends the
''' program. The agreement text itself is not part of the sources.
''' </summary>
Public Class sogl

    Private Sub sogl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.Text = "Лицензионное соглашение" & vbCrLf & vbCrLf & "(текст соглашения)"
    End Sub

    ''' <summary>
    ''' The checksum is built exactly as Timer33 rebuilds it: for every character of the text line
    ''' the code of its first character plus the code of the next character of processor ID &amp;
    ''' "SV_6.20.1" &amp; stempdir_, taken in turn.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim a, b As Integer, c1, c2, c As String, c3 As Integer = 0
        On Error GoTo er1
        c2 = Form1.GetProcessorID() : c1 = c2 & "SV_6.20.1" & stempdir_
        c = "accepted " & Format(Now, "yyyy-MM-dd HH:mm:ss")
        b = 1
        For a = 1 To Len(c)
            If b > Len(c1) Then b = 1
            c3 += Asc(Mid(c, 1, 1)) + Asc(Mid(c1, b, 1)) : b += 1
        Next
        FileOpen(1, stempdir_ & c2 & ".txt", OpenMode.Output)
        WriteLine(1, c, CStr(c3))
        FileClose(1)
        On Error GoTo 0
        Me.Close()
        Exit Sub
er1:
        FileClose(1)
        On Error GoTo 0
        MsgBox("Ошибка записи файла принятия лицензионного соглашения.", MsgBoxStyle.Critical, "Лицензионное соглашение")
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' Form1 disables itself before showing the agreement.
    ''' </summary>
    Private Sub sogl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        Form1.Activate()
    End Sub

End Class

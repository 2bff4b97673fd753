''' <summary>
''' Keeps the window size seen on activation and, after a user resize, either restores it while
''' Timer18Index is 900 or stores the new size, sets 900 and starts Form1.Timer18. Clicking Label15
''' copies the scheme image to the clipboard.
''' </summary>
Public Class kust
    Dim ih As Int16, iw As Int16, b As Boolean = False

    Private Sub kust_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If b = True Then Exit Sub
        ih = Me.Height
        iw = Me.Width
    End Sub

    Private Sub kust_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Activate()
    End Sub
    Private Sub kust_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' A move without resizing ends with the same height and width, so nothing is redrawn.
        If ih = Me.Height And iw = Me.Width Then Exit Sub
        ' 900 is the value this handler sets before starting Timer18, so a resize during that run
        ' is undone and the user is asked to wait.
        If Timer18Index = 900 Then
            Me.Height = ih
            Me.Width = iw
            MsgBox("Дождитесь завершения текущей операции.", vbInformation, "Схема куста")
            Exit Sub
        Else
            Label15.Visible = False
            ih = Me.Height
            iw = Me.Width
            SchemePicture.Refresh()
            Timer18Index = 900
            Form1.Timer18.Enabled = True
        End If
    End Sub
    Private Sub Label15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label15.Click
' Any clipboard failure jumps to label 1 and shows a message instead of raising.
On Error GoTo 1
        My.Computer.Clipboard.SetImage(SchemePicture.Image)
On Error GoTo 0
Exit Sub
1: MsgBox("Ошибка копирования рисунка в буфер обмена.", MsgBoxStyle.Exclamation, "Копирование")
On Error GoTo 0
    End Sub
End Class

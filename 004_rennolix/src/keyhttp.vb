Imports System.Net

''' <summary>
''' Update transfer for Form1.CheckForUpdates, which disables Form1 and waits while i_keyform
''' keeps its value. i_keyform = 1: fetch the update list into stempdir_ &amp; "zenmetro_new.txt"
''' (from the address and through the proxy of the start-up check in Form1.10.vb); success sets
''' 0, failure 2. i_keyform = 4: start the program's updater in search mode, as Form1 does at
''' start when no downloaded version is waiting; then 0.
''' </summary>
Public Class keyhttp

    Private Sub keyhttp_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The work starts on the next tick, so the notice is painted first.
        If Me.Visible Then Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If i_keyform = 1 Then
            Label1.Text = "Загрузка списка обновлений..." : Label1.Refresh()
            If GetUpdateList() Then i_keyform = 0 Else i_keyform = 2
        ElseIf i_keyform = 4 Then
            Label1.Text = "Запуск программы обновления..." : Label1.Refresh()
            On Error GoTo er1
            Shell(sdir_ & "obnov_2021.exe search_sv|" & stempdir_, AppWinStyle.NormalFocus)
            On Error GoTo 0
            i_keyform = 0
        End If
        Me.Close()
        Exit Sub
er1:
        On Error GoTo 0
        MsgBox("Программа обновления не найдена.", MsgBoxStyle.Exclamation, "Обновление программы")
        i_keyform = 0
        Me.Close()
    End Sub

    Private Function GetUpdateList() As Boolean
        Try
            Using webClient As WebClient = New WebClient()
                If b_proxy = True Then
                    Dim _proxy As New WebProxy(s_proxy_adress, CInt(Val(s_proxy_port)))
                    _proxy.BypassProxyOnLocal = False
                    _proxy.UseDefaultCredentials = False
                    _proxy.Credentials = New NetworkCredential(s_proxy_logo, s_proxy_pass)
                    webClient.Proxy = _proxy
                Else
                    webClient.Headers.Add("User-Agent", "MyApp")
                End If
                webClient.DownloadFile("http://updates.example/program/new_version.txt", stempdir_ & "zenmetro_new.txt")
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Form1 waits on i_keyform; closing gives it back the input.
    ''' </summary>
    Private Sub keyhttp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class

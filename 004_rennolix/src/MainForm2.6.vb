' Builds LISP command strings that set the drawing color from the background color of entries in
' acad.Label1. Each routine reads one entry, checks it against seven fixed colors and stores the
' matching command text in a form field. Entry 5 goes to usselt3 and entry 1 goes to sselt7. The
' two routines share no state and can run in either order.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ToOle turns each color into its RGB value, so a background made as FromArgb(255, 0, 0) still
    ''' matches Color.Red, which Color equality would reject.
    ''' </summary>
    Private Sub UpdateLabel5ColorCommand()

        Dim cmdLISP As String

        ' The checks are separate Ifs, not ElseIf, but the seven colors have distinct RGB values,
        ' so at most one of them matches.
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.White) Then
            ' Chr(34) supplies the double quotes, so white yields the text (command "_color" "7"),
            ' with the color index as a quoted string.
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")" ' бел 7
        End If
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.Red) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")" ' крас 1
        End If
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.Lime) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "3" & Chr(34) & ")" ' зел 3
        End If
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "2" & Chr(34) & ")" ' жел 2
        End If
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.Blue) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "5" & Chr(34) & ")" ' син 5
        End If
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "6" & Chr(34) & ")" ' пурп 6
        End If
        If ColorTranslator.ToOle(acad.Label1(5).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "4" & Chr(34) & ")" ' гол 4
        End If
        ' If the background matches none of the seven colors, cmdLISP was never assigned and
        ' usselt3 becomes Nothing.
        usselt3 = cmdLISP

    End Sub

    ''' <summary>
    ''' Same mapping as for entry 5, but it reads entry 1 and writes sselt7.
    ''' </summary>
    Private Sub UpdateLabel1ColorCommand()

        Dim cmdLISP As String

        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.White) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")" ' бел 7
        End If
        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.Red) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")" ' крас 1
        End If
        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.Lime) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "3" & Chr(34) & ")" ' зел 3
        End If
        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "2" & Chr(34) & ")" ' жел 2
        End If
        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.Blue) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "5" & Chr(34) & ")" ' син 5
        End If
        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "6" & Chr(34) & ")" ' пурп 6
        End If
        If ColorTranslator.ToOle(acad.Label1(1).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then
            cmdLISP = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "4" & Chr(34) & ")" ' гол 4
        End If
        ' As with usselt3, any unlisted background color leaves sselt7 set to Nothing.
        sselt7 = cmdLISP

    End Sub

End Class

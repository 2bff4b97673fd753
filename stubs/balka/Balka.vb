' A plain stand-in for balka.exe, the reinforcement module of the cap and the piles: a separate
' calculation program of the maker that can't be had here. 004 starts it at its load (Form1.13.vb,
' "balka.exe rennolix|<work folder>"), writes its request 1.rms (Command17_Click, Form1.5.vb) and,
' under Astra Linux (m_astra), signals it by the file astra_bl; it waits for bl_tr_xxx and reads
' the answer 1.rmo (Timer1_Tick, Form1.19.vb). This stand-in answers each request in that format:
' the slab's four sections, the pedestal's (or the pile's) two, each with the area of bars by the
' plain rectangular-section formula from the request's moment, size, cover and strengths, and the
' bars chosen at the request's step. astra_bl_end, or the end of 004, ends it.
Imports System.Globalization

Module Balka
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Diameters As Integer() = {10, 12, 14, 16, 18, 20, 22, 25, 28, 32, 36, 40}
    Private dir As String
    Private report As New Text.StringBuilder

    Sub Main(ByVal args As String())
        Dim a As String = String.Join(" ", args)
        If InStr(a, "|") = 0 Then Exit Sub
        dir = Mid(a, InStr(a, "|") + 1)
        Dim parent As String = ParentProc()
        Do
            Threading.Thread.Sleep(250)
            If File.Exists(dir & "astra_bl_end") Then Exit Do
            If parent <> "" AndAlso Not Directory.Exists(parent) Then Exit Do
            If File.Exists(dir & "astra_bl") Then
                Try
                    File.Delete(dir & "astra_bl")
                    Answer(Fields(dir & "1.rms"))
                Catch ex As Exception
                End Try
                File.WriteAllText(dir & "bl_tr_xxx", "end")
            End If
        Loop
    End Sub

    ' The /proc entry of the program that started this one (none on Windows).
    Private Function ParentProc() As String
        If Not File.Exists("/proc/self/stat") Then Return ""
        Dim s As String = File.ReadAllText("/proc/self/stat")
        Return "/proc/" & s.Substring(s.LastIndexOf(")"c) + 2).Split(" "c)(1)
    End Function

    ' The request's records, in the order 004 wrote them.
    Private Function Fields(ByVal file_ As String) As List(Of String)
        Dim f As New List(Of String)
        Dim s As String = ""
        Dim n As Integer = FreeFile()
        FileOpen(n, file_, OpenMode.Input)
        Do While Not EOF(n)
            Input(n, s)
            f.Add(s)
        Loop
        FileClose(n)
        Return f
    End Function

    Private Function V(ByVal f As List(Of String), ByVal i As Integer) As Double
        If i < 0 Or i >= f.Count Then Return 0
        Return Val(Replace(f(i), ",", "."))
    End Function

    Private Function T(ByVal x As Double) As String
        Return x.ToString("0.00", Inv)
    End Function

    ' One section: moment m (kg*cm), width b and height h (cm), cover a (cm), Rs and Rb
    ' (kg/cm2), n bars of diameter d (mm, 0 or less: the smallest that suffices). Returns the
    ' required and actual areas (cm2) and the diameter; need -1 where the concrete's compressed
    ' zone is too small.
    Private Sub Section(ByVal m As Double, ByVal b As Double, ByVal h As Double, ByVal a As Double, ByVal rs As Double, ByVal rb As Double,
                        ByVal d As Integer, ByVal n As Integer, ByRef need As Double, ByRef have As Double, ByRef dd As Integer)
        Dim h0 As Double = h - a
        If rs <= 0 Then rs = 3465
        If rb <= 0 Then rb = 117
        need = 0
        If h0 > 0 And b > 0 Then
            Dim am As Double = m / (rb * b * h0 * h0)
            If am > 0.39 Then
                need = -1
            Else
                need = rb * b * h0 * (1 - Math.Sqrt(1 - 2 * am)) / rs
            End If
        End If
        dd = d
        If dd <= 0 Then
            dd = Diameters(Diameters.Length - 1)
            For Each x As Integer In Diameters
                If n * Math.PI * x * x / 400 >= need Then dd = x : Exit For
            Next
        End If
        have = n * Math.PI * dd * dd / 400
    End Sub

    Private Sub Answer(ByVal f As List(Of String))
        Dim pile As Boolean = V(f, 23) <> 0
        Dim k As Integer = If(pile, 49, 47)
        Dim kol As Integer = CInt(V(f, k))
        If kol < 1 Or pile Then kol = 1
        Dim n As Integer = FreeFile()
        report.Length = 0
        FileOpen(n, dir & "1.rmo.tmp", OpenMode.Output)
        ' The slab's sections close the request: 12 records each (Form1.5.vb), X top/bottom,
        ' Y top/bottom.
        Dim e As Integer = f.Count - 48
        Dim rs As Double = V(f, f.Count - 6), rb As Double = V(f, f.Count - 5)
        If pile Then
            ' The pile: its size and the moment at the top, bars along its side.
            Dim d As Double = V(f, 14) * 100
            rs = V(f, 58) : rb = V(f, 60)
            For i As Integer = 0 To 1
                Column(n, pile, V(f, 18 + i), d, d, V(f, 54), rs, rb, "Свая, " & If(i = 0, "Mx", "My"))
            Next
            FileClose(n)
        Else
            ' The pedestal: a section of Text2(20) x Text2(21) for each combination; one
            ' combination has its own moment in each direction.
            Dim c As Integer = k + 2
            Dim mx As Double = If(kol = 1, V(f, c + 4), V(f, c + 7)), my As Double = If(kol = 1, V(f, c + 19), mx)
            For i As Integer = 0 To 1
                For j As Integer = 1 To kol
                    Column(n, pile, If(i = 0, mx, my), V(f, c + i) * 100, V(f, c + 1 - i) * 100, V(f, c + 3), rs, rb, "Подколонник, " & If(i = 0, "Mx", "My"))
                Next
            Next
            Dim names As String() = {"Плита, Mx (верх)", "Плита, Mx (низ)", "Плита, My (верх)", "Плита, My (низ)"}
            For i As Integer = 0 To 3
                Slab(n, f, e + i * 12, If(i Mod 2 = 0, "plus", "minus"), names(i))
            Next
            FileClose(n)
        End If
        ' The detailed report (the request's "Отчет" flag) as the RTF file that Form3 loads.
        If V(f, 20) = 1 Then
            Dim rtf As New Text.StringBuilder("{\rtf1\ansi ")
            For Each c As Char In report.ToString()
                If c = vbLf Then
                    rtf.Append("\par ")
                ElseIf AscW(c) > 127 Then
                    rtf.Append("\u" & AscW(c) & "?")
                ElseIf c <> vbCr Then
                    rtf.Append(c)
                End If
            Next
            File.WriteAllText(dir & "sysrostv.rrr", rtf.Append("}").ToString())
        End If
        If File.Exists(dir & "1.rmo") Then File.Delete(dir & "1.rmo")
        File.Move(dir & "1.rmo.tmp", dir & "1.rmo")
    End Sub

    ' A record of the pedestal or the pile as Timer1 reads it.
    Private Sub Column(ByVal n As Integer, ByVal pile As Boolean, ByVal m As Double, ByVal b As Double, ByVal h As Double, ByVal a As Double,
                       ByVal rs As Double, ByVal rb As Double, ByVal name As String)
        Dim need, have As Double, d As Integer, k As Integer = 4
        If m <= 1 Then m = 0
        Section(m, b, h, a, rs, rb, 0, k, need, have, d)
        Dim r As String = name & ": M = " & T(m / 100000) & " т*м, b x h = " & T(b) & " x " & T(h) & " см, As,тр = " & If(need < 0, "!", T(need)) & " см2, принято " & k & "Ø" & d & " (" & T(have) & " см2)" & vbCrLf
        report.Append(r)
        WriteLine(n, "#false#", "#false#", "#false#")
        WriteLine(n, If(m = 0, "none", "As = " & If(need < 0, "!", T(need)) & " см2"), k & "Ø" & d, r)
        WriteLine(n, If(need < 0, "!", T(need)), T(have), d, k)
        WriteLine(n, "-", "-", "-", "-", If(need < 0, "-1", T(need / have)), 0)
        ' The pile's area is a number for 004 (dspop1, a Double); -1 marks an unsatisfactory result.
        If pile Then WriteLine(n, k & "Ø" & d, "As = " & T(have) & " см2", If(need < 0, -1, Math.Round(have, 2)), k)
    End Sub

    ' A section of the slab (its 12 request records from i) as Timer1 reads it.
    Private Sub Slab(ByVal n As Integer, ByVal f As List(Of String), ByVal i As Integer, ByVal none As String, ByVal name As String)
        Dim need, have As Double, d, k As Integer
        Dim m As String = f(i)
        ' Bars at the request's step (mm) over the section's width.
        k = Math.Max(2, CInt(Int(V(f, i + 9) * 1000 / Math.Max(V(f, i + 11), 50))) + 1)
        If m = "plus" Or m = "minus" Or V(f, i) <= 1 Then
            WriteLine(n, none, "", "", "-", "0", 0, 0, "-", "-", "-", "-", 0)
            Exit Sub
        End If
        ' The bottom sections have one record more before the height (1 with a moment).
        Dim j As Integer = If(none = "plus", i + 2, i + 3)
        Section(V(f, i), V(f, i + 9) * 100, V(f, j) * 100, V(f, j + 1), V(f, i + 6), V(f, i + 7), CInt(V(f, i + 10)), k, need, have, d)
        Dim r As String = name & ": M = " & T(V(f, i) / 100000) & " т*м, h = " & T(V(f, j)) & " м, As,тр = " & If(need < 0, "!", T(need)) & " см2, принято " & k & "Ø" & d & " шаг " & f(i + 11) & " (" & T(have) & " см2)" & vbCrLf
        report.Append(r)
        WriteLine(n, "As = " & If(need < 0, "!", T(need)) & " см2", k & "Ø" & d & " шаг " & f(i + 11), r)
        WriteLine(n, If(need < 0 Or need > have, "!", T(need)), T(have), d, k)
        WriteLine(n, "-", "-", "-", "-", 0)
    End Sub
End Module

' Handles form menu and timer events. Opening the bolt drop-down looks up a bolt code from one of
' two tables using the current indices. On failure it enables Timer1, whose next tick closes both
' drop-downs. Timer2 fires once to redraw, and the home menu item shows a cover thickness the user
' enters in its own text.
Imports System.Math
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    Private Sub bolt__DropDownOpened(sender As Object, e As EventArgs) Handles bolt_.DropDownOpened
        Dim s As String
        ' With no bolt selected, warn and leave it to Timer1 to close the menus.
        If CbIndex = 0 Then s = MsgBox("Нет выбранного болта !", MsgBoxStyle.Critical, "DWG Конструктор") : Timer1.Enabled = True : Exit Sub
        ' Indices below 25 read VbmTable, and higher ones read VbmTable1 shifted by 24. Each pair
        ' maps to one column: CbIndex 3 gives Fix(2.0)+12 = 14, and 4 gives Fix(2.5)+12 = 14.
        If CbIndex < 25 Then _boltCode = VbmTable(CfIndex, CpIndex, Fix(CbIndex / 2 + 0.5) + 12) Else _boltCode = VbmTable1(CfIndex, CpIndex, Fix((CbIndex - 24) / 2 + 0.5) + 12)
        If _boltCode = 0 Then
            If _buttonIndexB = 0 Then s = MsgBox("Предварительно выберите марку стали !", MsgBoxStyle.Critical, "DWG Конструктор")
            Timer1.Enabled = True
            Exit Sub
        Else
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling first makes each timer a one-shot.
        Timer1.Enabled = 0
        BoltMenu.HideDropDown()
        bolt_.HideDropDown()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = 0
        risog()
        bfrev = True
    End Sub

    Private Sub m_hom2_Click(sender As Object, e As EventArgs) Handles HomeMenuItem.Click
        Dim s As String
        s = InputBox("Задайте значение защитного слоя бетона до рабочей продольной арматуры в подколоннике в мм (нулевое значение - вычислить от заданного расстояния от грани подколонника до оси стержней рабочей арматуры):", "Защитный слой", "", -1, -1)
        ' Cancel returns an empty string, so an empty or single-space reply leaves the text
        ' unchanged.
        If s = "" Or s = " " Then Exit Sub
        ' Val reads the leading number and "0" rounds it, so "25.6" shows as 26.
        HomeMenuItem.Text = Format(Val(s), "0") + " мм - защитный слой бетона до рабочей арматуры подколонника (для вычисления размера хомутов)"
    End Sub
    Private Sub m_savebolt_MouseEnter(sender As Object, e As EventArgs) Handles m_savebolt.MouseEnter
    End Sub
End Class

' Shows calculation reports in a rich text box and lets the user save or open them. Each report
' menu handler loads one fixed file from the folder text in Form1.Text14, captions Frame1 and
' stores a file-name suffix in ssave. SaveReportItem later joins that suffix to the path taken
' from the window title. OpenReportItem instead saves a copy with a fixed suffix and passes it to
' Form1.OpenDocument. Timer1 runs the handler picked by WrIndex1, and closing the form deletes
' every report file and activates a form chosen by b_wall.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class Form3
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Suffix added to the saved report's file name. Each loader sets it before calling LoadFile,
	''' and Form3_Load gives it "_ростверк", so a save made before any report is picked uses that
	''' suffix. Because it is assigned ahead of the load, a failed load still changes it.
	''' </summary>
	Dim ssave As String
	''' <summary>
	''' All report loaders follow this pattern: show the text box over the grid, record the suffix,
	''' then load the file. Frame1's caption is set only after LoadFile succeeds, so on failure the
	''' message box appears and the caption keeps the previous report's text. Timer1 calls this one
	''' for WrIndex1 = 10.
	''' </summary>
	Public Sub PlaneMxTxItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlaneMxTxItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_FDx"
		On Error GoTo oshibka
		' The file name is appended directly, so Form1.Text14.Text must already end in a path
		' separator. Form3_FormClosing deletes this same file.
		RichTextBox1.LoadFile(Form1.Text14.Text & "fdx$_zenmetro_system.rrr")
		Me.Frame1.Text = "Расчет несущей способности сваи по грунту и устойчивости основания в плоскости действия Mx и Tx"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет несущей способности сваи по грунту ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет")
	End Sub
	''' <summary>
	''' Writes whatever RichTextBox1 currently holds, whether it came from a loader or was edited by
	''' the user.
	''' </summary>
	Public Sub SaveReportItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveReportItem.Click
        ' A title that does not end in "rtf )" ("Отчет" among them) means no calculation has been
        ' saved yet, so there is no path to build a file name from.
        If LCase(Microsoft.VisualBasic.Right(Me.Text, 5)) <> "rtf )" Then
            Dim i As Short = MsgBox("Сохраните предварительно расчет !", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Сохранение отчета")
        Else
            ' Example: a title made of the 22-character prefix plus "C:\p\calc.rtf )" has length
            ' 22 + 13 + 2 = 37. Mid takes 37 − 28 = 9 characters from position 23, giving
            ' "C:\p\calc", and with ssave = "_FDx" the file becomes "C:\p\calc_FDx.rtf". Reports
            ' that share a suffix write to the same file.
            If LCase(Microsoft.VisualBasic.Right(Me.Text, 5)) = "rtf )" Then
                ' The saved name is the title's path stem plus the suffix of the last report
                ' chosen.
                RichTextBox1.SaveFile(Mid(Me.Text, 23, Len(Me.Text) - 28) & ssave & ".rtf")
            End If
            ' No error handler is active in this method, so a SaveFile failure leaves it as an
            ' exception and this confirmation is skipped.
            Dim i As Short = MsgBox("Отчет сохранен !", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Сохранение отчета")
        End If
    End Sub
    Public Sub CapLoadsItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CapLoadsItem.Click
        RichTextBox1.Visible = True
		ReportGrid.Visible = False
		' Shares the "_ростверк" suffix with PileCapItem, FoundationCostItem and Form3_Load, so
		' saving any of these reports overwrites one file. Timer1 calls this for WrIndex1 = 17.
		ssave = "_ростверк"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysdopnagruzki.rrr")
		Me.Frame1.Text = "Расчет нагрузок на ростверк от заданных дополнительных нагрузок  (полезных и на уступы ростверка)"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет нагрузок на ростверк от заданных дополнительных нагрузок (полезных и на уступы ростверка) ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет ростверка")
	End Sub
	''' <summary>
	''' Timer1 opens this report for WrIndex1 = 1.
	''' </summary>
	Public Sub PileCapItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileCapItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_ростверк"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysrostv.rrr")
		Me.Frame1.Text = "Ростверк и свайный куст"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет ростверка и свайного куста ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет ростверка")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 13, and PileNminItem_Click for 14.
	''' </summary>
	Public Sub PileNmaxItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileNmaxItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_свая_Nmax"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysvamax.rrr")
		Me.Frame1.Text = "Армирование сваи на Nmax"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования сваи на Nmax ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	Public Sub PileNminItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileNminItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_свая_Nmin"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysvamin.rrr")
		Me.Frame1.Text = "Армирование сваи на Nmin"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования сваи на Nmin ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	''' <summary>
	''' Writes the current text to a separate "xxx.rtf" file beside the calculation, whatever report
	''' is shown, then opens it in another program. A title of exactly "Отчет" asks for a save
	''' first, and any other title not ending in "rtf )" does nothing.
	''' </summary>
	Public Sub OpenReportItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenReportItem.Click
		Dim simvol_fo As Short
		Dim m_strCommand, if1, if2 As String
		Dim p1 As String
		'<<<<<<<<<<<<<<<<<<<<<<<<<<удаление пробела из оглавления окна
        If Me.Text = "Отчет" Then
            Dim i As Short = MsgBox("Сохраните предварительно расчет !", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Сохранение отчета")
        Else
            ' The title check is case-insensitive and needs the title to end in "rtf )". Mid skips
            ' Form1's "Zenmetro - Ростверк ( " (22 characters) and drops the last 6, ".rtf )",
            ' leaving the path stem.
            If LCase(Microsoft.VisualBasic.Right(Me.Text, 5)) = "rtf )" Then

                '<<<<<<<<<<<<<<<<<минус пробел в оглавлении>>>>>
                m_strCommand = Mid(Me.Text, 23, Len(Me.Text) - 28) & "xxx.rtf"
                ' A failure in saving jumps to m11. The message there assumes the file is locked
                ' by another program.
                On Error GoTo m11

                RichTextBox1.SaveFile(m_strCommand)
                ' Resets error handling so that failures after the save, in the path split or in
                ' OpenDocument, are not reported by m11 as a locked file.
                On Error GoTo 0

                ' if1 is cut down from the right until only the folder is left, and p1 collects
                ' the removed characters as the file name. if2 only fixes the loop count.
                if1 = m_strCommand
                if2 = m_strCommand
                p1 = ""
                ' Trace for "C:\p\calcxxx.rtf": characters move one at a time from the end of if1
                ' to the front of p1 until if1 ends in "\". This gives if1 = "C:\p\" and p1 =
                ' "calcxxx.rtf". The loop runs at most Len(if2) times, exactly enough to empty
                ' if1, so Left never gets a negative length.
                For simvol_fo = Len(if2) To 1 Step -1
                    p1 = Microsoft.VisualBasic.Right(if1, 1) & p1
                    if1 = Microsoft.VisualBasic.Left(if1, Len(if1) - 1)
                    If Microsoft.VisualBasic.Right(if1, 1) = "\" Then Exit For
                Next simvol_fo
                ' The working directory is the report's own folder. It is empty when the path has
                ' no backslash. The saved .rtf is opened as the main window's folder and help
                ' items open theirs (OpenDocument): by its associated program, else by explorer.exe.
                Form1.OpenDocument(if1 & p1, if1)

            End If
            ' Keeps the normal path from falling through into the m11 handler.
            Exit Sub
m11:        MsgBox("Ошибка сохранения отчета. Возможно файл уже открыт другой программой.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Отчет")
        End If
    End Sub
	''' <summary>
	''' Check1 on Form1 controls the svirme and armme menus. FileMenu is only ever shown here and
	''' never hidden, so once shown it stays visible. Form3_GotFocus repeats this rule, and the two
	''' must be changed together.
	''' </summary>
	Private Sub Form3_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Form1.Check1.CheckState = CheckState.Checked Then
            Me.FileMenu.Visible = True
            Me.svirme.Visible = True
            Me.armme.Visible = True
        Else
            Me.svirme.Visible = False
            Me.armme.Visible = False
        End If
    End Sub
    Private Sub Form3_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.GotFocus
        If Form1.Check1.CheckState = CheckState.Checked Then
            Me.FileMenu.Visible = True
            Me.svirme.Visible = True
            Me.armme.Visible = True
        Else
            Me.svirme.Visible = False
            Me.armme.Visible = False
        End If
    End Sub
	Private Sub Form3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		ssave = "_ростверк"
	End Sub
	Private Sub Form3_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		Dim q, w As String
        ' Converting to twips and then integer-dividing by TwipsPerPixel returns the screen width
        ' in pixels. Str puts a leading space before a positive number, hence the comparison with
        ' " 800".
        q = Str(VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) \ VB6.TwipsPerPixelX())
        w = Str(VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) \ VB6.TwipsPerPixelY())
        ' With And, the reset happens only when neither dimension matches. A 1920 x 1080 screen
        ' gives " 1920" and " 1080", so every resize, maximizing included, ends in Normal state,
        ' while 800 x 1024 or 1280 x 600 leaves the window alone.
        If q <> " 800" And w <> " 600" Then Me.WindowState = Windows.Forms.FormWindowState.Normal
	End Sub
	''' <summary>
	''' Runs after Form3_FormClosing has already deleted the report files, and empties both boxes.
	''' </summary>
	Private Sub Form3_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		RichTextBox1.Text = ""
		SecondaryTextBox.Text = ""
	End Sub
	''' <summary>
	''' Loads an .rtf-named file, unlike most loaders, which read .rrr files. Timer1 calls this for
	''' WrIndex1 = 8.
	''' </summary>
	Public Sub PedestalNdmItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PedestalNdmItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_оголовок_НДМ"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "ndmax_sys$$$.rtf")
		Me.Frame1.Text = "Подколонник НДМ"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования подколонника (НДМ) ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	''' <summary>
	''' Uses the same suffix and caption as PedestalNdmItem, so saving either NDM pedestal report
	''' writes the same file name. Timer1 calls this for WrIndex1 = 9.
	''' </summary>
	Public Sub PedestalNdmNminItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PedestalNdmNminItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_оголовок_НДМ"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "ndmin_sys$$$.rtf")
		Me.Frame1.Text = "Подколонник НДМ"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования подколонника (НДМ) ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 19.
	''' </summary>
	Public Sub m_podp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_podp.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_подпорная_стена"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sys$$$.rrr")
		Me.Frame1.Text = "Расчет нагрузок на ростверк (подпорная стена) от грунта и полезной"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет нагрузок на ростверк (подпорная стена) от грунта и полезной! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет ростверка")
	End Sub
	''' <summary>
	''' Same caption and suffix as PileCapItem but a different file. No WrIndex1 value in
	''' Timer1_Tick leads here.
	''' </summary>
	Public Sub FoundationCostItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FoundationCostItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_ростверк"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysrostvc.rrr")
		Me.Frame1.Text = "Ростверк и свайный куст"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет стоимости ростверка и свайного куста ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет ростверка")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 15, and PileNminNdmItem_Click for 16.
	''' </summary>
	Public Sub PileNmaxNdmItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileNmaxNdmItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_свая_Nmax_ndm"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "ndmax_sv_sys$$$.rtf")
		Me.Frame1.Text = "Армирование сваи на Nmax (НДМ)"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования сваи на Nmax (НДМ) ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	Public Sub PileNminNdmItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileNminNdmItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_свая_Nmin_ndm"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "ndmin_sv_sys$$$.rtf")
		Me.Frame1.Text = "Армирование сваи на Nmin (НДМ)"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования сваи на Nmin (НДМ) ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 12.
	''' </summary>
	Public Sub m_zondo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_zondo.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_зондирование"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "z$_zenmetro_system.rrr")
		Me.Frame1.Text = "Расчет несущей способности сваи по грунту по результатам зондирования"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет несущей способности сваи по грунту ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 6, PedestalMyItem_Click for 7.
	''' </summary>
	Public Sub PedestalMxItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PedestalMxItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_оголовок_Mx"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysmx.rrr")
		Me.Frame1.Text = "Подколонник Mx"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования подколонника вдоль Мх ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 3. The bottom Mx grid is 2, the bottom My grid 4 and the
	''' top My grid 5.
	''' </summary>
	Public Sub SlabMxTopItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SlabMxTopItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_плита_верх_Mx"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysmxvpl.rrr")
		Me.Frame1.Text = "Плита верхняя сетка Mx"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования верхней сетки плиты вдоль Мх ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	Public Sub SlabMxBottomItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SlabMxBottomItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_плита_низ_Mx"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysmxnpl.rrr")
		Me.Frame1.Text = "Плита нижняя сетка Mx"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования нижней сетки плиты вдоль Мх ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	Public Sub PedestalMyItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PedestalMyItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_оголовок_My"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysmy.rrr")
		Me.Frame1.Text = "Подколонник My"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования подколонника вдоль Мy ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	Public Sub SlabMyTopItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SlabMyTopItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_плита_верх_My"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysmyvpl.rrr")
		Me.Frame1.Text = "Плита верхняя сетка My"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования верхней сетки плиты вдоль Мy ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	Public Sub SlabMyBottomItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SlabMyBottomItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_плита_низ_My"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "sysmynpl.rrr")
		Me.Frame1.Text = "Плита нижняя сетка My"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет армирования нижней сетки плиты вдоль Мy ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Армирование")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 18.
	''' </summary>
	Public Sub ConditionalFoundationItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConditionalFoundationItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_фундамент"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "usl$_zenmetro_system.rrr")
		Me.Frame1.Text = "Расчет условного фундамента"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет условного фундамента ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет")
	End Sub
	''' <summary>
	''' Timer1 calls this for WrIndex1 = 11.
	''' </summary>
	Public Sub PlaneMyTyItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlaneMyTyItem.Click
		RichTextBox1.Visible = True
		ReportGrid.Visible = False
		ssave = "_FDy"
		On Error GoTo oshibka
		RichTextBox1.LoadFile(Form1.Text14.Text & "fdy$_zenmetro_system.rrr")
		Me.Frame1.Text = "Расчет несущей способности сваи по грунту и устойчивости основания в плоскости действия My и Ty"
		Exit Sub
oshibka: 
		MsgBox("Не могу загрузить расчет несущей способности сваи по грунту ! " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Расчет")
    End Sub
    ''' <summary>
    ''' Returns focus first. A b_wall of 0 activates Form1, and 1 or 2 activate Form1_ or Form44 and
    ''' reset b_wall to 0. Any other value activates no form.
    ''' </summary>
    Private Sub Form3_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If b_wall = 0 Then Form1.Activate()
        If b_wall = 1 Then
            Form1_.Activate()
            b_wall = 0
        End If
        If b_wall = 2 Then
            Form44.Activate()
            b_wall = 0
        End If
        ' Deletes the 20 files the loaders read, one for each loader, so a newly added report
        ' needs its file added to this list. Each failing Kill, such as for a report never
        ' produced, goes to ok, whose Resume Next continues with the following Kill, so one
        ' missing file does not stop the rest.
        On Error GoTo ok
        Kill(Form1.Text14.Text & "fdx$_zenmetro_system.rrr")
        Kill(Form1.Text14.Text & "sysdopnagruzki.rrr")
        Kill(Form1.Text14.Text & "sysrostv.rrr")
        Kill(Form1.Text14.Text & "sysvamax.rrr")
        Kill(Form1.Text14.Text & "sysvamin.rrr")
        Kill(Form1.Text14.Text & "ndmax_sys$$$.rtf")
        Kill(Form1.Text14.Text & "ndmin_sys$$$.rtf")
        Kill(Form1.Text14.Text & "sys$$$.rrr")
        Kill(Form1.Text14.Text & "sysrostvc.rrr")
        Kill(Form1.Text14.Text & "ndmax_sv_sys$$$.rtf")
        Kill(Form1.Text14.Text & "ndmin_sv_sys$$$.rtf")
        Kill(Form1.Text14.Text & "z$_zenmetro_system.rrr")
        Kill(Form1.Text14.Text & "sysmx.rrr")
        Kill(Form1.Text14.Text & "sysmxvpl.rrr")
        Kill(Form1.Text14.Text & "sysmxnpl.rrr")
        Kill(Form1.Text14.Text & "sysmy.rrr")
        Kill(Form1.Text14.Text & "sysmyvpl.rrr")
        Kill(Form1.Text14.Text & "sysmynpl.rrr")
        Kill(Form1.Text14.Text & "usl$_zenmetro_system.rrr")
        Kill(Form1.Text14.Text & "fdy$_zenmetro_system.rrr")
        On Error GoTo 0
        Exit Sub
ok:
        Resume Next
    End Sub
    ''' <summary>
    ''' Disables itself first, so each enabling opens at most one report. WrIndex1 values 1 to 19
    ''' each run one loader and reset WrIndex1 to 0, which keeps the later Ifs from matching. A
    ''' value of 0 or any other value does nothing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If WrIndex1 = 1 Then
            PileCapItem_Click(PileCapItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 2 Then
            SlabMxBottomItem_Click(SlabMxBottomItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 3 Then
            SlabMxTopItem_Click(SlabMxTopItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 4 Then
            SlabMyBottomItem_Click(SlabMyBottomItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 5 Then
            SlabMyTopItem_Click(SlabMyTopItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 6 Then
            PedestalMxItem_Click(PedestalMxItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 7 Then
            PedestalMyItem_Click(PedestalMyItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 8 Then
            PedestalNdmItem_Click(PedestalNdmItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 9 Then
            PedestalNdmNminItem_Click(PedestalNdmNminItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 10 Then
            PlaneMxTxItem_Click(PlaneMxTxItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 11 Then
            PlaneMyTyItem_Click(PlaneMyTyItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 12 Then
            m_zondo_Click(m_zondo, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 13 Then
            PileNmaxItem_Click(PileNmaxItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 14 Then
            PileNminItem_Click(PileNminItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 15 Then
            PileNmaxNdmItem_Click(PileNmaxNdmItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 16 Then
            PileNminNdmItem_Click(PileNminNdmItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 17 Then
            CapLoadsItem_Click(CapLoadsItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 18 Then
            ConditionalFoundationItem_Click(ConditionalFoundationItem, New System.EventArgs())
            WrIndex1 = 0
        End If
        If WrIndex1 = 19 Then
            m_podp_Click(m_podp, New System.EventArgs())
            WrIndex1 = 0
        End If
    End Sub
    ''' <summary>
    ''' Puts ReportGrid in the text box's place by copying its Top and Height. Every loader hides
    ''' the grid again.
    ''' </summary>
    Private Sub m_rcil_Click(sender As Object, e As System.EventArgs) Handles m_rcil.Click
        RichTextBox1.Visible = False
        ReportGrid.Top = RichTextBox1.Top
        ReportGrid.Height = RichTextBox1.Height
        ReportGrid.Visible = True
    End Sub
End Class

' Part of the main form: it toggles command buttons, runs an external updater based on files
' waiting in a temp folder, and checks a pedestal under a steel plate for local compression, with
' optional indirect mesh reinforcement. CheckForUpdate reads File1's listing, the machine's domain
' and admin status, then either launches the updater and ends the program or asks the updater to
' search. cosven gets the vertical load from text boxes or from mxmy_max/mxmy_min, depending on
' ireg, and writes it to Label40. It then reads Label40 back, appends each calculation step to
' ReportBox when bindxx is set, and reports through irogol, the red ReportBox background and
' nkios.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports System.Math
Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility
Imports System.Reflection.Emit
Imports APIWrapper
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Security.Permissions
Imports System.IO
Imports Microsoft.VisualBasic.Devices
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.ComTypes
Imports System.Net.NetworkInformation

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Pointed at the temp "new" folder by CheckForUpdate; a non-zero item count there means an
    ''' update is waiting.
    ''' </summary>
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    ''' <summary>
    ''' Holds the pedestal load as text in tonnes; cosven writes it and then parses it back with
    ''' Val.
    ''' </summary>
    Public WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' cosven reads index 0 as the mesh type choice (-1 means none) and index 1 as the mesh pitch
    ''' in mm.
    ''' </summary>
    Public WithEvents Text17 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

    ''' <summary>
    ''' Only ever makes buttons visible: Command26 or Command24 depending on Grid1, plus
    ''' Command30(1); it never hides any.
    ''' </summary>
    Private Sub UpdateButtonVisibility()
        'лидер
        If Not Grid1.Visible Then
            Command26.Visible = True
        Else
            Command24.Visible = True
        End If
        Command30(1).Visible = True
    End Sub
    ''' <summary>
    ''' Runs the updater when downloaded files are waiting, or else asks it to search. Failures are
    ''' handled through the two error labels rather than by returning error codes.
    ''' </summary>
    Private Sub CheckForUpdate()

        'Обновление
        Dim com_ As NetworkInformation = NetworkInformation.LocalComputer
        Dim dn_ As String
        Dim lll As String


        ' If the "new" folder is missing, setting File1.Path fails and jumps to metka1. That
        ' creates the folder and then falls through to the end, so the update check is skipped on
        ' that run.
        On Error GoTo metka1
        File1.Path = stempdir_ & "new"
        File1.Refresh()
        b_admin = IsAdministrator()
        dn_ = com_.DomainName
        lll = "Other"


        ' Only whether lll is still "Other" is used later. A match on any of these fixed domain
        ' spellings lets the updater start without asking.
        If Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("CO1Б") Or Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("CO1B") Or Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("CO1Б") Or Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("СО1Б") Or Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("СО1B") Or Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("CO1B") Then
            lll = "S"
        End If
        If Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("СО1а") Or Microsoft.VisualBasic.LCase(dn_) = Microsoft.VisualBasic.LCase("CO1a") Then
            lll = "Z"
        End If

        ' From here on, any error ends the routine silently. For example, FileLen throws when the
        ' updater executable is absent from sdir_.
        On Error GoTo metka2
        ' And is not short-circuiting, so FileLen is evaluated even when the folder is empty.
        If File1.Items.Count > 0 And FileLen(sdir_ & "obnov_2021.exe") > 0 Then
            Dim nResult As Short
            ' Recognised domains and administrators launch the updater directly; other users get a
            ' prompt.
            If lll <> "Other" Or b_admin Then

' Also reached from the "No" answer below, so declining elevation still launches the updater
' normally.
metka5:
                ' The argument is the mode keyword and the temp path joined by "|"; the same
                ' format is used for the elevated start and for the search call.
                Shell(sdir_ & "obnov_2021.exe new_sv|" & stempdir_, AppWinStyle.NormalFocus)
                ' Jumps to End, which terminates the whole application so the updater can work on
                ' its files.
                GoTo metka4
            Else
                ' OkCancel (1) Or AbortRetryIgnore (2) gives style value 3, which shows
                ' Yes/No/Cancel buttons. That is why the answer is tested against Yes, No and
                ' Cancel.
                nResult = MsgBox("Доступно обновление программы. Запустить процесс обновления с правами администратора (рекомендуется)?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Обновление")
                If nResult = MsgBoxResult.Cancel Then Exit Sub
                If nResult = MsgBoxResult.Yes Then
                    Dim startInfo As New ProcessStartInfo
                    startInfo.FileName = sdir_ & "obnov_2021.exe"
                    startInfo.Arguments = "new_sv|" & stempdir_
                    ' The "runas" verb makes the shell request elevation for the updater process.
                    startInfo.Verb = "runas"
                    Process.Start(startInfo)
                End If
                ' After a Yes, execution continues to End; after No, it jumps back to launch
                ' without elevation.
                If nResult = MsgBoxResult.No Then GoTo metka5

metka4:
                End
            End If
        End If

        ' Reached only when no update files are waiting, because every branch of the block above
        ' ends the program or exits.
        If File1.Items.Count = 0 And FileLen(sdir_ & "obnov_2021.exe") > 0 Then
            'Ищем обновления
            Shell(sdir_ & "obnov_2021.exe search_sv|" & stempdir_, AppWinStyle.NormalFocus)
        End If


        Exit Sub
' Falls straight into metka2, so the folder is created but nothing else runs.
metka1:
        MkDir(stempdir_ & "new")
metka2:
    End Sub
    ''' <summary>
    ''' Local compression check of the pedestal under the plate. irogol is set to 1 and reset to 0
    ''' only when the load is zero, no mesh is needed, or the mesh check passes. Every validation
    ''' failure and the error handler leave it at 1.
    ''' </summary>
    Private Sub cosven()
        Dim asx As Single
        Dim lxl As Integer
        Dim lyl As Integer
        Dim rbsl As Single
        Dim npl As Single
        Dim lspx As Integer
        Dim lspy As Integer
        Dim sspx As Integer
        Dim sspy As Integer
        Dim nopn As Single
        Dim nop_str As String
        Dim dfzap As Single
        Dim npstr As Integer
        Dim ssx As Integer
        Dim ssy As Integer

        ' Skipped entirely when indirect reinforcement is off or the pedestal height is zero;
        ' irogol is then left unchanged.
        If IndirectReinforcementItem.Checked = False Or Val(Text2(22).Text) = 0 Then Exit Sub
        On Error GoTo poertt
        irogol = 1
        ' With Command30(1) set to 1, the load comes from a text box plus fndop_g. Otherwise
        ' mxmy_max or mxmy_min refresh _quantityMin, which is divided by 1000 for tonnes.
        If Val(Command30(1).Text) = 1 Then
            If ireg = 1 Then
                Label40.Text = Format(Val(Text2(1).Text) + fndop_g, "0.0") & " т"
            End If
            If ireg = 0 Then
                Label40.Text = Format(Val(Text2(14).Text) + fndop_g, "0.0") & " т"
            End If
        Else
            If ireg = 1 Then
                mxmy_max()
            End If
            If ireg = 0 Then
                mxmy_min()
            End If

            Label40.Text = Format(_quantityMin / 1000, "0.0") & " т"
        End If
        ' Format may produce a comma decimal separator under some cultures. Val only accepts a
        ' dot, so without this "12,5" would parse as 12.
        Label40.Text = Replace(Label40.Text, ",", ".")

        'вертикальная нагрузка на подколенник
        nopn = Val(Label40.Text)
        If nopn <= 0 Then irogol = 0 : Exit Sub

        If bindxx Then ReportBox.Text = ReportBox.Text & vbCrLf & "---------------------------------------" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "требований СП63.13330.2018 п.8.1.43...8.1.45" & vbCrLf & vbCrLf

        'размер подколенника
        Dim xog, yog, ypl, xpl, ph As Integer
        Dim axb, bxb As Integer
        Dim axbl As Integer
        Dim bindx, bindy As Integer
        Dim abloc As Integer
        Dim fbloc As Single
        Dim rbloc As Single
        Dim nob As Single
        Dim ab2 As Integer
        Dim ak As Single

        ' Pedestal sizes are entered in metres and converted to mm; plate sizes and pitch are
        ' already in mm.
        xog = Val(Text2(20).Text) * 1000    'размер подколенника
        yog = Val(Text2(21).Text) * 1000    'размер подколенника
        xpl = Val(Text2(46).Text)       'размер пластины по х
        ypl = Val(Text2(45).Text)       'размер пластины по у
        ph = Val(Text17(1).Text)       'шаг сети
        If bindxx Then ReportBox.Text = ReportBox.Text & "Размер подколонника Хог = " & Format(xog, "0") & "мм" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Размер подколонника Yог = " & Format(yog, "0") & "мм" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Размер пластины Хпл = " & Format(xpl, "0") & "мм" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Размер пластины Yпл = " & Format(ypl, "0") & "мм" & vbCrLf
        ' Each validation failure writes its message even when bindxx is off, turns the report red
        ' and exits with irogol still 1.
        If xog * yog < xpl * ypl Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Пластина больше подколонника !" & vbCrLf & vbCrLf
            Exit Sub
        End If
        If xpl * ypl = 0 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Задайте размеры пластины !" & vbCrLf & vbCrLf
            Exit Sub
        End If
        If xog < 150 Or yog < 150 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Маленький подколонник !" & vbCrLf & vbCrLf
            Exit Sub
        End If
        If ph < 60 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Шаг сетки не менее 60мм !" & vbCrLf & vbCrLf
            Exit Sub
        End If
        If ph > 150 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Шаг сетки не более 150мм !" & vbCrLf & vbCrLf
            Exit Sub
        End If

        bindx = (xog - xpl) / 2
        bindy = (yog - ypl) / 2
        ' The design area extends the plate by one plate width on each side, capped at the
        ' pedestal size. With a 300x200 plate on a 900x900 pedestal: 300+2*200=700 and
        ' 200+2*300=800, so Ab,max = 560000 mm2.
        axb = (xpl + ypl * 2)
        If axb > xog Then axb = xog
        bxb = (ypl + xpl * 2)
        If bxb > yog Then bxb = yog

        axbl = axb * bxb

        If bindxx Then ReportBox.Text = ReportBox.Text & "Максимальная расчетная площадь:" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Аb,max = " & Format(axb, "0") & " x " & Format(bxb, "0") & " = " & Format(axbl, "0") & " мм2" & vbCrLf

        abloc = xpl * ypl
        If bindxx Then ReportBox.Text = ReportBox.Text & "Площадь смятия:" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Аb,loc = " & Format(xpl, "0") & " x " & Format(ypl, "0") & " = " & Format(abloc, "0") & " мм2" & vbCrLf

        ' Example: sqrt(560000/60000) = 3.055 and 0.8*3.055 = 2.444, which lies within the 1..2.5
        ' clamp.
        fbloc = 0.8 * Sqrt(axbl / abloc)
        If bindxx Then ReportBox.Text = ReportBox.Text & "Коэффициент Фb (формула 8.82):" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Фb = 0.8*корень(Аb,max/Аb,loc) = " & Format(fbloc, "0.0####") & vbCrLf
        If fbloc < 1 Then
            fbloc = 1
            If bindxx Then ReportBox.Text = ReportBox.Text & "При Фb < 1 принимаем Фb = 1" & vbCrLf
        End If
        If fbloc > 2.5 Then
            fbloc = 2.5
            If bindxx Then ReportBox.Text = ReportBox.Text & "При Фb > 1 принимаем Фb = 2.5" & vbCrLf
        End If

        ' Text2(24) is the concrete resistance in t/m2, so rbloc is in t/m2 too.
        rbloc = Val(Text2(24).Text) * fbloc
        If bindxx Then ReportBox.Text = ReportBox.Text & "Расчетное сопротивление бетона Rb,loc (формула 8.81):" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Rb,loc = Фb*Rb = " & Format(rbloc, "0") & "т/м2" & vbCrLf


        ' Checked only after rbloc has been computed; a zero resistance gives rbloc = 0 before
        ' this exit.
        If Val(Text2(24).Text) = 0 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Задайте класс бетона !" & vbCrLf & vbCrLf
            Exit Sub
        End If


        If Val(Text2(22).Text) = 0 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Задайте высоту подколонника !" & vbCrLf
            Exit Sub
        End If


        'максимальная допустимая нагрузка (без сетки)
        nob = (rbloc * abloc / 1000000)         'в тоннах
        If bindxx Then ReportBox.Text = ReportBox.Text & "Вертикальная нагрузка на подколонник Nп = " & Format(nopn, "0.0##") & " т" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Допустимая нагрузка (без сетки) (формула 8.80):" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "N1 = Rb,loc*Аb,loc = " & Format(nob, "0.0##") & " т" & vbCrLf

        If nopn <= nob Then 'сетка не требуется
            irogol = 0
            If bindxx Then ReportBox.Text = ReportBox.Text & "Сетка не требуется" & vbCrLf
            Exit Sub
        End If

        If bindxx Then ReportBox.Text = ReportBox.Text & "Требуется сетка" & vbCrLf & vbCrLf

        If Val(Text17(0).Text) = -1 Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Задайте сетку косвенного армирования подколонника!" & vbCrLf & vbCrLf
            Exit Sub
        End If
        'количество сержней сетки
        If xog - axb < 50 Then
            ssx = xog - 50
        Else
            ssx = axb
        End If
        If yog - bxb < 50 Then
            ssy = yog - 50
        Else
            ssy = bxb
        End If

        ' The 100 mm bar spacing is fixed here, matching the 100x100 meshes offered. 700 mm gives
        ' Fix(7)+1 = 8 bars and 800 mm gives 9 bars.
        lspx = Fix(ssx / 100) + 1
        lspy = Fix(ssy / 100) + 1

        If bindxx Then ReportBox.Text = ReportBox.Text & "Число сержней сетки nx = " & Format(lspx, "0") & " шт" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Число сержней сетки ny = " & Format(lspy, "0") & " шт" & vbCrLf

        sspx = xpl
        sspy = ypl
        ' When the plate covers the whole pedestal side, the loaded width becomes the mesh span
        ' instead, and Ab,loc is recomputed from it.
        If xog = xpl Then
            sspx = 100 * (lspx - 1)
        End If
        If yog = ypl Then
            sspy = 100 * (lspy - 1)
        End If

        abloc = sspx * sspy
        If sspx <> xpl Or sspy <> ypl Then
            If bindxx Then ReportBox.Text = ReportBox.Text & "Корректируем значение Ab,loc" & vbCrLf
            If bindxx Then ReportBox.Text = ReportBox.Text & "Аb,loc = " & Format(sspx, "0") & " x " & Format(sspy, "0") & " = " & Format(abloc, "0") & " мм2" & vbCrLf
        End If

        ' lxl holds the bar length here but is reused later for the number of meshes.
        lyl = 100 * (lspy - 1) 'длина стержней сетки
        lxl = 100 * (lspx - 1) 'длина стержней сетки
        If bindxx Then ReportBox.Text = ReportBox.Text & "Длина сержней сетки lx = " & Format(lyl, "0") & " мм" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Длина сержней сетки ly = " & Format(lxl, "0") & " мм" & vbCrLf

        ' Maps the mesh choice to the bar diameter in mm. Only 0 to 3 set npstr; other values
        ' leave it at 0, giving zero bar area.
        If Val(Text17(0).Text) = 0 Then npstr = 3 : nop_str = "3Вр-I 100x100мм"
        If Val(Text17(0).Text) = 1 Then npstr = 4 : nop_str = "4Вр-I 100x100мм"
        If Val(Text17(0).Text) = 2 Then npstr = 5 : nop_str = "5Вр-I 100x100мм"
        If Val(Text17(0).Text) = 3 Then npstr = 8 : nop_str = "8-A240 100x100мм"
        If bindxx Then ReportBox.Text = ReportBox.Text & "Армируем сеткой " & nop_str & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Шаг сети s =" & Str(ph) & "мм" & vbCrLf
        ' Bar area in mm2 from pi*d^2/4, using 3.1415 for pi. For d = 4 this gives about 12.57
        ' mm2.
        asx = 3.1415 * npstr ^ 2 / 4

        If bindxx Then ReportBox.Text = ReportBox.Text & "Площадь стержня Asx = " & Format(asx, "0.0###") & " мм2" & vbCrLf
        If npstr < 8 Then
            If bindxx Then ReportBox.Text = ReportBox.Text & "Расчетное сопротивление растяжению Rs,xy = 4200кг/см2" & vbCrLf
        End If
        If npstr = 8 Then
            If bindxx Then ReportBox.Text = ReportBox.Text & "Расчетное сопротивление растяжению Rs,xy = 2141кг/см2" & vbCrLf
        End If

        'определение площади внутри контура сеток Ab,loc,ef
        sspx = 100 * (lspx - 1)
        sspy = 100 * (lspy - 1)

        ab2 = sspx * sspy
        If bindxx Then ReportBox.Text = ReportBox.Text & "Площадь внутри контура сеток Ab,loc,ef" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Аb,loc,ef = " & Format(sspx, "0") & " x " & Format(sspy, "0") & " = " & Format(ab2, "0") & " мм2" & vbCrLf

        ' Steel volume per unit of concrete volume: total bar length times area over the mesh
        ' area, divided by the pitch. For 8 and 9 bars of d = 4 over 700x800 at pitch 100:
        ' (80424+79168)/560000/100 is about 0.00285.
        ak = ((lspx * asx * lyl + lspy * asx * lxl) / ab2) / ph
        If bindxx Then ReportBox.Text = ReportBox.Text & "Коэффициент армирования Ms,xy (формула 8.86)" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Ms,xy = (nx*Asx*lx+ny*Asy*ly)/Аb,loc,ef/s = " & Format(ak, "0.0######") & vbCrLf

        ' fbloc is reused here as Фs,xy, the root of mesh area over loaded area.
        fbloc = Sqrt(ab2 / abloc)
        If bindxx Then ReportBox.Text = ReportBox.Text & "Коэффициент Фs,xy (формула 8.85)" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Фs,xy = корень(Аb,loc,ef/Аb,loc) = " & Format(fbloc, "0") & vbCrLf

        If npstr < 8 Then
            ' 42000 t/m2 equals the 4200 kg/cm2 reported above for wire, since 1 kg/cm2 = 10 t/m2;
            ' A240 bars use 21414.
            rbsl = rbloc + 2 * fbloc * 42000 * ak
        End If
        If npstr = 8 Then
            rbsl = rbloc + 2 * fbloc * 21414 * ak
        End If
        If bindxx Then ReportBox.Text = ReportBox.Text & "Расчетное сопротивление бетона Rbs,loc (формула 8.84):" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "Rbs,loc = Rbs,loc+2*Фs,xy*Rs,xy*Ms,xy = " & Format(rbsl, "0") & "т/м2" & vbCrLf

        npl = (rbsl * abloc / 1000000)

        If bindxx Then ReportBox.Text = ReportBox.Text & "Допустимая нагрузка (формула 8.83):" & vbCrLf
        If bindxx Then ReportBox.Text = ReportBox.Text & "N2 = Rbs,loc*Аb,loc = " & Format(npl, "0.0##") & " т" & vbCrLf


        ' The capacity with mesh is never taken above twice the unreinforced capacity N1.
        If npl > nob * 2 Then
            npl = nob * 2
            If bindxx Then ReportBox.Text = ReportBox.Text & "N2 > N1*2, принимаем N2 = N1*2" & vbCrLf
        End If
        nopn = Val(Label40.Text)

        If npl <> 0 Then
            ' nkios is only raised here, never reset, so it keeps the highest load-to-capacity
            ' ratio seen across calls.
            dfzap = nopn / npl
            If dfzap > nkios Then nkios = dfzap
        End If
        If nopn > npl Then
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Расчет подколонника на местное сжатие согласно" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Прочность не обеспечена !" & vbCrLf
            Exit Sub
        End If

        ' Meshes cover twice the larger plate side when the pedestal height exceeds twice both
        ' plate sides; otherwise they cover the full height. Both keep 20 mm clear. Example: a 1.2
        ' m height with a 300x200 plate gives Fix((600-20)/100)+1 = 6 meshes.
        If (Val(Text2(22).Text) * 1000 > 2 * xpl And Val(Text2(22).Text) * 1000 > 2 * ypl) Then
            If xpl >= ypl Then
                lxl = Fix((2 * xpl - 20) / ph) + 1
            Else
                lxl = Fix((2 * ypl - 20) / ph) + 1
            End If
        Else
            lxl = Fix((Val(Text2(22).Text) * 1000 - 20) / ph) + 1
        End If

        If bindxx Then ReportBox.Text = ReportBox.Text & "Принимаем сетку " & Format(sspx, "0") & " x " & Format(sspy, "0") & "мм - " & Format(lxl, "0") & "шт"
        irogol = 0
        Exit Sub
' Any runtime error after the handler is set lands here, for example an Integer overflow from very
' large sizes. irogol stays 1.
poertt:
        ReportBox.Text = ReportBox.Text & "Проверьте исходные данные по косвенному армированию!" & vbCrLf
        ReportBox.BackColor = Color.Red
    End Sub

End Class

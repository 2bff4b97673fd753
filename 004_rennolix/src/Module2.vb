''' <summary>
''' Holds shared drawing surfaces for several forms' picture controls. Each surface is a Bitmap
''' paired with a Graphics that draws into it. Each bitmap takes its control's client size, read
''' from the form's default instance when the module's fields are first initialized. It also
''' declares a Win32 SendMessage import and the WM_PASTE message for sending a paste request to a
''' window handle.
''' </summary>
Module Module2
    ''' <summary>
    ''' The size is captured once, so a later resize of Picture1 leaves this bitmap at its old
    ''' dimensions. A zero width or height makes the Bitmap constructor throw.
    ''' </summary>
    Public img_ As Bitmap = New Bitmap(Form1.Picture1.ClientRectangle.Width, Form1.Picture1.ClientRectangle.Height)
    ''' <summary>
    ''' Fields initialize in declaration order, so each Graphics is created after the bitmap it
    ''' wraps.
    ''' </summary>
    Public Graf_ As Graphics = Graphics.FromImage(img_)


    Public P2Bitmap As Bitmap = New Bitmap(Form1.PlotBox.ClientRectangle.Width, Form1.PlotBox.ClientRectangle.Height)
    Public Graf20 As Graphics = Graphics.FromImage(P2Bitmap)
    Public RqnPic0Bitmap As Bitmap = New Bitmap([PileCapacityForm]._Pic1_0.ClientRectangle.Width, [PileCapacityForm]._Pic1_0.ClientRectangle.Height)
    Public Graf0 As Graphics = Graphics.FromImage(RqnPic0Bitmap)
    Public RqnPic1Bitmap As Bitmap = New Bitmap([PileCapacityForm]._Pic1_1.ClientRectangle.Width, [PileCapacityForm]._Pic1_1.ClientRectangle.Height)
    Public Graf1 As Graphics = Graphics.FromImage(RqnPic1Bitmap)
    Public RqnPic2Bitmap As Bitmap = New Bitmap([PileCapacityForm].DiagramPicture2.ClientRectangle.Width, [PileCapacityForm].DiagramPicture2.ClientRectangle.Height)
    Public Graf2 As Graphics = Graphics.FromImage(RqnPic2Bitmap)
    Public RqnPic3Bitmap As Bitmap = New Bitmap([PileCapacityForm]._Pic1_3.ClientRectangle.Width, [PileCapacityForm]._Pic1_3.ClientRectangle.Height)
    Public Graf3 As Graphics = Graphics.FromImage(RqnPic3Bitmap)
    Public BackgroundImage As Bitmap = New Bitmap([PileCapacityForm].DiagramPicture.ClientRectangle.Width, [PileCapacityForm].DiagramPicture.ClientRectangle.Height)
    Public Graf As Graphics = Graphics.FromImage(BackgroundImage)
    Public PolezP1Bitmap As Bitmap = New Bitmap(polez.p1.ClientRectangle.Width, polez.p1.ClientRectangle.Height)
    Public Graf11 As Graphics = Graphics.FromImage(PolezP1Bitmap)
    ''' <summary>
    ''' Unlike the other bitmaps, this one is a fixed 2000 by 2000 pixels and depends on no control.
    ''' </summary>
    Public LargeBitmap As Bitmap = New Bitmap(2000, 2000)
    Public Graf10 As Graphics = Graphics.FromImage(LargeBitmap)
    Public AutPictureBitmap As Bitmap = New Bitmap(MainForm2.Picture1.ClientRectangle.Width, MainForm2.Picture1.ClientRectangle.Height)
    Public Graf111 As Graphics = Graphics.FromImage(AutPictureBitmap)

    ''' <summary>
    ''' This is the ANSI entry point, so the lParam String is marshalled as ANSI text. The window
    ''' handle is passed as a 32-bit Integer.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer

    ''' <summary>
    ''' The value &amp;H302 asks an edit-style control to insert the clipboard contents at its
    ''' caret. The message takes no meaningful wParam or lParam.
    ''' </summary>
    Public Const WM_PASTE As Short = &H302

End Module

' Replaces OpenTK's GLControl (OpenTK.GLControl.dll, not served by NuGet), for OpenTK 2.0.0: a
' control whose Paint handlers draw with OpenTK's GL calls. The GL context belongs to a hidden
' OpenTK window of the control's size; SwapBuffers copies the finished frame into the control.
' Where no GL context can be made, the control stays a plain control that still raises Paint.
Imports System.ComponentModel

Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Imports OpenTK.Platform

Namespace OpenTK

    Public Class GLControl
        Inherits UserControl

        Private ReadOnly mode As GraphicsMode
        Private window As NativeWindow
        Private ctx As GraphicsContext
        Private failed As Boolean
        Private frame As Bitmap

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal mode As GraphicsMode)
            Me.mode = mode
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Black
        End Sub

        ' The GL context, Nothing where none could be made.
        <Browsable(False)>
        Public ReadOnly Property Context As IGraphicsContext
            Get
                EnsureContext()
                Return ctx
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property WindowInfo As IWindowInfo
            Get
                EnsureContext()
                Return If(window Is Nothing, Nothing, window.WindowInfo)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property IsIdle As Boolean
            Get
                ' This is fixed True here. OpenTK's GLControl reports whether the window has no
                ' pending messages, so a loop that renders while IsIdle holds never yields to the
                ' message loop with this stub.
                Return True
            End Get
        End Property

        Public Property VSync As Boolean
            Get
                Return ctx IsNot Nothing AndAlso ctx.SwapInterval <> 0
            End Get
            Set(ByVal value As Boolean)
                EnsureContext()
                If ctx IsNot Nothing Then ctx.SwapInterval = If(value, 1, 0)
            End Set
        End Property

        Public Sub MakeCurrent()
            EnsureContext()
            If ctx Is Nothing Then Exit Sub
            FitWindow()
            ctx.MakeCurrent(window.WindowInfo)
        End Sub

        ' Ends a frame: the rendered picture is read back and shown in the control.
        Public Sub SwapBuffers()
            If ctx Is Nothing Then Exit Sub
            ' OpenTK's GLControl presents the back buffer in the control's own window. Here the
            ' back buffer is read before the swap, since its contents are undefined afterwards,
            ' and OnPaint draws the kept frame.
            Dim bmp = ReadFrame()
            ctx.SwapBuffers()
            If frame IsNot Nothing Then frame.Dispose()
            frame = bmp
            If Not inPaint Then Invalidate()
        End Sub

        ' The last finished frame as a picture.
        Public Function GrabScreenshot() As Bitmap
            ' This returns a copy of the last frame given to SwapBuffers, not a fresh read of the
            ' framebuffer as OpenTK's GLControl does.
            If frame IsNot Nothing Then Return CType(frame.Clone(), Bitmap)
            Dim bmp As New Bitmap(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height))
            DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
            Return bmp
        End Function

        Private inPaint As Boolean

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If DesignMode Then e.Graphics.Clear(BackColor) : Exit Sub
            MakeCurrent()
            If ctx Is Nothing Then e.Graphics.Clear(BackColor)
            inPaint = True
            Try
                MyBase.OnPaint(e)
            Finally
                inPaint = False
            End Try
            If frame IsNot Nothing Then e.Graphics.DrawImageUnscaled(frame, 0, 0)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If ctx IsNot Nothing Then ctx.Dispose() : ctx = Nothing
                If window IsNot Nothing Then window.Dispose() : window = Nothing
                If frame IsNot Nothing Then frame.Dispose() : frame = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub EnsureContext()
            If ctx IsNot Nothing OrElse failed OrElse DesignMode Then Exit Sub
            Try
                Dim m = If(mode, GraphicsMode.Default)
                window = New NativeWindow(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height), "", GameWindowFlags.Default, m, DisplayDevice.Default)
                ctx = New GraphicsContext(m, window.WindowInfo)
                ctx.MakeCurrent(window.WindowInfo)
                ctx.LoadAll()
            Catch ex As Exception
                Trace.WriteLine("GLControl: no GL context: " & ex.Message)
                failed = True
                If ctx IsNot Nothing Then ctx.Dispose()
                If window IsNot Nothing Then window.Dispose()
                ctx = Nothing : window = Nothing
            End Try
        End Sub

        ' Keeps the hidden window, and so the frame, as large as the control.
        Private Sub FitWindow()
            Dim sz As New Size(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height))
            If window.ClientSize = sz Then Exit Sub
            window.ClientSize = sz
            window.ProcessEvents()
            ctx.Update(window.WindowInfo)
        End Sub

        Private Function ReadFrame() As Bitmap
            Dim w = Math.Max(1, ClientSize.Width), h = Math.Max(1, ClientSize.Height)
            Dim bmp As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
            Dim data = bmp.LockBits(New Rectangle(0, 0, w, h), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)
            GL.ReadBuffer(ReadBufferMode.Back)
            GL.PixelStore(PixelStoreParameter.PackAlignment, 4)
            GL.ReadPixels(0, 0, w, h, OpenGL.PixelFormat.Bgra, PixelType.UnsignedByte, data.Scan0)
            bmp.UnlockBits(data)
            bmp.RotateFlip(RotateFlipType.RotateNoneFlipY)
            Return bmp
        End Function
    End Class
End Namespace

' Replaces the ProgressBar of the Windows Common Controls ActiveX (COMCTL32.OCX) as the VB
' upgrade wrapped it, AxComctlLib.AxProgressBar: a bar that fills from Min to Max by Value.
Imports System.ComponentModel

Namespace AxComctlLib

    Public Class AxProgressBar
        Inherits Control
        Implements ISupportInitialize

        Private minValue As Single = 0
        Private maxValue As Single = 100
        Private current As Single = 0
        Private state As AxHost.State

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            SetStyle(ControlStyles.Selectable, False)
            ForeColor = SystemColors.Highlight
        End Sub

        ' The designers set the OCX's saved properties here; the bar starts from the OCX defaults.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State
            Get
                Return state
            End Get
            Set(ByVal value As AxHost.State)
                state = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Min As Single
            Get
                Return minValue
            End Get
            Set(ByVal value As Single)
                minValue = value
                If current < value Then current = value
                Invalidate()
            End Set
        End Property

        Public Property Max As Single
            Get
                Return maxValue
            End Get
            Set(ByVal value As Single)
                maxValue = value
                If current > value Then current = value
                Invalidate()
            End Set
        End Property

        ' As in the OCX, a value outside Min..Max is an invalid property value.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Value As Single
            Get
                Return current
            End Get
            Set(ByVal value As Single)
                If value < minValue OrElse value > maxValue Then Throw New ArgumentException("Invalid property value")
                current = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(SystemColors.Control)
            Dim r = ClientRectangle
            If maxValue > minValue Then
                ' The bar is filled as one solid block, while the standard bar of the OCX is drawn
                ' as a row of separate segments.
                Dim w = CInt(r.Width * (current - minValue) / (maxValue - minValue))
                Using b As New SolidBrush(ForeColor)
                    e.Graphics.FillRectangle(b, 0, 0, w, r.Height)
                End Using
            End If
            ControlPaint.DrawBorder3D(e.Graphics, r, Border3DStyle.SunkenOuter)
            MyBase.OnPaint(e)
        End Sub
    End Class
End Namespace

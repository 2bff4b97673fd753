' Replaces the SysInfo ActiveX control (SYSINFO.OCX) as the VB upgrade wrapped it,
' AxSysInfoLib.AxSysInfo. The program only places it on its forms and enables it; like the OCX
' it is invisible while the program runs.
Imports System.ComponentModel

Namespace AxSysInfoLib

    Public Class AxSysInfo
        Inherits Control
        Implements ISupportInitialize

        Private state As AxHost.State

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            MyBase.Visible = False
        End Sub

        ' The designers set the OCX's saved properties here.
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
    End Class
End Namespace

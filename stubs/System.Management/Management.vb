' Replaces System.Management (WMI) for this project: Mono's own throws NotImplementedException.
' The program asks WMI for the processor's and the motherboard's IDs (Form1.2.vb); here they are
' read from what Linux shows of this machine (/proc/cpuinfo, /sys/class/dmi/id).
Imports System.IO

Namespace System.Management

    Public Class SelectQuery
        Public ReadOnly Property ClassName As String

        Public Sub New(ByVal queryOrClassName As String)
            ClassName = queryOrClassName
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            Me.query = query
        End Sub

        ' One object for the class asked for, or none where this machine doesn't show it.
        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            Select Case LCase(query.ClassName)
                Case "win32_processor"
                    Dim id As String = ProcessorId()
                    If id <> "" Then found.Add(New ManagementObject("processorId", id))
                Case "win32_baseboard"
                    Dim serial As String = ReadFirst("/sys/class/dmi/id/board_serial", "/sys/class/dmi/id/product_uuid", "/etc/machine-id")
                    If serial <> "" Then found.Add(New ManagementObject("SerialNumber", serial))
            End Select
            Return found
        End Function

        ' The processor's signature as the CPUID instruction gives it (stepping, model, family with
        ' their extended parts), in hex as WMI shows it.
        Private Shared Function ProcessorId() As String
            If Not File.Exists("/proc/cpuinfo") Then Return ""
            Dim family, model, stepping As Integer
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                Dim p As Integer = line.IndexOf(":"c)
                If p < 0 Then Continue For
                Dim key As String = line.Substring(0, p).Trim(), value As String = line.Substring(p + 1).Trim()
                If key = "cpu family" Then family = CInt(Val(value))
                If key = "model" Then model = CInt(Val(value))
                If key = "stepping" Then stepping = CInt(Val(value))
                If key = "" OrElse key = "power management" Then Exit For
            Next
            Dim signature As Integer = stepping Or ((model And 15) << 4) Or ((Math.Min(family, 15) And 15) << 8) Or ((model >> 4) << 16) Or (Math.Max(family - 15, 0) << 20)
            Return signature.ToString("X16")
        End Function

        Private Shared Function ReadFirst(ByVal ParamArray paths As String()) As String
            For Each path As String In paths
                Try
                    Dim s As String = File.ReadAllText(path).Trim()
                    If s <> "" Then Return s
                Catch ex As Exception
                End Try
            Next
            Return ""
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal name As String, ByVal value As Object)
            values(name) = value
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return values(propertyName)
            End Get
        End Property
    End Class
End Namespace

' Reads hardware identifiers through WMI and string values from the registry through the Win32
' registry functions, showing registry results on this form. The two WMI readers work
' independently. The registry path runs from CmdGetValue_Click, which turns the chosen hive name
' into a root handle, into GetRegKeyValue, which opens the key, sizes the value, reads it and
' closes the key.
Imports System.Management

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents txtSubkey As TextBox
    Public WithEvents cboHKey As ComboBox
    Public WithEvents lblValue As Label
    Public WithEvents rezrv As ToolStripMenuItem
    Public WithEvents TextBox1 As TextBox
    Public WithEvents Button3 As Button

    Public Function GetMotherBoardID() As String
        Dim MotherBoard As String = String.Empty
        Dim query As New SelectQuery("Win32_BaseBoard")
        Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
        Dim info As ManagementObject
        ' If the query returns several boards, the last one's serial wins; with none, the result
        ' stays empty.
        For Each info In search.Get()
            MotherBoard = info("SerialNumber").ToString()
        Next
        MotherBoard = Trim(MotherBoard)

        GetMotherBoardID = MotherBoard

    End Function 'GetMotherBoardId

    Public Function GetProcessorID() As String
        Dim Processor As String = String.Empty
        Dim query As New SelectQuery("Win32_processor")
        Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
        Dim info As ManagementObject
        ' Each processor overwrites the previous ID, so on multi-socket machines the last one
        ' enumerated is returned.
        For Each info In search.Get()
            Processor = info("processorId").ToString()
        Next
        Processor = Trim(Processor)

        GetProcessorID = Processor

    End Function

    Public Function GetRegKeyValue(ByVal root As Integer, ByVal key_name As String, ByVal subkey_name As String) As String
        Dim hKey As Integer
        Dim result As Object
        Dim value_length As Integer
        Dim value As String

        Dim value_type As Integer

        ' Any runtime error jumps to Done, so the function returns Nothing rather than raising.
        On Error GoTo Done

        ' Access mask 1 requests query-value rights only; if opening fails nothing is held, so
        ' exiting early skips the close.
        If RegOpenKeyEx(root, key_name, 0, 1, hKey) <> 0 Then
            MsgBox("Error opening key.")
            Exit Function
        Else
            ' Найти длину значения
            If RegQueryValueEx((hKey), subkey_name, 0, value_type, (0), value_length) <> 0 Then
                MsgBox("Error getting subkey length.")
            End If

            ' Выделить место
            value = Space(value_length)

            'Получить значение
            If RegQueryValueEx(hKey, subkey_name, 0, value_type, value, value_length) <> 0 Then
                MsgBox("Error getting subkey value.")
            Else
                ' The reported length includes the terminating null, so dropping one character
                ' removes it: "abc" reports 4 and Left keeps 3.
                GetRegKeyValue = Strings.Left(value, value_length - 1)
            End If
        End If

        ' Закрыть ключ
        result = RegCloseKey(hKey)
        If result <> 0 Then
            MsgBox("Error closing key.")
        End If
Done:
    End Function
    ''' <summary>
    ''' The key path comes from MainForm.txtKey and the value name from txtSubkey.
    ''' </summary>
    Public Sub CmdGetValue_Click()
        On Error GoTo lop

        Select Case cboHKey.Text
            ' These are the predefined Windows root handles; text matching no case leaves lblValue
            ' unchanged.
            Case Is = "HKEY_CLASSES_ROOT" : lblValue.Text = GetRegKeyValue(&H80000000, MainForm.txtKey.Text, txtSubkey.Text)
            Case Is = "HKEY_CURRENT_CONFIG" : lblValue.Text = GetRegKeyValue(&H80000005, MainForm.txtKey.Text, txtSubkey.Text)
            Case Is = "HKEY_CURRENT_USER" : lblValue.Text = GetRegKeyValue(&H80000001, MainForm.txtKey.Text, txtSubkey.Text)
            Case Is = "HKEY_LOCAL_MACHINE" : lblValue.Text = GetRegKeyValue(&H80000002, MainForm.txtKey.Text, txtSubkey.Text)
            Case Is = "HKEY_USERS" : lblValue.Text = GetRegKeyValue(&H80000003, MainForm.txtKey.Text, txtSubkey.Text)
        End Select
lop:
    End Sub
End Class

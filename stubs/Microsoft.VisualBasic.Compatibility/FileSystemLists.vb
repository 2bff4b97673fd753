' Replacement of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), written for this
' project from its callers: FileListBox (the files of Path that match Pattern) and DirListBox (the
' folders under Path), both list boxes over the real file system.
Imports System.IO

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox

        Private path_ As String = Directory.GetCurrentDirectory()
        Private pattern_ As String = "*.*"

        Public Sub New()
            Sorted = True
            LoadFiles()
        End Sub

        ' Setting a folder that does not exist raises DirectoryNotFoundException (VB error 76).
        Public Property Path As String
            Get
                Return path_
            End Get
            Set(value As String)
                If Not Directory.Exists(value) Then Throw New DirectoryNotFoundException("Path not found: " & value)
                path_ = value
                LoadFiles()
            End Set
        End Property

        ' One or more masks separated by ";", e.g. "*.txt;*.rtf".
        Public Property Pattern As String
            Get
                Return pattern_
            End Get
            Set(value As String)
                pattern_ = If(String.IsNullOrEmpty(value), "*.*", value)
                LoadFiles()
            End Set
        End Property

        Public Property FileName As String
            Get
                If SelectedIndex < 0 Then Return ""
                Return CStr(Items(SelectedIndex))
            End Get
            Set(value As String)
                SelectedIndex = Items.IndexOf(value)
            End Set
        End Property

        Public Overrides Sub Refresh()
            LoadFiles()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Hidden and system files that match a mask are listed too. The library's FileListBox
        ''' leaves them out unless its Hidden and System properties are set, and this stub has
        ''' neither property.
        ''' </summary>
        Private Sub LoadFiles()
            Items.Clear()
            If Not Directory.Exists(path_) Then Return
            Dim names As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each mask In pattern_.Split(";"c)
                If mask.Trim() = "" Then Continue For
                For Each f In Directory.GetFiles(path_, mask.Trim())
                    names.Add(IO.Path.GetFileName(f))
                Next
            Next
            For Each n In names
                Items.Add(n)
            Next
        End Sub
    End Class

    Public Class DirListBox
        Inherits ListBox

        Private path_ As String = Directory.GetCurrentDirectory()

        Public Sub New()
            Sorted = True
            LoadDirs()
        End Sub

        Public Property Path As String
            Get
                Return path_
            End Get
            Set(value As String)
                If Not Directory.Exists(value) Then Throw New DirectoryNotFoundException("Path not found: " & value)
                path_ = value
                LoadDirs()
            End Set
        End Property

        Public Overrides Sub Refresh()
            LoadDirs()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Only the names of the folders directly under Path are listed. The library's DirListBox
        ''' also shows the folders leading down to Path.
        ''' </summary>
        Private Sub LoadDirs()
            Items.Clear()
            If Not Directory.Exists(path_) Then Return
            For Each d In Directory.GetDirectories(path_)
                Items.Add(IO.Path.GetFileName(d))
            Next
        End Sub
    End Class

End Namespace

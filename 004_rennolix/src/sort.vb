''' <summary>
''' Rebar diameters the reinforcement calculation may use. CheckBox1..CheckBox14 stand for
''' 6, 8, 10, 12, 14, 16, 18, 20, 22, 25, 28, 32, 36 and 40 mm and are kept in sortd(0..13),
''' which Form1 passes to the reinforcement module and saves with the project.
''' </summary>
Public Class sort

    Private Function Box(i As Short) As CheckBox
        Return CType(Frame1.Controls("CheckBox" & (i + 1)), CheckBox)
    End Function

    ''' <summary>
    ''' The boxes show sortd. While sortd holds no diameter at all (nothing chosen yet), the boxes
    ''' keep their defaults, all diameters, and sortd takes them.
    ''' </summary>
    Private Sub sort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Short, b_any As Boolean = False
        For i = 0 To 13
            If sortd(i) Then b_any = True
        Next
        For i = 0 To 13
            If b_any Then Box(i).Checked = sortd(i) Else sortd(i) = Box(i).Checked
            AddHandler Box(i).CheckedChanged, AddressOf Box_CheckedChanged
        Next
    End Sub

    Private Sub sort_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim i As Short
        For i = 0 To 13
            Box(i).Checked = sortd(i)
        Next
    End Sub

    Private Sub Box_CheckedChanged(sender As Object, e As EventArgs)
        Dim i As Short
        For i = 0 To 13
            sortd(i) = Box(i).Checked
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form1 disables itself while the list is open; closing enables it again and only hides the
    ''' list unless Form1.Text18 reads "end".
    ''' </summary>
    Private Sub sort_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class

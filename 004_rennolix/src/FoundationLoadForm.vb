' Defines a Windows Forms dialog for entering foundation loads through text boxes, labels, a
' five-column grid and buttons, with its logic in the "Static load" region. Button1 shows a help
' box explaining that static load is the summed weight load of the machine and its parts, brought
' to the center of the foundation's top face. ComboBox1 is the only input that drives behaviour.
' Each change of its selection runs UpdateFieldVisibility, which shows or hides TextBox7 and its
' Label8 while keeping TextBox6 and Label7 visible.
Partial Public Class FoundationLoadForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox6 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents TextBox7 As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents TextBox18 As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents TextBox19 As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Public WithEvents TextBox20 As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents TextBox21 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents TextBox22 As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents TextBox23 As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents TextBox24 As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents TextBox29 As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents TextBox28 As System.Windows.Forms.TextBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents TextBox27 As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents TextBox26 As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents TextBox25 As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The grid's columns are the five text columns Column1 to Column5 declared below.
    ''' </summary>
    Friend WithEvents LoadGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button6 As System.Windows.Forms.Button


#Region "Static load"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox("К статической нагрузке относятся суммарные нагрузки от веса машины (элементов машины), приведенные к центру верхней грани фундамента в уровне верха фундамента.", MsgBoxStyle.Information, "Справка")
    End Sub


    ''' <summary>
    ''' Visibility depends only on ComboBox1.SelectedIndex. Indices 0, 1, 3 and 4 give the same
    ''' layout, with one visible field, TextBox6. Index 2 adds TextBox7 and Label8. Any other index,
    ''' such as -1 when nothing is selected, matches no branch, so every control keeps its current
    ''' visibility.
    ''' </summary>
    Private Sub UpdateFieldVisibility()
        ' Or evaluates both comparisons. This has no effect here, because reading SelectedIndex
        ' has no side effects.
        If ComboBox1.SelectedIndex = 0 Or ComboBox1.SelectedIndex = 3 Then

            Label8.Visible = False
            TextBox7.Visible = False
            Label7.Visible = True
            TextBox6.Visible = True
        End If

        If ComboBox1.SelectedIndex = 1 Or ComboBox1.SelectedIndex = 4 Then

            Label8.Visible = False
            TextBox7.Visible = False
            Label7.Visible = True
            TextBox6.Visible = True
        End If

        ' For example, picking index 4 hides TextBox7. Switching to index 2 shows it again, and
        ' switching back to 0 hides it once more.
        If ComboBox1.SelectedIndex = 2 Then

            Label8.Visible = True
            TextBox7.Visible = True
            Label7.Visible = True
            TextBox6.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' This event also fires when code sets SelectedIndex, so programmatic selection updates the
    ''' layout too. Before the first change, the controls keep the visibility they already had.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        UpdateFieldVisibility()
    End Sub

#End Region


End Class

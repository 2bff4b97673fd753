''' <summary>
''' Lets the user choose one row of sh_f.MS1 whose first column equals Ss1String. On load, the first
''' four columns of each matching row are copied into PositionGrid, below its header row 0. The
''' chosen grid row goes to ivibor, and Form1 is re-enabled when the form closes. With one match or
''' none, Load sets ivibor to 1 and hides the form, and Activated closes it.
''' </summary>
Friend Class PositionPickerForm
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Row 0 is the header, so with two or more matches a selection is still required.
        If PositionGrid.Rows > 2 And PositionGrid.Row = 0 Then
            MsgBox("Выберите позицию в таблице.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Позиция")
            Exit Sub
        End If
        ' ivibor stays -1 from Load until a row is confirmed here.
        ivibor = PositionGrid.Row
        Form1.Enabled = True
        Close()

    End Sub

    Private Sub vib_or_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If ivibor = 1 Then Form1.Enabled = True : Close()
    End Sub

    Private Sub vib_or_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        PositionGrid.Rows = 1
        Dim i, j As Object
        ' The scan moves MS1's current row, so the row is saved here and put back afterwards.
        Dim savedRow As Integer = sh_f.MS1.Row
        sh_f.MS1.Col = 0
        For i = 1 To sh_f.MS1.Rows - 1
            sh_f.MS1.Row = i
            If Ss1String = sh_f.MS1.Text Then
                PositionGrid.Rows = PositionGrid.Rows + 1
                PositionGrid.Row = PositionGrid.Rows - 1
                For j = 0 To 3
                    sh_f.MS1.Col = j
                    PositionGrid.Col = j
                    PositionGrid.Text = sh_f.MS1.Text
                Next j
                sh_f.MS1.Col = 0
            End If
        Next i
        sh_f.MS1.Row = savedRow
        PositionGrid.Row = 0
        ' One match (Rows = 2) or none (Rows = 1) both set ivibor to 1.
        If PositionGrid.Rows <= 2 Then ivibor = 1 : Form1.Enabled = True : Me.Visible = False : Exit Sub
        ivibor = -1
    End Sub
End Class

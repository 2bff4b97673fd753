''' <summary>
''' Live loads on the ground surface and the loads they give on the ledges of the cap. Form1
''' reads the options, keeps the report text in Text13 (a RichTextBox it pastes pictures into),
''' draws the scheme into Module2.PolezP1Bitmap and shows it in p1. MS2 holds the live loads of
''' every cap (column 6 the mark, 7 and 8 the qп1..qп4 flags as "0000").
''' </summary>
Public Class polez

    Public Sub New()
        InitializeComponent()
        ' The legend pictures that Form1 pastes into the report are not part of the sources; they
        ' get blank placeholders of their size.
        For Each pic As PictureBox In New PictureBox() {Image1, Image2, Image6, Image9, Image10, Image11}
            Dim bmp As New Bitmap(pic.Width, pic.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            pic.Image = bmp
        Next
    End Sub

    ''' <summary>
    ''' Form1 starts the timer and waits until s_pole is empty; the tick puts the scheme drawn for
    ''' cap s_pole into p1 and ends the wait.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        p1.Image = PolezP1Bitmap
        p1.Refresh()
        s_pole = ""
    End Sub

    ''' <summary>
    ''' Form1 preloads the form by showing and closing it; unless Form1.Text18 reads "end" closing
    ''' only hides it, so the tables stay.
    ''' </summary>
    Private Sub polez_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class

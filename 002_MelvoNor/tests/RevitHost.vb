Imports MelvoNor
Imports System.Reflection
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.UI

''' <summary>
''' Plays Revit's part in a run of the add-in: the stand-in application and project document, the
''' call of Execute, and a user who answers the command's dialogs with the values set here.
''' </summary>
Public Class RevitHost
    Public ReadOnly App As New Autodesk.Revit.ApplicationServices.Application
    Public ReadOnly Doc As Document
    ''' <summary>The file picked in the open dialog.</summary>
    Public Property RtrFile As String
    ''' <summary>zast: the level picked, as an index into its list.</summary>
    Public Property LevelIndex As Integer
    ''' <summary>zast1: the material picked for each soil name, and whether the materials take
    ''' the export's colours.</summary>
    Public Property Materials As New Dictionary(Of String, String)
    Public Property UseExportColours As Boolean
    ''' <summary>"caption: text" of each message box shown; each is answered with its first
    ''' button (OK, Yes).</summary>
    Public ReadOnly Messages As New List(Of String)
    Private WithEvents _user As New Timer With {.Interval = 50}

    Public Sub New()
        Doc = New Document(App)
    End Sub

    Public Function Run() As Result
        Dim command As New NextSampleCommand
        ' The open dialog starts in the file's folder: Mono's dialog hangs when the folder it
        ' remembers from its last use is gone.
        DirectCast(GetType(NextSampleCommand).GetField("dllForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(command), zast).getfileOpen.InitialDirectory = IO.Path.GetDirectoryName(RtrFile)
        _user.Start()
        Try
            Return command.Execute(New ExternalCommandData(New UIApplication(New UIDocument(Doc))), "", New ElementSet)
        Finally
            _user.Stop()
        End Try
    End Function

    ''' <summary>Answers whatever dialog is waiting (runs in the command's DoEvents and modal loops).</summary>
    Private Sub Answer(sender As Object, e As EventArgs) Handles _user.Tick
        Try
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                Dim z = TryCast(f, zast)
                Dim z1 = TryCast(f, zast1)
                If f.GetType().Name = "DialogForm" Then
                    ' Mono's file dialog: type the file name and press Open.
                    f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox))(1).Text = RtrFile
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                ElseIf f.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(f.Text & ": " & f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f))
                    f.Controls.OfType(Of Button)().First().PerformClick()
                ElseIf z IsNot Nothing AndAlso z.Button1.Enabled AndAlso z.cmb1.Items.Count > 0 Then
                    z.cmb1.SelectedIndex = LevelIndex
                    z.Button1.PerformClick()
                ElseIf z1 IsNot Nothing AndAlso b_view AndAlso z1.Button1.Enabled Then
                    For i = 0 To z1.dgv1.RowCount - 1
                        z1.dgv1.CurrentCell = z1.dgv1(1, i)
                        z1.dgv1(1, i).Value = Materials(z1.dgv1(0, i).Value.ToString())
                    Next
                    z1.RadioButton2.Checked = UseExportColours
                    z1.Button1.PerformClick()
                End If
            Next
        Catch ex As Exception
            Messages.Add("error: " & ex.ToString())
            istatus = -1
        End Try
    End Sub
End Class

Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Requests that other windows leave to the main window in Timer18Index: 12 from the karst
	''' form, which has put the pile coordinates of the current cap into Grid1 with the piles of
	''' the karst area taken out ("-"): the table opens as the coordinate table (Picture1) for the
	''' calculation of the variant; 13 when the karst form is closed; 900 when kust is resized:
	''' the last pile-load picture is drawn again at its new size (while 900 is set, the drawing
	''' refreshes kust instead of showing it). The request is taken back (0), which ends the
	''' waits of the senders.
	''' </summary>
	Private Sub Timer18_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer18.Tick
		Timer18.Enabled = False
		If Timer18Index = 12 And Grid1.Visible = False Then Call Picture1_Click(Picture1, New System.EventArgs())
		If Timer18Index = 900 And _kustRegs > 0 Then
			Dim sv As Boolean = bpole
			bpole = _kustRegs > 2
			Call RunCluster(IIf(_kustRegs Mod 2 = 1, 1, -1), _kustRegs)
			bpole = sv
		End If
		Timer18Index = 0
	End Sub

	''' <summary>
	''' For Yч (PzychMenuItem, SoilWeightForm's second table): the layers of borehole row r (LskvTable) from the base
	''' of the conditional foundation, cut m below the borehole top, up over hч (BoreholeForm.Text7),
	''' top layer first, with the height of each and its YII (the soil table gives the soils below
	''' the water level with the uplift of water). The last row stays empty.
	''' </summary>
	Private Sub SoilAboveBase(ByVal r As Short, ByVal cut As Single)
		Dim n, c As Short
		Dim z, z1, z2, top As Single
		top = cut - Val(BoreholeForm.Text7.Text)
		With SoilWeightForm.SecondSoilGrid
			.Cols = 6
			.Rows = 1
			.Rows = 2
			z = 0
			For n = 1 To LskvTable(r, 1)
				z1 = z
				z2 = z + LskvTable(r, 31 + n) / 1000
				z = z2
				If z1 < top Then z1 = top
				If z2 > cut Then z2 = cut
				If z2 - z1 > 0.0001 Then
					.Row = .Rows - 1
					.Col = 0 : .Text = Format(.Row, "0")
					.Col = 1 : .Text = Replace(Format(z2 - z1, "0.0##"), ",", ".")
					BoreholeForm.SoilGrid.Row = LskvTable(r, 1 + n)
					BoreholeForm.SoilGrid.Col = 4
					.Col = 4 : .Text = BoreholeForm.SoilGrid.Text
					.Rows = .Rows + 1
				End If
			Next n
			.Row = .Rows - 1
			For c = 0 To .Cols - 1
				.Col = c : .Text = ""
			Next c
		End With
	End Sub
End Class

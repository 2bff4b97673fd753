' Draws a scaled side view of a stepped block, an upper block standing on a wider lower block with
' ground lines on both sides, into an off-screen bitmap and shows it in DiagramBox. Six toolbar
' toggles add layers: the M1/Q1 strip, pressure diagrams, surface loads, dimensions, applied
' forces and dotted angle lines. Every draw reads its geometry and values again from the main
' form's text boxes and from shared result variables. Option1 and Option2 choose which of two
' result sets, plain or primed, is labelled. Button presets, the zoom buttons (through the shared
' fsc_corr), Timer1 (through GraIndex), resizing and reactivation all end in a call to ris.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class Form_gr
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set only in Load. Resize and both option handlers return while it is False, because those
	''' events can fire while the designer code builds the controls, before the form can draw.
	''' </summary>
	Dim IsLoaded As Boolean = False
	
	''' <summary>
	''' True while ris shows its error box, whose closing activates the form again.
	''' </summary>
	Dim ShowingError As Boolean = False
	
	''' <summary>
	''' Rebuilds the whole picture on each call and keeps no state between calls. Any runtime error
	''' after the On Error line jumps to e1. DiagramBox.Image is assigned only on the success path
	''' at the end, so a failed draw leaves the previous picture on screen.
	''' </summary>
	Private Sub ris()
		' The bitmap matches the box's client area in pixels. It is created before On Error takes
		' effect, so a failure here is not routed to e1.
		Dim myBitmap As New Bitmap(DiagramBox.ClientRectangle.Width, DiagramBox.ClientRectangle.Height)
		Dim Graphic1 As Graphics = System.Drawing.Graphics.FromImage(myBitmap)
		Dim Pen1 As New System.Drawing.Pen(System.Drawing.Color.White)
		Dim MyFont As New Font("Arial", 8, FontStyle.Regular)
		Dim MyFontb As New Font("Arial", 8, FontStyle.Bold)
		On Error GoTo e1
		
		' Starts from a blank white canvas, so nothing from an earlier draw survives in the new
		' bitmap.
		Graphic1.Clear(Color.White)
		
		Dim i, j, k, l, m As Integer
		Dim yb3, yas As Double
		Dim dl31, ss As Integer
		Dim sng As Single
		Dim t, v2, v, v1, cn, x, y As Integer
		Dim zn, vih, vpr As Single
		Dim vlw, vlh, i3, yn, wei, hei, s, si, i2, i1, top, smtop, scaleheight As Integer
		' scalewidth and scaleheight are the drawing area in pixels. Every coordinate below is
		' centred on their halves.
		Dim scalewidth As Integer = DiagramBox.ClientRectangle.Width
		
		scaleheight = DiagramBox.ClientRectangle.Height
		' smtop is a horizontal margin and top a vertical one, both in pixels, subtracted from the
		' area before the scale is chosen. The shape is centred, so each side keeps half of a
		' margin. For example, 600 twips is 40 px at 96 dpi.
		smtop = VB6.TwipsToPixelsX(600)
		top = VB6.TwipsToPixelsY(600)
		
		' Loads and force arrows are drawn above the shape, so either layer takes 50 px more
		' headroom.
		If ToolStripButton4.Checked Or ToolStripButton6.Checked Then
			top = top + 50
		End If
		If Form1_.Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			top = top + VB6.TwipsToPixelsY(500)
		End If
		' Pressure diagrams sit beside the lower block, so they widen the horizontal margin by
		' 2000 twips.
		If ToolStripButton3.Checked Then
			smtop = smtop + VB6.TwipsToPixelsX(2000)
		End If
		If ToolStripButton5.Checked Then
			top = top + VB6.TwipsToPixelsY(450)
		End If
		' With loads shown, the vertical margin is at least 1650 twips (110 px at 96 dpi). At most
		' 50 + 40 + 33 + 30 px are added above, so in many cases this floor decides the final
		' value.
		If ToolStripButton4.Checked And top < VB6.TwipsToPixelsY(1650) Then
			top = VB6.TwipsToPixelsY(1650)
		End If
		' smtop changes only on the line above, so with ToolStripButton3 checked it is 600 + 2000
		' twips, equal to this 2600 limit. The margin therefore becomes 4500 twips, 300 px at 96
		' dpi.
		If ToolStripButton3.Checked And smtop <= VB6.TwipsToPixelsX(2600) Then
			smtop = VB6.TwipsToPixelsX(4500)
		End If
		
		' Val reads only a leading number and uses a period as the decimal point, so "2,5" reads
		' as 2 and an empty box reads as 0. The product is stored in an Integer, so 2.5 becomes
		' 2500. The labels divide by 1000 again before adding "м".
		i1 = Val(Form1_.InputBoxes(8).Text) * 1000
		i2 = Val(Form1_.InputBoxes(7).Text) * 1000
		si = 0
		s = 0
		hei = Val(Form1_.InputBoxes(1).Text) * 1000
		wei = Val(Form1_.InputBoxes(4).Text) * 1000
		yn = 0
		i3 = Val(Form1_.InputBoxes(0).Text) * 1000
		' vlh is the full width of the shape (the lower block) and vlw its full height. yn is 0
		' here, so vlw = hei + wei.
		vlh = i1
		
		vlw = hei + wei + yn
		' Pixels per unit that would fit the width (vpr) and the height (vih). Example: a 600x400
		' box with 40 px margins, i1 = 3000, hei = 2000, wei = 500 gives vpr = 560/3000 ≈ 0.187
		' and vih = 360/2500 = 0.144.
		vpr = (scalewidth - smtop) / vlh
		vih = (scaleheight - top) / vlw
		
		zn = vpr
		' The smaller factor wins, so the shape fits both ways. In the example zn = 0.144 and the
		' shape is 432 x 360 px.
		If vih < vpr Then zn = vih
		
		' fsc_corr is the user zoom from Command5 and Command6. Above 1 it can push the drawing
		' past the bitmap edges, where GDI+ simply clips it.
		zn = zn * fsc_corr
		Pen1.Width = 2
		Pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
		'форма кладки
		Graphic1.FillRectangle(Brushes.Green, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(i3 * zn), CSng(CInt(hei * zn) + 1))
		' Lower block: i1 wide and centred on the box, wei tall, starting where the upper block
		' ends at top + hei*zn.
		Graphic1.FillRectangle(Brushes.Green, CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn), CSng(i1 * zn), CSng(wei * zn))
		
		' The outline lines that follow all share the top y, scaleheight/2 − (hei + wei)/2*zn,
		' which centres the shape vertically.
		Pen1.Color = Color.Black
		
		' left
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn))
		' right
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn))
		' up
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn))
		' down
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn), CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn))
		' Left face of the lower block, from the joint down to the base at top + (hei + wei)*zn.
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn), CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
		' down
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
		' Right face of the lower block, from the base back up to the joint. The next line closes
		' the outline from there to the upper block's right face.
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn))
		' up
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn))
		
		Pen1.Width = 2
		' Left ground line, InputBoxes(2) metres above the joint between the upper and lower blocks,
		' running to the left edge of the box.
		Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(0), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)))
		
		' y keeps the left ground level for the hatch loop. Once the loop starts it uses only this
		' value and its own bounds.
		y = scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)
		Pen1.Width = 1
		' Hatching runs from 200 twips left of the upper block's left face toward x = 0, about
		' every 13 px at 96 dpi. Each stop draws three 10 px ticks 5 px apart, hanging below the
		' ground line. The Integer loop variable rounds the start and the step.
		For x = scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - VB6.TwipsToPixelsX(200) To 0 Step -VB6.TwipsToPixelsX(200)
			Graphic1.DrawLine(Pen1, x - 5, y, x - 5, y + 10)
			Graphic1.DrawLine(Pen1, x, y, x, y + 10)
			Graphic1.DrawLine(Pen1, x + 5, y, x + 5, y + 10)
		Next x
		
		Pen1.Width = 2
		' Right ground level is InputBoxes(3) above the joint. When flat it runs from the upper
		' block's right face to the box edge. With Check3 checked it slopes, as computed below.
		If Form1_.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(DiagramBox.ClientRectangle.Width), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)))
		Else
			' cn first holds the pixel width from the upper block's right face to the right edge
			' of the box.
			cn = DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn)
			' cn is how far, in pixels, the sloped line rises over the remaining width at the
			' angle InputBoxes(29) in degrees (3.1415 approximates pi). Example: 200 px at 10 degrees
			' gives about 35 px.
			cn = cn * Math.Tan(Val(Form1_.InputBoxes(29).Text) / 180 * 3.1415)
			' The far end is cn pixels higher; screen y grows downward, so the code subtracts.
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(DiagramBox.ClientRectangle.Width), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - cn))
		End If
		
		Pen1.Width = 1
		' y is the right ground level at the face. The sloped hatches below are lifted from this
		' base.
		y = scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)
		If Form1_.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			For x = scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200) To DiagramBox.ClientRectangle.Width Step VB6.TwipsToPixelsX(200)
				Graphic1.DrawLine(Pen1, x - 5, y, x - 5, y + 10)
				Graphic1.DrawLine(Pen1, x, y, x, y + 10)
				Graphic1.DrawLine(Pen1, x + 5, y, x + 5, y + 10)
			Next x
		Else
			For x = scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200) To DiagramBox.ClientRectangle.Width Step VB6.TwipsToPixelsX(200)
				' Each tick is lifted by cn × (its x − x0) / (box width − x0), where x0 is 200
				' twips right of the face. This tracks the slope linearly. Example: cn = 40, a
				' span of 200 px and a tick 100 px past x0 give a lift of 20 px. v1 and v2 do the
				' same for the side ticks at x − 5 and x + 5.
				v1 = cn * ((x - 5) - (scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200))) / (DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200)))
				v = cn * (x - (scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200))) / (DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200)))
				v2 = cn * ((x + 5) - (scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200))) / (DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn + VB6.TwipsToPixelsX(200)))
				Graphic1.DrawLine(Pen1, x - 5, y - v1, x - 5, y + 10 - v1)
				Graphic1.DrawLine(Pen1, x, y - v, x, y + 10 - v)
				Graphic1.DrawLine(Pen1, x + 5, y - v2, x + 5, y + 10 - v2)
			Next x
		End If
		
		If ToolStripButton1.Checked Then
			Pen1.Width = 2
			Pen1.Color = Color.Red
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - 10), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - 10))
			
			Graphic1.DrawString("1", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 10, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - 40)
			Pen1.Color = Color.Black
			
			If Option1.Checked Then
				' Each shown value is the absolute difference of the right and left values.
				' "0.0##" prints one to three decimals: 2.5 shows as 2.5 and 2.12345 as 2.123.
				Graphic1.DrawString("М1=" + Format(System.Math.Abs(MomentM1Right - MomentM1Left), "0.0##") + "тм | Q1=" + Format(System.Math.Abs(ForceQ1Right - ForceQ1Left), "0.0##") + "т", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 25, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - 80)
			End If
			If Option2.Checked Then
				Graphic1.DrawString("М1'=" + Format(System.Math.Abs(MomentM1RightAlt - MomentM1LeftAlt), "0.0##") + "тм | Q1'=" + Format(System.Math.Abs(ForceQ1RightAlt - ForceQ1LeftAlt), "0.0##") + "т", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 25, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - 80)
			End If
		End If
		
		' Pressure diagrams are drawn only when DispX2S and DispX4S are positive in both result
		' sets, whichever option is chosen.
		If ToolStripButton3.Checked And DispX2S > 0 And DispX4S > 0 And DispX2SAlt > 0 And DispX4SAlt > 0 Then
			' Widths are in pixels, with 50 px standing for DispX4S + DispX3S of the set shown.
			' The left diagram's origin is 100 px left of the lower block. Its base runs left by
			' 50*DispX2S/(DispX4S + DispX3S): 6, 8 and 2 give 30 px. A vertical line then rises to
			' the left ground level.
			Pen1.Color = Color.Black
			Pen1.Width = 2
			'1
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
			'2
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 - i1 / 2 * zn - 100), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)))
			'3
			If Option1.Checked Then
				' DispX2S cancels out, so the top width is 50*DispX1S/(DispX4S + DispX3S). The
				' diagonal to the base end closes a trapezoid.
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX1S / DispX2S * DispX2S / (DispX4S + DispX3S)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX1S / DispX2S * DispX2S / (DispX4S + DispX3S)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
			Else
				' The top width comes from the primed set. The base end point on the next line
				' uses DispX2S in both branches.
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX1SAlt / DispX2SAlt * DispX2SAlt / (DispX4SAlt + DispX3SAlt)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX1SAlt / DispX2SAlt * DispX2SAlt / (DispX4SAlt + DispX3SAlt)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S)), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
			End If
			
			' y is the base width minus the top width in pixels. With DispX1S = 2 and DispX2S = 6
			' over a sum of 10, that is 30 − 10 = 20 px.
			y = scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX1S / DispX2S * DispX2S / (DispX4S + DispX3S) - (scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S))
			If Option1.Checked Then
				Graphic1.DrawString(Format(DispX2S, "0.0##") + "т/м2", MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S) - 30, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn)
			End If
			If Option2.Checked Then
				Graphic1.DrawString(Format(DispX2SAlt, "0.0##") + "т/м2", MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S) - 30, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn)
			End If
			If DispX1S > 0 Then
				If Option1.Checked Then
					Graphic1.DrawString(Format(DispX1S, "0.0##") + "т/м2", MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 100 - 50 - 15, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) + 20)
				End If
				If Option2.Checked Then
					Graphic1.DrawString(Format(DispX1SAlt, "0.0##") + "т/м2", MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 100 - 50 - 15, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) + 20)
				End If
			End If
			
			Pen1.Width = 1
			' x here is a vertical coordinate, stepping up from the base to the left ground level.
			' The fraction sng = height above base / total height shrinks each hatch by y*sng. At
			' half height in the example, 20*0.5 = 10 px, so the hatch spans 20 px, between the 30
			' px base and the 10 px top.
			For x = scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn To scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) Step -VB6.TwipsToPixelsX(200)
				cn = scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - x
				t = scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000))
				sng = cn / t
				ss = y * sng
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 100), CSng(x), CSng(scalewidth / 2 - i1 / 2 * zn - 100 - 50 * DispX2S / (DispX4S + DispX3S) + ss), CSng(x))
			Next x
			
			' dl31 is the DispX3 share of the 50 px scale. DispX3S = 2 over a sum of 10 gives 10
			' px.
			If Option1.Checked Then
				dl31 = 50 * DispX3S / (DispX4S + DispX3S)
			End If
			If Option2.Checked Then
				dl31 = 50 * DispX3SAlt / (DispX4SAlt + DispX3SAlt)
			End If
			
			' The right diagram is a triangle. Its base runs from 50 + dl31 to 100 px right of the
			' lower block, a vertical rises from its inner end to the right ground level, and a
			' diagonal joins that top to the outer base end.
			Pen1.Width = 2
			'4
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
			'5
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
			
			' y is the triangle's base width, 50 − dl31 px, which is 40 px in the example.
			y = -(scalewidth / 2 + i1 / 2 * zn + 50 + dl31) + (scalewidth / 2 + i1 / 2 * zn + 50 + 50)
			If Option1.Checked Then
				Graphic1.DrawString(Format(DispX4S, "0.0##") + "т/м2(грунт)", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn)
			End If
			If Option2.Checked Then
				Graphic1.DrawString(Format(DispX4SAlt, "0.0##") + "т/м2(грунт)", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn)
			End If
			
			Pen1.Width = 1
			' Hatches step up from the base. Each is shortened by y times its height fraction, so
			' the hatch length reaches 0 at the ground level.
			For x = scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn To scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) Step -VB6.TwipsToPixelsX(200)
				ss = y * (scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - x) / (scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(x), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + 50 - ss), CSng(x))
			Next x
			
			' When DispX3S is positive, a band dl31 px wide is drawn just outside the triangle,
			' between two heights above the base.
			If DispX3S > 0 Then
				Pen1.Width = 2
				If Option1.Checked Then
					' Both heights are measured up from the base, whose ground stands
					' InputBoxes(3)*1000 + wei above it. yb3 lies dyas below the ground and yas
					' lies dybs below yb3. The primed branch uses dyas_ and dybs_.
					yas = Val(Form1_.InputBoxes(3).Text) * 1000 - dyas - dybs + wei
					yb3 = Val(Form1_.InputBoxes(3).Text) * 1000 - dyas + wei
				Else
					yas = Val(Form1_.InputBoxes(3).Text) * 1000 - dyas_ - dybs_ + wei
					yb3 = Val(Form1_.InputBoxes(3).Text) * 1000 - dyas_ + wei
				End If
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn)))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn)))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn)))
				
				Pen1.Width = 1
				' This test always reads the plain dyas, even in the primed branch. When it
				' passes, dimension marks at x − 5 to x − 30 tick yas, yb3 and the ground level,
				' and a vertical dimension line runs from yas up to the ground.
				If dyas < Val(Form1_.InputBoxes(3).Text) * 1000 + wei Then
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 30), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn)))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 30), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn) - 5), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn) + 5))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 30), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn)))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 30), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) - 5), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) + 5))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 25), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn) + 5), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 25), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 5))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 30), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 30), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 5), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + 5))
					
					If Option1.Checked Then
						Graphic1.DrawString("Yb", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 50 - 55, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) + 20)
					End If
					If Option2.Checked Then
						Graphic1.DrawString("Yb'", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 50 - 55, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) + 20)
					End If
					' Ya labels the segment from yb3 to the ground, so it is shown only when dyas
					' is positive.
					If dyas > 0 Then
						If Option1.Checked Then
							Graphic1.DrawString("Ya", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 50 - 55, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + 20)
						End If
						If Option2.Checked Then
							Graphic1.DrawString("Ya'", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 50 - 55, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + 20)
						End If
					End If
				End If
				y = dl31
				If Option1.Checked Then
					Graphic1.DrawString(Format(DispX3S, "0.0##") + "т/м2", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 50 + 50, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) + 10)
				End If
				If Option2.Checked Then
					Graphic1.DrawString(Format(DispX3SAlt, "0.0##") + "т/м2", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn + 50 + 50, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) + 10)
				End If
				
				Pen1.Width = 1
				' Fills the band with horizontal lines every 200 twips, from height yas up to yb3.
				For x = scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yas * zn) To scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - (yb3 * zn) Step -VB6.TwipsToPixelsX(200)
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn + 50), CSng(x), CSng(scalewidth / 2 + i1 / 2 * zn + 50 + dl31), CSng(x))
				Next x
			End If
			
			' Readouts at the top left in metres. With ToolStripButton6 also checked they share
			' rows near y = 5 to 45 with the force readouts.
			If Option1.Checked Then
				Graphic1.DrawString("Ya = " + Format(dyas / 1000, "0.0##") + "м", MyFontb, Brushes.Black, 5, 10)
				Graphic1.DrawString("Yb = " + Format(dybs / 1000, "0.0##") + "м", MyFontb, Brushes.Black, 5, 25)
			Else
				Graphic1.DrawString("Ya' = " + Format(dyas_ / 1000, "0.0##") + "м", MyFontb, Brushes.Black, 5, 10)
				Graphic1.DrawString("Yb' = " + Format(dybs_ / 1000, "0.0##") + "м", MyFontb, Brushes.Black, 5, 25)
			End If
		End If
		
		' Surface loads. Q1 lies on the left ground and Q2 on the right ground. Each is drawn only
		' when its value from InputBoxes(5) or InputBoxes(6) is positive.
		If ToolStripButton4.Checked Then
			If Val(Form1_.InputBoxes(5).Text) > 0 Then
				Pen1.Width = 2
				' A 30 px load band from x = 0 to the upper block's left face, resting on the left
				' ground line.
				Graphic1.DrawRectangle(Pen1, CSng(0), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 30), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(30))
				
				If Option1.Checked Then
					Graphic1.DrawString("Q1=" + Form1_.InputBoxes(5).Text + "т/м2", MyFont, Brushes.Black, 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 50)
				End If
				If Option2.Checked Then
					' The second group shows the entered load divided by Form1.KprMenuItem.
					Graphic1.DrawString("Q1=" + Format(Val(Form1_.InputBoxes(5).Text) / Val(Form1.KprMenuItem.Text), "0.0##") + "т/м2", MyFont, Brushes.Black, 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 50)
				End If
				
				' Down-pointing arrows every 200 twips: a shaft 30 px tall with a 7 px head whose
				' tip touches the ground line.
				For x = scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - VB6.TwipsToPixelsX(200) To 0 Step -VB6.TwipsToPixelsX(200)
					Pen1.Width = 1
					Graphic1.DrawLine(Pen1, CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 30))
					
					Pen1.Width = 2
					Graphic1.DrawLine(Pen1, CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(x - 7), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 7))
					Graphic1.DrawLine(Pen1, CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000)), CSng(x + 7), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 7))
				Next x
			End If
			
			If Val(Form1_.InputBoxes(6).Text) > 0 Then
				' Flat ground: Q2 is a band starting Text20 (times 1000) right of the face and
				' Text21 (times 1000) wide. The label shows Text21 as b0 in metres.
				If Form1_.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then
					Pen1.Width = 2
					Graphic1.DrawRectangle(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 30), CSng(Val(Form1_.Text21.Text) * 1000 * zn), CSng(30))
					
					If Option1.Checked Then
						Graphic1.DrawString("Q2=" + Form1_.InputBoxes(6).Text + "т/м2  (b0=" + Format(Val(Form1_.Text21.Text), "0.0##") + "м)", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 55)
					End If
					If Option2.Checked Then
						Graphic1.DrawString("Q2=" + Format(Val(Form1_.InputBoxes(6).Text) / Val(Form1.KprMenuItem.Text), "0.0##") + "т/м2  (b0=" + Format(Val(Form1_.Text21.Text), "0.0##") + "м)", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 55)
					End If
					
					' Arrows start 200 twips inside the band's left end and stop at or before its
					' right end.
					For x = scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + VB6.TwipsToPixelsX(200) To scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn Step VB6.TwipsToPixelsX(200)
						Pen1.Width = 1
						Graphic1.DrawLine(Pen1, CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 30))
						Pen1.Width = 2
						Graphic1.DrawLine(Pen1, CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(x - 7), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 7))
						Graphic1.DrawLine(Pen1, CSng(x), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(x + 7), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 7))
					Next x
					
					Pen1.Width = 1
					
					If Val(Form1_.Text20.Text) > 0 Then
						Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 5), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 65))
						Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 30 - 5), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 65))
						Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 55), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 55))
						Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 50), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 60))
						Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 50), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 60))
						
						' The offset is printed in the same thousandth units as the other
						' dimensions: 1.2 shows as 1200.
						Graphic1.DrawString(Format(Val(Form1_.Text20.Text) * 1000, "0"), MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 10, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 75)
					End If
					
				Else
					' Sloped ground: Q2 is drawn as a band 30 px above the sloped line across the
					' full width, without Text20 or Text21. cn is recomputed as in the ground-line
					' step above.
					cn = DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn)
					cn = cn * Math.Tan(Val(Form1_.InputBoxes(29).Text) / 180 * 3.1415)
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 30), CSng(DiagramBox.ClientRectangle.Width), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - cn - 30))
					y = scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)
					Pen1.Width = 2
					' Pen1.Width goes in at 2. On the first pass the single-line If only switches
					' it to 1, so the first arrow has no head. From then on the Else part runs
					' each time: it draws a 2 px head and sets the width back to 1.
					For x = scalewidth / 2 - (i2 - i1 / 2) * zn To DiagramBox.ClientRectangle.Width Step VB6.TwipsToPixelsX(200)
						v1 = cn * ((x - 5) - (scalewidth / 2 - (i2 - i1 / 2) * zn + 20)) / (DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn + 20))
						v = cn * (x - (scalewidth / 2 - (i2 - i1 / 2) * zn + 20)) / (DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn + 20))
						v2 = cn * ((x + 5) - (scalewidth / 2 - (i2 - i1 / 2) * zn + 20)) / (DiagramBox.ClientRectangle.Width - (scalewidth / 2 - (i2 - i1 / 2) * zn + 20))
						
						Graphic1.DrawLine(Pen1, x, y - v - 30, x, y + 30 - v - 30)
						
						If Pen1.Width = 2 Then Pen1.Width = 1 Else Pen1.Width = 2 : Graphic1.DrawLine(Pen1, x, y + 30 - v - 30, x - 7, y + 30 - v - 30 - 7) : Graphic1.DrawLine(Pen1, x, y + 30 - v - 30, x + 7, y + 30 - v - 30 - 7) : Pen1.Width = 1
					Next
					
					' The label shows the raw InputBoxes(6) text in both options.
					Graphic1.DrawString("Q2=" + Form1_.InputBoxes(6).Text + "т/м2", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) - 60)
				End If
			End If
		End If
		
		' Dimension layer. The upper block's width i3 is dimensioned 40 px below the shape's top,
		' and the base width i1 35 px below the base. Str puts a leading space before positive
		' numbers.
		If ToolStripButton5.Checked Then
			Pen1.Width = 1
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 45), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 35))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 45), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 35))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 60), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 40), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 40))
			
			Graphic1.DrawString(Str(i3) + "(b)", MyFont, Brushes.Black, scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 70, scaleheight / 2 - (hei + wei + yn) / 2 * zn + 20)
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 + yn * zn), CSng(scalewidth / 2 + i1 / 2 * zn + 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 + yn * zn))
			
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 + 10 + yn * zn), CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 - 30 + yn * zn))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 + 10 + yn * zn), CSng(scalewidth / 2 + i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 - 30 + yn * zn))
			
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 + 5 + yn * zn), CSng(scalewidth / 2 - i1 / 2 * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 - 5 + yn * zn))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 + i1 / 2 * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 + 5 + yn * zn), CSng(scalewidth / 2 + i1 / 2 * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 - 5 + yn * zn))
			Graphic1.DrawString(Str(i1) + "(B)", MyFont, Brushes.Black, scalewidth / 2 + i1 / 2 * zn - 75, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 35 - 20 + yn * zn)
			' When the lower block sticks out past the upper block's left face (i1 − i2 − i3 > 0),
			' that overhang is dimensioned 20 px above the joint.
			If i1 - i2 - i3 > 0 Then
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - 10 - wei * zn), CSng(scalewidth / 2 - i1 / 2 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 30))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 45), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 20), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn + 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 20))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 20 + 5), CSng(scalewidth / 2 - i1 / 2 * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 20 - 5))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 20 + 5), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 20 - 5))
				Graphic1.DrawString(Str(i1 - i2 - i3), MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 45, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - wei * zn - 40)
			End If
			
			' Left vertical dimension at 57 px left of the lower block. Slash ticks mark the base,
			' the left ground level and the top.
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn), CSng(scalewidth / 2 - i1 / 2 * zn - 70), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 57), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 10), CSng(scalewidth / 2 - i1 / 2 * zn - 57), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10))
			
			m = 0
			' When the Qд arrow is drawn, the top extension line is stretched 500 px further left.
			If ToolStripButton6.Checked And Not (Val(Form1_.Text5.Text) + Val(Form1_.Text6.Text) = 0) Then
				m = 500
			End If
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 10 - m), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - i1 / 2 * zn - 70), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn))
			
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 57 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - 5), CSng(scalewidth / 2 - i1 / 2 * zn - 57 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 5))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 57 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) - 5), CSng(scalewidth / 2 - i1 / 2 * zn - 57 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) + 5))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - i1 / 2 * zn - 57 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5), CSng(scalewidth / 2 - i1 / 2 * zn - 57 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 5))
			
			' The lower label is the buried height InputBoxes(2)*1000 + wei. The upper label is
			' what stands above the left ground, hei − InputBoxes(2)*1000, placed midway between
			' the ground and the top.
			Graphic1.DrawString(Format(Val(Form1_.InputBoxes(2).Text) * 1000 + wei, "0"), MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 50, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - 30)
			Graphic1.DrawString(Format(hei - Val(Form1_.InputBoxes(2).Text) * 1000, "0"), MyFont, Brushes.Black, scalewidth / 2 - i1 / 2 * zn - 50, (scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(2).Text) * zn * 1000) + (scaleheight / 2 - (hei + wei + yn) / 2 * zn)) / 2)
			
			' Right vertical dimension 20 px right of the upper block's face. It ticks the base,
			' the joint and the top and labels wei as (h) and the right ground height as (h2). The
			' yn branch needs yn > 0.
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 10 + yn * zn), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - 5), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 5))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - 5), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn + 5))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 5))
			If yn > 0 Then
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 - 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - 5 + yn * zn), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 + 5), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + 5 + yn * zn))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + 20 - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + yn * zn), CSng(scalewidth / 2 - (s + si - i1 / 2) * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn + yn * zn))
				Graphic1.DrawString(Str(yn), MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 30, scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - 5 + yn * zn + 5)
			End If
			Graphic1.DrawString(Str(wei) + "(h)", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 30, (scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn + scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn) / 2 - 10)
			Graphic1.DrawString(Format(Val(Form1_.InputBoxes(3).Text) * 1000, "0") + "(h2)", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + 30, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + 30)
			' For a sloped right ground, a dotted horizontal reference at ground level and the
			' slope value. A 4 px circle follows the value, 40 px right of where the "p=" text
			' starts.
			If Form1_.Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Form1_.InputBoxes(29).Text) > 0 Then
				Pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(DiagramBox.ClientRectangle.Width), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)))
				Graphic1.DrawString("p=" + Format(Val(Form1_.InputBoxes(29).Text), "0.0##"), MyFont, Brushes.Black, DiagramBox.ClientRectangle.Width - 70, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + 5)
				Pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
				Graphic1.DrawEllipse(Pen1, CSng(DiagramBox.ClientRectangle.Width - 70 + 40), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + 5), CSng(4), CSng(4))
			End If
		End If
		
		' Force layer, drawn with a colour from an OLE colour value. Pд, Qд and Мд each take their
		' sign from the text boxes, and the readouts at the top left show magnitudes only.
		If ToolStripButton6.Checked Then
			Pen1.Width = 2
			Pen1.Color = System.Drawing.ColorTranslator.FromOle(192)
			
			' A positive Pд puts a 50 px arrow above the upper block's top centre, with its head
			' at the top face. A negative one puts the head at the upper end of the arrow.
			If Val(Form1_.Text2(0).Text) > 0 Then
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 50))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn + 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10))
			End If
			
			If Val(Form1_.Text2(0).Text) < 0 Then
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 50))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 50), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 50 + 10))
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 50), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn + 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 50 + 10))
			End If
			
			If Not Val(Form1_.Text2(0).Text) = 0 Then
				Graphic1.DrawString("Pд", MyFontb, Brushes.Black, scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn - 70)
				If Option1.Checked Then
					Graphic1.DrawString("Pд = " + Format(System.Math.Abs(Val(Form1_.Text2(0).Text)), "0.0##") + "т", MyFontb, Brushes.Black, 5, 5)
				Else
					Graphic1.DrawString("Pд = " + Format(System.Math.Abs(Val(Form1_.Text2(0).Text)) / Val(Form1.KprMenuItem.Text), "0.0##") + "т", MyFontb, Brushes.Black, 5, 5)
				End If
			End If
			
			' Qд is Text5 − Text6, drawn as a 50 px horizontal arrow off the top left corner. A
			' positive difference points at the block and a negative one points away.
			If Not Val(Form1_.Text5.Text) - Val(Form1_.Text6.Text) = 0 Then
				'ЛЕВЫЙ КР УГОЛ
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn))
				
				If Val(Form1_.Text5.Text) - Val(Form1_.Text6.Text) > 0 Then
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 10))
				Else
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 40), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + 10))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 50), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn), CSng(scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 40), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10))
				End If
				
				Graphic1.DrawString("Qд", MyFontb, Brushes.Black, scalewidth / 2 - (i2 + i3 - i1 / 2) * zn - 50, scaleheight / 2 - (hei + wei + yn) / 2 * zn + 10)
				If Option1.Checked Then
					Graphic1.DrawString("Qд = " + Format(System.Math.Abs(Val(Form1_.Text5.Text) - Val(Form1_.Text6.Text)), "0.0##") + "т", MyFontb, Brushes.Black, 5, 25)
				Else
					Graphic1.DrawString("Qд = " + Format(System.Math.Abs(Val(Form1_.Text5.Text) - Val(Form1_.Text6.Text)) / Val(Form1.KprMenuItem.Text), "0.0##") + "т", MyFontb, Brushes.Black, 5, 25)
				End If
			End If
			
			' Мд is Text3 − Text4, drawn as an upper half circle of radius i3*zn above the top
			' centre. The arc starts at 1° and sweeps −180°, counter-clockwise on screen. A
			' negative moment heads the left end and a positive one the right end.
			If Not Val(Form1_.Text3.Text) - Val(Form1_.Text4.Text) = 0 Then
				Graphic1.DrawArc(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - i3 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5 - i3 * zn), CSng(2 * i3 * zn), CSng(2 * i3 * zn), CSng(1), CSng(-180))
				
				If Val(Form1_.Text3.Text) - Val(Form1_.Text4.Text) < 0 Then
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - i3 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - i3 * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10 - 5))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - i3 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - i3 * zn + 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10 - 5))
				Else
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn + i3 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn + i3 * zn - 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10 - 5))
					Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn + i3 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5), CSng(scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn + i3 * zn + 10), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn - 10 - 5))
				End If
				Graphic1.DrawString("Мд", MyFontb, Brushes.Black, scalewidth / 2 - (i2 + i3 / 2 - i1 / 2) * zn - i3 * zn - 20, scaleheight / 2 - (hei + wei + yn) / 2 * zn - 5 - 40)
				If Option1.Checked Then
					Graphic1.DrawString("Mд = " + Format(System.Math.Abs(Val(Form1_.Text3.Text) - Val(Form1_.Text4.Text)), "0.0##") + "тм", MyFontb, Brushes.Black, 5, 45)
				Else
					Graphic1.DrawString("Mд = " + Format(System.Math.Abs(Val(Form1_.Text3.Text) - Val(Form1_.Text4.Text)) / Val(Form1.KprMenuItem.Text), "0.0##") + "тм", MyFontb, Brushes.Black, 5, 45)
				End If
			End If
		End If
		
		' Dotted angle lines, drawn only when Q2 is positive. deeg, deegs1 and deegs2 are in
		' radians, as the degree conversion below shows. l is a vertical drop in pixels and k =
		' tan(angle) × l is its horizontal run. Both are Integers, so they are rounded.
		If ToolStripButton7.Checked And Val(Form1_.InputBoxes(6).Text) > 0 Then
			Pen1.Color = Color.Black
			Pen1.Width = 1
			Pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
			' First line: from the face at ground level down to the base, leaning right at deeg.
			' Example: l = 100 px at 30° (0.5236 rad) gives k = 57.7, stored as 58.
			l = (Val(Form1_.InputBoxes(3).Text) * 1000 + wei) * zn
			k = System.Math.Tan(deeg) * l
			
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l))
			
			' Second line: same angle, but only as deep as dyas (or dyas_).
			If Option1.Checked Then
				l = dyas * zn
			Else
				l = dyas_ * zn
			End If
			k = System.Math.Tan(deeg) * l
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l))
			
			' From the Q2 band start, a line leaning left at deegs1 or deegs2 to 50 px below depth
			' dyas, labelled E. Example: deegs1 = 30° and l = 100 px run it 58 px left.
			If Option1.Checked Then
				l = dyas * zn + 50
				k = System.Math.Tan(deegs1) * l
			Else
				l = dyas_ * zn + 50
				k = System.Math.Tan(deegs2) * l
			End If
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l))
			
			' Redraws the same line to depth dyas only and adds a 50 px vertical stub at its foot.
			' k and l from here feed every later line in this layer.
			If Option1.Checked Then
				l = dyas * zn
				k = System.Math.Tan(deegs1) * l
			Else
				l = dyas_ * zn
				k = System.Math.Tan(deegs2) * l
			End If
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l + 50))
			
			Graphic1.DrawString("E", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k + 10, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l + 50 - 10)
			If Option1.Checked Then
				Graphic1.DrawString("Э0'", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k + 10 - 45, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l + 50 - 10)
			Else
				Graphic1.DrawString("Э0''", MyFont, Brushes.Black, scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k + 10 - 45, scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l + 50 - 10)
			End If
			
			' Converts radians to degrees for display: 0.5236 × 180 / 3.141592654 ≈ 30.
			Graphic1.DrawString("E = " + Format(deeg * 180 / 3.141592654, "0.0##") + "(градус)", MyFontb, Brushes.Black, 5, 40)
			If Option1.Checked Then
				Graphic1.DrawString("Э0' = " + Format(deegs1 * 180 / 3.141592654, "0.0##") + "(градус)", MyFontb, Brushes.Black, 5, 55)
			Else
				Graphic1.DrawString("Э0'' = " + Format(deegs2 * 180 / 3.141592654, "0.0##") + "(градус)", MyFontb, Brushes.Black, 5, 55)
			End If
			
			' From the band's right end, a line leaning right to depth dyas, then a horizontal
			' joining the two wedge feet. Together they close the figure under the load band.
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn)), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn + k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l))
			Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn - k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn + k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l))
			
			' And binds tighter than Or, so each option is tested with its own pair. The extra
			' line is drawn only when Ya + Yb, plus 1 unit, fits within the right ground height
			' above the base.
			If Option1.Checked And dyas + dybs + 1 <= wei + Val(Form1_.InputBoxes(3).Text) * 1000 Or Option2.Checked And dyas_ + dybs_ + 1 <= wei + Val(Form1_.InputBoxes(3).Text) * 1000 Then
				If Option1.Checked Then
					' The continuation drops a further dybs (or dybs_) at deegs1 or deegs2,
					' leaning left by i pixels.
					j = dybs * zn
					i = System.Math.Tan(deegs1) * j
				Else
					j = dybs_ * zn
					i = System.Math.Tan(deegs2) * j
				End If
				
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn + k), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l), CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn + k - i), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l + j))
				' The last line ends 35 px left of the right diagram's origin, at height yas. yas
				' is set only by the DispX3S band step of the pressure layer; otherwise it stays 0
				' and the line ends at base level.
				Graphic1.DrawLine(Pen1, CSng(scalewidth / 2 - (i2 - i1 / 2) * zn + Val(Form1_.Text20.Text) * 1000 * zn + Val(Form1_.Text21.Text) * 1000 * zn + k - i), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + hei * zn - (Val(Form1_.InputBoxes(3).Text) * 1000 * zn) + l + j), CSng(scalewidth / 2 + i1 / 2 * zn + 50 - 35), CSng(scaleheight / 2 - (hei + wei + yn) / 2 * zn + (hei + wei) * zn - yas * zn))
			End If
		End If
		
		' Shows the finished bitmap only after every layer has drawn without error.
		DiagramBox.Image = myBitmap
		Exit Sub
		
e1: 
		' ShowingError stays True while the box is open, so Activated skips its redraw when the
		' box closes.
		ShowingError = True
		MsgBox("Ошибка отрисовки стены. Проверьте корректность заданных исходных данных.", MsgBoxStyle.Critical, "Ошибка")
		ShowingError = False
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Replaces the clipboard contents with the picture currently shown, whatever draw last
		' succeeded.
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetImage(DiagramBox.Image)
	End Sub
	
	''' <summary>
	''' Preset: geometry with loads, dimensions and forces. Setting Checked does not raise the
	''' buttons' Click handlers, so the picture is redrawn once, here.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		ToolStripButton1.Checked = False
		ToolStripButton3.Checked = False
		
		ToolStripButton4.Checked = True
		ToolStripButton5.Checked = True
		ToolStripButton6.Checked = True
		ToolStripButton7.Checked = False
		ris()
	End Sub
	
	''' <summary>
	''' Preset: pressure diagrams with loads and angle lines, drawn for whichever result set is
	''' chosen.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		ToolStripButton1.Checked = False
		ToolStripButton3.Checked = True
		
		ToolStripButton4.Checked = True
		ToolStripButton5.Checked = False
		ToolStripButton6.Checked = False
		ToolStripButton7.Checked = True
		ris()
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Preset: only the M1/Q1 strip over the bare geometry.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		ToolStripButton1.Checked = True
		ToolStripButton3.Checked = False
		
		ToolStripButton4.Checked = False
		ToolStripButton5.Checked = False
		ToolStripButton6.Checked = False
		ToolStripButton7.Checked = False
		ris()
	End Sub
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		' Zoom in by 0.1 per click. Once fsc_corr reaches 2 the click does nothing and no redraw
		' happens.
		If fsc_corr < 2 Then
			fsc_corr = fsc_corr + 0.1
			ris()
		End If
	End Sub
	
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		' Zoom shrinks in 0.1 steps down to 0.1. The Single holds that last step as 0.09999993,
		' just under 0.1, so the test stops there and the zoom never reaches zero.
		If fsc_corr >= 0.1 Then
			fsc_corr = fsc_corr - 0.1
			ris()
		End If
	End Sub
	
	''' <summary>
	''' Redraws whenever the form regains focus, so edits made on the main form appear without a
	''' manual refresh. The focus that ris's own error box gives back on closing draws nothing:
	''' that redraw would fail again and show the box without end.
	''' </summary>
	Private Sub Form_gr_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If Not ShowingError Then ris()
	End Sub
	
	''' <summary>
	''' Unless Form1.Text18 reads "end", closing is cancelled: the window is hidden for reuse, and
	''' Form1_ is activated and re-enabled.
	''' </summary>
	Private Sub Form_gr_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Form1.Text18.Text <> "end" Then
			e.Cancel = True
			
			Me.Visible = False
			
			Form1_.Activate()
			Form1_.Enabled = True
		End If
	End Sub
	
	Private Sub Form_gr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' From here on, the Resize and option events may redraw.
		IsLoaded = True
	End Sub
	
	Private Sub Form_gr_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' Minimized, the form reads its title-bar size (about 160 x 28 px on Windows), which would
		' leave the box no height, and ris's bitmap can't be made; restoring raises Resize again.
		If IsLoaded = False Or Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
		
		' Minimum size is 8100 x 6660 twips (540 x 444 px at 96 dpi). Setting Width or Height here
		' raises Resize again, and that nested call passes the check and lays out at the new size.
		If VB6.PixelsToTwipsX(Me.Width) < 8100 Then Me.Width = VB6.TwipsToPixelsX(8100)
		If VB6.PixelsToTwipsY(Me.Height) < 6660 Then Me.Height = VB6.TwipsToPixelsY(6660)
		
		' Frame1 and DiagramBox keep fixed twip distances from the form's edges: 390 and 660 twips
		' narrower, 750 and 1605 twips shorter.
		Frame1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 390)
		DiagramBox.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 660)
		
		Frame1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 750)
		DiagramBox.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1605)
		
		ris()
	End Sub
	
	''' <summary>
	''' CheckedChanged fires on both radio buttons when the choice moves, once for the one turning
	''' off and once for the one turning on. Only the newly checked one redraws, so a switch draws
	''' once. eventSender.Checked is late-bound, which Option Strict Off allows.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		If Not IsLoaded Then Exit Sub
		
		Dim Checked As Boolean = eventSender.Checked
		
		If Checked Then ris()
	End Sub
	
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If Not IsLoaded Then Exit Sub
		
		Dim Checked As Boolean = eventSender.Checked
		
		If Checked Then ris()
	End Sub
	
	''' <summary>
	''' One-shot: the timer disables itself first, runs the preset chosen by the shared GraIndex (1
	''' to 4) and resets it to 0. Any other value does nothing.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		
		If GraIndex = 1 Then
			Command2_Click(Command2, New System.EventArgs())
		End If
		If GraIndex = 2 Then
			' The option is set before the preset. If this changes the choice, CheckedChanged also
			' redraws, and the preset then draws again with the chosen set.
			Option1.Checked = True
			Command3_Click(Command3, New System.EventArgs())
		End If
		If GraIndex = 3 Then
			Option2.Checked = True
			Command3_Click(Command3, New System.EventArgs())
		End If
		If GraIndex = 4 Then
			Option1.Checked = True
			Command4_Click(Command4, New System.EventArgs())
		End If
		GraIndex = 0
	End Sub
	
	Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
		ris()
	End Sub
	
	''' <summary>
	''' Wired to ToolStripButton3, the pressure-diagram toggle, despite its name.
	''' </summary>
	Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
		ris()
	End Sub
	
	''' <summary>
	''' Wired to ToolStripButton7, the angle-line toggle, despite its name.
	''' </summary>
	Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
		ris()
	End Sub
	
	Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
		ris()
	End Sub
	
	Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
		ris()
	End Sub
	
	Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
		ris()
	End Sub
End Class

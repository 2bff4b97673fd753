' Creates reinforcement bars, a foundation instance, and family solids and materials in a Revit
' document, working from millimetre coordinates. Millimetre values are divided by _foot_to_mm and
' then offset by dxgipro and dygipro, so every bar and the foundation share one plan origin.
' CreateRebar13, CreateRebar8 and CreateRebar9 take their corner coordinates from the class fields
' ix…iy3 and iz rather than from parameters, so those fields must be set before each call.
' CreateRebar4 joins helical turns from GetCircle into one free-form spiral bar, and the four
' rebarcheck functions map a bar diameter to a bar type held in one of four field banks.
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.UI

Partial Public Class NextSampleCommand
    Implements IExternalCommand



    ''' <summary>
    ''' First bank of bar types, one field per diameter size from 3 to 40, read by rebarcheck; a
    ''' field that was never assigned stays Nothing and is returned as such.
    ''' </summary>
    Dim rebarType3 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType4 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType5 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType6 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType7 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType8 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType10 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType12 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType14 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType16 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType18 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType20 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType22 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType25 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType28 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType32 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType36 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType40 As Autodesk.Revit.DB.Structure.RebarBarType


    ''' <summary>
    ''' Second bank, same sizes, read only by rebarcheck_.
    ''' </summary>
    Dim rebarType_3 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_4 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_5 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_6 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_7 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_8 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_10 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_12 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_14 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_16 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_18 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_20 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_22 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_25 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_28 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_32 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_36 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarType_40 As Autodesk.Revit.DB.Structure.RebarBarType

    ''' <summary>
    ''' Third bank, same sizes, read only by rebarchecks.
    ''' </summary>
    Dim rebarTypes3 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes4 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes5 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes6 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes7 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes8 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes10 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes12 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes14 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes16 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes18 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes20 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes22 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes25 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes28 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes32 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes36 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes40 As Autodesk.Revit.DB.Structure.RebarBarType


    ''' <summary>
    ''' Fourth bank, same sizes, read only by rebarchecks_.
    ''' </summary>
    Dim rebarTypes_3 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_4 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_5 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_6 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_7 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_8 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_10 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_12 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_14 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_16 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_18 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_20 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_22 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_25 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_28 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_32 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_36 As Autodesk.Revit.DB.Structure.RebarBarType
    Dim rebarTypes_40 As Autodesk.Revit.DB.Structure.RebarBarType


    ''' <summary>
    ''' Maps a diameter to its first-bank bar type by exact match; only the 18 listed sizes match,
    ''' so rebarcheck(16) gives rebarType16 while rebarcheck(9) or rebarcheck(0) gives Nothing,
    ''' which callers must handle before creating a bar.
    ''' </summary>
    Private Function rebarcheck(idg As Short) As RebarBarType
        ''проверка
        Dim rebarType As RebarBarType
        If idg = 3 Then
            rebarType = rebarType3
        ElseIf idg = 4 Then
            rebarType = rebarType4
        ElseIf idg = 5 Then
            rebarType = rebarType5
        ElseIf idg = 6 Then
            rebarType = rebarType6
        ElseIf idg = 7 Then
            rebarType = rebarType7
        ElseIf idg = 8 Then
            rebarType = rebarType8
        ElseIf idg = 10 Then
            rebarType = rebarType10
        ElseIf idg = 12 Then
            rebarType = rebarType12
        ElseIf idg = 14 Then
            rebarType = rebarType14
        ElseIf idg = 16 Then
            rebarType = rebarType16
        ElseIf idg = 18 Then
            rebarType = rebarType18
        ElseIf idg = 20 Then
            rebarType = rebarType20
        ElseIf idg = 22 Then
            rebarType = rebarType22
        ElseIf idg = 25 Then
            rebarType = rebarType25
        ElseIf idg = 28 Then
            rebarType = rebarType28
        ElseIf idg = 32 Then
            rebarType = rebarType32
        ElseIf idg = 36 Then
            rebarType = rebarType36
        ElseIf idg = 40 Then
            rebarType = rebarType40
        Else
            rebarType = Nothing
        End If
        Return rebarType
    End Function


    ''' <summary>
    ''' Same lookup as rebarcheck but over the rebarType_ bank; unmatched sizes give Nothing.
    ''' </summary>
    Private Function rebarcheck_(idg As Short) As RebarBarType
        ''проверка
        Dim rebarType As RebarBarType
        If idg = 3 Then
            rebarType = rebarType_3
        ElseIf idg = 4 Then
            rebarType = rebarType_4
        ElseIf idg = 5 Then
            rebarType = rebarType_5
        ElseIf idg = 6 Then
            rebarType = rebarType_6
        ElseIf idg = 7 Then
            rebarType = rebarType_7
        ElseIf idg = 8 Then
            rebarType = rebarType_8
        ElseIf idg = 10 Then
            rebarType = rebarType_10
        ElseIf idg = 12 Then
            rebarType = rebarType_12
        ElseIf idg = 14 Then
            rebarType = rebarType_14
        ElseIf idg = 16 Then
            rebarType = rebarType_16
        ElseIf idg = 18 Then
            rebarType = rebarType_18
        ElseIf idg = 20 Then
            rebarType = rebarType_20
        ElseIf idg = 22 Then
            rebarType = rebarType_22
        ElseIf idg = 25 Then
            rebarType = rebarType_25
        ElseIf idg = 28 Then
            rebarType = rebarType_28
        ElseIf idg = 32 Then
            rebarType = rebarType_32
        ElseIf idg = 36 Then
            rebarType = rebarType_36
        ElseIf idg = 40 Then
            rebarType = rebarType_40
        Else
            rebarType = Nothing
        End If
        Return rebarType
    End Function




    ''' <summary>
    ''' Same lookup over the rebarTypes bank; unmatched sizes give Nothing.
    ''' </summary>
    Private Function rebarchecks(idg As Short) As RebarBarType
        ''проверка
        Dim rebarType As RebarBarType
        If idg = 3 Then
            rebarType = rebarTypes3
        ElseIf idg = 4 Then
            rebarType = rebarTypes4
        ElseIf idg = 5 Then
            rebarType = rebarTypes5
        ElseIf idg = 6 Then
            rebarType = rebarTypes6
        ElseIf idg = 7 Then
            rebarType = rebarTypes7
        ElseIf idg = 8 Then
            rebarType = rebarTypes8
        ElseIf idg = 10 Then
            rebarType = rebarTypes10
        ElseIf idg = 12 Then
            rebarType = rebarTypes12
        ElseIf idg = 14 Then
            rebarType = rebarTypes14
        ElseIf idg = 16 Then
            rebarType = rebarTypes16
        ElseIf idg = 18 Then
            rebarType = rebarTypes18
        ElseIf idg = 20 Then
            rebarType = rebarTypes20
        ElseIf idg = 22 Then
            rebarType = rebarTypes22
        ElseIf idg = 25 Then
            rebarType = rebarTypes25
        ElseIf idg = 28 Then
            rebarType = rebarTypes28
        ElseIf idg = 32 Then
            rebarType = rebarTypes32
        ElseIf idg = 36 Then
            rebarType = rebarTypes36
        ElseIf idg = 40 Then
            rebarType = rebarTypes40
        Else
            rebarType = Nothing
        End If
        Return rebarType
    End Function

    ''' <summary>
    ''' Same lookup over the rebarTypes_ bank; unmatched sizes give Nothing.
    ''' </summary>
    Private Function rebarchecks_(idg As Short) As RebarBarType
        ''проверка
        Dim rebarType As RebarBarType
        If idg = 3 Then
            rebarType = rebarTypes_3
        ElseIf idg = 4 Then
            rebarType = rebarTypes_4
        ElseIf idg = 5 Then
            rebarType = rebarTypes_5
        ElseIf idg = 6 Then
            rebarType = rebarTypes_6
        ElseIf idg = 7 Then
            rebarType = rebarTypes_7
        ElseIf idg = 8 Then
            rebarType = rebarTypes_8
        ElseIf idg = 10 Then
            rebarType = rebarTypes_10
        ElseIf idg = 12 Then
            rebarType = rebarTypes_12
        ElseIf idg = 14 Then
            rebarType = rebarTypes_14
        ElseIf idg = 16 Then
            rebarType = rebarTypes_16
        ElseIf idg = 18 Then
            rebarType = rebarTypes_18
        ElseIf idg = 20 Then
            rebarType = rebarTypes_20
        ElseIf idg = 22 Then
            rebarType = rebarTypes_22
        ElseIf idg = 25 Then
            rebarType = rebarTypes_25
        ElseIf idg = 28 Then
            rebarType = rebarTypes_28
        ElseIf idg = 32 Then
            rebarType = rebarTypes_32
        ElseIf idg = 36 Then
            rebarType = rebarTypes_36
        ElseIf idg = 40 Then
            rebarType = rebarTypes_40
        Else
            rebarType = Nothing
        End If
        Return rebarType
    End Function

    ''' <summary>
    ''' Places a bar from a rebar shape at a shifted millimetre point and fills in the shape's
    ''' height, spacing and radius parameters.
    ''' </summary>
    Private Function CreateRebar5(document As Document, host As FamilyInstance, barType As RebarBarType, rShape As RebarShape, height As Double, circleHeight As Double, diameter As Double, izx As Integer, izy As Integer, izz As Integer) As Rebar

        ' Moves the insertion point back by half of (600 − diameter) in millimetres; with diameter
        ' 20 and izx 1000 this gives 1000 − 290 = 710. Because izx is Integer, a half-millimetre
        ' result is rounded to even, so diameter 25 turns 712.5 into 712.
        izx -= 0.5 * (600 - diameter)
        izy -= 0.5 * (600 - diameter)
        ' Converted only after both shifts, because the shifts above need the millimetre value.
        diameter = diameter / _foot_to_mm
        ' Z is not shifted, so the point sits at izz in height and at the shifted X and Y in plan.
        Dim hostPoint As New XYZ(izx / _foot_to_mm + dxgipro, izy / _foot_to_mm + dygipro, izz / _foot_to_mm)
        ' The shape's local X and Y axes are the model axes, so the shape is not rotated in plan.
        Dim ca5 As Rebar = Rebar.CreateFromRebarShape(document, rShape, barType, host, hostPoint, XYZ.BasisX, XYZ.BasisY)
        ' height and circleHeight are set exactly as passed, with no unit conversion, so callers
        ' must supply them already in internal units.
        ca5.Parameter(BuiltInParameter.REBAR_SHAPE_PARAM_H).Set(height)
        ca5.Parameter(BuiltInParameter.REBAR_SHAPE_PARAM_DIST).Set(circleHeight)
        ' Receives half of the converted diameter, which is a radius in internal units.
        ca5.Parameter(Guid.Parse("451baa80-7503-48d3-8c39-ff293fe0bad9")).Set(diameter / 2)

        Return ca5
    End Function

    ''' <summary>
    ''' Returns 65 chained line segments that approximate one descending helical turn around origin;
    ''' the turn drops a total of dh, and the end of each segment is the start of the next.
    ''' </summary>
    Private Function GetCircle(origin As XYZ, radius As Double, dh As Double) As IList(Of Curve)
        Dim numN As Integer = 32
        Dim circle As IList(Of Curve) = New List(Of Curve)()
        ' The angle step is π/33, so 65 steps sweep 65π/33, which is 65/66 of a full turn and
        ' leaves a gap of one step before the start angle.
        Dim dAlfa As Double = Math.PI / (numN + 1)
        ' Dividing dh into 65 equal drops makes the last point sit exactly dh below the first; for
        ' example, dh = 0.065 gives a drop of 0.001 per segment.
        Dim height As Double = dh / (2 * numN + 1)

        ' Counts i from 0 to 64 inclusive, which gives 65 segments.
        For i As Integer = 0 To numN * 2

            Dim p1x As Double = radius * Math.Cos(dAlfa * i)
            Dim p1y As Double = radius * Math.Sin(dAlfa * i)
            Dim p2x As Double = radius * Math.Cos(dAlfa * (i + 1))
            Dim p2y As Double = radius * Math.Sin(dAlfa * (i + 1))
            ' Segment i runs from angle i·dAlfa at depth i·height to the next angle and depth, so
            ' the polyline starts at origin + (radius, 0, 0).
            circle.Add(Line.CreateBound(origin + New XYZ(p1x, p1y, -i * height), origin + New XYZ(p2x, p2y, -(i + 1) * height)))
        Next i
        Return circle
    End Function



    ''' <summary>
    ''' Builds a free-form spiral bar in three CurveLoops: three tight turns at a pitch of one bar
    ''' diameter, circleCount turns at a pitch of circleHeight, then three more tight turns.
    ''' diameter and circleHeight are used without conversion, while izx, izy and izz are
    ''' millimetres.
    ''' </summary>
    Private Function CreateRebar4(document As Document, host As FamilyInstance, barType As RebarBarType, circleCount As Integer, circleHeight As Double, diameter As Double, izx As Integer, izy As Integer, izz As Integer) As Rebar
        ' Top centre of the spiral; each later turn starts lower by that turn's pitch.
        Dim hostPoint As New XYZ(izx / _foot_to_mm + dxgipro, izy / _foot_to_mm + dygipro, izz / _foot_to_mm)
        Dim c5 As List(Of Curve)
        Dim totalCircle As New List(Of Curve)
        Dim lineEndPoint As XYZ = Nothing
        Dim linestartpoint As XYZ
        Dim curves As IList(Of CurveLoop) = New List(Of CurveLoop)()
        Dim validationResult As RebarFreeFormValidationResult

        ' Tight turns whose pitch equals the bar diameter, so adjacent turns touch.
        For i = 0 To 2 ' Three plines with single diameter
            c5 = GetCircle(hostPoint, diameter / 2.0, barType.BarDiameter)
            ' From the second turn on, a connecting line runs from the previous turn's end to this
            ' turn's start. Both points lie at the same height because hostPoint dropped by the
            ' same pitch that GetCircle descended, so the line closes the 1/66-turn gap
            ' horizontally.
            If lineEndPoint IsNot Nothing Then
                linestartpoint = c5.First().GetEndPoint(0)
                totalCircle.Add(Line.CreateBound(lineEndPoint, linestartpoint))
            End If
            totalCircle.AddRange(c5) ' Adding circle to total
            ' Kept across groups, so the first turn of the next group also begins with a
            ' connecting line.
            lineEndPoint = c5.LastOrDefault().GetEndPoint(1)
            ' Lowers the next turn's centre by the pitch just used, which keeps the turns
            ' continuous.
            hostPoint += New XYZ(0, 0, -barType.BarDiameter)
        Next i

        ' Adding first three plines with single diameter
        curves.Add(CurveLoop.Create(totalCircle))
        ' Starts a fresh list for the next loop, while lineEndPoint carries the continuity
        ' forward.
        totalCircle.Clear() ' Clearing for another number pline
        ' Creating middle number with another diameter
        For i As Integer = 0 To circleCount - 1
            ' Turns in the middle section use circleHeight as their pitch; this section's loop
            ' begins with the connecting line from the last tight turn.
            c5 = GetCircle(hostPoint, diameter / 2.0, circleHeight)
            If lineEndPoint IsNot Nothing Then
                linestartpoint = c5.First().GetEndPoint(0)
                totalCircle.Add(Line.CreateBound(lineEndPoint, linestartpoint))
            End If
            totalCircle.AddRange(c5) ' Adding circle to total
            lineEndPoint = c5.LastOrDefault().GetEndPoint(1)
            ' Drops by circleHeight to match the descent inside GetCircle.
            hostPoint += New XYZ(0, 0, -circleHeight)
        Next

        ' Adding middle number plines with another diameter
        curves.Add(CurveLoop.Create(totalCircle))
        ' Empties the list before the final tight section.
        totalCircle.Clear()

        ' Adding first three plines with single diameter last time
        For i = 0 To 2 ' Three plines with single diameter
            c5 = GetCircle(hostPoint, diameter / 2.0, barType.BarDiameter)
            If lineEndPoint IsNot Nothing Then
                linestartpoint = c5.First().GetEndPoint(0)
                totalCircle.Add(Line.CreateBound(lineEndPoint, linestartpoint))
            End If
            totalCircle.AddRange(c5) ' Adding circle to total
            lineEndPoint = c5.LastOrDefault().GetEndPoint(1)
            hostPoint += New XYZ(0, 0, -barType.BarDiameter)
        Next

        ' The third loop begins with a connecting line from the middle section's end point.
        curves.Add(CurveLoop.Create(totalCircle))

        ' Three loops are passed, one per section; validationResult receives Revit's validation
        ' result through the ByRef argument.
        Dim freeform As Rebar = Rebar.CreateFreeForm(document, barType, host, curves, validationResult)
        Return freeform

    End Function

    ''' <summary>
    ''' Creates a straight hooked bar from (ix, iy) to (ix1, iy1) at height iz, read from class
    ''' fields and offset like the other bars.
    ''' </summary>
    Private Function CreateRebar13(document As Document, host As FamilyInstance, barType As RebarBarType, hookType As RebarHookType) As Rebar

        Dim pointStart As New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim normal As New XYZ(0, 0, 1)
        Dim pointEnd2 As New XYZ(ix1 / _foot_to_mm + dxgipro, iy1 / _foot_to_mm + dygipro, iz / _foot_to_mm)


        Dim line34 As Line
        line34 = Line.CreateBound(pointStart, pointEnd2)

        Dim curves As IList(Of Curve) = New List(Of Curve)()
        curves.Add(line34)
        ' Uses the same hook type at both ends, with orientations Left at the start and Right at
        ' the end, and lets Revit use an existing shape or create a new one.
        Dim rebar13 As Rebar = Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, normal, curves, RebarHookOrientation.Left, RebarHookOrientation.Right, True, True)

        Return rebar13
    End Function

    ''' <summary>
    ''' Creates a four-segment bar at height iz that runs from (ix, iy) through the corners (ix1,
    ''' iy1), (ix2, iy2) and (ix3, iy3), then back to (ix, iy).
    ''' </summary>
    Private Function CreateRebar8(document As Document, host As FamilyInstance, barType As RebarBarType, hookType As RebarHookType) As Rebar

        Dim pointStart4 As New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim normal4 As New XYZ(0, 0, 1)
        Dim pointEnd41 As New XYZ(ix1 / _foot_to_mm + dxgipro, iy1 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim pointEnd42 As New XYZ(ix2 / _foot_to_mm + dxgipro, iy2 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim pointEnd43 As New XYZ(ix3 / _foot_to_mm + dxgipro, iy3 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        ' Recomputed from the same fields as pointStart4, so the last segment returns to the
        ' starting point.
        Dim pointEnd44 As New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)

        Dim line341, line342, line343, line344 As Line
        line341 = Line.CreateBound(pointStart4, pointEnd41)
        line342 = Line.CreateBound(pointEnd41, pointEnd42)
        line343 = Line.CreateBound(pointEnd42, pointEnd43)
        line344 = Line.CreateBound(pointEnd43, pointEnd44)


        Dim curves2 As IList(Of Curve) = New List(Of Curve)()
        curves2.Add(line341)
        curves2.Add(line342)
        curves2.Add(line343)
        curves2.Add(line344)

        ' Both hooks are oriented Left, unlike CreateRebar13.
        Dim rebar8 As Rebar = Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, normal4, curves2, RebarHookOrientation.Left, RebarHookOrientation.Left, True, True)

        Return rebar8
    End Function

    ''' <summary>
    ''' Creates a two-segment bar through (ix, iy), (ix1, iy1) and (ix2, iy2) at height iz, with
    ''' hooks at both ends oriented Left.
    ''' </summary>
    Private Function CreateRebar9(document As Document, host As FamilyInstance, barType As RebarBarType, hookType As RebarHookType) As Rebar

        Dim pointStart9 As New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim normal9 As New XYZ(0, 0, 1)
        Dim pointEnd91 As New XYZ(ix1 / _foot_to_mm + dxgipro, iy1 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim pointEnd92 As New XYZ(ix2 / _foot_to_mm + dxgipro, iy2 / _foot_to_mm + dygipro, iz / _foot_to_mm)

        Dim line91, line92 As Line
        line91 = Line.CreateBound(pointStart9, pointEnd91)
        line92 = Line.CreateBound(pointEnd91, pointEnd92)


        Dim curves9 As IList(Of Curve) = New List(Of Curve)()
        curves9.Add(line91)
        curves9.Add(line92)


        Dim rebar9 As Rebar = Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, normal9, curves9, RebarHookOrientation.Left, RebarHookOrientation.Left, True, True)

        Return rebar9
    End Function


    ''' <summary>
    ''' Places a structural foundation instance at (dxgipro, dygipro, 0) on level1, or returns
    ''' Nothing when no matching type is found.
    ''' </summary>
    Private Function CreateColumn(document As Document) As FamilyInstance
        ' Найдем типоразмер, который хотим вставить
        Dim collector As FilteredElementCollector = New FilteredElementCollector(document)

        ' FilteredElementCollector filter methods narrow the collector itself, so the result is
        ' not reassigned here.
        collector.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
        ' The type name is srsm, a hyphen, then imarka formatted with no decimals; for example,
        ' srsm "X" and imarka 12 look for "X-12". The first element with that name is used.
        Dim FS As FamilySymbol = TryCast(collector.FirstOrDefault(Function(e) e.Name = srsm + "-" & Format(imarka, "0")), FamilySymbol)

        ' Создаем объект
        Dim newFamilyInstance As FamilyInstance = Nothing
        If FS IsNot Nothing Then
            ' A family symbol must be active before Revit can place an instance of it.
            FS.Activate()
            Dim p As XYZ = New XYZ(dxgipro, dygipro, 0)
            ' dxgipro and dygipro are used here without a millimetre conversion, while the bar
            ' functions add them after dividing by _foot_to_mm.
            newFamilyInstance = document.Create.NewFamilyInstance(p, FS, level1, StructuralType.Footing)
        End If
        Return newFamilyInstance
    End Function

    ''' <summary>
    ''' Extrudes a Length × Width rectangle upward by Height from corner p00, where Length runs
    ''' along X and Width along Y. It uses FamilyCreate, so family must be a family document.
    ''' </summary>
    Public Function CrExtrusion(family As Document, p00 As XYZ, Length As Double, Width As Double, Height As Double) As Extrusion
        ' Подготовим точки контура
        Dim p10 As XYZ = p00 + New XYZ(0, Width, 0)
        Dim p11 As XYZ = p00 + New XYZ(Length, Width, 0)
        Dim p01 As XYZ = p00 + New XYZ(Length, 0, 0)
        'Plane
        Dim Line_Plane As Plane = Plane.CreateByNormalAndOrigin(New XYZ(0, 0, 1), p00)
        ' Puts the sketch plane at p00's height, so the extrusion starts from that level.
        Dim skplane As SketchPlane = SketchPlane.Create(family, Line_Plane)
        ' Подготовим контур
        Dim crvar As New CurveArrArray()
        Dim crv As New CurveArray()
        ' Traces the outline p00 → (0, W) → (L, W) → (L, 0) → back to p00 as one closed loop.
        crv.Append(Line.CreateBound(p00, p10))
        crv.Append(Line.CreateBound(p10, p11))
        crv.Append(Line.CreateBound(p11, p01))
        crv.Append(Line.CreateBound(p01, p00))
        crvar.Append(crv)

        ' True makes a solid rather than a void.
        Return family.FamilyCreate.NewExtrusion(True, crvar, skplane, Height)
    End Function

    ''' <summary>
    ''' Extrudes a full circle of diameter Diametr, centred on p00, upward by Height as a solid in a
    ''' family document.
    ''' </summary>
    Public Function CrExtrusion_arc(family As Document, p00 As XYZ, Diametr As Double, Height As Double) As Extrusion
        'Plane
        Dim Line_Plane As Plane = Plane.CreateByNormalAndOrigin(New XYZ(0, 0, 1), p00)
        Dim skplane As SketchPlane = SketchPlane.Create(family, Line_Plane)
        ' Подготовим контур
        Dim crvar As New CurveArrArray()
        Dim crv As New CurveArray()
        ' A single arc swept from 0 to 2π forms a closed loop, so no other curves are needed.
        crv.Append(Arc.Create(Line_Plane, Diametr / 2.0, 0, 2 * Math.PI))
        crvar.Append(crv)
        Return family.FamilyCreate.NewExtrusion(True, crvar, skplane, Height)
    End Function

    ''' <summary>
    ''' Returns the first material whose name matches materialName exactly and case-sensitively, or
    ''' Nothing if none matches.
    ''' </summary>
    Public Function GetMaterial(ByVal family As Document, ByVal materialName As String) As Material
        Return New FilteredElementCollector(family) _
            .OfClass(GetType(Material)) _
            .OfType(Of Material)() _
            .OfType(Of Material)().FirstOrDefault(Function(m) m.Name = materialName)
    End Function


    ''' <summary>
    ''' Assigns a material to an element by name through its material parameter; parameterName is
    ''' treated as the material's name.
    ''' </summary>
    Public Sub SetMaterial(ByVal family As Document, ByVal element As Element, ByVal parameterName As String)
        Dim la As Parameter = element.Parameter(BuiltInParameter.MATERIAL_ID_PARAM)
        Dim steelMaterial As Material = GetMaterial(family, parameterName)
        ' The named material must exist in the document, because GetMaterial returns Nothing
        ' otherwise and reading Id from Nothing throws.
        la.[Set](steelMaterial.Id)
    End Sub
End Class

' Reads coded records from file channel 1 and turns each one into solid family geometry in a Revit
' document, while adding their volumes into shared fields: vb_sv, vb_podg or vb_podb, vb_f and
' vb_podl. CreateFamily1 expects the records in a fixed order: bar records until a "podg" header,
' then the plate, then "pl1", "pl2" and "pl3" records, then up to four "podk" records. Each step
' ends at an "end" or "next" header or when istatus is -1. Headers and numbers land in class
' fields (skod, skod1, ix…ih) that the other methods read. CreateRebar3 therefore builds one
' straight rebar from whatever coordinates the last reads left there.
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.UI.Selection
Imports System.Collections.Generic


Partial Public Class NextSampleCommand
    Implements IExternalCommand


    ''' <summary>
    ''' Each record is a header pair (skod, skod1) followed by six numbers read into ix, iy, iz, il,
    ''' ib and ih. Every length is divided by _foot_to_mm before it reaches Revit geometry or a
    ''' volume. Control moves between sections with GoTo, so a section may start with its header
    ''' already read.
    ''' </summary>
    Public Sub CreateFamily1(family As Document)

        Dim sv As Short = 0 'количество св. арматуры в проёме
        ' Both counters start at zero on each call, so s_sv holds only this call's round-bar
        ' cross-sections, which the plate volume later subtracts.
        Dim s_sv As Single

        ' The loop exits on a "podg" header before any numbers are read; a "pl1" header jumps
        ' straight to l1_, which then reads that record's numbers.
        Do
            Input(1, skod)
            Input(1, skod1)
            If skod = "podg" Then Exit Do
            If skod = "pl1" Then
                GoTo l1_
            End If
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            ' After the loop, lsvai holds the ih of the last bar record read.
            lsvai = ih
            If skod1 = "1" Then
                '____________________________________________прямой стержень_______________
                CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)

            Else
                '_______________________________________________гнутый стержень___________
                CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ih / _foot_to_mm)
                ' A round bar is a cylinder with diameter il and height ih. For example, il = 20
                ' and ih = 1000 gives π·20²/4·1000 ≈ 314 159 in input units before each length is
                ' scaled.
                vb_sv = vb_sv + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
                ' s_sv sums the cross-sections of all round bars, and sv counts every round
                ' bar.
                sv = sv + 1 : s_sv = s_sv + Math.PI * (il / _foot_to_mm) ^ 2 / 4
            End If
        Loop


        If skod = "podg" And skod1 = "1" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
            ' Plate volume minus the holes: sv bars, with total area s_sv, pass through the plate's
            ' full thickness ih.
            vb_podg = il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm - s_sv * ih / _foot_to_mm
            ' A plate thicker than 100 books its net volume to vb_podb instead of vb_podg. For
            ' example, ih = 120 moves the value there and leaves vb_podg at 0.
            If ih > 100 Then vb_podb = vb_podg : vb_podg = 0
        End If

        ' Reads the header after the plate so that the l1_ test below sees the next record; the
        ' loop's "pl1" jump skips this and arrives with its header already read.
        If skod = "podg" Then Input(1, skod) : Input(1, skod1)

        'чтение нижн. горизонтальных стержней
l1_:    If skod = "pl1" And skod1 = "1" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
            ' The next line puts c_zerkalo at the plan centre of this bar, at its base height. For
            ' example, ix = 0 and il = 200 give x = 100 before scaling.
            vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
            'довести точку привязки до следующих стержней
            c_zerkalo = New XYZ((ix + il / 2) / _foot_to_mm, (iy + ib / 2) / _foot_to_mm, iz / _foot_to_mm)
        End If
        'чтение круглого нижн. гориз. стержня
        If skod = "pl1" And skod1 = "100" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
        End If
        ' After the pl1 record, an "end" or "next" header, or istatus = -1, ends the method
        ' without reading skod1.
        Input(1, skod)
        If skod = "end" Or istatus = -1 Or skod = "next" Then Exit Sub
        'чтение второго ряда пространственных сеток
        Input(1, skod1)
        ' Only one pl2 record is read. A "1" record skips the round block below because its Else
        ' branch keeps going while skod is "pl2". A "podk" header jumps to l2_3 with skod1 already
        ' read, and any other header ends the method.
        If skod = "pl2" And skod1 = "1" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
        Else
            If skod = "podk" Then GoTo l2_3
            If skod <> "pl2" Then GoTo l3_
        End If
        '__________________________________________________________________

        If skod = "pl2" And skod1 = "100" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
        Else
            If skod = "podk" Then GoTo l2_3
            If skod <> "pl2" Then GoTo l3_
        End If
        Input(1, skod)
        ' l3_ is the method's end, so this GoTo acts like Exit Sub.
        If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo l3_
        'чтение третьего ряда пространственных сёток
        Input(1, skod1)
        If skod = "pl3" And skod1 = "1" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
        Else
            If skod = "podk" Then GoTo l2_3
            If skod <> "pl3" Then GoTo l3_
        End If
        '__________________________________________________________________
        If skod = "pl3" And skod1 = "100" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
        ElseIf skod <> "podk" AndAlso skod <> "pl3" Then
            GoTo l3_
        End If


' l2_3 has two entry paths. After a pl3 record a fresh header must be read and must be "podk".
' When skod is already "podk", only the six numbers remain to be read.
l2_3: If skod <> "podk" Then
            Input(1, skod)
            If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo l3_
            Input(1, skod1)
            If skod <> "podk" Then GoTo l3_
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
        Else
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
        End If
        'чтение подкладок
        If skod1 = "1" Then
            CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
        End If
        If skod1 = "100" Then
            CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ih / _foot_to_mm)
            vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
        End If
        ' For stip "kol" or "fund", an extra 50-thick layer is placed on top of the pad, starting
        ' at iz + ih. For example, iz = 0 and ih = 100 place it from 100 to 150, and its volume
        ' goes to vb_podl rather than vb_f.
        If (stip = "kol" Or stip = "fund") And skod1 = "1" Then
            'прямоуг.
            CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, (iz + ih) / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, 50 / _foot_to_mm)
            vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
        End If
        If (stip = "kol" Or stip = "fund") And skod1 = "100" Then
            'цилиндр круг. подкладки
            CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, (iz + ih) / _foot_to_mm), il / _foot_to_mm, 50 / _foot_to_mm)
            vb_podl = vb_podl + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * 50 / _foot_to_mm
        End If
        Input(1, skod)
        If skod = "end" Or istatus = -1 Or skod = "next" Then Exit Sub
        'чтение 2_й подкладки
        Input(1, skod1)
        ' The second to fourth "podk" records build their main solid only when skod1 is "1". Their
        ' 50-thick top layer for "kol" or "fund" is always rectangular, even when skod1 is "100".
        ' Any header other than "podk" ends the method.
        If skod = "podk" Then
            Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
            Input(1, ib) : Input(1, ih)
            If skod1 = "1" Then
                CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
                vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
            End If
            If stip = "kol" Or stip = "fund" Then
                CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, (iz + ih) / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, 50 / _foot_to_mm)
                vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
            End If
            Input(1, skod)
            If skod = "end" Or istatus = -1 Or skod = "next" Then Exit Sub
            'чтение 3_й подкладки
            Input(1, skod1)
            If skod = "podk" Then
                Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
                Input(1, ib) : Input(1, ih)
                If skod1 = "1" Then
                    CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
                    vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
                End If
                If stip = "kol" Or stip = "fund" Then
                    CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, (iz + ih) / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, 50 / _foot_to_mm)
                    vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
                End If
                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then Exit Sub
                'чтение 4_й подкладки
                Input(1, skod1)
                If skod = "podk" Then
                    Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, il)
                    Input(1, ib) : Input(1, ih)
                    If skod1 = "1" Then
                        CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, ih / _foot_to_mm)
                        vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
                    End If
                    If stip = "kol" Or stip = "fund" Then
                        CrExtrusion(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, (iz + ih) / _foot_to_mm), il / _foot_to_mm, ib / _foot_to_mm, 50 / _foot_to_mm)
                        vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
                    End If
                End If
            End If
        End If
' Shared exit label for every GoTo that ends reading early.
l3_:
    End Sub
#Region "3D-стержень по точкам начала и конца"
    ''' <summary>
    ''' Builds one straight bar hosted by host, going from the current ix, iy, iz to an end point
    ''' taken from iy1. skod1 picks the bar's axis and the normal vector passed to Revit.
    ''' </summary>
    Private Function CreateRebar3(document As Document, host As FamilyInstance, barType As RebarBarType, hookType As RebarHookType) As Rebar
        ' The start point is shifted in plan by dxgipro and dygipro; the Z coordinate is not
        ' shifted.
        Dim p1 As New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)   'точка начала стержня
        Dim d1 As XYZ = Nothing  'координаты линии нормали к стержню (направление стержня)
        ' For every listed code the normal d1 is perpendicular to the bar's axis, as
        ' CreateFromCurves needs for its plane. Codes other than those listed leave d1 and p2 as
        ' Nothing.
        If skod1 = "1" Or skod1 = "3" Or skod1 = "5" Then
            d1 = New XYZ(1, 0, 0)
        End If
        If skod1 = "2" Or skod1 = "4" Or skod1 = "6" Or skod1 = "600" Or skod1 = "7" Then
            d1 = New XYZ(0, 1, 0)
        End If

        If skod1 = "55" Or skod1 = "66" Then
            d1 = New XYZ(0, 0, 1)
        End If

        ' iy1 always gives the end coordinate, whatever the axis. Codes 1, 3 and 66 run along Y,
        ' codes 2, 4 and 55 along X (shifted by dxgipro), and codes 5, 6, 600 and 7 along Z
        ' (unshifted).
        Dim p2 As XYZ = Nothing  'точка конца стержня
        If skod1 = "1" Or skod1 = "3" Or skod1 = "66" Then
            p2 = New XYZ(p1.X, iy1 / _foot_to_mm + dygipro, p1.Z)
        End If
        If skod1 = "2" Or skod1 = "4" Or skod1 = "55" Then
            p2 = New XYZ(iy1 / _foot_to_mm + dxgipro, p1.Y, p1.Z)
        End If
        If skod1 = "5" Or skod1 = "6" Or skod1 = "600" Or skod1 = "7" Then
            p2 = New XYZ(p1.X, p1.Y, iy1 / _foot_to_mm)
        End If
        Dim l As Line = Line.CreateBound(p1, p2)
        Dim line_loop As IList(Of Curve) = New List(Of Curve)
        line_loop.Add(l)
        ' The same hook type is used at both ends, with Right orientation at the start and Left at
        ' the end; Revit may reuse an existing shape or create a new one.
        Return Autodesk.Revit.DB.Structure.Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, d1, line_loop, RebarHookOrientation.Right, RebarHookOrientation.Left, True, True)
    End Function
#End Region

End Class

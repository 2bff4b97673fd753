' Transforms the geometry tables of the single row CfIndex and writes an AutoCAD command script
' for a chain of bands into UlString. obmen and obmen3 swap paired X/Y tables in place and flip
' the OoTable flag between 33000 and 0. obmen also rotates the O coordinates by a quarter turn.
' obmen1 mirrors the KTable7/8 and KTable3/4 intervals about SyTable(CfIndex, 1), and obmen2 does
' the same mirror, then negates values chosen by the flag. BuildChainDimensionScript reads
' KTable1, KTable3/4, HcTable and SyTable, so its output depends on which of these transforms ran
' before it.
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Swaps X and Y for the row CfIndex; the outer loop runs once, and iobm decides whether the O
    ''' coordinates are rotated and the B tables swapped.
    ''' </summary>
    Private Sub obmen()
        Dim a1 As String = ""
        Dim i As Long
        Dim iid As Short
        Dim ieks As Short
        For iid = CfIndex To CfIndex
            Dim shir As Long
            Dim aap As Short
            Dim vdd As Short
            For vdd = 1 To 6
                ' Flips each flag: 33000 becomes 0, and any other value, zero included, becomes
                ' 33000; the rotation tests below read the flipped value.
                If OoTable(iid, vdd, 1) = 33000 Then
                    OoTable(iid, vdd, 1) = 0
                Else
                    OoTable(iid, vdd, 1) = 33000
                End If
                If OoTable(iid, vdd, 2) = 33000 Then
                    OoTable(iid, vdd, 2) = 0
                Else
                    OoTable(iid, vdd, 2) = 33000
                End If

                ' And binds tighter than Or, so this reduces to "flag is 33000 and iobm is 1 or 2"
                ' and turns (x, y) into (y, -x); for example x=10, y=3 gives x=3, y=-10. After the
                ' flip the flag is either 33000 or 0, so only one of the two rotations per column
                ' can fire.
                If (iobm = 1) And (OoTable(iid, vdd, 1) = 33000) Or (iobm = 2) And (OoTable(iid, vdd, 1) = 33000) Then
                    shir = OyTable(iid, vdd, 1)
                    OyTable(iid, vdd, 1) = -OxTable(iid, vdd, 1)
                    OxTable(iid, vdd, 1) = shir
                End If
                ' The opposite quarter turn, (x, y) to (-y, x), for flags that became 0; with iobm
                ' outside 1 and 2 neither rotation runs, yet the flags were still flipped.
                If (iobm = 2) And (OoTable(iid, vdd, 1) = 0) Or (iobm = 1) And (OoTable(iid, vdd, 1) = 0) Then
                    shir = OxTable(iid, vdd, 1)
                    OxTable(iid, vdd, 1) = -OyTable(iid, vdd, 1)
                    OyTable(iid, vdd, 1) = shir
                End If
                If (iobm = 1) And (OoTable(iid, vdd, 2) = 33000) Or (iobm = 2) And (OoTable(iid, vdd, 2) = 33000) Then
                    shir = OyTable(iid, vdd, 2)
                    OyTable(iid, vdd, 2) = -OxTable(iid, vdd, 2)
                    OxTable(iid, vdd, 2) = shir
                End If
                If (iobm = 2) And (OoTable(iid, vdd, 2) = 0) Or (iobm = 1) And (OoTable(iid, vdd, 2) = 0) Then
                    shir = OxTable(iid, vdd, 2)
                    OxTable(iid, vdd, 2) = -OyTable(iid, vdd, 2)
                    OyTable(iid, vdd, 2) = shir
                End If
                OsTable(iid, vdd, 1) = OsTable(iid, vdd, 1)
                OsTable(iid, vdd, 2) = OsTable(iid, vdd, 2)
                ' These swaps run whatever iobm is; shir is a Long, so the swapped values pass
                ' through a Long on the way.
                shir = KTable5(iid, vdd)
                KTable5(iid, vdd) = KTable7(iid, vdd)
                KTable7(iid, vdd) = shir
                shir = KTable6(iid, vdd)
                KTable6(iid, vdd) = KTable8(iid, vdd)
                KTable8(iid, vdd) = shir
                shir = PxTable(iid, vdd)
                PxTable(iid, vdd) = PyTable(iid, vdd)
                PyTable(iid, vdd) = shir
                shir = DxTable(iid, vdd)
                DxTable(iid, vdd) = DyTable(iid, vdd)
                DyTable(iid, vdd) = shir
                ' Both iobm branches perform the same swap of the 48 B entries; any other iobm
                ' leaves them unchanged.
                For aap = 1 To 48
                    If iobm = 1 Then
                        i = BxTable(iid, vdd, aap)
                        BxTable(iid, vdd, aap) = ByTable(iid, vdd, aap)
                        ByTable(iid, vdd, aap) = i
                    End If
                    If iobm = 2 Then
                        i = ByTable(iid, vdd, aap)
                        ByTable(iid, vdd, aap) = BxTable(iid, vdd, aap)
                        BxTable(iid, vdd, aap) = i
                    End If

                Next
            Next
            ' The five S entries are swapped through the String a1, and the K1/K3 and K2/K4 pairs
            ' are swapped through shir.
            For ieks = 1 To 5
                If iobm = 1 Then
                End If
                a1 = SxTable(iid, ieks)
                SxTable(iid, ieks) = SyTable(iid, ieks)
                SyTable(iid, ieks) = a1
                shir = KTable1(iid, ieks)
                KTable1(iid, ieks) = KTable3(iid, ieks)
                KTable3(iid, ieks) = shir
                shir = KTable2(iid, ieks)
                KTable2(iid, ieks) = KTable4(iid, ieks)
                KTable4(iid, ieks) = shir
                If iobm = 2 Then
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Mirrors each [start, end] pair about SyTable(CfIndex, 1) and keeps start before end.
    ''' </summary>
    Private Sub obmen1()
        Dim shir As Long
        Dim ii, ieks As Short
        For ii = CfIndex To CfIndex
            For ieks = 1 To 6
                shir = KTable7(ii, ieks)
                ' With S=100, K7=10 and K8=30, this gives K7=100-30=70 and K8=100-10=90; the old
                ' K7 is kept in shir because K7 is overwritten first.
                KTable7(ii, ieks) = SyTable(ii, 1) - KTable8(ii, ieks)
                KTable8(ii, ieks) = SyTable(ii, 1) - shir
            Next
            For ieks = 1 To 5
                shir = KTable3(ii, ieks)
                KTable3(ii, ieks) = SyTable(ii, 1) - KTable4(ii, ieks)
                KTable4(ii, ieks) = SyTable(ii, 1) - shir
            Next
        Next
    End Sub

    ''' <summary>
    ''' Does the same mirror as obmen1 and then negates values chosen by the flag; it does not flip
    ''' the flags itself.
    ''' </summary>
    Private Sub obmen2()
        Dim vdd, ii, iid As Short
        Dim shir As Long
        For iid = CfIndex To CfIndex
            For vdd = 1 To 6
                shir = KTable7(iid, vdd)
                KTable7(iid, vdd) = SyTable(iid, 1) - KTable8(iid, vdd)
                KTable8(iid, vdd) = SyTable(iid, 1) - shir
            Next
            For vdd = 1 To 5
                shir = KTable3(iid, vdd)
                KTable3(iid, vdd) = SyTable(iid, 1) - KTable4(iid, vdd)
                KTable4(iid, vdd) = SyTable(iid, 1) - shir
            Next
        Next
        For iid = CfIndex To CfIndex
            For vdd = 1 To 6
                ' Oy is negated where the flag is 0, and Os where it is 33000; a flag with any
                ' other value leaves both unchanged.
                If OoTable(iid, vdd, 1) = 0 Then
                    OyTable(iid, vdd, 1) = OyTable(iid, vdd, 1) * -1
                End If
                If OoTable(iid, vdd, 2) = 0 Then
                    OyTable(iid, vdd, 2) = OyTable(iid, vdd, 2) * -1
                End If
                If OoTable(iid, vdd, 1) = 33000 Then
                    OsTable(iid, vdd, 1) = OsTable(iid, vdd, 1) * -1
                End If
                If OoTable(iid, vdd, 2) = 33000 Then
                    OsTable(iid, vdd, 2) = OsTable(iid, vdd, 2) * -1
                End If
                ' All 48 By entries change sign whatever the flag is.
                For ii = 1 To 48
                    ByTable(iid, vdd, ii) = ByTable(iid, vdd, ii) * -1
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Works like obmen, flipping the flags and using the same iobm conditions, but swaps the O
    ''' coordinates without changing a sign and leaves the K, P, D and S tables alone.
    ''' </summary>
    Private Sub obmen3()
        Dim vdd, ii, iid As Short
        Dim shir As Long
        For iid = CfIndex To CfIndex
            For vdd = 1 To 6
                If OoTable(iid, vdd, 1) = 33000 Then
                    OoTable(iid, vdd, 1) = 0
                Else
                    OoTable(iid, vdd, 1) = 33000
                End If
                If OoTable(iid, vdd, 2) = 33000 Then
                    OoTable(iid, vdd, 2) = 0
                Else
                    OoTable(iid, vdd, 2) = 33000
                End If

                ' A plain exchange of Ox and Oy; both flag branches do the same exchange, so any
                ' flag value swaps them when iobm is 1 or 2.
                If (iobm = 1) And (OoTable(iid, vdd, 1) = 33000) Or (iobm = 2) And (OoTable(iid, vdd, 1) = 33000) Then
                    shir = OyTable(iid, vdd, 1)
                    OyTable(iid, vdd, 1) = OxTable(iid, vdd, 1)
                    OxTable(iid, vdd, 1) = shir
                End If
                If (iobm = 2) And (OoTable(iid, vdd, 1) = 0) Or (iobm = 1) And (OoTable(iid, vdd, 1) = 0) Then
                    shir = OxTable(iid, vdd, 1)
                    OxTable(iid, vdd, 1) = OyTable(iid, vdd, 1)
                    OyTable(iid, vdd, 1) = shir
                End If
                If (iobm = 1) And (OoTable(iid, vdd, 2) = 33000) Or (iobm = 2) And (OoTable(iid, vdd, 2) = 33000) Then
                    shir = OyTable(iid, vdd, 2)
                    OyTable(iid, vdd, 2) = OxTable(iid, vdd, 2)
                    OxTable(iid, vdd, 2) = shir
                End If
                If (iobm = 2) And (OoTable(iid, vdd, 2) = 0) Or (iobm = 1) And (OoTable(iid, vdd, 2) = 0) Then
                    shir = OxTable(iid, vdd, 2)
                    OxTable(iid, vdd, 2) = OyTable(iid, vdd, 2)
                    OyTable(iid, vdd, 2) = shir
                End If
                OsTable(iid, vdd, 1) = OsTable(iid, vdd, 1)
                OsTable(iid, vdd, 2) = OsTable(iid, vdd, 2)
                For ii = 1 To 48
                    If iobm = 1 Then
                        shir = BxTable(iid, vdd, ii)
                        BxTable(iid, vdd, ii) = ByTable(iid, vdd, ii)
                        ByTable(iid, vdd, ii) = shir
                    End If
                    If iobm = 2 Then
                        shir = ByTable(iid, vdd, ii)
                        ByTable(iid, vdd, ii) = BxTable(iid, vdd, ii)
                        BxTable(iid, vdd, ii) = shir
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends to UlString, for each band from 1 upward, a linear dimension and a vertical boundary
    ''' line. It stops after the first band whose following band fails the range test, or after band
    ''' CkplIndex.
    ''' </summary>
    Private Sub BuildChainDimensionScript()
        Dim ipl, k1 As Short
        For ipl = 1 To CkplIndex
            ' Each command name and the line weight taken from acad.Text2(8) are wrapped in
            ' Chr(34) quotes. Points are written as offsets added to x1 and y1, divided by
            ' VscValue and rounded to whole numbers by Format "0".
            UlString = UlString + Chr(34) + "_-lweight" + Chr(34) + " " + Chr(34) + acad.Text2(8).Text + Chr(34) + UkString
            UlString = UlString + Chr(34) + "_dimlinear" + Chr(34)
            k1 = ipl
            ' C2Index is the running height of the band stack: it gains Hc here, loses it at 213
            ' and gains it again at 218, a net gain of Hc per band.
            C2Index = C2Index + HcTable(CfIndex, ipl)
            If ipl = 1 Then
                ' For the first band, the two measured points are the band's top (C2Index) and
                ' bottom (C2Index minus Hc), and the dimension line is placed at mid-height to the
                ' left. With C2Index=0 before this band, Hc=500 and VscValue=10, the y offsets are
                ' 50, 0 and 25.
                UlString = UlString + " (list (+ x1 " + Format(VshValue4, "0") + ")" + " (+ y1 " + Format(C2Index / VscValue, "0") + "))"
                UlString = UlString + " (list (+ x1 " + Format(VshValue4 - (100) / VscValue, "0") + ")" + " (+ y1 " + Format((C2Index - HcTable(CfIndex, k1)) / VscValue, "0") + "))"
                UlString = UlString + " (list (+ x1 " + Format(VshValue4 - 20 * VscValue1 / VscValue, "0") + ")" + " (+ y1 " + Format(((C2Index - HcTable(CfIndex, k1) / 2) / VscValue), "0") + "))" + UkString
            Else
                ' Later bands measure from the previous band's KTable1 X to this band's KTable1 X,
                ' using this band's bottom and top heights.
                UlString = UlString + " (list (+ x1 " + Format(KTable1(CfIndex, k1 - 1) / VscValue + VshValue4, "0") + ")" + " (+ y1 " + Format(((C2Index - HcTable(CfIndex, k1)) / VscValue), "0") + "))"
                UlString = UlString + " (list (+ x1 " + Format(KTable1(CfIndex, k1) / VscValue + VshValue4, "0") + ")" + " (+ y1 " + Format((C2Index / VscValue), "0") + "))"
                UlString = UlString + " (list (+ x1 " + Format(VshValue4 - 20 * VscValue1 / VscValue, "0") + ")" + " (+ y1 " + Format(((C2Index - HcTable(CfIndex, k1) / 2) / VscValue), "0") + "))" + UkString
            End If
            ' C2Index is dropped back to the band's bottom so that the boundary line at 216 and
            ' 217 runs from the bottom to bottom plus Hc, drawn with the line weight from
            ' acad.Text2(1).
            C2Index = C2Index - HcTable(CfIndex, ipl)
            UlString = UlString + Chr(34) + "_-lweight" + Chr(34) + " " + Chr(34) + acad.Text2(1).Text + Chr(34) + UkString
            UlString = UlString + Chr(34) + "_line" + Chr(34)
            UlString = UlString + " (list (+ x1 " + Format(KTable1(CfIndex, ipl) / VscValue + VshValue4, "0") + ") (+ y1 " + Format(C2Index / VscValue, "0") + "))"
            UlString = UlString + " (list (+ x1 " + Format(KTable1(CfIndex, ipl) / VscValue + VshValue4, "0") + ") (+ y1 " + Format((HcTable(CfIndex, ipl) + C2Index) / VscValue, "0") + "))"
            C2Index = C2Index + HcTable(CfIndex, ipl)
            ' The chain continues only while the next band's [KTable3, KTable4] range contains the
            ' reference SyTable(CfIndex, 1)/2 + Cr2Index; in that case one more point is added at
            ' the next band's KTable1 X before " _c".
            If ipl < CkplIndex And KTable3(CfIndex, ipl + 1) <= SyTable(CfIndex, 1) / 2 + Cr2Index And KTable4(CfIndex, ipl + 1) >= SyTable(CfIndex, 1) / 2 + Cr2Index Then
                UlString = UlString + " (list (+ x1 " + Format(KTable1(CfIndex, ipl + 1) / VscValue + VshValue4, "0") + ")" + " (+ y1 " + Format(C2Index / VscValue, "0") + "))" + " _c" + UkString
                k1 = ipl
            Else
                k1 = ipl
                UlString = UlString + " _c" + UkString
                _chainIndex = ipl
                ' Records the last band drawn in _chainIndex, and setting ipl to CkplIndex makes
                ' Next end the loop; the last band always takes this branch.
                ipl = CkplIndex
            End If
        Next
    End Sub
End Class

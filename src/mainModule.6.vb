' Computes and draws the outline of a marker with a raised tongue. UpDn selects one of three
' orientations, and each lays out eight corner points in PX/PY from the anchor (X, Y), the tongue
' size TonW by TonH and the offset P_dh. Straight runs go to LineGO1 by index range (0–2, 3–4,
' 5–7), and the gaps 2–3 and 4–5 are closed by curved sub-paths started on the shared crv object,
' which must be set before the call. The endpoints PX(0) and PX(7) are then written into the
' shared Kline_X/Kline_Y arrays, and 三角型底邊 supplies the notch width by similar triangles.
Namespace DrawMarker
Partial Module mainModule
    ''' <summary>
    ''' UpDn 0 grows the shape toward smaller Y, 1 mirrors it toward larger Y, and 2 turns it so the
    ''' tongue points along +X while the run goes toward smaller Y; any other value draws nothing
    ''' and leaves Kline_X/Kline_Y unchanged.
    ''' </summary>
    Public Sub 舌扣一(ByVal X As Single, ByVal Y As Single, ByVal TonW As Single, ByVal TonH As Single, ByVal P_dh As Single, ByVal UpDn As Short)
        Dim X1(40) As Single
        Dim Y1(40) As Single
        Dim PX(30) As Single
        Dim PY(30) As Single

        Dim Kx(10) As Single
        Dim Ky(10) As Single
        Dim Bmp_h As Single = TonH / 5
        Dim Bmp_w As Single = TonH / 4 '舌頭寬
        ' Scales Bmp_w by the ratio of Bmp_h to the inner height TonH - 2*P_dh; with TonH 20 and
        ' P_dh 2 that is 5 / 16 * 4 = 1.25.
        Dim Bmp_k As Single = 三角型底邊(Bmp_w, TonH - P_dh * 2, Bmp_h) '凹洞的寬
        Dim Bmp_tph As Single = TonH - Bmp_h '標誌高度扣掉頭的高度
        Select Case UpDn
            Case 0
                ' Tracing X=Y=0, TonW 40, TonH 20, P_dh 2 gives (2,2), (-2,-2), (1.75,-14),
                ' (7,-18), (33,-18), (38.25,-14), (42,-2), (40,2); PX(7) - PX(0) always equals
                ' TonW - 2*P_dh and PY(3) sits TonH beyond PY(0).
                PX(0) = X + P_dh : PY(0) = Y + P_dh
                PX(1) = PX(0) - P_dh * 2 : PY(1) = PY(0) - P_dh * 2

                PX(2) = PX(1) + (Bmp_w - Bmp_k) : PY(2) = PY(0) - Bmp_tph
                PX(3) = PX(1) + (Bmp_w + Bmp_h) : PY(3) = PY(2) - Bmp_h

                ' Subtracting Bmp_w + Bmp_h twice makes PX(6) - PX(4) equal PX(3) - PX(1), so the
                ' right shoulder mirrors the left.
                PX(4) = PX(3) + TonW + P_dh * 2 - (Bmp_w + Bmp_h) * 2 : PY(4) = PY(3)
                PX(5) = PX(4) + Bmp_h + Bmp_k : PY(5) = PY(2)
                PX(6) = PX(4) + Bmp_h + Bmp_w : PY(6) = PY(1)

                PX(7) = PX(6) - P_dh * 2 : PY(7) = PY(0)
                Call LineGO1(PX, PY, 0, 2, 0)
                Kx(0) = PX(3) - (PX(3) - PX(2)) / 3    '控制點0
                Ky(0) = PY(3) - (PY(3) - PY(2)) / 3
                Kx(1) = PX(1) + Bmp_w                '控制點1
                Ky(1) = PY(3)
                Kx(3) = PX(2) + (PX(3) - PX(2)) / 3    '控制點3
                Ky(3) = PY(2) + (PY(3) - PY(2)) / 3
                Kx(4) = PX(2) '控制點4
                Ky(4) = PY(2)
                ' This curve bridges PX(2) to PX(3), the gap between the first two LineGO1 ranges,
                ' with its middle control at the tongue's top level PY(3).
                With crv.CreateSubPath(PX(2), PY(2))
                    .AppendCurveSegment2(PX(3), PY(3), Kx(1), Ky(1), PX(3), PY(3))
                End With

                Call LineGO1(PX, PY, 3, 4, 0)
                Kx(0) = PX(5) - (PX(5) - PX(4)) / 3            '控制點0
                Ky(0) = PY(5) - (PY(5) - PY(4)) / 3
                Kx(1) = PX(6) - Bmp_w                        '控制點1
                Ky(1) = PY(3)
                Kx(3) = PX(5) - (PX(5) - PX(4)) / 3            '控制點3
                Ky(3) = PY(4) + (PY(5) - PY(4)) / 3
                Kx(4) = PX(4) '控制點4
                Ky(4) = PY(4)
                ' Started at PX(5) and ending at PX(4), the reverse of the order used in case 1.
                With crv.CreateSubPath(PX(5), PY(5))
                    .AppendCurveSegment2(PX(4), PY(4), Kx(3), Ky(4), PX(4), PY(4))
                End With
                Call LineGO1(PX, PY, 5, 7, 0)

                ' Slots 8 and 9 repeat the two open ends of the outline.
                PX(8) = PX(0) : PY(8) = PY(0)
                PX(9) = PX(7) : PY(9) = PY(7)

                ' Slots 1 and 2 of the shared arrays are overwritten on every call whose UpDn is
                ' handled.
                Kline_X(1) = PX(0) : Kline_Y(1) = PY(0)
                Kline_X(2) = PX(7) : Kline_Y(2) = PY(7)
            Case 1
                ' Mirror of case 0: every vertical offset changes sign while the horizontal layout
                ' stays identical.
                PX(0) = X + P_dh : PY(0) = Y - P_dh
                PX(1) = PX(0) - P_dh * 2 : PY(1) = PY(0) + P_dh * 2

                PX(2) = PX(1) + (Bmp_w - Bmp_k) : PY(2) = PY(0) + Bmp_tph
                PX(3) = PX(1) + (Bmp_w + Bmp_h) : PY(3) = PY(2) + Bmp_h

                PX(4) = PX(3) + TonW + P_dh * 2 - (Bmp_w + Bmp_h) * 2 : PY(4) = PY(3)
                PX(5) = PX(4) + Bmp_h + Bmp_k : PY(5) = PY(2)
                PX(6) = PX(4) + Bmp_h + Bmp_w : PY(6) = PY(1)

                PX(7) = PX(6) - P_dh * 2 : PY(7) = PY(0)
                Call LineGO1(PX, PY, 0, 2, 0)
                Kx(0) = PX(3) - (PX(3) - PX(2)) / 3    '控制點0
                Ky(0) = PY(3) - (PY(3) - PY(2)) / 3
                Kx(1) = PX(1) + Bmp_w                '控制點1
                Ky(1) = PY(3)
                Kx(3) = PX(2) + (PX(3) - PX(2)) / 3    '控制點3
                Ky(3) = PY(2) + (PY(3) - PY(2)) / 3
                Kx(4) = PX(2) '控制點4
                Ky(4) = PY(2)
                With crv.CreateSubPath(PX(2), PY(2))
                    .AppendCurveSegment2(PX(3), PY(3), Kx(3), PY(3), PX(3), PY(3))
                End With
                Call LineGO1(PX, PY, 3, 4, 0)
                With crv.CreateSubPath(PX(4), PY(4))
                    .AppendCurveSegment2(PX(5), PY(5), PX(5) - (PX(5) - PX(4)) / 3, PY(4), PX(5), PY(5))
                End With
                Call LineGO1(PX, PY, 5, 7, 0)

                Kx(0) = PX(5) - (PX(5) - PX(4)) / 3    '控制點0
                Ky(0) = PY(5) - (PY(5) - PY(4)) / 3
                Kx(1) = PX(6) - Bmp_w                '控制點1
                Ky(1) = PY(3)
                Kx(3) = PX(4) + (PX(5) - PX(4)) / 3    '控制點3
                Ky(3) = PY(4) - (PY(5) - PY(4)) / 3
                Kx(4) = PX(4) '控制點4
                Ky(4) = PY(4)


                PX(8) = PX(0) : PY(8) = PY(0)
                PX(9) = PX(7) : PY(9) = PY(7)

                Kline_X(1) = PX(0) : Kline_Y(1) = PY(0)
                Kline_X(2) = PX(7) : Kline_Y(2) = PY(7)
            Case 2
                ' X and Y swap roles here: the tongue depth Bmp_tph + Bmp_h (which equals TonH)
                ' runs along +X, and the width TonW - 2*P_dh runs along -Y from PY(0) to PY(7).
                PX(0) = X - P_dh : PY(0) = Y - P_dh
                PX(1) = PX(0) + P_dh * 2 : PY(1) = PY(0) + P_dh * 2

                PX(2) = PX(0) + Bmp_tph : PY(2) = PY(1) - (Bmp_w - Bmp_k)
                PX(3) = PX(2) + Bmp_h : PY(3) = PY(2) - (Bmp_h + Bmp_k)

                ' PY(7) is set before points 4 to 6 because PY(6), PY(5) and PY(4) are each
                ' derived from the one set just before it.
                PX(7) = PX(0) : PY(7) = PY(0) - (TonW - P_dh * 2)
                PX(6) = PX(1) : PY(6) = PY(7) - P_dh * 2

                PX(5) = PX(2) : PY(5) = PY(6) + (Bmp_w - Bmp_k)
                PX(4) = PX(3) : PY(4) = PY(5) + (Bmp_h + Bmp_k)
                Call LineGO1(PX, PY, 0, 2, 0)
                Kx(0) = PX(3) + (PY(3) - PY(2)) / 3    '控制點0
                Ky(0) = PY(3) + (PX(3) - PX(2)) / 3
                Kx(1) = PX(3)                        '控制點1
                Ky(1) = PY(3) - Bmp_w
                Kx(3) = PX(2) - (PY(3) - PY(2)) / 3    '控制點3
                Ky(3) = PY(2) - (PX(3) - PX(2)) / 3
                Kx(4) = PX(2) '控制點4
                Ky(4) = PY(2)
                With crv.CreateSubPath(PX(2), PY(2))
                    ' The middle control sits on the tongue's outer edge PX(3), Bmp_h / 3 below
                    ' PY(2).
                    .AppendCurveSegment2(PX(3), PY(3), Kx(1), PY(2) - Bmp_h / 3, PX(3), PY(3))
                End With

                Call LineGO1(PX, PY, 3, 4, 0)
                Kx(0) = PX(5) - (PX(5) - PX(4)) / 3            '控制點0
                Ky(0) = PY(5) - (PY(5) - PY(4)) / 3
                Kx(1) = PX(6) - Bmp_w                        '控制點1
                Ky(1) = PY(3)
                Kx(3) = PX(5) + (PX(5) - PX(4)) / 3            '控制點3
                Ky(3) = PY(4) + (PY(5) - PY(4)) / 3
                Kx(4) = PX(4) '控制點4
                Ky(4) = PY(4)
                With crv.CreateSubPath(PX(5), PY(5))
                    .AppendCurveSegment2(PX(4), PY(4), PX(4), PY(5) + Bmp_h / 3, PX(4), PY(4))
                End With
                Call LineGO1(PX, PY, 5, 7, 0)

                PX(8) = PX(0) : PY(8) = PY(0)
                PX(9) = PX(7) : PY(9) = PY(7)

                Kline_X(1) = PX(0) : Kline_Y(1) = PY(0)
                Kline_X(2) = PX(7) : Kline_Y(2) = PY(7)
        End Select
    End Sub

    ''' <summary>
    ''' Returns 大底邊 scaled by 小對邊 / 大對邊 (similar triangles), so 5, 16, 4 gives 1.25; with 大對邊 zero,
    ''' Single division yields Infinity or NaN rather than an exception.
    ''' </summary>
    Public Function 三角型底邊(ByVal 大底邊 As Single, ByVal 大對邊 As Single, ByVal 小對邊 As Single) As Single
        Dim 小底邊 As Single
        小底邊 = 大底邊 / 大對邊 * 小對邊
        Return 小底邊
    End Function

End Module
End Namespace

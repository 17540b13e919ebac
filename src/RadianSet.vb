' Draws outline pieces made of straight runs, rounded corners and curves: rounded-top notches with
' side shoulders, tongue tabs with curved shoulders, plain slots, small triangles and single
' curved corners. Each routine computes coordinates into local Single arrays, then hands index
' ranges to LineGO1 for straight runs and points to LeftRadianNew for rounded corners. It also
' calls crv.CreateSubPath and AppendCurveSegment2 for curves. Several routines write reference
' points into the shared Kline_X/Kline_Y arrays, replacing slots 1–2 or 1–4. A caller therefore
' has to read those slots before the next shape call overwrites them.
Namespace DrawMarker
Module 零件
    ''' <summary>
    ''' Draws a notch of width tonWD whose two top corners are arcs of radius TonH/2. UporDown = 0
    ''' builds it upward from (x, y) with no shoulders. Any other value sinks it below a shoulder
    ''' line that spans SL, and adds an insert hole and four Kline points.
    ''' </summary>
    Public Sub 母子扣(ByVal x As Single, ByVal y As Single, ByVal SL As Single, ByVal SH As Single, ByVal Walensize As Single, ByVal TonW As Single, ByVal TonH As Single, ByVal tonWD As Single, ByVal tonWH As Single, ByVal UporDown As Integer)
        '---畫母扣-----
        Dim PX(15) As Single
        Dim PY(15) As Single, XX(10) As Single, YY(10) As Single
        Dim R As Single
        R = TonH / 2 '半徑=高度的1/2

        '-----向下-----
        If UporDown = 0 Then '(x, y) 為母扣左下角
            ' Downward trace with TonH = 4, R = 2, tonWD = 20. The left wall rises to y+4 and the
            ' first arc ends at (x+2, y+6). The top run goes to x+18, and the right wall drops
            ' from (x+20, y+4) back to y.
            PX(1) = x
            PY(1) = y
            PX(2) = PX(1)
            PY(2) = PY(1) + TonH

            LineGO1(PX, PY, 1, 2, 0)  '線色為0 順逆時0=順時
            PX(3) = PX(2)
            PY(3) = PY(2)
            LeftRadianNew(PX(3), PY(3), R, 0, 0, 0)  '畫左弧
            PX(5) = PX(3) + R
            PY(5) = PY(3) + R
            ' The top run is tonWD minus two radii, so together with the two arcs the notch is
            ' exactly tonWD wide. This only works when tonWD ≥ TonH; otherwise the run has
            ' negative length.
            PX(6) = PX(5) + tonWD - R * 2
            PY(6) = PY(5)
            LineGO1(PX, PY, 5, 6, 0)
            LeftRadianNew(PX(6), PY(6), R, 0, 1, 1)  '畫左弧
            PX(10) = PX(6) + R
            PY(10) = PY(6) - R
            PX(11) = PX(10)
            PY(11) = PY(1)
            LineGO1(PX, PY, 10, 11, 0)


        Else
            '-----向上從左下角-----
            XX(0) = x
            YY(0) = y
            ' Left shoulder: a flat run, then a 45° step of Walensize up to the notch edge. With
            ' SL = 100, tonWD = 20 and Walensize = 2, XX(1) = x+38 and XX(2) = (x+40, y+2), which
            ' centres the notch in SL.
            XX(1) = x + (SL - tonWD) / 2 - Walensize
            YY(1) = YY(0)
            XX(2) = XX(1) + Walensize
            YY(2) = YY(1) + Walensize
            LineGO1(XX, YY, 0, 2, 0)

            PX(1) = XX(2)
            PY(1) = YY(2)
            PX(2) = PX(1)
            ' Upward case: the notch hangs below the shoulder line, so its walls go down by R
            ' before the arcs turn the corner.
            PY(2) = PY(1) - R  '(x, y) 為母扣左下角
            LineGO1(PX, PY, 1, 2, 0)  '線色為0 順逆時0=順時

            PX(3) = PX(2) + R
            PY(3) = PY(2) - R
            LeftRadianNew(PX(3), PY(3), R, 0, 3, 0)  '畫左弧
            PX(5) = PX(3)
            PY(5) = PY(3)
            PX(6) = PX(5) + tonWD - R * 2
            PY(6) = PY(5)
            LineGO1(PX, PY, 5, 6, 0)

            ' This arc gets the point one radius right of and above the end of the top run. That
            ' same point becomes PX(10), PY(10), where the right wall starts.
            LeftRadianNew(PX(6) + R, PY(6) + R, R, 0, 2, 2)

            PX(10) = PX(6) + R
            PY(10) = PY(6) + R

            PX(11) = PX(10)
            ' The right wall climbs back to the shoulder height PY(1), so both notch walls meet
            ' the shoulder at the same level.
            PY(11) = PY(1)
            LineGO1(PX, PY, 10, 11, 0)


            '(x, y) 為母扣右下角
            XX(3) = PX(11)
            YY(3) = PY(11)
            XX(4) = XX(3) + Walensize
            YY(4) = YY(3) - Walensize
            ' This run mirrors the left shoulder. With the earlier numbers, XX(4) = (x+62, y) and
            ' XX(5) = x+100, so the whole edge spans exactly SL.
            XX(5) = XX(4) + (SL - tonWD) / 2 - Walensize
            YY(5) = YY(4)
            LineGO1(XX, YY, 3, 5, 0)

            '-----配補插孔-----
            Dim InsterHole As Object

            ' The hole is centred across the notch by offsetting (tonWD − TonW)/2. For example,
            ' tonWD = 20 and TonW = 12 give an offset of 4. The hole starts Walensize below the
            ' shoulder line, which puts it back on base y.
            InsterHole = 插孔(PX(1) + (tonWD - TonW) / 2, PY(1) - Walensize, TonW, Walensize, 0, "InsterHole")

            InsterHole.Name = "MotherInserBox"

            ' These four points lie on the shoulder line: the left notch edge, both hole edges and
            ' the right notch edge, left to right.
            Kline_X(1) = PX(1) : Kline_Y(1) = PY(1)
            Kline_X(2) = PX(1) + (tonWD - TonW) / 2 : Kline_Y(2) = PY(1)
            Kline_X(3) = PX(1) + (tonWD - TonW) / 2 + TonW : Kline_Y(3) = PY(1)
            Kline_X(4) = XX(3) : Kline_Y(4) = YY(3)

            '----------------------
        End If
    End Sub

    ''' <summary>
    ''' Draws a tongue of width TonW and depth TonH with two curved shoulders, in one of three
    ''' directions chosen by UpDn. The base corners are inset by 2·P_dh. Only the two base endpoints
    ''' go into Kline slots 1–2; an UpDn outside 0–2 draws nothing.
    ''' </summary>
    Public Sub 舌扣三(ByVal X As Single, ByVal Y As Single, ByVal TonW As Single, ByVal TonH As Single, ByVal P_dh As Single, ByVal UpDn As Short)
        Dim X1(30), Y1(30), x2(10), y2(10) As Single
        Dim sp1, hh, lw As Single

        ' Shoulder sizes scale with depth: TonH = 20 gives hh = 4 and sp1 = 5. lw then narrows the
        ' slanted lead-in of each shoulder.
        hh = TonH / 5
        sp1 = TonH / 4
        lw = 三角型底邊(sp1, TonH - P_dh * 2, hh)
        Select Case UpDn

            Case 0 '向下
                ' Downward trace with TonH = 20: Y1(2) = Y−16 and Y1(3) = Y−20. Points 0→2 form
                ' the left side, 3→4 the flat tip and 5→7 the right side. Curves join 2 to 3 and 4
                ' to 5.
                X1(0) = X
                Y1(0) = Y

                X1(1) = X1(0) - P_dh * 2
                Y1(1) = Y1(0) - P_dh * 2

                X1(2) = X1(1) + (sp1 - lw)
                Y1(2) = Y1(0) - (TonH - hh)

                X1(3) = X1(1) + (sp1 + hh)
                Y1(3) = Y1(2) - hh

                ' This simplifies to X + TonW − sp1 − hh. Adding hh + sp1 at X1(6) brings the
                ' right side back to X + TonW.
                X1(4) = X1(3) + TonW + P_dh * 2 - (sp1 + hh) * 2
                Y1(4) = Y1(3)

                X1(5) = X1(4) + hh + lw
                Y1(5) = Y1(2)

                X1(6) = X1(4) + hh + sp1
                Y1(6) = Y1(1)

                X1(7) = X1(6) - P_dh * 2
                Y1(7) = Y1(0)

                LineGO1(X1, Y1, 0, 2, 0)

                x2(0) = X1(3) - (X1(3) - X1(2)) / 3
                y2(0) = Y1(3) - (Y1(3) - Y1(2)) / 3
                x2(1) = X1(1) + sp1
                y2(1) = Y1(3)

                x2(3) = X1(2) + (X1(3) - X1(2)) / 3
                y2(3) = Y1(2) + (Y1(3) - Y1(2)) / 3
                x2(4) = X1(2)
                y2(4) = Y1(2)
                ' The left shoulder curve runs from point 2 to point 3 and is pulled toward
                ' (X1(1)+sp1, tip level), which rounds it into the tip.
                With crv.CreateSubPath(X1(2), Y1(2))
                    .AppendCurveSegment2(X1(3), Y1(3), x2(1), y2(1), X1(3), Y1(3))
                End With
                LineGO1(X1, Y1, 3, 4, 0)

                x2(0) = X1(5) - (X1(5) - X1(4)) / 3
                y2(0) = Y1(5) - (Y1(5) - Y1(4)) / 3
                x2(1) = X1(6) - sp1
                y2(1) = Y1(3)

                x2(3) = X1(5) - (X1(5) - X1(4)) / 3
                y2(3) = Y1(4) + (Y1(5) - Y1(4)) / 3
                x2(4) = X1(4)
                y2(4) = Y1(4)
                ' The right shoulder curve is built from point 5 back to point 4, the reverse of
                ' the outline's direction.
                With crv.CreateSubPath(X1(5), Y1(5))
                    .AppendCurveSegment2(X1(4), Y1(4), x2(3), y2(4), X1(4), Y1(4))
                End With

                LineGO1(X1, Y1, 5, 7, 0)

                X1(8) = X1(0)
                Y1(8) = Y1(0)
                X1(9) = X1(7)
                Y1(9) = Y1(7)
                ' The base endpoints of the tongue are recorded so a caller can cut or join across
                ' the opening.
                Kline_X(1) = X1(0) : Kline_Y(1) = Y1(0)
                Kline_X(2) = X1(7) : Kline_Y(2) = Y1(7)

            Case 1 '向上
                X1(0) = X
                Y1(0) = Y

                ' Same construction as the downward case, with every Y offset flipped so the
                ' tongue grows toward larger Y.
                X1(1) = X1(0) - P_dh * 2
                Y1(1) = Y1(0) + P_dh * 2

                X1(2) = X1(1) + (sp1 - lw)
                Y1(2) = Y1(0) + (TonH - hh)

                X1(3) = X1(1) + (sp1 + hh)
                Y1(3) = Y1(2) + hh

                X1(4) = X1(3) + TonW + P_dh * 2 - (sp1 + hh) * 2
                Y1(4) = Y1(3)

                X1(5) = X1(4) + hh + lw
                Y1(5) = Y1(2)

                X1(6) = X1(4) + hh + sp1
                Y1(6) = Y1(1)

                X1(7) = X1(6) - P_dh * 2
                Y1(7) = Y1(0)

                LineGO1(X1, Y1, 0, 2, 0)

                x2(0) = X1(3) - (X1(3) - X1(2)) / 3
                y2(0) = Y1(3) - (Y1(3) - Y1(2)) / 3

                x2(1) = X1(1) + sp1
                y2(1) = Y1(3)

                x2(3) = X1(2) + (X1(3) - X1(2)) / 3
                y2(3) = Y1(2) + (Y1(3) - Y1(2)) / 3

                x2(4) = X1(2)
                y2(4) = Y1(2)

                ' Here the curve's second pair sits at tip height, a third of the way across the
                ' shoulder, so the curve flattens into the tip.
                With crv.CreateSubPath(X1(2), Y1(2))
                    .AppendCurveSegment2(X1(3), Y1(3), x2(3), Y1(3), X1(3), Y1(3))
                End With

                LineGO1(X1, Y1, 3, 4, 0)

                ' Unlike the downward case, the right curve runs forward from point 4 to point 5,
                ' keeping the same direction as the outline.
                With crv.CreateSubPath(X1(4), Y1(4))
                    .AppendCurveSegment2(X1(5), Y1(5), X1(5) - (X1(5) - X1(4)) / 3, Y1(4), X1(5), Y1(5))
                End With

                LineGO1(X1, Y1, 5, 7, 0)

                x2(0) = X1(5) - (X1(5) - X1(4)) / 3
                y2(0) = Y1(5) - (Y1(5) - Y1(4)) / 3

                x2(1) = X1(6) - sp1
                y2(1) = Y1(3)

                x2(3) = X1(4) + (X1(5) - X1(4)) / 3
                y2(3) = Y1(4) - (Y1(5) - Y1(4)) / 3
                x2(4) = X1(4)
                y2(4) = Y1(4)

                X1(8) = X1(0)
                Y1(8) = Y1(0)
                X1(9) = X1(7)
                Y1(9) = Y1(7)
                Kline_X(1) = X1(0) : Kline_Y(1) = Y1(0)
                Kline_X(2) = X1(7) : Kline_Y(2) = Y1(7)

            Case 2 '向左

                ' Sideways case: the tongue extends along +X and its width runs along −Y, so the
                ' end point X1(7) lies at Y − TonW.
                X1(0) = X
                Y1(0) = Y

                X1(1) = X1(0) + P_dh * 2
                Y1(1) = Y1(0) + P_dh * 2

                X1(2) = X1(1) + (TonH - hh)
                Y1(2) = Y1(0) - (sp1 - lw)

                X1(3) = X1(2) + hh
                Y1(3) = Y1(2) - (sp1 - lw)

                ' Points 4–6 are set after 3 because they are measured from the far base corner,
                ' X1(6), back toward the tip.
                X1(6) = X1(1)
                Y1(6) = Y1(0) - TonW - P_dh * 2

                X1(5) = X1(2)
                Y1(5) = Y1(6) + (sp1 - lw)

                X1(4) = X1(3)
                Y1(4) = Y1(5) + hh

                X1(7) = X1(0)
                Y1(7) = Y1(0) - TonW


                LineGO1(X1, Y1, 0, 2, 0)

                '第一點
                x2(0) = X1(3) + (Y1(3) - Y1(2)) / 3
                y2(0) = Y1(3) + (X1(3) - X1(2)) / 3

                '第二點
                x2(1) = X1(3)
                y2(1) = Y1(3) - sp1

                '第三點
                x2(3) = X1(2) - (Y1(3) - Y1(2)) / 3
                y2(3) = Y1(2) - (X1(3) - X1(2)) / 3

                '第四點
                x2(4) = X1(2)
                y2(4) = Y1(2)

                ' The shoulder curve is bent by a point hh/3 beyond point 2 along −Y, so it turns
                ' toward the tip.
                With crv.CreateSubPath(X1(2), Y1(2))
                    .AppendCurveSegment2(X1(3), Y1(3), x2(1), Y1(2) - hh / 3, X1(3), Y1(3))
                End With
                LineGO1(X1, Y1, 3, 4, 0)

                x2(0) = X1(5) - (X1(5) - X1(4)) / 3
                y2(0) = Y1(5) - (Y1(5) - Y1(4)) / 3

                x2(1) = X1(6) - sp1
                y2(1) = Y1(3)

                x2(3) = X1(5) + (X1(5) - X1(4)) / 3
                y2(3) = Y1(4) + (Y1(5) - Y1(4)) / 3
                x2(4) = X1(4)
                y2(4) = Y1(4)

                With crv.CreateSubPath(X1(5), Y1(5))
                    .AppendCurveSegment2(X1(4), Y1(4), X1(4), Y1(5) + hh / 3, X1(4), Y1(4))
                End With

                LineGO1(X1, Y1, 5, 7, 0)

                X1(8) = X1(0)
                Y1(8) = Y1(0)
                X1(9) = X1(7)
                Y1(9) = Y1(7)
                Kline_X(1) = X1(0) : Kline_Y(1) = Y1(0)
                Kline_X(2) = X1(7) : Kline_Y(2) = Y1(7)

        End Select
    End Sub

    ''' <summary>
    ''' Appends one curve from (Rad_X1, Rad_Y1) whose end point and pull points are chosen by RL.
    ''' Direction switches between a full-length pull and a half-length one. Nothing is drawn with
    ''' LineGO1 here; the curve goes only through crv.
    ''' </summary>
    Public Sub 半圓(ByRef Rad_X1 As Single, ByRef Rad_Y1 As Single, ByRef RadiusLong As Single, ByRef RL As Short, ByRef Direction As Short)
        Dim tan45 As Single   'arc radius
        Dim px, py, ZZ, cz, X, Y, cx, cy, ex, ey As Single


        ' tan(π/4) is 1, so this is half of RadiusLong; for example, RadiusLong = 10 gives 5.
        tan45 = Math.Abs(Math.Tan(Math.PI / 4) * (RadiusLong / 2)) '判斷角度切角半徑

        ' When Direction is 0, ZZ and cz keep their default 0, so the cases that use them get no
        ' vertical offset.
        If Direction = 0 Then
            X = RadiusLong
            Y = 0
        Else
            ZZ = 0
            cz = tan45
            X = 0
            Y = RadiusLong
        End If


        Select Case RL


            ' With RadiusLong = 10 from (0, 0), the curve ends at (10, 0) and is pulled toward (0,
            ' 5) and (10, 5), so it bulges upward.
            Case 0 '右
                px = Rad_X1
                py = Rad_Y1 + tan45
                cx = Rad_X1 + RadiusLong
                cy = Rad_Y1
                ex = cx
                ey = cy + tan45

            Case 1 '下
                px = Rad_X1 + RadiusLong
                py = Rad_Y1 - cz
                cx = Rad_X1 + RadiusLong
                cy = Rad_Y1 - RadiusLong

            Case 2 '上
                cx = Rad_X1 - RadiusLong
                cy = Rad_Y1 - RadiusLong
                ' With RadiusLong = 10, Direction 0 puts this pull point at (Rad_X1+10, Rad_Y1).
                ' Direction 1 puts it at (Rad_X1, Rad_Y1−5).
                px = Rad_X1 + (X - ZZ)
                py = Rad_Y1 - (Y - cz)


            Case 3 'left
                px = Rad_X1 - RadiusLong - ZZ
                py = Rad_Y1 + cz
                cx = Rad_X1 - RadiusLong
                cy = Rad_Y1 + RadiusLong

            Case 4 '右下
                cx = Rad_X1 + RadiusLong
                cy = Rad_Y1 - RadiusLong
                px = cx - tan45
                py = cy
            Case 5 '左下
                cx = Rad_X1 - RadiusLong
                cy = Rad_Y1 - RadiusLong
                px = cx + (RadiusLong - tan45)
                py = cy
        End Select
        ' Except in case 0, the second pull point equals the end point. An RL outside 0–5 leaves
        ' every point at 0.
        If RL <> 0 Then ex = cx : ey = cy

        ' The curve's arguments are passed in this order: end point cx, cy, then the pull points
        ' px, py and ex, ey.
        With crv.CreateSubPath(Rad_X1, Rad_Y1)
            .AppendCurveSegment2(cx, cy, px, py, ex, ey)
        End With

    End Sub

    ''' <summary>
    ''' Appends a quarter-turn curve of size R from (Rad_X1, Rad_Y1) in one of four diagonal
    ''' directions picked by RL. In each drawn case the second pull point equals the end point.
    ''' </summary>
    Public Sub 標準圓弧(ByRef Rad_X1 As Single, ByRef Rad_Y1 As Single, ByRef R As Single, ByRef RL As Short)

        Dim Rx, Ry, X1, Y1, X2, Y2 As Single

        Select Case RL
            Case 0
                ' Example with R = 5 from (10, 10): the curve ends at (5, 5) and is pulled toward
                ' (5, 10). It therefore leaves horizontally and arrives going down.
                Rx = Rad_X1 - R
                Ry = Rad_Y1 - R
                X1 = Rad_X1 - R
                Y1 = Rad_Y1
                X2 = Rx
                Y2 = Ry
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(Rx, Ry, X1, Y1, X2, Y2)
            Case 1
                Rx = Rad_X1 + R
                Ry = Rad_Y1 - R
                X1 = Rad_X1 + R
                Y1 = Rad_Y1
                X2 = Rx
                Y2 = Ry
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(Rx, Ry, X1, Y1, X2, Y2)
            Case 2
                ' Case 2 ends at the same corner as case 0 but is pulled toward (Rad_X1,
                ' Rad_Y1−R). It leaves vertically instead.
                Rx = Rad_X1 - R    'small arc radius
                Ry = Rad_Y1 - R    'small arc radius
                X1 = Rad_X1
                Y1 = Rad_Y1 - R  'small arc radius
                X2 = Rx
                Y2 = Ry
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(Rx, Ry, X1, Y1, X2, Y2)
            Case 3
                Rx = Rad_X1 + R    'small arc radius
                Ry = Rad_Y1 - R    'small arc radius
                X1 = Rad_X1
                Y1 = Ry  'small arc radius
                X2 = Rx
                Y2 = Ry
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(Rx, Ry, X1, Y1, X2, Y2)
            Case 4  '小圓
                X1 = Rad_X1 + R    'small arc radius
                Y1 = Rad_Y1 - R    'small arc radius
                Rx = X1
                Ry = Y1

            Case 5
                X1 = Rad_X1 - R    'small arc radius
                Y1 = Rad_Y1 - R    'small arc radius
                Rx = X1 + R
                Ry = Y1
        End Select
    End Sub

    ''' <summary>
    ''' Draws the two sloped sides of a triangle whose base runs from (X, Y) to (X+W, Y). The apex
    ''' sits above the base for RL = 0 and below it for RL = 1.
    ''' </summary>
    Public Sub 三角形(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal RL As Integer)
        Dim h As Single
        Dim X1(30), Y1(30) As Single
        ' The height is half the base, so both sides slope at 45°. With W = 10, the apex is at
        ' (X+5, Y±5).
        h = W / 2
        Select Case RL
            Case 0
                X1(0) = X
                Y1(0) = Y
                X1(1) = X1(0) + h
                Y1(1) = Y1(0) + h
                X1(2) = X1(0) + W
                Y1(2) = Y1(0)
            Case 1
                X1(0) = X
                Y1(0) = Y
                X1(1) = X1(0) + h
                Y1(1) = Y1(0) - h
                X1(2) = X1(0) + W
                Y1(2) = Y1(0)
            Case 2

        End Select
        LineGO1(X1, Y1, 0, 2, 0)
    End Sub

    ''' <summary>
    ''' Draws the same rounded notch as 母子扣, but without shoulder runs. In the non-zero branch,
    ''' Kline point 4 is the right wall's base instead of a shoulder end.
    ''' </summary>
    Public Sub 雙母子扣(ByVal x As Single, ByVal y As Single, ByVal SL As Single, ByVal SH As Single, ByVal Walensize As Single, ByVal TonW As Single, ByVal TonH As Single, ByVal tonWD As Single, ByVal tonWH As Single, ByVal UporDown As Integer)
        '---畫母扣-----
        Dim PX(15) As Single
        Dim PY(15) As Single, XX(10) As Single, YY(10) As Single
        Dim R As Single
        R = TonH / 2 '半徑=高度的1/2

        '-----向下-----
        If UporDown = 0 Then '(x, y) 為母扣左下角
            ' The message box is modal, so the downward drawing only continues after the user
            ' dismisses it.
            MsgBox("未修改")
            PX(1) = x
            PY(1) = y
            PX(2) = PX(1)
            PY(2) = PY(1) + TonH

            LineGO1(PX, PY, 1, 2, 0)  '線色為0 順逆時0=順時
            PX(3) = PX(2)
            PY(3) = PY(2)
            LeftRadianNew(PX(3), PY(3), R, 0, 0, 0)  '畫左弧
            PX(5) = PX(3) + R
            PY(5) = PY(3) + R
            PX(6) = PX(5) + tonWD - R * 2
            PY(6) = PY(5)
            LineGO1(PX, PY, 5, 6, 0)
            LeftRadianNew(PX(6), PY(6), R, 0, 1, 1)  '畫左弧
            PX(10) = PX(6) + R
            PY(10) = PY(6) - R
            PX(11) = PX(10)
            PY(11) = PY(1)
            LineGO1(PX, PY, 10, 11, 0)

        Else
            '-----向上從左下角-----
            PX(1) = x
            PY(1) = y
            PX(2) = PX(1)
            PY(2) = PY(1) - R  '(x, y) 為母扣左下角
            LineGO1(PX, PY, 1, 2, 0)  '線色為0 順逆時0=順時


            PX(3) = PX(2) + R
            PY(3) = PY(2) - R
            LeftRadianNew(PX(3), PY(3), R, 0, 3, 0)  '畫左弧
            PX(5) = PX(3)
            PY(5) = PY(3)
            PX(6) = PX(5) + tonWD - R * 2
            PY(6) = PY(5)
            LineGO1(PX, PY, 5, 6, 0)
            'x, y, x1, y1, 半徑, 角度
            LeftRadianNew(PX(6) + R, PY(6) + R, R, 0, 2, 2)

            PX(10) = PX(6) + R
            PY(10) = PY(6) + R

            PX(11) = PX(10)
            PY(11) = PY(1)
            LineGO1(PX, PY, 10, 11, 0)


            '-----配補插孔-----
            Dim InsterHole As Object

            ' As in 母子扣, the hole is centred across tonWD and starts Walensize below the notch
            ' top.
            InsterHole = 插孔(PX(1) + (tonWD - TonW) / 2, PY(1) - Walensize, TonW, Walensize, 0, "InsterHole")

            InsterHole.Name = "MotherInserBox"

            Kline_X(1) = PX(1) : Kline_Y(1) = PY(1)
            Kline_X(2) = PX(1) + (tonWD - TonW) / 2 : Kline_Y(2) = PY(1)
            Kline_X(3) = PX(1) + (tonWD - TonW) / 2 + TonW : Kline_Y(3) = PY(1)
            Kline_X(4) = PX(11) : Kline_Y(4) = PY(11)
        End If
    End Sub

    ''' <summary>
    ''' Draws an open three-sided slot of overall width W whose ends slope inward by T at 45°. UP =
    ''' 0 opens it toward +Y, UP = 1 toward −Y, and any other value turns it to run along −Y.
    ''' </summary>
    Public Sub 舌扣插孔(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal T As Single, ByVal UP As Integer)
        Dim X1(10), Y1(10) As Single
        Select Case UP
            Case 0
                ' With W = 10 and T = 2, the points are (0,0), (2,2), (8,2) and (10,0), so the
                ' flat part is W − 2T long.
                X1(1) = X
                Y1(1) = Y
                X1(2) = X1(1) + T
                Y1(2) = Y1(1) + T
                X1(3) = X1(1) + W - T
                Y1(3) = Y1(2)
                X1(4) = X1(3) + T
                Y1(4) = Y1(1)
            Case 1
                X1(1) = X
                Y1(1) = Y
                X1(2) = X1(1) + T
                Y1(2) = Y1(1) - T
                X1(3) = X1(1) + W - T
                Y1(3) = Y1(2)
                X1(4) = X1(3) + T
                Y1(4) = Y1(1)
            Case Else
                ' Rotated case with W = 10 and T = 2: (0,0), (2,−2), (2,−8), (0,−10).
                X1(1) = X
                Y1(1) = Y
                X1(2) = X1(1) + T
                Y1(2) = Y1(1) - T
                X1(3) = X1(2)
                Y1(3) = Y1(1) - (W - T)
                X1(4) = X1(1)
                Y1(4) = Y1(3) - T
        End Select
        LineGO1(X1, Y1, 1, 4, 0)
    End Sub

    ''' <summary>
    ''' Draws a tongue of width W and height H, centred on X, with rounded top corners, plus flat
    ''' shoulders on each side that span TonWd in total. Kline slots 1–4 receive two crossing lines
    ''' across the tongue.
    ''' </summary>
    Public Sub 提把舌扣(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal H As Single, ByVal TonWd As Single, ByVal TonWH As Single, ByVal P_Depth As Single)
        Dim X1(20), Y1(20) As Single, XX(10), YY(10) As Single
        Dim R As Single, ds As Single '小半徑
        ' The corner radius is H/4 but never more than W/3. For example, H = 20 and W = 6 give 5,
        ' which is capped to 2, leaving room for the top run of W − 2R.
        R = H / 4
        If R > W / 3 Then
            R = W / 3
        End If
        ds = 0.5
        ' Left shoulder with TonWd = 20, W = 10 and ds = 0.5: it runs from X−10 up to (X−9.5,
        ' Y+0.5), then flat to X−5, the tongue's left edge.
        XX(0) = X - TonWd / 2
        YY(0) = Y
        XX(1) = XX(0) + ds
        YY(1) = YY(0) + ds
        XX(2) = XX(1) + ((TonWd - W) / 2 - ds)
        YY(2) = YY(1)

        LineGO1(XX, YY, 0, 2, 0)

        X1(0) = X - W / 2
        ' The tongue bottom is H + P_Depth below Y. Its sides then rise H to point 1 and a further
        ' H − R to where the arc starts.
        Y1(0) = Y - H - P_Depth

        X1(1) = X1(0)
        Y1(1) = Y1(0) + H

        X1(2) = X1(0)
        Y1(2) = Y1(1) + (H - R)
        LineGO1(X1, Y1, 0, 2, 0)  '線段

        LeftRadianNew(X1(2), Y1(2), R, 0, 0, 0)

        X1(3) = X1(2) + R '切角第一點
        Y1(3) = Y1(2) + R

        ' The top run is W less two radii. After the second arc, X1(5) is exactly X + W/2.
        X1(4) = X1(3) + W - R * 2 '線段終點
        Y1(4) = Y1(3)
        LineGO1(X1, Y1, 3, 4, 0)

        LeftRadianNew(X1(4), Y1(4), R, 0, 1, 1)


        X1(5) = X1(4) + R '切角第一點
        Y1(5) = Y1(2)

        X1(6) = X1(5) '線段終點
        Y1(6) = Y1(1)
        X1(7) = X1(6) '線段終點
        Y1(7) = Y1(0)

        LineGO1(X1, Y1, 5, 7, 0)

        X1(8) = X1(1)
        Y1(8) = Y1(1)

        X1(9) = X1(6)
        Y1(9) = Y1(6)


        '-----第三個 CutPoint-----
        X1(10) = X1(0)
        Y1(10) = Y1(0)

        X1(11) = X1(7)
        Y1(11) = Y1(7)


        ' Slots 1–2 span the tongue at height Y − P_Depth. Slots 3–4 span its bottom.
        Kline_X(1) = X1(1) : Kline_Y(1) = Y1(1)
        Kline_X(2) = X1(6) : Kline_Y(2) = Y1(6)


        Kline_X(3) = X1(0) : Kline_Y(3) = Y1(0)
        Kline_X(4) = X1(7) : Kline_Y(4) = Y1(7)
        '--------------

        XX(3) = X1(6)
        YY(3) = YY(1)

        XX(4) = XX(3) + ((TonWd - W) / 2 - ds)
        YY(4) = YY(3)

        XX(5) = XX(3) + (TonWd - W) / 2
        YY(5) = YY(0)

        LineGO1(XX, YY, 3, 5, 0)

    End Sub
End Module
End Namespace

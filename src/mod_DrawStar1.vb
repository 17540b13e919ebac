Namespace DrawMarker
Module mod_DrawStar1
    Public EarX1, EarY1, EarX2, EarY2 As Single '彩色紙的X,Y轉換成真實大小.
    Public AgreeFlag As Boolean
    Public SoftFunction As Global.SoftFunction
    Public LanguageID As String
    Public BlanceTime As Integer '動做繪製時間
    Public Corelvision As String '軟體版本
    Public Corelshell As Object
    ''' <summary>
    ''' Box dimensions shared by the drawing routines. SW and SH feed the ear geometry, and
    ''' FourSmallEar overwrites SH2 on every call.
    ''' </summary>
    Public SL, SW, SH, SH2, SR As Single
    Public CorelColor As Color
    Public KnifeC, KnifeM, KnifeY, KnifeK As Integer
    Public KnifeWidth As Single
    '定義壓線顏色
    Public KlineC, KlineM, KlineY, KlineK As Integer
    Public KlineWidth As Single
    Public SoftTitle As String
    Public A_Size, B_Size As Single
    Public Const cdrWindowMaximized = 3
    Public Const cdrCentimeter = 4
    Public Const cdrDimensionHorizontal = 0 ' horizontal dimension line
    Public Const cdrDimensionVertical = 1 ' vertical dimension line
    Public Const cdrDimensionStyleDecimal = 0 ' Decimal
    Public Const cdrDimensionUnitCentimeters = 14 ' Centimeters
    Public Const cdrDimensionWithinLine = 1 ' within line
    Public Const cdrLinearFountainFill = 1 ' Linear fountain fill
    Public Const cdrRadialFountainFill = 2 ' Radial fountain fill
    Public Const cdrConicalFountainFill = 3 ' Conical fountain fill
    Public Const cdrSquareFountainFill = 4 ' Square fountain fill
    Public Const cdrTopRight = 1 ' Upper-right
    Public Const cdrTopMiddle = 2 ' Upper-middle
    Public Const cdrTopLeft = 3 ' Upper-left
    Public Const cdrMiddleLeft = 4 ' Center-left
    Public Const cdrBottomLeft = 5 ' Lower-left
    Public Const cdrBottomMiddle = 6 ' Lower-middle
    Public Const cdrBottomRight = 7 ' Lower-right
    Public Const cdrMiddleRight = 8 ' Center-right
    Public Const cdrCenter = 9 ' Center
    Public Const cdrDirectFountainFillBlend = 0 ' Direct fade
    Public Const cdrRainbowCWFountainFillBlend = 1 ' Clockwise rainbow
    Public Const cdrRainbowCCWFountainFillBlend = 2 ' Counterclockwise rainbow
    Public Const cdrCustomFountainFillBlend = 3 ' Custom fade
    Public Const cdrBlendSteps = 0 ' Number of blend steps
    Public Const cdrBlendSpacing = 1 ' Spacing between intermediate steps
    Public Const cdrDropShadowFlat = 0 ' Flat drop transparency edges
    Public Const cdrDropShadowBottom = 1 ' Bottom drop transparency edges
    Public Const cdrDropShadowTop = 2 ' Top drop transparency edges
    Public Const cdrDropShadowLeft = 3 ' Left drop transparency edges
    Public Const cdrDropShadowRight = 4 ' Right drop transparency edges
    Public Const cdrEdgeLinear = 0 ' Linear transparency edges
    Public Const cdrEdgeSquared = 1 ' Squared transparency edges
    Public Const cdrEdgeFlat = 2 ' Flat transparency edges
    Public Const cdrEdgeInverseSquared = 3 ' Inverse squared transparency edges
    Public Const cdrEdgeMesa = 4 ' Mesa transparency edges
    Public Const cdrEdgeGaussian = 5 ' Gaussian transparency edges
    Public Const cdrFeatherInside = 0 ' Inside feather position
    Public Const cdrFeatherMiddle = 1 ' Middle feather position
    Public Const cdrFeatherOutside = 2 ' Outside feather position
    Public Const cdrFeatherAverage = 3 ' Average feather position
    Public Const cdrMergeNormal = 0 ' PAINT LIGHTER OF W/CAPS (LGT. MATH), PAINT LIGHTER OF D/CAP (LGT. MATH), PAINT
    Public Const cdrMergeAdd = 7 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeSubtract = 8 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeDifference = 24 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeMultiply = 9 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeDivide = 10 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeIfLighter = 11 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeIfDarker = 12 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeTexturize = 13 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeInvert = 6 ' Independent of white and dark caps (MATHEMATICAL)
    Public Const cdrMergeAND = 1 ' Independent of white and dark caps (LOGICAL)
    Public Const cdrMergeOR = 2 ' Independent of white and dark caps (LOGICAL)
    Public Const cdrMergeXOR = 3 ' Independent of white and dark caps (LOGICAL)
    Public Const cdrMergeHue = 15 ' Independent of white and dark caps
    Public Const cdrMergeSaturation = 16 ' Independent of white and dark caps
    Public Const cdrMergeLightness = 17 ' Independent of white and dark caps
    Public Const cdrMergeRed = 18 ' Independent of white and dark caps
    Public Const cdrMergeGreen = 19 ' Independent of white and dark caps
    Public Const cdrMergeBlue = 20 ' Independent of white and dark caps
    Public Const cdrOutlineUndefinedLineJoin = -1 ' Outline LineJoin
    Public Const cdrOutlineMiterLineJoin = 0 ' Outline LineJoin
    Public Const cdrOutlineRoundLineJoin = 1 ' Outline LineJoin
    Public Const cdrOutlineBevelLineJoin = 2 ' Outline LineJoin
    Public Const cdrOutlineUndefinedLineCaps = -1 ' Outline LineCaps
    Public Const cdrOutlineButtLineCaps = 0 ' Outline LineCaps
    Public Const cdrOutlineRoundLineCaps = 1 ' Outline LineCaps
    Public Const cdrOutlineSquareLineCaps = 2 ' Outline LineCaps
    ''' <summary>
    ''' Each array holds 21 points, indexes 0 to 20.
    ''' </summary>
    Public Kline_X(20), Kline_Y(20) As Single


    ''' <summary>
    ''' 全螢幕預覽
    ''' </summary>
    Public Sub 全螢幕預覽()
        '顯示整頁
        Draw.ActiveWindow.ActiveView.ToFitPage()
        Draw.ActiveWindow.FullScreen = True
    End Sub
    Public Const DsLeft = 0
    Public Const dsRight = 1
    Public Const dsLeftUp = 0
    Public Const dsRightUp = 2
    Public Const dsRightDown = 2
    Public Const dsLeftDown = 3
    Public Const dst_LeftUp = 0
    Public Const dst_RightUp = 1
    Public Const dst_RightDown = 2
    Public Const dst_LeftDown = 3
    Public Const DrawStarUp = 0       '設定繪圖方向
    Public Const DrawStarDown = 1        '設定繪圖方向
    Public Sub UpEar(ByVal x As Single, ByVal y As Single, ByVal RL As Integer, ByVal Ply As Single, ByVal Smallpiz As Single)
        Dim Sx(30) As Single
        Dim Sy(30) As Single
        Dim Cx As Single
        Dim Cy As Single
        Dim X1 As Single
        Dim y1 As Single
        Dim X2 As Single
        Dim y2 As Single
        Dim Hh As Single
        ' Ear height is the shared box height less three plies. For example, SH 10 and Ply 0.5
        ' give Hh 8.5.
        Hh = SH - Ply * 3
        Sx(3) = x : Sy(3) = y
        ' RL 0 builds the ear toward smaller x and RL 1 toward larger x. Any other value draws
        ' nothing.
        Select Case RL
            Case 0
                Cx = Sx(3) : Cy = Sy(3)
                X1 = Sx(3) - Hh : y1 = Sy(3)
                ' The top corner curve starts at (x, y), ends Smallpiz short of the far corner,
                ' and is pulled toward the corner point (X1, y1).
                X2 = Sx(3) - Hh : y2 = Sy(3) + Hh - Smallpiz
                With crv.CreateSubPath(Cx, Cy)
                    .AppendCurveSegment2(X2, y2, X1, y1, X2, y2) ' Append segment
                End With
                ' The straight bottom edge at y + Hh stops Smallpiz before the corner, where the
                ' second curve takes over.
                Sx(1) = Sx(3) : Sy(1) = Sy(3) + Hh
                Sx(2) = Sx(3) - (Hh - Smallpiz) : Sy(2) = Sy(3) + Hh
                LineGO1(Sx, Sy, 1, 2, DsLeft)
                ' The bottom corner curve ends where the first curve ended, so both corners meet
                ' at Hh from x and at y + Hh - Smallpiz.
                Cx = Sx(3) - (Hh - Smallpiz) : Cy = Sy(3) + Hh
                X1 = Sx(3) - Hh : y1 = Sy(3) + Hh
                X2 = Sx(3) - Hh : y2 = Sy(3) + Hh - Smallpiz
                With crv.CreateSubPath(Cx, Cy)
                    .AppendCurveSegment2(X2, y2, X1, y1, X2, y2) ' Append segment
                End With
                Sx(4) = Sx(3) : Sy(4) = Sy(3) + Hh
            Case 1
                Cx = Sx(3) : Cy = Sy(3)
                X1 = Sx(3) + Hh : y1 = Sy(3)
                X2 = Sx(3) + Hh : y2 = Sy(3) + Hh - Smallpiz
                With crv.CreateSubPath(Cx, Cy)
                    .AppendCurveSegment2(X2, y2, X1, y1, X2, y2) ' Append segment
                End With
                Sx(1) = Sx(3) : Sy(1) = Sy(3) + Hh
                Sx(2) = Sx(3) + (Hh - Smallpiz) : Sy(2) = Sy(3) + Hh
                LineGO1(Sx, Sy, 1, 2, DsLeft)
                Cx = Sx(3) + (Hh - Smallpiz) : Cy = Sy(3) + Hh
                X1 = Sx(3) + Hh : y1 = Sy(3) + Hh
                X2 = Sx(3) + Hh : y2 = Sy(3) + Hh - Smallpiz
                With crv.CreateSubPath(Cx, Cy)
                    .AppendCurveSegment2(X2, y2, X1, y1, X2, y2) ' Append segment
                End With
                Sx(4) = Sx(3) : Sy(4) = Sy(3) + Hh
        End Select
    End Sub
    Public Sub RightEar(ByVal x As Single, ByVal y As Single, ByVal RL As Integer, ByVal Dezx As Single, ByVal UpCover As Single, ByVal ply As Single)
        Dim Sx(30) As Single
        Dim Sy(30) As Single
        Dim r As Single
        Dim LIx(50) As Single
        Dim LIy(50) As Single
        Dim CX1 As Single
        Dim b As Single
        Dim by1 As Single
        Dim Bx1 As Single
        Dim by2 As Single
        Dim bx3, by3, bx4, by4, bx5, by5 As Single
        Dim AX, AY As Single
        Dim XP, Yp As Single
        Dim XX, Yy As Single
        Dim Dx1, Dy1 As Single
        b = SH
        Dx1 = x
        Dy1 = y
        XX = Dx1
        ' Every point is measured from one ply below the given y. Dx1 and Dy1 keep the original
        ' point as the start of the first line.
        Yy = y - ply
        LIx(0) = x
        LIy(0) = y
        LIx(1) = LIx(0)
        LIy(1) = LIy(0) - ply
        CX1 = Dezx
        ' The corner radius comes from the curve offset. For example, Dezx 1, SH 10 and ply 0.5
        ' give r = 1 / 8.5 ≈ 0.118. When SH - ply equals Dezx the divisor is zero, and Single
        ' division yields infinity or NaN instead of throwing.
        r = CX1 * CX1 / ((b - ply - CX1))
        Select Case RL
            Case 0
                'Left Up
                'line1
                XP = XX + ((b - ply)) - CX1
                Yp = Yy - CX1

                'ARC1
                AX = XP
                AY = Yp
                Bx1 = XX + ((b - ply))
                by1 = Yy - CX1 - CX1
                'Line2
                bx3 = Bx1
                ' The long side stops CX1 * 2 short of the flap's total drop SW + UpCover - 2 *
                ' ply, which leaves room for the second arc. For example, SW 20, UpCover 3 and ply
                ' 0.5 give a drop of 22.
                by3 = Yy - (SW + UpCover - CX1 * 2) + ply * 2
                'ARC2
                bx4 = XX
                by4 = Yy - SW - UpCover + ply * 2
                bx5 = XX + ((b - ply)) - CX1
                by5 = Yy - SW - UpCover + CX1 + ply * 2

                Sx(1) = Dx1 : Sy(1) = Dy1
                Sx(2) = XX : Sy(2) = Yy
                Sx(3) = XP : Sy(3) = Yp
                ' Points 1 to 3 form the first bend: the original point, one ply down, then the
                ' slanted line.
                LineGO1(Sx, Sy, 1, 3, DsLeft)
                LeftRadianNew(AX, AY, CX1, r, 1, 1)
                Sx(4) = Bx1 : Sy(4) = by1
                Sx(5) = bx3 : Sy(5) = by3
                LineGO1(Sx, Sy, 4, 5, DsLeft)
                LeftRadianNew(bx3, by3, CX1, r, 2, 1)
                Sx(6) = bx4 : Sy(6) = by4
                Sx(7) = bx5 : Sy(7) = by5
                LineGO1(Sx, Sy, 6, 7, DsLeft)
            Case 1
                'Right Up
                'line1
                XP = XX - ((b - ply - CX1))
                Yp = Yy - CX1
                LIx(2) = LIx(1) - ((b - ply - CX1))
                LIy(2) = LIy(1) - CX1
                LineGO1(LIx, LIy, 0, 2, DsLeft)

                'ARC1
                LeftRadianNew(XX - ((b - ply)), Yy - CX1 - CX1, CX1, r, 0, 1)
                Bx1 = XX - ((b - ply))
                by1 = Yy - CX1 - CX1

                by2 = Yy - (SW + UpCover - CX1 * 2) + ply * 2

                Sx(1) = Bx1 : Sy(1) = by1
                Sx(2) = Bx1 : Sy(2) = by2
                LineGO1(Sx, Sy, 1, 2, DsLeft)
                LeftRadianNew(Bx1 + CX1, by2 - CX1, CX1, r, 3, 1)
                'Line2
                bx3 = XX
                by3 = Yy - SW - UpCover + ply * 2

                'ARC2
                bx4 = XX - ((b - ply - CX1))
                by4 = Yy - SW - UpCover + CX1 + ply * 2

                Sx(3) = bx3 : Sy(3) = by3
                Sx(4) = bx4 : Sy(4) = by4
                LineGO1(Sx, Sy, 3, 4, DsLeft)
            Case 2
                'Right Up
                'line1
                XP = XX - ((b - ply - CX1))
                Yp = Yy - CX1

                Sx(1) = Dx1 : Sy(1) = Dy1
                Sx(2) = XX : Sy(2) = Yy
                Sx(3) = XP : Sy(3) = Yp
                LineGO(Sx, Sy, 1, 3, DsLeft)
                'ARC1
                LeftRadian(XX - ((b - ply)), Yy - CX1 - CX1, CX1, r, 0, 1)
                Bx1 = XX - ((b - ply))
                by1 = Yy - CX1 - CX1
                'Line2
                bx3 = Bx1
                by3 = Yy - (SW + UpCover - CX1 * 2) + ply * 2
                Sx(4) = Bx1 : Sy(4) = by1
                Sx(5) = bx3 : Sy(5) = by3
                LineGO(Sx, Sy, 4, 5, DsLeft)
                'ARC2
                LeftRadian(bx3 + CX1, by3 - CX1, CX1, r, 3, 1)
                bx4 = XX
                by4 = Yy - SW - UpCover + ply * 2
                bx5 = XX - ((b - ply - CX1))
                by5 = Yy - SW - UpCover + CX1 + ply * 2
                Sx(6) = bx4 : Sy(6) = by4
                Sx(7) = bx5 : Sy(7) = by5
                LineGO(Sx, Sy, 6, 7, DsLeft)
        End Select
    End Sub
    '-----[四周單邊距]----
    Public Sub FourSmallEar(ByVal x As Single, ByVal y As Single, ByVal Bearing As Integer, ByVal ply As Single, ByVal BoxHeight As Single, ByVal Typ As Boolean, ByVal SmallEarLeng As Single)
        '畫出Bearing=0  往左, Bearing=2  往右 , Bearing= 1,3 反向
        Dim SX(30) As Single
        Dim sY(30) As Single
        Dim th As Single
        Dim RR As Integer
        Dim Hh As Single

        ' The tip height is one unit unless the box is 3 or less high, in which case it is a
        ' quarter of the height. For example, BoxHeight 2 gives 0.5.
        th = 1
        ' This writes the shared SH2, so later readers see the inner height of the last box drawn.
        ' For example, BoxHeight 5 and ply 0.5 give 4.
        SH2 = BoxHeight - ply * 2
        ' The ear may take at most half the width less 0.5. For example, SW 6 and SmallEarLeng 4
        ' give 2.5. The change stays local because the argument is ByVal.
        If SW < SmallEarLeng * 2 Then SmallEarLeng = SW / 2 - 0.5
        ' The slanted tip is inset by 1 for ears up to 4 long and by 2 otherwise. It is a whole
        ' number because RR is Integer.
        If SmallEarLeng <= 4 Then
            RR = 1
        Else
            RR = 2
        End If
        If BoxHeight <= 3 Then
            th = BoxHeight / 4
        End If
        If Typ = True Then
            Hh = BoxHeight + ply
        Else
            Hh = BoxHeight
        End If
        ' Directions per case: 0 runs +x and -y, 1 runs -x and -y, 2 runs +x and +y, and every
        ' other value, including 3, runs -x and +y.
        Select Case Bearing
            Case 0
                SX(1) = x : sY(1) = y
                SX(2) = SX(1) + SmallEarLeng
                sY(2) = sY(1)
                SX(3) = SX(2)
                sY(3) = sY(2) - (SH2 - th)
                SX(4) = SX(3) - RR
                sY(4) = sY(3) - th
                SX(5) = SX(1)
                sY(5) = sY(4)
                ' The five points trace out along the ear length, then a straight side SH2 - th
                ' long, then a slant RR inward over th, then back to x. The outline ends SH2 away
                ' from its start and is not closed. For example, SH2 4 and th 1 give a straight
                ' part of 3 and a slant of 1.
                LineGO1(SX, sY, 1, 5, DsLeft)
            Case 1
                SX(1) = 0 + x : sY(1) = 0 + y
                SX(2) = SX(1) - SmallEarLeng
                sY(2) = sY(1)
                SX(3) = SX(2)
                sY(3) = sY(2) - (SH2 - th)
                SX(4) = SX(3) + RR
                sY(4) = sY(3) - th
                SX(5) = SX(1)
                sY(5) = sY(4)
                LineGO1(SX, sY, 1, 5, DsLeft)
            Case 2
                SX(1) = 0 + x : sY(1) = 0 + y
                SX(2) = SX(1) + SmallEarLeng
                sY(2) = sY(1)
                SX(3) = SX(2)
                sY(3) = sY(2) + (SH2 - th)
                SX(4) = SX(3) - RR
                sY(4) = sY(3) + th
                SX(5) = SX(1)
                sY(5) = sY(4)
                LineGO1(SX, sY, 1, 5, DsLeft)
            Case Else
                SX(1) = x : sY(1) = y
                SX(2) = SX(1) - SmallEarLeng
                sY(2) = sY(1)
                SX(3) = SX(2)
                sY(3) = sY(2) + (SH2 - th)
                SX(4) = SX(3) + RR
                sY(4) = sY(3) + th
                SX(5) = SX(1)
                sY(5) = sY(4)
                LineGO1(SX, sY, 1, 5, DsLeft)
        End Select

    End Sub

End Module
End Namespace

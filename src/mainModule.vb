' Draws shoe-insert pattern pieces as polylines and curves, using coordinates computed from the
' insert's size arguments. Main runs CheckSernumber before it shows StarUp_frm. PastSide, Sdicdown
' and Sdicdown1 fill 1-based PX/PY arrays and pass index ranges to LineGO1 to draw connected
' points, and add Bézier segments through crv.CreateSubPath. Both Sdicdown routines draw two
' copies of a support piece plus two lower-end strips, and write corner points into the shared
' Kline_X/Kline_Y slots 1–4 for later code. SizelineW places a horizontal centimetre dimension
' between two x positions with late-bound CorelDRAW calls, which Option Strict Off allows.
Option Strict Off
Option Explicit On

Imports System.Math


Namespace DrawMarker
Partial Module mainModule

    Public Sub Main()
        ' The serial check runs before the startup form is shown.
        CheckSernumber()
        StarUp_frm.Show()
    End Sub

    '// 绘制裤子边 LR="L"左腿边,LR="R"右腿边 x,y 起始坐标 L、w 脚长高
    Sub PastSide(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal w As Single, ByVal RL As String)
        ' Builds four points from the start point and hands them to LineGO1 as indices 1 to 4.
        ' With "L" the side goes toward lower x, and with any other value toward higher x.
        ' Example: x=10, y=20, w=3, L=5, "L" gives (10,20), (7,19.5), (7,15.5), (10,15), so the
        ' outer edge is 1 shorter than the inner edge.
        Dim PX(10) As Single, PY(10) As Single
        If RL = "L" Then
            PX(1) = x : PY(1) = y
            PX(2) = PX(1) - w : PY(2) = PY(1) - 0.5
        Else
            PX(1) = x : PY(1) = y
            PX(2) = PX(1) + w : PY(2) = PY(1) - 0.5
        End If
        PX(3) = PX(2) : PY(3) = PY(2) - (L - 1)
        PX(4) = PX(1) : PY(4) = PY(1) - L
        LineGO1(PX, PY, 1, 4, 0)
    End Sub

    '支撑板下端
    Public Sub Sdicdown(ByVal x As Single, ByVal y As Single, ByVal lr As Single, ByVal InsSL As Single, ByVal InsSW As Single, ByVal InsSH As Single, ByVal WlanD As Single, ByVal fm As System.Windows.Forms.Form)
        Dim PX(50) As Single, PY(50) As Single
        Dim WidthJ As Single, LenJ As Single
        Dim lHeight As Single, lWidth As Single, LenC As Single, WidthC As Single
        Dim BS As Single, LS As Single, LS2 As Single
        Dim WidthA As Single '//靠墙
        Dim LS1 As Single

        ' BS is twice the module-level B_Size and is subtracted in LS and P5.
        BS = B_Size * 2
        WidthA = WlanD


        ' Values are truncated to two decimals before scaling. Example: InsSW=4 gives
        ' Int(100)/100*3 = 3, and InsSW=6 gives 2*2 = 4. A width above 4 takes two thirds, and a
        ' width of 4 or less takes three quarters.
        If InsSW <= 4 Then
            WidthJ = Int(InsSW / 4 * 100) / 100 * 3 '//老B后中高
        Else
            WidthJ = Int(InsSW / 3 * 100) / 100 * 2 '//老B后中高
        End If
        LenJ = WidthJ / 5
        lHeight = Int(InsSH / 4 * 100) / 100 '//脚长
        lWidth = Int(InsSW / 2 * 100) / 100 '//脚高
        LenC = Int(InsSH / 2 * 100) / 100
        WidthC = LenC / 3
        ' LS sets how far below the top edge the curve at P4 ends. Example: WidthJ=4, lWidth=3,
        ' B_Size=0.2 gives (4-3-0.4)/2 = 0.3.
        LS = (WidthJ - lWidth - BS) / 2 '//弧长
        ' With lr other than 0, the first piece is shifted right by InsSW, which leaves room for
        ' the second lower-end strip at x.
        If lr = 0 Then
            PX(1) = x
        Else
            PX(1) = x + InsSW
        End If
        PY(1) = y
        LS2 = B_Size
        LS1 = B_Size
        '//鞋跟
        PX(2) = PX(1) + LenJ
        PY(2) = PY(1) - WidthJ
        PX(3) = PX(1) + LenC - WidthC
        PY(3) = PY(1) - WidthJ
        PX(4) = PX(1) + LenC
        PY(4) = PY(1) - (WidthJ - LS)
        PX(5) = PX(1) + LenC + LS2
        PY(5) = PY(1) - lWidth - BS
        ' The straight edge runs P1→P3, and a Bézier then goes from P3 to P4, with its first
        ' control LS2 left of P4 at P3's height and its second control on P4.
        LineGO1(PX, PY, 1, 3, 0)
        With crv.CreateSubPath(PX(3), PY(3))
            .AppendCurveSegment2(PX(4), PY(4), PX(4) - LS2, PY(3), PX(4), PY(4))
        End With
        PX(6) = PX(1) + LenC
        PY(6) = PY(1) - lWidth
        PX(7) = PX(1) + InsSH - lWidth
        PY(7) = PY(1) - lWidth
        ' P8 slants the far end by the width ratio. Example: InsSW=6, lWidth=3, WidthJ=4 gives 3 +
        ' (4-6)/6*3 = 2, so P8 sits 2 short of the piece end. InsSW must be nonzero.
        PX(8) = PX(1) + InsSH - (lWidth + (WidthJ - lWidth * 2) / InsSW * lWidth)
        PY(8) = PY(1) - WidthJ
        PX(9) = PX(1) + InsSH - 0.5
        PY(9) = PY(1) - WidthJ
        PX(10) = PX(1) + InsSH
        PY(10) = PY(1)
        ' P4 to P10 continue the outline from the curve's end point, so P5 (LenC+LS2 across,
        ' lWidth+BS down) forms a notch before P6.
        LineGO1(PX, PY, 4, 10, 0)
        PX(11) = PX(1) + InsSH - lWidth
        PY(11) = PY(1) - lWidth
        PX(12) = PX(1) + InsSH
        PY(12) = PY(1)
        ' Slots 1 and 2 hold the first piece's inner corner and end point; the second piece fills
        ' slots 3 and 4.
        Kline_X(1) = PX(11)
        Kline_Y(1) = PY(11)

        Kline_X(2) = PX(12)
        Kline_Y(2) = PY(12)


        LenC = Int(InsSH / 2 * 100) / 100 '//中高
        LS1 = lHeight + lHeight / 2 '//弧长
        If LS1 > LenC Then LS1 = LenC
        ' Draws the lower-end strip right after the first piece: a shape InsSW wide with a flat
        ' top lWidth down, its left leg 1 wide.
        PX(13) = PX(1) + InsSH
        PY(13) = y
        PX(14) = PX(13) + 1
        PY(14) = PY(13) - lWidth
        PX(15) = PX(13) + lWidth
        PY(15) = PY(13) - lWidth
        PX(16) = PX(13) + InsSW
        PY(16) = PY(13)
        LineGO1(PX, PY, 13, 16, 0)


        ' Second copy of the piece. Example: x=0, InsSH=20, InsSW=6. With lr=0 the layout is piece
        ' 0–20, strip 20–26, piece 26–46, strip 46–52. With lr=1 it is strip 0–6, piece 6–26,
        ' strip 26–32, piece 32–52.
        If lr = 0 Then
            PX(1) = x + InsSH + InsSW
        Else
            PX(1) = x + InsSW + InsSH + InsSW
        End If
        PY(1) = y
        PX(2) = PX(1) + LenJ
        PY(2) = PY(1) - WidthJ
        PX(3) = PX(1) + LenC - WidthC
        PY(3) = PY(1) - WidthJ
        PX(4) = PX(1) + LenC
        PY(4) = PY(1) - (WidthJ - LS)
        PX(5) = PX(1) + LenC + LS2
        PY(5) = PY(1) - lWidth - BS
        LineGO1(PX, PY, 1, 3, 0)
        With crv.CreateSubPath(PX(3), PY(3))
            .AppendCurveSegment2(PX(4), PY(4), PX(4) - LS2, PY(3), PX(4), PY(4))
        End With
        PX(6) = PX(1) + LenC
        PY(6) = PY(1) - lWidth
        PX(7) = PX(1) + InsSH - lWidth
        PY(7) = PY(1) - lWidth
        PX(8) = PX(1) + InsSH - (lWidth + (WidthJ - lWidth * 2) / InsSW * lWidth)
        PY(8) = PY(1) - WidthJ
        PX(9) = PX(1) + InsSH - 0.5
        PY(9) = PY(1) - WidthJ
        PX(10) = PX(1) + InsSH
        PY(10) = PY(1)
        LineGO1(PX, PY, 4, 10, 0)
        PX(11) = PX(1) + InsSH - lWidth
        PY(11) = PY(1) - lWidth
        PX(12) = PX(1) + InsSH
        PY(12) = PY(1)
        Kline_X(3) = PX(11)
        Kline_Y(3) = PY(11)
        Kline_X(4) = PX(12)
        Kline_Y(4) = PY(12)

        ' With lr other than 0, the second strip goes at x, into the gap left before the first
        ' piece.
        If lr = 0 Then
            PX(13) = PX(1) + InsSH
        Else
            PX(13) = x
        End If
        PY(13) = y
        PX(14) = PX(13) + 1
        PY(14) = PY(13) - lWidth
        PX(15) = PX(13) + lWidth
        PY(15) = PY(13) - lWidth
        PX(16) = PX(13) + InsSW
        PY(16) = PY(13)
        LineGO1(PX, PY, 13, 16, 0)

    End Sub

    '支撑板下端
    Public Sub Sdicdown1(ByVal x As Single, ByVal y As Single, ByVal lr As Single, ByVal InsSL As Single, ByVal InsSW As Single, ByVal InsSH As Single, ByVal WlanD As Single, ByVal fm As System.Windows.Forms.Form)

        Dim PX(50) As Single, PY(50) As Single
        Dim x3 As Single, y3 As Single

        Dim x1 As Single, y1 As Single
        Dim x2 As Single
        Dim lHeight As Single, lWidth As Single, LenC As Single
        Dim d1 As Single = 1
        Dim d2 As Single = 3
        Dim WidthA As Single '//靠墙
        Dim LS1 As Single
        Dim c As Single
        Dim LenJ As Single
        Dim x4 As Double, y4 As Double
        Dim x5 As Double, y5 As Double
        Dim dx As Double, dy As Double
        Dim R As Single

        WidthA = WlanD


        ' Uses the same height rule as Sdicdown's wide case for every width. Example: InsSW=6
        ' gives 4.
        LenJ = Int(InsSW / 3 * 100) / 100 * 2 '// 后中高
        lHeight = Int(InsSH / 4 * 100) / 100 '//脚长
        lWidth = Int(InsSW / 2 * 100) / 100 '//脚高
        LenC = Int(InsSH / 2 * 100) / 100
        If lr = 0 Then
            x1 = x
            y1 = y
            x2 = x1 + InsSH
        Else
            x1 = x + InsSW
            y1 = y
            x2 = x1 + InsSH
        End If

        ' R and c are both derived from half the gap between LenJ and lWidth, less 0.3. Example:
        ' LenJ=4, lWidth=3 gives a half gap of 0.5, R = 0.95*0.2/0.3/10 ≈ 0.0633, and c =
        ' 0.5*0.0633/0.2 ≈ 0.158. A half gap of exactly 0.3 makes c divide by zero.
        R = 0.95 * ((LenJ - lWidth) / 2 - 0.3) / 0.3 / 10
        c = (LenJ - lWidth) / 2 * R / ((LenJ - lWidth) / 2 - 0.3)
        PX(1) = x1
        PY(1) = y1
        PX(2) = x1 + d1
        PY(2) = y1 - LenJ
        '
        PX(3) = x1 + LenC - d2
        PY(3) = y1 - LenJ
        ' P2 is inset by d1=1, and the top edge stops d2=3 before the middle at LenC.
        LineGO1(PX, PY, 1, 3, 0)
        x4 = x1 + LenC - d2
        y4 = y1 - LenJ
        x5 = x1 + LenC - c
        y5 = y1 - LenJ
        dx = x1 + LenC
        dy = y1 - lWidth - (LenJ - lWidth) / 2
        ' The curve runs from the end of the top edge down to the middle point halfway between
        ' lWidth and LenJ, with its first control c left of the middle on the top line.
        With crv.CreateSubPath(x4, y4)
            .AppendCurveSegment2(dx, dy, x5, y5, dx, dy)
        End With
        '//辐紧斜线
        PX(4) = x1 + LenC
        PY(4) = y1 - lWidth - (LenJ - lWidth) / 2
        '
        PX(5) = x1 + LenC + R
        PY(5) = y1 - lWidth - 0.3
        PX(6) = x1 + LenC
        PY(6) = y1 - lWidth

        PX(7) = x2 - lWidth
        PY(7) = y1 - lWidth
        PX(8) = x2 - (lWidth + (LenJ - lWidth * 2) / InsSW * lWidth)
        PY(8) = y1 - LenJ
        PX(9) = x2 - 0.5
        PY(9) = y1 - LenJ
        PX(10) = x2
        PY(10) = y1
        LineGO1(PX, PY, 4, 10, 0)

        PX(11) = x2 - lWidth
        PY(11) = y1 - lWidth
        PX(12) = x2
        PY(12) = y1
        ' Records the same corner and end points into slots 1 and 2 as in Sdicdown.
        Kline_X(1) = PX(11)
        Kline_Y(1) = PY(11)
        Kline_X(2) = PX(12)
        Kline_Y(2) = PY(12)
        '//下端线
        LenC = Int(InsSH / 2 * 100) / 100 '//中高
        LS1 = lHeight + lHeight / 2 '//弧长

        If LS1 > LenC Then LS1 = LenC
        x3 = x2
        y3 = y
        PX(13) = x3
        PY(13) = y3
        PX(14) = x3 + 1
        PY(14) = y3 - lWidth
        PX(15) = x3 + lWidth
        PY(15) = y3 - lWidth
        PX(16) = x3 + InsSW
        PY(16) = y3
        LineGO1(PX, PY, 13, 16, 0)


        '********************************************************
        If lr = 0 Then
            x1 = x + InsSH + InsSW
            y1 = y
            x2 = x1 + InsSH
        Else
            x1 = x + InsSW + InsSH + InsSW
            y1 = y
            x2 = x1 + InsSH
        End If
        R = 0.95 * ((LenJ - lWidth) / 2 - 0.3) / 0.3 / 10
        c = (LenJ - lWidth) / 2 * R / ((LenJ - lWidth) / 2 - 0.3)
        PX(1) = x1
        PY(1) = y1
        '
        PX(2) = x1 + d1
        PY(2) = y1 - LenJ
        '
        PX(3) = x1 + LenC - d2
        PY(3) = y1 - LenJ
        LineGO1(PX, PY, 1, 3, 0)
        x4 = x1 + LenC - d2
        y4 = y1 - LenJ
        x5 = x1 + LenC - c
        y5 = y1 - LenJ
        dx = x1 + LenC
        dy = y1 - lWidth - (LenJ - lWidth) / 2
        With crv.CreateSubPath(x4, y4)
            .AppendCurveSegment2(dx, dy, x5, y5, dx, dy)
        End With

        '//辐紧斜线
        PX(4) = x1 + LenC
        PY(4) = y1 - lWidth - (LenJ - lWidth) / 2
        PX(5) = x1 + LenC + R
        PY(5) = y1 - lWidth - 0.3
        PX(6) = x1 + LenC
        PY(6) = y1 - lWidth

        PX(7) = x2 - lWidth
        PY(7) = y1 - lWidth
        PX(8) = x2 - (lWidth + (LenJ - lWidth * 2) / InsSW * lWidth)
        PY(8) = y1 - LenJ
        PX(9) = x2 - 0.5
        PY(9) = y1 - LenJ
        PX(10) = x2
        PY(10) = y1
        LineGO1(PX, PY, 4, 10, 0)
        PX(11) = x2 - lWidth
        PY(11) = y1 - lWidth
        PX(12) = x2
        PY(12) = y1
        Kline_X(3) = PX(11)
        Kline_Y(3) = PY(11)
        Kline_X(4) = PX(12)
        Kline_Y(4) = PY(12)
        '//下端线

        If lr = 0 Then
            x3 = x2
            y3 = y
            x2 = x3 + InsSW
        Else
            x3 = x
            y3 = y
            x2 = x3 + InsSW
        End If
        PX(13) = x3
        PY(13) = y3
        PX(14) = x3 + 1
        PY(14) = y3 - lWidth
        PX(15) = x3 + lWidth
        PY(15) = y3 - lWidth
        PX(16) = x2
        PY(16) = y3
        LineGO1(PX, PY, 13, 16, 0)

    End Sub

    '// 画方向线，用文字标出方向 起点 (x1,y) ,末尾点(x2,y)
    Public Sub SizelineW(ByVal x1 As Double, ByVal y As Double, ByVal x2 As Double, ByVal lineheight As Single, Optional ByVal RL As Integer = 0)
        Dim MyD1 As Object = CreateObject("CorelDRAW.SnapPoint")
        Dim MyD2 As Object = CreateObject("CorelDRAW.SnapPoint")
        Dim MyD3 As Single
        Dim text As Single
        ' The SnapPoint objects made with CreateObject are replaced by these Draw.CreateSnapPoint
        ' results.
        MyD1 = Draw.CreateSnapPoint(x1, y)
        MyD2 = Draw.CreateSnapPoint(x2, y)
        ' MyD3 is left at its default of 0, so the text y is y plus lineheight when RL is 0 and y
        ' minus lineheight otherwise.
        If RL = 0 Then
            text = y - MyD3 + lineheight
        Else
            text = y - MyD3 - lineheight
        End If
        ' The dimension is horizontal, uses decimal style and centimetre units, and is added to
        ' Draw's active layer.
        Draw.ActiveLayer.CreateLinearDimension(cdrDimensionHorizontal, MyD1, MyD2, True, , text, cdrDimensionStyleDecimal, Units:=cdrDimensionUnitCentimeters)
    End Sub


End Module
End Namespace

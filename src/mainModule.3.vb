' Draws dimension, tongue-and-buckle and bump outlines, plus a text label, on the active CorelDRAW
' document through the module-level Draw object. The outline routines fill coordinate arrays and
' hand index ranges to LineGO1, leaving gaps where a rounded corner is added by a separate curve
' call. LeftRadianaaa appends its corner curve to the module-level crv, so crv must already hold a
' curve.
Namespace DrawMarker
Partial Module mainModule

    '======================== 加入 量測 標註 寫字 畫箭頭 =================================================================
    Public Sub SizelineH1(ByVal y As Double, ByVal x As Double, ByVal w As Single, Optional ByVal TxtX As Single = 0, Optional ByVal TxtY As Single = 0, Optional ByVal RL As Integer = 0)
        '加上一個線條標註
        Dim sh1, Sh2, lDim As Object
        Dim tx, tw As Double

        ' Only the fourth entry of the document's arrow-head list is used for both ends of the
        ' dimension.
        Dim Arr As Object = CreateObject("CorelDRAW.ArrowHead")
        Arr = Draw.ArrowHeads(4)   '有四種可選擇

        Try
            '以 Arror head 為標記線 Arrow
            sh1 = CreateObject("CorelDRAW.SnapPoint")
            Sh2 = CreateObject("CorelDRAW.SnapPoint")
            tx = x : tw = w
            ' The second snap point shares x, and w is used as its y coordinate, so the dimension
            ' is vertical from y to w.
            sh1 = Draw.CreateSnapPoint(x, y)
            Sh2 = Draw.CreateSnapPoint(tx, tw)

            ' The outline color is passed separately because the color and outline settings take
            ' two parameters, per the trailing note.
            lDim = Draw.ActiveLayer.CreateLinearDimension(cdrDimensionVertical, sh1, Sh2, True, TxtX, TxtY, cdrDimensionStyleDecimal, Units:=cdrDimensionUnitCentimeters, Placement:=cdrDimensionWithinLine, OutlineWidth:=-1, OutlineColor:=Draw.CreateCMYKColor(100, 0, 100, 0), Arrows:=Arr, TextFont:="Arial", TextSize:=12)     '顏色 會有 二個  參數  所以 多一個 是 輪廓  設定

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub TongueBuckle(ByVal X1 As Single, ByVal y1 As Single, ByVal Th As Single, ByVal tw As Single, ByVal Cr As Single, ByVal UpDown As String)
        Dim li(20) As Single
        Dim lj(20) As Single
        Dim Charheight, Charwidth, TongueLt As Single
        '設定 半圓 的大小 及 曲線 的大小
        Charheight = Th '文字高度
        ' The corner radius is a third of the height, truncated to one decimal; for example, Th=3
        ' gives 3*0.33=0.99, then 9.9, Int gives 9, so the radius is 0.9.
        TongueLt = Int(Th * 0.33 * 10) / 10 '半圓的大小 依比例  1/3
        Charwidth = tw    '文字寬度
        Select Case UpDown
            Case Is = "up" '起始座標  給 值 給一個範圍
                li(0) = X1
                lj(0) = y1
                '線條 各點定位
                li(1) = li(0)
                ' Going up, the shape has two bands of height Th: the point 0–1 band is the tongue
                ' body and points 2–5 form the rounded top of width tw.
                lj(1) = lj(0) + Charheight
                li(2) = li(0)
                lj(2) = lj(1) + Charheight - TongueLt
                li(3) = li(2) + TongueLt
                lj(3) = lj(2) + TongueLt
                li(4) = li(2) + Charwidth - TongueLt
                lj(4) = lj(3)
                li(5) = li(4) + TongueLt
                lj(5) = lj(4) - TongueLt
                li(6) = li(5)
                lj(6) = lj(1)
                li(7) = li(5)
                lj(7) = lj(0)

                ' Points 8–11 repeat the band edges so that both horizontal tongue lines can be
                ' drawn as separate ranges.
                li(8) = li(1)
                lj(8) = lj(1)
                li(9) = li(6)
                lj(9) = lj(6)
                li(10) = li(0)
                lj(10) = lj(0)
                li(11) = li(7)
                lj(11) = lj(7)

                ' The ranges stop at points 2 and 4 and restart at 3 and 5, because the corner
                ' calls bridge 2→3 and 4→5.
                LineGO1(li, lj, 0, 2, 0)
                '畫半圓
                LeftRadianNew(li(2), lj(2), Val(TongueLt), 0, 0, 1) '--->左下,左上
                LineGO1(li, lj, 3, 4, 0)
                LeftRadianNew(li(4), lj(4), Val(TongueLt), 0, 1, 1) '--->  右上,右下
                LineGO1(li, lj, 5, 7, 0)
                LineGO1(li, lj, 8, 9, 1) '榫頭上線
                LineGO1(li, lj, 10, 11, 1) '榫頭下線


            Case Else
                li(0) = X1
                lj(0) = y1
                '線條 各點定位
                li(1) = li(0)
                ' The down case mirrors the up case in y, so the rounded end lies below y1.
                lj(1) = lj(0) - Charheight
                li(2) = li(0)
                lj(2) = lj(1) - (Charheight - TongueLt)
                li(3) = li(2) + TongueLt
                lj(3) = lj(2) - TongueLt

                li(4) = li(2) + Charwidth - TongueLt
                lj(4) = lj(3)
                li(5) = li(4) + TongueLt
                lj(5) = lj(4) + TongueLt

                li(6) = li(5)
                lj(6) = lj(1)
                li(7) = li(5)
                lj(7) = lj(0)

                li(8) = li(1)
                lj(8) = lj(1)
                li(9) = li(6)
                lj(9) = lj(6)
                li(10) = li(0)
                lj(10) = lj(0)
                li(11) = li(7)
                lj(11) = lj(7)

                LineGO1(li, lj, 0, 2, 0)

                ' Here each corner curve starts from the later point (3 and 5), with corner codes
                ' 3 and 2 instead of 0 and 1.
                LeftRadianNew(li(3), lj(3), Val(TongueLt), 0, 3, 1) '--->左下,左上
                LineGO1(li, lj, 3, 4, 0)
                LeftRadianNew(li(5), lj(5), Val(TongueLt), 0, 2, 1) '--->  右上,右下
                LineGO1(li, lj, 5, 7, 0)
                LineGO1(li, lj, 8, 9, 1) '榫頭上線
                LineGO1(li, lj, 10, 11, 1) '榫頭下線
        End Select
    End Sub
    '==========================================================
    Public Sub LeftRadianaaa(ByVal Rad_X1 As Single, ByVal Rad_Y1 As Single, ByVal RadiusLong As Single, ByVal ContralSize As Single, ByVal RL As Integer, ByVal Direction As Integer)
        Dim Rad_X2, Rad_Y2 As Single
        Dim Rad_Xcon, Rad_Ycon As Single
        Dim cx, cy As Single
        '實際中心 曲線為一個 四方形
        If Direction = 0 Then
            cx = ContralSize
            cy = 0
        Else
            cx = 0
            cy = ContralSize
        End If
        ' Each RL case sets an end point one RadiusLong away on a diagonal, plus a control point.
        ' With ContralSize 0, RL=0 from (0,0) and radius 1 ends at (1,1) with its control at
        ' (0,1), the square's corner. ContralSize 0.5 with Direction 0 moves that control to
        ' (0.5,1).
        Select Case RL

            Case Is = 0 '左下
                Rad_Xcon = Rad_X1 + cx
                Rad_Ycon = Rad_Y1 + RadiusLong - cy
                Rad_X2 = Rad_X1 + RadiusLong
                Rad_Y2 = Rad_Y1 + RadiusLong

            Case Is = 1 '左上
                Rad_X2 = Rad_X1 + RadiusLong
                Rad_Y2 = Rad_Y1 - RadiusLong
                Rad_Xcon = Rad_X2 + cy
                Rad_Ycon = Rad_Y2 + RadiusLong + cx

            Case Is = 2 '右上
                Rad_Xcon = Rad_X1 - cx
                Rad_Ycon = Rad_Y1 - RadiusLong + cy
                Rad_X2 = Rad_X1 - RadiusLong
                Rad_Y2 = Rad_Y1 - RadiusLong

            Case Is = 3 '右下
                Rad_Xcon = Rad_X1 - RadiusLong - cx
                Rad_X2 = Rad_X1 - RadiusLong
                Rad_Y2 = Rad_Y1 + RadiusLong
                Rad_Ycon = Rad_Y2 - (RadiusLong - cy)

        End Select
        Select Case RL
            Case Is = 0, 2
                ' The second control point equals the end point, so the curve bends only toward
                ' the first control point.
                With crv.CreateSubPath(Rad_X1, Rad_Y1)
                    .AppendCurveSegment2(Rad_X2, Rad_Y2, Rad_Xcon, Rad_Ycon, Rad_X2, Rad_Y2)
                End With
            Case Else
                With crv.CreateSubPath(Rad_X1, Rad_Y1)
                    .AppendCurveSegment2(Rad_X2, Rad_Y2, Rad_Xcon, Rad_Ycon, Rad_X2, Rad_Y2)
                End With
        End Select
    End Sub
    '==========================================================
    Public Sub UsersName(ByVal loctx As Single, ByVal locty As Single, ByVal Namestr As String)
        ' The label is artistic text at the given point, in Arial size 12, with a fixed prefix
        ' before Namestr.
        Draw.ActiveLayer.CreateArtisticText(loctx, locty, "DrawMaker 拼版大師 Size: " & Namestr, Font:="Arial", Size:=12)
    End Sub
    '==========================================================
    Public Sub ToungLinePrinovo(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal tw As Single, ByVal UpDownT As String)
        Dim lix(20) As Single
        Dim ljy(20) As Single

        Select Case UpDownT
            Case Is = "up"
                lix(0) = x
                ljy(0) = y

                ' The bump is centred on the line. For x=0, L=10, tw=4 the points are (3,0),
                ' (3.1,0.2), (6.9,0.2), (7,0), (10,0), so the sides rise 0.2 over 0.1.
                lix(1) = lix(0) + (L - tw) / 2
                ljy(1) = ljy(0)
                lix(2) = lix(1) + 0.1
                ljy(2) = ljy(0) + 0.2
                lix(3) = lix(1) + tw - 0.1
                ljy(3) = ljy(2)

                lix(4) = lix(1) + tw
                ljy(4) = ljy(1)
                lix(5) = lix(0) + L
                ljy(5) = ljy(1)
            ' "down" runs the same shape leftward and downward from x. Any other value leaves
            ' every point at zero.
            Case Is = "down"
                lix(0) = x
                ljy(0) = y
                lix(1) = lix(0) - (L - tw) / 2
                ljy(1) = ljy(0)
                lix(2) = lix(1) - 0.1
                ljy(2) = ljy(0) - 0.2
                lix(3) = lix(1) - (tw - 0.1)
                ljy(3) = ljy(2)
                lix(4) = lix(1) - tw
                ljy(4) = ljy(1)
                lix(5) = lix(0) - L
                ljy(5) = ljy(1)

        End Select
        ' The flat ends and the bump range pass different final flags to LineGO1.
        LineGO1(lix, ljy, 0, 1, 1)
        LineGO1(lix, ljy, 1, 4, 0)
        LineGO1(lix, ljy, 4, 5, 1)

    End Sub

End Module
End Namespace

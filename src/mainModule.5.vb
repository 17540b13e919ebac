' Draws hanger-style outlines on the active layer of the drawing application. HangPart computes a
' ten-point outline into 1-based coordinate arrays and hands it to LineGO1. It stores two
' horizontal chords in the shared Kline arrays of mod_DrawStar1. It then builds a hole from two
' Butterfly halves and combines them into one shape. The other routines create simple rectangles
' with set outlines.
Imports System.Math
Imports DrawMarker.mod_Module1
Namespace DrawMarker
Partial Module mainModule
    ''' <summary>
    ''' Points step from (x,y) right by Yb, then down by SH twice, so the bottom edge lies at
    ''' y+2*SH.
    ''' </summary>
    Public Sub HangPart(ByVal x As Single, ByVal y As Single, ByVal SW As Single, ByVal SH As Single, ByVal Yb As Single)
        Dim OutP(20) As Single
        Dim OutPy(20) As Single
        OutP(1) = x
        OutPy(1) = y
        OutP(2) = x + Yb
        OutPy(2) = y
        OutP(3) = OutP(2)
        OutPy(3) = OutPy(1) + SH
        OutP(4) = OutP(3)
        OutPy(4) = OutPy(3) + SH
        ' Points 5 and 6 sit one unit below and one unit inside the bottom corners: with x=0,
        ' Yb=2, SW=20, SH=5, point 4 is (2,10), 5 is (3,11), 6 is (17,11) and 7 is (18,10).
        OutP(5) = OutP(4) + 1
        OutPy(5) = OutPy(4) + 1
        OutP(6) = OutP(5) + (SW - Yb * 2 - 2) '減兩可直接變共線
        OutPy(6) = OutPy(5)
        OutP(7) = OutP(4) + SW - Yb * 2
        OutPy(7) = OutPy(4)
        OutP(8) = OutP(7)
        OutPy(8) = OutPy(3)
        OutP(9) = OutP(7)
        OutPy(9) = OutPy(2)
        OutP(10) = OutP(1) + SW
        OutPy(10) = OutPy(2)
        mod_Module1.LineGO1(OutP, OutPy, 1, 10, 0)
        OutP(11) = OutP(3)
        OutPy(11) = OutPy(3)
        OutP(12) = OutP(8)
        OutPy(12) = OutPy(8)
        OutP(13) = OutP(2)
        OutPy(13) = OutPy(2)
        OutP(14) = OutP(9)
        OutPy(14) = OutPy(9)

        ' Kline keeps the chord at y+SH (points 3 to 8) and the top chord at y (points 2 to 9) for
        ' code that reads these shared arrays.
        mod_DrawStar1.Kline_X(1) = OutP(3)
        mod_DrawStar1.Kline_Y(1) = OutPy(3)
        mod_DrawStar1.Kline_X(2) = OutP(8)
        mod_DrawStar1.Kline_Y(2) = OutPy(8)
        mod_DrawStar1.Kline_X(3) = OutP(2)
        mod_DrawStar1.Kline_Y(3) = OutPy(2)
        mod_DrawStar1.Kline_X(4) = OutP(9)
        mod_DrawStar1.Kline_Y(4) = OutPy(9)
        ' Both halves centre on x+Yb+SW/2, 1.8 units above and below the y+SH chord, and each
        ' extends toward that chord.
        Dim Hole1 As Object = Butterfly(OutP(11) + SW / 2, OutPy(11) - 1.8, 3, 1, 0)
        Hole1.Name = "ButterflyHole1"
        Dim Hole2 As Object = Butterfly(OutP(11) + SW / 2, OutPy(11) + 1.8, 3, 1, 1)
        Hole2.Name = "ButterflyHole2"

        Draw.ActiveDocument.CreateSelection(Hole1, Hole2)
        ' The combined object replaces Hole1, so the final name lands on the merged shape.
        Hole1 = Draw.ActiveSelection.Combine
        Hole1.Name = "ButterflyHole"
    End Sub

    Function Butterfly(X As Single, Y As Single, W As Single, h As Single, UporDown As Integer)
        Dim S1, SS As Object, yy2 As Single, S2 As Object
        Select Case UporDown
            Case 0
                yy2 = h / 2
                ' UporDown 0 grows the half toward larger Y, and any other value grows it toward
                ' smaller Y; yy2 puts the circle centre on the rectangle's far edge.
                S1 = Draw.ActiveLayer.CreateRectangle(X - W / 2, Y, X + W / 2, Y + h / 2, 90, 90, 90, 90)
            Case Else
                yy2 = -h / 2
                S1 = Draw.ActiveLayer.CreateRectangle(X - W / 2, Y, X + W / 2, Y - h / 2, 90, 90, 90, 90)
        End Select
        S2 = Draw.ActiveLayer.CreateEllipse2(X, Y + yy2, h / 2, h / 2, 90.0, 90.0, False)
        ' Weld keeps both source shapes, hence the two deletes; it welds the layer's first shape,
        ' taken to be the just-created circle, onto S1.
        SS = Draw.ActiveLayer.Shapes(1).Weld(S1, True, True)
        S1.Delete()
        S2.Delete()
        SetOutLineColor(0, SS)
        Butterfly = SS
    End Function
    Sub CreateRectangleC(ByVal X1 As Single, ByVal y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
    End Sub
    Sub CreateRectangleB(ByVal X1 As Single, ByVal y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal Color_C As Integer, ByVal Color_M As Integer, ByVal Color_Y As Integer, ByVal Color_K As Integer)
        圓角方框(X1, y1, X2 - X1, Y2 - y1, 0.0)
        S1.Outline.SetProperties(0.003, Draw.OutlineStyles(0), Draw.CreateCMYKColor(Color_C, Color_M, Color_Y, Color_K), Draw.ArrowHeads(0), Draw.ArrowHeads(0), False, False, cdrOutlineButtLineCaps, cdrOutlineMiterLineJoin, 0.0, 100)
    End Sub

    Public Function 插孔(ByVal X As Single, ByVal Y As Single, ByVal H As Single, ByVal W As Single, ByVal HorV As Integer, Optional ByVal ShapeName As String = "InsterHole")
        Dim ksr = Draw.ActiveSelectionRange
        ' H spans the X direction and W the Y direction; the name lets later code find the shape.
        Dim SSx As Object = Draw.ActiveLayer.CreateRectangle(X, Y, X + H, Y + W, 90, 90, 90, 90)
        SetOutLineColor(0, SSx)
        SSx.Name = ShapeName
        Return SSx
    End Function
End Module
End Namespace

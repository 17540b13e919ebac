' Draws a flat die-line for a bracket-style piece, offset by (x, y), from dimension values shared
' at module level (Sh2, SL, SH, SW, O_Size, Paper_Depth, RLwd, SLa2). 支架型二 first fills Ax/AY with
' a closed outline and Cx/Cy with short vertical marks, then fills Lx/Ly with lines joining the
' two sides. Each set of points goes to LineGO1 between a fresh CreateCurve and a CopyAssign onto
' a shape. The result is two named shapes, which are then found by name on the 尺寸台紙 layer and
' grouped.
Option Explicit On

Imports DrawMarker.mod_Module1
Namespace DrawMarker
Partial Public Class G002左右支架型二frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The outline climbs the left edge from (-x, -y), crosses by SW, then descends the right edge
    ''' in mirror order, so the vertical steps cancel. For example, with Sh2=10, SL=20, SH=30 and
    ''' Paper_Depth=1, AY(16)-AY(1)=4*10+4*20+30-4*1=146, and the descent subtracts the same 146.
    ''' </summary>
    Sub 支架型二(ByVal x As Single, ByVal y As Single)
        Ax(1) = -x
        AY(1) = -y
        Ax(2) = Ax(1)
        AY(2) = AY(1) + Sh2 - Paper_Depth  '1
        Ax(3) = Ax(1)
        AY(3) = AY(2) + (SL - Paper_Depth - (Paper_Depth * 2))  '1
        ' Points 3 to 6 form a notch O_Size deep and 2*Paper_Depth tall, and Ax(6) returns to the
        ' edge x. The spans on either side of the notch are shortened by Paper_Depth and
        ' 3*Paper_Depth.
        Ax(4) = Ax(3) + O_Size
        AY(4) = AY(3)
        Ax(5) = Ax(4)
        AY(5) = AY(4) + (Paper_Depth * 2)
        Ax(6) = Ax(5) - O_Size
        AY(6) = AY(5)
        Ax(7) = Ax(6)
        AY(7) = AY(6) + Sh2  '2
        Ax(8) = Ax(1)
        AY(8) = AY(7) + SL
        Ax(9) = Ax(8)
        AY(9) = AY(8) + SH
        Ax(10) = Ax(9)
        AY(10) = AY(9) + SL
        Ax(11) = Ax(10)
        AY(11) = AY(10) + Sh2  '3
        Ax(12) = Ax(11) + O_Size
        AY(12) = AY(11)
        Ax(13) = Ax(12)
        AY(13) = AY(12) + (Paper_Depth * 2)
        Ax(14) = Ax(13) - O_Size
        AY(14) = AY(13)
        Ax(15) = Ax(14)
        AY(15) = AY(14) + (SL - Paper_Depth - (Paper_Depth * 2))
        Ax(16) = Ax(15)
        AY(16) = AY(15) + (Sh2 - Paper_Depth)  '4
        Ax(17) = Ax(16) + SW
        AY(17) = AY(16)
        Ax(18) = Ax(17)
        AY(18) = AY(17) - (Sh2 - Paper_Depth)  '5
        Ax(19) = Ax(18)
        AY(19) = AY(18) - (SL - Paper_Depth - (Paper_Depth * 2))
        ' On the right edge the notch steps by -O_Size, so it also points into the piece.
        Ax(20) = Ax(19) - O_Size
        AY(20) = AY(19)
        Ax(21) = Ax(20)
        AY(21) = AY(20) - (Paper_Depth * 2)
        Ax(22) = Ax(21) + O_Size
        AY(22) = AY(21)
        Ax(23) = Ax(22)
        AY(23) = AY(22) - Sh2  '6
        Ax(24) = Ax(23)
        AY(24) = AY(23) - SL
        Ax(25) = Ax(24)
        AY(25) = AY(24) - SH
        Ax(26) = Ax(25)
        AY(26) = AY(25) - SL
        Ax(27) = Ax(26)
        AY(27) = AY(26) - Sh2  '7
        Ax(28) = Ax(27) - O_Size
        AY(28) = AY(27)
        Ax(29) = Ax(28)
        AY(29) = AY(28) - (Paper_Depth * 2)
        Ax(30) = Ax(29) + O_Size
        AY(30) = AY(29)
        Ax(31) = Ax(30)
        AY(31) = AY(30) - (SL - Paper_Depth - (Paper_Depth * 2))
        Ax(32) = Ax(31)
        AY(32) = AY(31) - (Sh2 - Paper_Depth)  '8
        ' AY(32) equals AY(1) because the steps balance, so point 33 closes the outline on point
        ' 1.
        Ax(33) = Ax(1)
        AY(33) = AY(32)
        ' sX starts as a zero-length segment only to obtain a shape. crv is recreated before each
        ' group of LineGO1 calls and copied into sX once they finish.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), AY(1), Ax(1), AY(1))
        LineGO1(Ax, AY, 1, 33, 0)

        ' Each block places a vertical mark RLwd inside the edge, level with a notch's inner
        ' corner, reaching SLa2 above and below it. For example, Cx(1..3)=Ax(1)+RLwd at AY(6),
        ' which equals AY(27).
        Cx(2) = Ax(6) + RLwd
        Cy(2) = AY(6)
        Cx(1) = Cx(2)
        Cy(1) = Cy(2) - SLa2
        Cx(3) = Cx(2)
        Cy(3) = Cy(2) + SLa2
        LineGO1(Cx, Cy, 1, 3, 0)

        ' The right-side marks are indexed top-down (4 above 6, 10 above 12). This lets the Lx
        ' pairs 1–6, 2–5 and 3–4 join points at matching heights.
        Cx(5) = Ax(27) - RLwd
        Cy(5) = AY(27)
        Cx(6) = Cx(5)
        Cy(6) = Cy(5) - SLa2
        Cx(4) = Cx(5)
        Cy(4) = Cy(5) + SLa2
        LineGO1(Cx, Cy, 4, 6, 0)

        Cx(8) = Ax(11) + RLwd
        Cy(8) = AY(11)
        Cx(7) = Cx(8)
        Cy(7) = Cy(8) - SLa2
        Cx(9) = Cx(8)
        Cy(9) = Cy(8) + SLa2
        LineGO1(Cx, Cy, 7, 9, 0)

        Cx(11) = Ax(22) - RLwd
        Cy(11) = AY(22)
        Cx(10) = Cx(11)
        Cy(10) = Cy(11) + SLa2
        Cx(12) = Cx(11)
        Cy(12) = Cy(11) - SLa2
        LineGO1(Cx, Cy, 10, 12, 0)

        ' The outline gets no fill and outline style 0, and its name is the one the
        ' CreateSelection lookup below relies on.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)
        Lx(1) = Ax(2)
        Ly(1) = AY(2)
        Lx(2) = Ax(31)
        Ly(2) = AY(31)
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Lx(1), Ly(2), Lx(1), Ly(1))
        LineGO1(Lx, Ly, 1, 2, 1)
        Lx(3) = Ax(7)
        Ly(3) = AY(7)
        Lx(4) = Ax(26)
        Ly(4) = AY(26)
        LineGO1(Lx, Ly, 3, 4, 1)
        Lx(5) = Ax(8)
        Ly(5) = AY(8)
        Lx(6) = Ax(25)
        Ly(6) = AY(25)
        LineGO1(Lx, Ly, 5, 6, 1)
        Lx(7) = Ax(9)
        Ly(7) = AY(9)
        Lx(8) = Ax(24)
        Ly(8) = AY(24)
        LineGO1(Lx, Ly, 7, 8, 1)
        Lx(9) = Ax(10)
        Ly(9) = AY(10)
        Lx(10) = Ax(23)
        Ly(10) = AY(23)
        LineGO1(Lx, Ly, 9, 10, 1)
        Lx(11) = Ax(15)
        Ly(11) = AY(15)
        Lx(12) = Ax(18)
        Ly(12) = AY(18)
        LineGO1(Lx, Ly, 11, 12, 1)
        Lx(13) = Cx(1)
        Ly(13) = Cy(1)
        Lx(14) = Cx(6)
        Ly(14) = Cy(6)
        LineGO1(Lx, Ly, 13, 14, 1)
        Lx(15) = Cx(2)
        Ly(15) = Cy(2)
        Lx(16) = Cx(5)
        Ly(16) = Cy(5)
        LineGO1(Lx, Ly, 15, 16, 1)
        Lx(17) = Cx(3)
        Ly(17) = Cy(3)
        Lx(18) = Cx(4)
        Ly(18) = Cy(4)
        LineGO1(Lx, Ly, 17, 18, 1)
        Lx(19) = Ax(5)
        Ly(19) = AY(5)
        Lx(20) = Cx(2)
        Ly(20) = Cy(2)
        LineGO1(Lx, Ly, 19, 20, 1)
        Lx(21) = Cx(5)
        Ly(21) = Cy(5)
        Lx(22) = Ax(28)
        Ly(22) = AY(28)
        LineGO1(Lx, Ly, 21, 22, 1)
        Lx(23) = Cx(7)
        Ly(23) = Cy(7)
        Lx(24) = Cx(12)
        Ly(24) = Cy(12)
        LineGO1(Lx, Ly, 23, 24, 1)
        Lx(25) = Cx(8)
        Ly(25) = Cy(8)
        Lx(26) = Cx(11)
        Ly(26) = Cy(11)
        LineGO1(Lx, Ly, 25, 26, 1)
        Lx(27) = Cx(9)
        Ly(27) = Cy(9)
        Lx(28) = Cx(10)
        Ly(28) = Cy(10)
        LineGO1(Lx, Ly, 27, 28, 1)
        Lx(29) = Ax(12)
        Ly(29) = AY(12)
        Lx(30) = Cx(8)
        Ly(30) = Cy(8)
        LineGO1(Lx, Ly, 29, 30, 1)
        Lx(31) = Cx(11)
        Ly(31) = Cy(11)
        Lx(32) = Ax(21)
        Ly(32) = AY(21)
        LineGO1(Lx, Ly, 31, 32, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True
        SetOutLineColor(1, sX)
        ' The lookup searches the 尺寸台紙 layer, but the shapes were created on the active layer, so
        ' that layer must be active for both names to be found.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_Box0001"
    End Sub

    ''' <summary>
    ''' These handlers are empty, so editing these boxes starts no drawing from this file.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
End Namespace

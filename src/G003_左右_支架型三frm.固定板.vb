' Builds a board outline and related line work as curves in the active drawing document, from
' shared size fields and the AX/AY point arrays. 固定板 computes the outline points into AX/AY, draws
' them as one named curve, and groups it with a second named shape on the 尺寸台紙 layer. K_Line reads
' points 固定板 left in AX/AY, so it depends on 固定板 running first. 十字插孔 and 小翅膀 trace a slot and a
' tab at a given point, and 十字插孔 also sets H7, which 固定板 uses for its notch depth.
Namespace DrawMarker
Partial Public Class G003_左右_支架型三frm
    Inherits DrawMakerfrmBase

    Dim swa As Single
    Dim sHa As Single
    Dim sla As Single
    Dim SW As Single
    Dim AX(38) As Single
    Dim AY(38) As Single
    Dim Wid_Size, Heig_Size, Grip_Size As Single
    Dim TurnTo_Flage As Boolean
    Dim AppraiseNumber As Long

    Dim A_Size As Single
    Dim H9 As Single
    Dim R1 As Single
    Dim H4 As Single
    Dim R3 As Single
    Dim H8 As Single
    Dim H2 As Single
    Dim h1 As Single
    ''' <summary>
    ''' Shared: 十字插孔 sets H7 to sHa / 2, while 固定板 reads it in every h1 - H7 notch offset without
    ''' assigning it.
    ''' </summary>
    Dim H7 As Single
    Dim R2 As Single

    Dim Paper_Gap As Single

    ''' <summary>
    ''' Traces a rounded cross-shaped slot from (X, Y). It draws a run of TH = 2.5 × A_Size, a notch
    ''' H7 - R2 wide and H8 tall, the run back, and a mirrored notch, with each R2 corner shifting
    ''' the pen R2 on both axes. Its height is R2 + H8 + R2. Example: A_Size = 4, sHa = 20, R2 = 2
    ''' gives TH = 10 and notch runs of 8.
    ''' </summary>
    Sub 十字插孔(ByVal X As Single, ByVal Y As Single)
        Dim TX(20) As Single, TY(20) As Single
        Dim TH As Single
        TH = A_Size * 2.5
        H7 = sHa / 2

        TX(0) = X
        TY(0) = Y

        TX(1) = TX(0) + TH
        TY(1) = TY(0)
        LineGO1(TX, TY, 0, 1, 0)
        TX(2) = TX(1) + R2
        TY(2) = TY(1) - R2
        LeftRadianNew(TX(2), TY(2), R2, 0, 3, 1)
        TX(3) = TX(2)
        TY(3) = TY(2)
        TX(4) = TX(3) + (H7 - R2)
        TY(4) = TY(3)

        TX(5) = TX(4)
        TY(5) = TY(4) - H8

        TX(6) = TX(5) - (H7 - R2)
        TY(6) = TY(5)
        LineGO1(TX, TY, 3, 6, 0)

        TX(7) = TX(6) - R2
        TY(7) = TY(6) - R2
        LeftRadianNew(TX(7), TY(7), R2, 0, 0, 1)

        TX(8) = TX(7)
        TY(8) = TY(7)
        TX(9) = TX(8) - TH
        TY(9) = TY(8)
        LineGO1(TX, TY, 8, 9, 0)

        TX(10) = TX(9) - R2
        TY(10) = TY(9) + R2
        LeftRadianNew(TX(10), TY(10), R2, 0, 1, 0)

        TX(11) = TX(10)
        TY(11) = TY(10)
        TX(12) = TX(11) - (H7 - R2)
        TY(12) = TY(11)

        TX(13) = TX(12)
        TY(13) = TY(12) + H8

        TX(14) = TX(13) + (H7 - R2)
        TY(14) = TY(13)
        LineGO1(TX, TY, 11, 14, 0)

        TX(15) = TX(14) + R2
        TY(15) = TY(14) + R2
        LeftRadianNew(TX(15), TY(15), R2, 0, 2, 1)

    End Sub

    ''' <summary>
    ''' Draws a rounded tab reaching R1 + (H4 - R1 - R3) + R3 = H4 from (X, Y), with a side of H9 -
    ''' 2·R3, so its vertical span is H9 + 2·R1. RL = 0 builds toward negative X, any other value
    ''' toward positive X. Example: H4 = 15, R1 = 2, R3 = 3 gives straight runs of 10.
    ''' </summary>
    Sub 小翅膀(ByVal X As Single, ByVal Y As Single, ByVal RL As Integer)
        Dim CX(20), CY(20) As Single
        Select Case RL
            Case 0
                CX(0) = X
                CY(0) = Y
                LeftRadianNew(CX(0), CY(0), R1, 0, 2, 1)
                CX(1) = CX(0) - R1
                CY(1) = CY(0) - R1

                CX(2) = CX(1) - (H4 - R1 - R3)
                CY(2) = CY(1)
                CX(3) = CX(2) - R3
                CY(3) = CY(2) - R3
                LineGO1(CX, CY, 1, 2, 0)

                LeftRadianNew(CX(3), CY(3), R3, 0, 0, 1)
                CX(4) = CX(3)
                CY(4) = CY(3) - (H9 - R3 * 2)
                LineGO1(CX, CY, 3, 4, 0)

                CX(5) = CX(4) + R3
                CY(5) = CY(4) - R3
                LeftRadianNew(CX(5), CY(5), R3, 0, 3, 0)

                CX(6) = CX(5)
                CY(6) = CY(5)
                CX(7) = CX(6) + (H4 - R1 - R3)
                CY(7) = CY(6)
                LineGO1(CX, CY, 6, 7, 0)

                LeftRadianNew(CX(7), CY(7), R1, 0, 1, 0)

            ' Here the arcs receive the point before the corner offset (for example CX(3) - R3,
            ' CY(3) + R3), so the path mirrors case 0.
            Case Else
                CX(0) = X + R1
                CY(0) = Y - R1
                LeftRadianNew(CX(0), CY(0), R1, 0, 3, 1)

                CX(1) = CX(0)
                CY(1) = CY(0)
                CX(2) = CX(1) + (H4 - R1 - R3)
                CY(2) = CY(1)
                LineGO1(CX, CY, 1, 2, 0)

                CX(3) = CX(2) + R3
                CY(3) = CY(2) - R3
                LeftRadianNew((CX(3) - R3), (CY(3) + R3), R3, 0, 1, 1)

                CX(4) = CX(3)
                CY(4) = CY(3) - (H9 - R3 * 2)
                LineGO1(CX, CY, 3, 4, 0)

                CX(5) = CX(4)
                CY(5) = CY(4)
                LeftRadianNew(CX(5), CY(5), R3, 0, 2, 1)

                CX(6) = CX(5) - R3
                CY(6) = CY(5) - R3

                CX(7) = CX(6) - (H4 - R1 - R3)
                CY(7) = CY(6)
                LineGO1(CX, CY, 6, 7, 0)

                LeftRadianNew((CX(7) - R1), (CY(7) - R1), R1, 0, 0, 0)

        End Select
    End Sub

    ''' <summary>
    ''' Builds a second curve of separate segments from points 固定板 stored in AX/AY, outlines it with
    ''' color 1 and names it Dstr_Boxk_Line. Each consecutive FX/FY index pair is one segment.
    ''' </summary>
    Sub K_Line()
        Dim FX(35), FY(35) As Single
        FX(0) = AX(3)
        FY(0) = AY(3)
        FX(1) = AX(31)
        FY(1) = AY(31)

        crv = Draw.ActiveDocument.CreateCurve
        ' The shape starts as a zero-length segment and only gets geometry from CopyAssign at the
        ' end, so all segments for it must be added before that call.
        sX = Draw.ActiveLayer.CreateLineSegment(FX(0), FY(0), FX(0), FY(0))

        LineGO1(FX, FY, 0, 1, 1)

        FX(2) = AX(4)
        FY(2) = AY(4)
        FX(3) = AX(31) + H2
        FY(3) = AY(31)
        LineGO1(FX, FY, 2, 3, 1)


        FX(4) = AX(31)
        ' Drops by R2 * 2 + H8, the full height of the slot 十字插孔 traces.
        FY(4) = AY(31) - (R2 * 2 + H8)
        FX(5) = AX(34)
        FY(5) = AY(34)
        LineGO1(FX, FY, 4, 5, 1)

        FX(6) = FX(4) + H2
        FY(6) = FY(4)
        FX(7) = FX(6)
        FY(7) = FY(5)
        LineGO1(FX, FY, 6, 7, 1)

        FX(8) = FX(5)
        FY(8) = FY(5) - (R2 * 2 + H8)
        FX(9) = AX(27)
        FY(9) = AY(27)
        LineGO1(FX, FY, 8, 9, 1)


        FX(10) = FX(8) + H2
        FY(10) = FY(8)
        FX(11) = FX(10)
        FY(11) = AY(27)
        LineGO1(FX, FY, 10, 11, 1)

        FX(12) = AX(8)
        FY(12) = AY(8)
        FX(13) = AX(35)
        FY(13) = AY(35)
        LineGO1(FX, FY, 12, 13, 1)


        FX(14) = AX(9)
        FY(14) = AY(9)
        FX(15) = AX(36)
        FY(15) = AY(36)
        LineGO1(FX, FY, 14, 15, 1)


        FX(16) = AX(35)
        ' H9 + R1 * 2 equals the vertical span of a 小翅膀 tab.
        FY(16) = AY(35) - (H9 + R1 * 2)
        FX(17) = AX(23)
        FY(17) = AY(23)
        LineGO1(FX, FY, 16, 17, 1)

        FX(18) = AX(36)
        FY(18) = FY(16)
        FX(19) = AX(22)
        FY(19) = AY(22)
        LineGO1(FX, FY, 18, 19, 1)

        FX(20) = AX(12)
        FY(20) = AY(12)
        FX(21) = AX(32)
        FY(21) = AY(32)
        LineGO1(FX, FY, 20, 21, 1)

        FX(22) = AX(13)
        FY(22) = AY(13)
        FX(23) = AX(32) + H2
        FY(23) = AY(32)
        LineGO1(FX, FY, 22, 23, 1)

        FX(24) = AX(12)
        FY(24) = FY(4)
        FX(25) = AX(33)
        FY(25) = AY(33)
        LineGO1(FX, FY, 24, 25, 1)

        FX(26) = AX(13)
        FY(26) = FY(4)
        FX(27) = AX(33) + H2
        FY(27) = AY(33)
        LineGO1(FX, FY, 26, 27, 1)

        FX(28) = FX(24)
        FY(28) = FY(10)
        FX(29) = FX(28)
        FY(29) = AY(19)
        LineGO1(FX, FY, 28, 29, 1)

        FX(30) = FX(26)
        FY(30) = FY(10)
        FX(31) = FX(30)
        FY(31) = AY(18)
        LineGO1(FX, FY, 30, 31, 1)


        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True

        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"



    End Sub


    ''' <summary>
    ''' Computes the outline into AX/AY and draws it as one curve. It is 2·h1 + swa wide and sHa +
    ''' 2·H4 tall, with its bottom edge at SW + Paper_Gap. Each side steps in by h1 - H7 for two
    ''' notches H8 tall, sHa - 2·H8 apart. Example: Paper_Gap = 10, SW = 5, sHa = 20, H4 = 15, h1 =
    ''' 30, swa = 100 spans x 10 to 170 and y 15 to 65.
    ''' </summary>
    Sub 固定板()
        AX(0) = 0 + Paper_Gap
        ' Set R1 below the top edge because AY(2) adds R1 back, which puts the top edge at SW +
        ' sHa + 2·H4 + Paper_Gap.
        AY(0) = 0 - R1 + SW + (sHa + H4 + H4) + Paper_Gap
        AX(1) = 0 - R1
        AY(1) = AY(0)
        AX(2) = AX(0) + R1
        AY(2) = AY(1) + R1
        AX(3) = AX(2) + (h1 - R1)
        AY(3) = AY(2)
        AX(4) = AX(3) + swa
        AY(4) = AY(3)
        AX(5) = AX(4) + (h1 - R1)
        AY(5) = AY(4)


        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        LeftRadianNew(AX(0), AY(0), R1, 0, 0, 1)
        LineGO1(AX, AY, 2, 5, 0)

        LeftRadianNew(AX(5), AY(5), R1, 0, 1, 0)
        AX(6) = AX(5) + R1
        AY(6) = AY(5) - R1

        AX(7) = AX(6)
        AY(7) = AY(5) - H4


        AX(8) = AX(7) - (h1 - H7)
        AY(8) = AY(7)
        AX(9) = AX(8)
        AY(9) = AY(8) - H8
        AX(10) = AX(9) + (h1 - H7)
        AY(10) = AY(9)
        AX(11) = AX(10)
        AY(11) = AY(10) - (sHa - H8 * 2)
        AX(12) = AX(11) - (h1 - H7)
        AY(12) = AY(11)
        AX(13) = AX(12)
        AY(13) = AY(12) - H8

        AX(14) = AX(13) + (h1 - H7)
        AY(14) = AY(13)
        AX(15) = AX(14)
        AY(15) = AY(14) - (H4 - R1)

        LineGO1(AX, AY, 6, 15, 0)

        LeftRadianNew(AX(15), AY(15), R1, 0, 2, 1)
        AX(16) = AX(15) - R1
        AY(16) = AY(15) - R1
        AX(17) = AX(4)
        AY(17) = AY(16)

        AX(18) = AX(3)
        AY(18) = AY(17)
        AX(19) = AX(2)
        AY(19) = AY(18)

        LineGO1(AX, AY, 16, 19, 0)

        LeftRadianNew(AX(19), AY(19), R1, 0, 3, 1)


        AX(20) = AX(19) - R1
        AY(20) = AY(19) + R1
        AX(21) = AX(20)
        AY(21) = AY(20) + (H4 - R1)


        AX(22) = AX(21) + (h1 - H7)
        AY(22) = AY(21)
        AX(23) = AX(22)
        AY(23) = AY(22) + H8
        AX(24) = AX(23) - (h1 - H7)
        AY(24) = AY(23)
        AX(25) = AX(24)
        AY(25) = AY(24) + (sHa - H8 * 2)
        AX(26) = AX(25) + (h1 - H7)
        AY(26) = AY(25)
        AX(27) = AX(26)
        AY(27) = AY(25) + H8
        AX(28) = AX(27) - (h1 - H7)
        AY(28) = AY(27)
        AX(29) = AX(28)
        AY(29) = AY(28) + (H4 - R1)
        LineGO1(AX, AY, 20, 29, 0)


        ' The inner lines fill the same sHa band as the side notches. Point 31 sits sHa / 2 right
        ' of and below point 30, so 30→31 and 37→31 are 45° diagonals meeting at mid-height.
        ' Points 32 to 34 mirror this at AX(4).
        AX(30) = AX(3)
        AY(30) = AY(3) - H4
        AX(31) = AX(30) + sHa / 2
        AY(31) = AY(30) - sHa / 2
        AX(32) = AX(31) + swa - sHa / 2 * 2
        AY(32) = AY(31)
        AX(33) = AX(4)
        AY(33) = AY(30)
        AX(34) = AX(4)
        AY(34) = AY(33) - sHa


        AX(35) = AX(32)
        AY(35) = AY(32)
        LineGO1(AX, AY, 30, 35, 0)

        AX(36) = AX(30)
        AY(36) = AY(30)
        AX(37) = AX(36)
        AY(37) = AY(36) - sHa
        AX(38) = AX(31)
        AY(38) = AY(31)

        LineGO1(AX, AY, 36, 38, 0)


        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line1"



        格板K線()

        ' Grouping needs a shape named Dstr_Boxk_Line2 on the 尺寸台紙 layer besides the outline, so
        ' it must exist before this line runs.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line1"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line2"))

        Dim grp As Object
        grp = Draw.ActiveSelection.Group
        grp.Name = "Dstr_BoardGroup1"

    End Sub
End Class
End Namespace

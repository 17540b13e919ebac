' Draws a left-right bracket-style die outline and tiles it into a grid. 左右支架型三 computes outline
' points into AX/AY, offset by MoveX/MoveY. It traces them with straight runs and R1 corner arcs,
' adds cross slots, wings and two rounded holes, then groups the cut line with the crease line.
' 拼版轉向 turns the shape named Dstr_BoxGroup on the 尺寸台紙 layer a quarter turn and copies it across
' Model_H rows and Model_W columns, using the size and gap fields, which must be set first.
Namespace DrawMarker
Partial Public Class G003_左右_支架型三frm
    Inherits DrawMakerfrmBase


    Dim h3 As Single
    Dim h5 As Single
    Dim MoveX As Single
    Dim MoveY As Single
    ''' <summary>
    ''' UseCommon_distance is subtracted from each row step, so neighbouring rows overlap by that
    ''' amount.
    ''' </summary>
    Dim Gap_W, Gap_H As Single, SingModel_Wd, singModel_Hd, UseCommon_distance As Single
    ''' <summary>
    ''' These are the loop counts; zero or less leaves only the rotated original.
    ''' </summary>
    Dim Model_W, Model_H As Integer

    Sub 拼版轉向()
        Dim ii, j  As Integer
        Dim KHx, Khy As Single
        Dim SX, grp As Object
        KHx = 0 : Khy = 0

        With Draw.ActivePage
            SX = .Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
            ' After the turn, width and height swap, so the move shifts by half their difference:
            ' Hd 80 and Wd 60 give (10, -10).
            SX.Rotate(-90.0)
            SX.Move((singModel_Hd - SingModel_Wd) / 2, -((singModel_Hd - SingModel_Wd) / 2))
        End With
        ' KHy is the row offset; row 3 with singModel_Hd 100, Gap_H 5 and UseCommon_distance 2
        ' lies 2 × 103 = 206 away.
        For ii = 1 To Model_H
            If ii = 1 Then
                KHy = 0
            Else
                KHy = KHy + singModel_Hd + Gap_H - UseCommon_distance
            End If
            ' Both branches reset the column offset to zero on every row.
            If ii Mod 2 = 0 Then
                KHx = 0
            Else
                KHx = 0
            End If

            For j = 1 To Model_W
                ' In row 1, column 1 is the rotated original itself, so copying starts at column
                ' 2.
                If ii = 1 Then
                    If j = 1 Then
                    Else
                        With Draw.ActivePage
                            grp = .Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                            grp.Name = "Dstr_BoxGroup" & ii
                            If ii Mod 2 = 0 Then
                                grp.Rotate(180)
                                KHx = KHx + singModel_Hd + Gap_W - UseCommon_distance
                            Else
                                If j Mod 2 = 0 Then
                                    KHx = KHx + SingModel_Wd + Gap_W
                                Else
                                    KHx = KHx + SingModel_Wd + Gap_W
                                End If
                            End If
                            ' Offsets are relative, and the row offset is passed first, so rows
                            ' advance along the page's x and columns along its y.
                            grp.Move(KHy, KHx)
                        End With
                    End If
                Else
                    ' Later rows copy every column, including the first, and even rows are turned
                    ' 180 degrees.
                    With Draw.ActivePage
                        grp = .Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        grp.Name = "Dstr_BoxGroup" & ii
                        If ii Mod 2 = 0 Then
                            grp.Rotate(180.0)
                        End If
                        If j > 1 Then KHx = KHx + SingModel_Wd + Gap_W
                        grp.Move(KHy, KHx)
                    End With
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Points run along the top edge with a notch sHa wide cut down by H4 - R1, down the right side
    ''' by SW, back along the bottom with an h5-wide notch cut upward, then up the left side.
    ''' </summary>
    Sub 左右支架型三()
        '1
        AX(0) = 0 + MoveX : AY(0) = 0 + MoveY	‘0
        AX(1) = 0 - R1 : AY(1) = AY(0)	‘1
        AX(2) = AX(0) + R1 : AY(2) = AY(1) + R1	‘2
        AX(3) = AX(2) + (h1 - R1) : AY(3) = AY(2)	‘3
        AX(4) = AX(3) + H2 : AY(4) = AY(3)	‘4
        '2
        AX(5) = AX(4) + h3 - R1 * 2 : AY(5) = AY(4)	‘0
        AX(6) = AX(5) - R1 : AY(6) = AY(5) - R1	‘1
        AX(7) = AX(5) + R1 : AY(7) = AY(6)	‘2
        AX(8) = AX(7) : AY(8) = AY(7) - (H4 - R1)	‘3
        AX(9) = AX(8) + sHa : AY(9) = AY(8)	‘4
        AX(10) = AX(9) : AY(10) = AY(9) + (H4 - R1)	‘5
        AX(11) = AX(10) + R1 : AY(11) = AY(10) + R1	‘6
        AX(12) = AX(11) + h3 - R1 * 2 : AY(12) = AY(11)	‘7
        AX(13) = AX(12) + H2 : AY(13) = AY(12)	‘8
        '3
        AX(14) = AX(13) + (h1 - R1) : AY(14) = AY(13)	‘0
        ' crv is copied onto sX at the end, so this segment only supplies the shape that receives
        ' it.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(1), AY(1))
        LeftRadianNew(AX(0), AY(0), R1, 0, 0, 1)
        LineGO1(AX, AY, 2, 5, 0)
        LeftRadianNew(AX(5), AY(5), R1, 0, 1, 4)
        LineGO1(AX, AY, 7, 10, 0)
        LeftRadianNew(AX(10), AY(10), R1, 0, 0, 1)
        LineGO1(AX, AY, 11, 14, 0)
        LeftRadianNew(AX(14), AY(14), R1, 0, 1, 4)
        AX(15) = AX(14) + R1 : AY(15) = AY(14) - R1
        AX(16) = AX(15) : AY(16) = AY(15) - (SW - R1 * 2)
        LineGO1(AX, AY, 15, 16, 0)
        LeftRadianNew(AX(16), AY(16), R1, 0, 2, 1)

        AX(17) = AX(16) - R1 : AY(17) = AY(16) - R1
        AX(18) = AX(17) - (h1 - R1) : AY(18) = AY(17)
        AX(19) = AX(18) - H2 : AY(19) = AY(18)
        AX(20) = AX(19) - (h3 - R1 * 2) : AY(20) = AY(19)
        LineGO1(AX, AY, 17, 20, 0)
        LeftRadianNew(AX(20), AY(20), R1, 0, 3, 1)

        AX(21) = AX(20) - R1 : AY(21) = AY(20) + R1
        AX(22) = AX(21) : AY(22) = AY(21) + (H4 - R1)
        AX(23) = AX(22) - h5 : AY(23) = AY(22)
        AX(24) = AX(23) : AY(24) = AY(23) - (H4 - R1)

        LineGO1(AX, AY, 21, 24, 0)
        LeftRadianNew(AX(24), AY(24), R1, 0, 2, 1)
        AX(25) = AX(24) - R1 : AY(25) = AY(24) - R1
        AX(26) = AX(25) - (h3 - R1 * 2) : AY(26) = AY(25)
        AX(27) = AX(26) - H2 : AY(27) = AY(26)
        AX(28) = AX(27) - (h1 - R1) : AY(28) = AY(27)
        LineGO1(AX, AY, 25, 28, 0)
        LeftRadianNew(AX(28), AY(28), R1, 0, 3, 1)

        AX(29) = AX(28) - R1 : AY(29) = AY(28) + R1
        AX(30) = AX(29) : AY(30) = AY(29) + (SW - R1 * 2)
        LineGO1(AX, AY, 29, 30, 0)
        ' The cross slots sit at x = AX(0) + h1 and AX(12); their y is set from the top edge and
        ' R2 above the bottom notch's inner edge.
        AX(31) = AX(0) + h1 : AY(31) = AY(3) - (H4 - R2 - H8) : 十字插孔(AX(31), AY(31))
        AX(32) = AX(12) : AY(32) = AY(31) : 十字插孔(AX(32), AY(32))
        AX(33) = AX(12) : AY(33) = AY(22) + R2 : 十字插孔(AX(33), AY(33))
        AX(34) = AX(0) + h1 : AY(34) = AY(33) : 十字插孔(AX(34), AY(34))
        ' The y value centres a span of H9 + 2 × R1 within SW: SW 100, H9 20 and R1 5 place it 35
        ' below AY(5).
        AX(35) = AX(7) : AY(35) = AY(5) - (SW - (H9 + R1 * 2)) / 2 : 小翅膀(AX(35), AY(35), 0)
        AX(36) = AX(10) : AY(36) = AY(35) : 小翅膀(AX(36), AY(36), 1)
        ' The hole is H8 wide and H9 + 2 × A_Size tall; SW 100, H9 20 and A_Size 5 give y = AY(1)
        ' - 35 - 30 + R1.
        AX(37) = AX(0) + (h1 - h3) : AY(37) = AY(1) - (SW - (H9 + A_Size * 2)) / 2 - (H9 + A_Size * 2) + R1 : 圓角方框(AX(37), AY(37), H8, H9 + A_Size * 2, 100).Name = "Dstr_圓角孔1"
        AX(38) = AX(13) + h3 : AY(38) = AY(37) : 圓角方框(AX(38), AY(38), H8, H9 + A_Size * 2, 100).Name = "Dstr_圓角孔2"
        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill : sX.Selected = True

        ' The name set here is what the selections below look up on the 尺寸台紙 layer.
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_圓角孔1"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_圓角孔2"))
        ' 兩個圓角孔併入刀線 (Dstr_BoxTM_Line), 才隨主片群組複製.
        Draw.ActiveSelection.Combine
        K_Line()
        ' This selection expects a shape named Dstr_Boxk_Line on that layer once K_Line has run.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"))

        Dim sp As Object
        sp = Draw.ActiveSelection.Group
        sp.Name = "Dstr_BoardGroup0"
    End Sub

End Class
End Namespace

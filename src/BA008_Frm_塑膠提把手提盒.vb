' Draws the cut and crease lines for a carry box with a plastic handle and tiles copies of it
' across one sheet. 計算A reads the form, turns millimetre entries into centimetres, and stores
' panel sizes, margins, sheet size and a rotate flag in form fields. 開始繪製 runs it first, sizes the
' page, then calls 塑膠提把手提盒 to draw a single copy. That copy is built from the Ax/Ay outline
' points, K線 and the part helpers, and is grouped as Dstr_BoxGroup. 拼版 or 拼版轉向 then duplicate that
' group by name, so the size fields and the group must both exist before tiling.
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Namespace DrawMarker
Public Class BA008_Frm_塑膠提把手提盒
    Dim InsertSize As Single
    Dim BX(30), BY(30) As Single
    Dim TbSize As Single
    ''' <summary>
    ''' Outline points of one box, filled by 塑膠提把手提盒 and read again by K線 to place the fold lines
    ''' between panels.
    ''' </summary>
    Dim Ax(35), Ay(35) As Single
    ''' <summary>
    ''' Walensize is a centimetre allowance picked by RadioButton1–4; flap, ear and tab widths are
    ''' cut back by it.
    ''' </summary>
    Dim ChiDE_Size, AX1, AX2, fx2, AY1, AY2, by2, DY2, DX1, DY1, fx1, fy1, I32, Walensize As Single '顯式大小
    Dim bex(30), bey(30), Gx1, Gy1, Gx2, Gy2, Dx2, Bx1, By1, Bx2, fy2, CX1, CY1, Wid_Size, Heig_Size As Single
    Dim Cx2 As Single, Cy2 As Single, MoveY As Single, MoveX As Single, Sizeix1, Sizeix2, Sizeiy1, sizeky1, sizekx1, SizekX2 As Single
    ''' <summary>
    ''' Crease endpoints copied from the helpers' shared Kline_X/Kline_Y; K線 draws them as pairs
    ''' (1,2), (5,6), (7,8) and (9,10), (11,12).
    ''' </summary>
    Dim KLineX(20), KLineY(20) As Single, iaa As Integer
    Dim PostSideSize, earsize, S_tanSize_H, S_tanSize_W As Single
    Dim ex1, ey1 As Single
    Dim leftEar_X1, leftEar_Y1, leftEar_X2, leftEar_Y2, ReftEar_X1, ReftEar_Y1, ReftEar_X2, ReftEar_Y2 As Single
    Dim Ex2, Ey2 As Single
    Dim fx1ay1, fx1ay2 As Single
    Dim Axa1, AyA1 As Single, Swx As Single
    Dim TaiBig_x1, TaiBig_y1, TaiBig_x2, TaiBig_y2 As Single
    Dim Gx1a, Gx2a, Gy1a, Gy2a As Single
    Dim locateX, locateY, Qy, Qx, TonMoveSize As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the tiled block is taller than wide; 開始繪製 then tiles with 拼版轉向 instead of
    ''' 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single = 0
    ''' <summary>
    ''' UseCommon_distance is the height two neighbouring rows share when every second row is turned
    ''' 180 degrees.
    ''' </summary>
    Dim UseCommon_distance, Paper_Gap, Grip_Size As Single
    Dim Model_W, Model_H As Integer
    Dim TomSize As Single, modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0 '總個數
    Dim TotalAre As Double = 0 '總面積
    Dim Lin1, Paper1, Lin2(230), Paper2(230) As Single
    ''' <summary>
    ''' Picks the preview image from the paste side and the bottom style; when neither paste box is
    ''' checked the current image stays.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        With PictureBox1
            If PastLeft_Check.Checked = True Then
                If RadioButton5.Checked = True Then
                    .Image = My.Resources.pic_塑膠提把左糊插底1
                Else
                    .Image = My.Resources.pic_塑膠提把左糊糊底1
                End If
            ElseIf PastRight_Check.Checked = True Then
                If RadioButton5.Checked = True Then
                    .Image = My.Resources.pic_塑膠提把右糊插底1
                Else
                    .Image = My.Resources.pic_塑膠提把右糊糊底2
                End If
            End If
        End With
    End Sub
    Public Overrides Sub 開始繪製()
        Try
            If OpenCorelDraw() = False Then Return '若開啟軟體失敗則 '判斷有無開啟CDR 若無則開啟
            WindowState = FormWindowState.Minimized
            ' isPicture is True here, so 計算A only refreshes the size fields and leaves tmpX, tmpY
            ' and the sheet-count labels untouched.
            Dim tmpX As Single = 0
            Dim tmpY As Single = 0
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), tmpX, tmpY, Lin1, Paper1, True)
            '設定新頁面大小
            SetNewPage()
            WindowState = FormWindowState.Minimized
            '設定紙張單位
            Draw.Unit = cdrCentimeter
            ' Wid_Size and Heig_Size already include the paper margins and the grip height, and
            ' are swapped when the layout is turned.
            DOC1.MasterPage.SetSize(Wid_Size, Heig_Size)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            ' The sizes are held in centimetres, so they are multiplied by 10 to show millimetres
            ' in the label.
            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm" & "  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            塑膠提把手提盒(Me)
            '開始拼版
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If
            全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Draws one box at the origin offset from MoveX/MoveY. The cut path collects into crv and is
    ''' copied into sX; the fold lines come from K線. Everything is then grouped as Dstr_BoxGroup for
    ''' the tiling routines.
    ''' </summary>
    Sub 塑膠提把手提盒(ByVal fm As Form)
        AX1 = -MoveX
        AY1 = -MoveY
        AX2 = AX1 + SL
        AY2 = AY1 + SH
        ' Ax starts from MoveY and Ay from MoveX, so the panel run lies along Ax. The four panels
        ' are SH, SW, SH, SW wide, plus the paste flap; with SH 25, SW 8 and a 1.5 flap that makes
        ' 67.5, which is SingModel_Wd.
        Ax(0) = -MoveY
        Ay(0) = -MoveX
        Ax(1) = Ax(0)
        Ay(1) = Ay(0) + SL
        Ax(8) = Ax(1) + SH
        Ay(8) = Ay(1)
        Ax(9) = Ax(8)
        Ay(9) = Ay(8)
        ' Points 10–13 and 20–24 outline the ears on the two SW panels: each ear is inset by
        ' Walensize, earsize long and SW − 2·Walensize wide.
        Ax(10) = Ax(9) + Walensize
        Ay(10) = Ay(8) - Walensize * 2
        Ax(11) = Ax(10)
        Ay(11) = Ay(10) + earsize
        Ax(12) = Ax(11) + SW - Walensize * 2
        Ay(12) = Ay(11)
        Ax(13) = Ax(12)
        Ay(13) = Ay(10)
        Ax(14) = Ax(13)
        Ay(14) = Ay(13)
        Ax(15) = Ax(8) + SW
        Ay(15) = Ay(10) + Walensize
        Ax(16) = Ax(15)
        Ay(16) = Ay(15) + SW - Walensize
        Ax(17) = Ax(16) + SH
        Ay(17) = Ay(16)
        Ax(18) = Ax(17)
        Ay(18) = Ay(15)
        Ax(19) = Ax(18)
        Ay(19) = Ay(18)
        Ax(20) = Ax(18) + Walensize
        Ay(20) = Ay(18) - Walensize
        Ax(21) = Ax(20)
        Ay(21) = Ay(20)
        Ax(22) = Ax(21)
        Ay(22) = Ay(21) + earsize
        Ax(23) = Ax(22) + SW - Walensize * 2
        Ay(23) = Ay(22)
        Ax(24) = Ax(23)
        Ay(24) = Ay(20)
        Ax(25) = Ax(24) + Walensize
        Ay(25) = Ay(24)
        Ax(26) = Ax(25)
        ' Points 26–29 return to the start edge Ay(0) at each panel boundary; K線 uses them as the
        ' lower ends of the vertical fold lines.
        Ay(26) = Ay(0)
        Ax(27) = Ax(18)
        Ay(27) = Ay(0)
        Ax(28) = Ax(15)
        Ay(28) = Ay(0)
        Ax(29) = Ax(8)
        Ay(29) = Ay(0)
        Bx1 = Ay(0)
        By1 = AY2
        Bx2 = Bx1 + SL - Walensize * 2
        by2 = By1 + SW
        leftEar_X1 = Bx2
        leftEar_Y1 = By1 + Walensize
        leftEar_X2 = Bx2 + earsize
        leftEar_Y2 = by2 - Walensize
        CX1 = Bx1
        CY1 = by2
        Cx2 = CX1 + SL - Walensize
        Cy2 = CY1 + SH
        DX1 = CX1
        DY1 = Cy2
        Dx2 = DX1 + SL - Walensize * 2
        DY2 = DY1 + SW
        ReftEar_X1 = Dx2
        ReftEar_Y1 = DY1 + Walensize
        ReftEar_X2 = Dx2 + earsize
        ReftEar_Y2 = DY2 - Walensize
        If PastRight_Check.Checked = True Then
            ex1 = DY2
            ey1 = Dx2
            Ex2 = ex1 + PostSideSize
            Ey2 = ey1 - 0.5
        Else
            ex1 = Ax(0)
            ey1 = AX2
            Ex2 = ex1 - PostSideSize
            Ey2 = ey1 - 0.5
        End If
        fx1 = Ay(0) + SL
        fy1 = Ax(0)
        fx2 = fx1 + SW
        fy2 = fy1 + SH
        fx1ay1 = fy1 + SH / 2 - 5
        fx1ay2 = fy1 + SH / 2 - 5 + 10
        ' With right pasting, the cut path starts with a plain edge from point 0 to 1. Otherwise
        ' it starts with a left paste flap of width PostSideSize, and 计算A has moved the origin by
        ' that width to leave room.
        If PastRight_Check.Checked = True Then
            crv = Draw.ActiveDocument.CreateCurve
            sX = Draw.ActiveLayer.CreateLineSegment(Ax(0), Ay(0), Ax(0), Ay(0))
            LineGO1(Ax, Ay, 0, 1, 0)
        Else
            crv = Draw.ActiveDocument.CreateCurve
            sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
            PastSide(Ax(1), Ay(1), SL, PostSideSize, "L")
        End If

        ' Draws the top edge of the first SW panel with the handle tongue. It then writes the
        ' tongue's two base points into Kline_X/Kline_Y, and they are copied out at once because
        ' later helpers reuse those slots.
        Tongsa(fx1, fy1, SL, SH, Walensize)
        KLineX(1) = Kline_X(1)
        KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2)
        KLineY(2) = Kline_Y(2)
        插孔(fy1 + (SH - S_tanSize_W) / 2, fx1 + (SW - Walensize), S_tanSize_W, Walensize * 2, 1, "InsterHole")

        LineGO1(Ax, Ay, 8, 15, 0)

        Axa1 = fy1
        AyA1 = fx2
        Swx = SW / 2
        LineGO1(Ax, Ay, 15, 18, 0)
        LineGO1(Ax, Ay, 18, 25, 0)
        If PastRight_Check.Checked = True Then
            PastSide(Ax(25), Ay(25), SL - Walensize * 2, PostSideSize, "R")
        Else
            LineGO1(Ax, Ay, 25, 26, 0)
        End If

        Gx1 = Cx2
        Gy1 = CY1
        Gx2 = Cx2 + SW - Walensize
        Gy2 = CY1 + SH
        ' Places the second SW panel's blocks at offset 0 and at TbSize − 1 from a centred start,
        ' named Dstr_TaiBig1 and Dstr_TaiBig2 for the grouping selection.
        For i As Integer = 1 To 2
            If i = 1 Then
                iaa = 0
            Else
                iaa = TbSize - 1
            End If
            TaiBig_x1 = Gx1 + (SW - 2) / 2
            TaiBig_y1 = iaa + Gy1 + (SH - TbSize) / 2
            TaiBig_x2 = TaiBig_x1 + 2
            TaiBig_y2 = TaiBig_y1 + 1
            If i = 1 Then
                方塊(TaiBig_y1, TaiBig_x1, TaiBig_y2, TaiBig_x2, 0)
            Else
                方塊(TaiBig_y1, TaiBig_x1, TaiBig_y2, TaiBig_x2, 0)
            End If
            S1.Name = "Dstr_TaiBig" & i
        Next
        Axa1 = Gy1
        AyA1 = Gx2
        Swx = SW / 2
        Gx1a = fy1 + SH / 2 - 5
        Gy1a = fx1 + SW - 0.2
        Gx2a = Gx1a
        Gy2a = Gy1a + 1

        ' The handle tab is centred on the third panel, half of SH beyond Ax(15); its four crease
        ' points are then read as KLineX 5–8.
        locateX = Ax(15) + SH / 2
        locateY = Ay(15)
        零件.提把舌扣(locateX, locateY, S_tanSize_W, S_tanSize_H, 10, 2, Walensize)

        KLineX(5) = Kline_X(1)
        KLineY(5) = Kline_Y(1)
        KLineX(6) = Kline_X(2)
        KLineY(6) = Kline_Y(2)
        KLineX(7) = Kline_X(3)
        KLineY(7) = Kline_Y(3)
        KLineX(8) = Kline_X(4)
        KLineY(8) = Kline_Y(4)
        Qy = Ax(0)
        Qx = Ay(0)
        ' Bottom style: RadioButton5 draws the inserted bottom. The other branch draws the glued
        ' bottom and is the only one that fills KLineX 9–12.
        If RadioButton5.Checked = True Then
            InsertdowA(Ax(0), Ay(0), 0, SL, SW, SH, Walensize)
        Else
            Sdicdown(Qy, Qx, 0, SL, SW, SH, Walensize, Me)
            KLineX(9) = Kline_X(1)
            KLineY(9) = Kline_Y(1)
            KLineX(10) = Kline_X(2)
            KLineY(10) = Kline_Y(2)
            KLineX(11) = Kline_X(3)
            KLineY(11) = Kline_Y(3)
            KLineX(12) = Kline_X(4)
            KLineY(12) = Kline_Y(4)
        End If
        ' The cut path must be copied into sX before K線 runs, because K線 starts a new crv and
        ' would replace it.
        sX.Curve.CopyAssign(crv)
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)
        K線()
        ' The group is built from shapes found by name, so every part routine has to keep these
        ' exact names; 拼版 and 拼版轉向 duplicate Dstr_BoxGroup.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("InsterHole"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_TaiBig0"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_TaiBig1"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_TaiBig2"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub
    ''' <summary>
    ''' Tiles Model_W columns by Model_H rows. Every copy is duplicated from the original
    ''' Dstr_BoxGroup and moved by running offsets, while the original stays as column 1, row 1.
    ''' </summary>
    Sub 拼版()
        Dim kty As Integer
        Dim Move_x As Single = 0
        Dim Move_y As Single = 0
        For i As Integer = 1 To Model_W
            If i = 1 And kty = 1 Then
                Move_x = 0
            Else
                If i = 1 Then
                    Move_x = 0
                Else
                    Move_x = Move_x + SingModel_Wd + Gap_W
                End If
            End If
            Move_y = 0 '應該不用累加
            For kty = 1 To Model_H
                If kty = 1 Then
                    If i > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & i
                        S1.Move(Move_x, Move_y)
                    End If
                Else
                    ' Even rows are turned 180 degrees and pulled back by UseCommon_distance so
                    ' they nest with the row below. With height 33.9 and no gap, the rows sit at
                    ' 0, 31.8, 65.7 and 97.5.
                    If kty Mod 2 = 1 Then
                        Move_y = Move_y + singModel_Hd + Gap_H
                    Else
                        Move_y = Move_y + singModel_Hd + Gap_H - UseCommon_distance
                    End If
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & i
                    If kty Mod 2 <> 1 Then
                        S1.Rotate(180.0)
                    End If
                    S1.Move(Move_x, Move_y)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Layout for a block taller than wide. The original is turned −90 degrees and shifted by half
    ''' the height–width difference, then rows advance along x and columns along y, matching the
    ''' sizes 計算A swapped.
    ''' </summary>
    Sub 拼版轉向()
        Dim kty As Integer
        Dim Move_x As Single = 0
        Dim Move_y As Single = 0

        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For kty = 1 To Model_H
            If kty = 1 Then
                Move_x = 0
            Else
                If kty Mod 2 = 0 Then
                    ' Same nesting as 拼版 but along x: even rows are turned 180 degrees and advance
                    ' by the height minus UseCommon_distance.
                    Move_x = Move_x + singModel_Hd - UseCommon_distance + Gap_H
                Else
                    Move_x = Move_x + singModel_Hd + Gap_H
                End If
            End If
            If kty = 1 Then
                Move_y = 0
            End If

            Move_y = 0 '應該不用累加
            For i As Integer = 1 To Model_W
                If kty = 1 Then
                    If i <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & kty
                        Move_y = Move_y + SingModel_Wd + Gap_W
                        S1.Move(Move_x, Move_y)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    If kty Mod 2 = 0 Then
                        S1.Rotate(180)
                    End If
                    S1.Name = "Dstr_BoxGroup" & kty
                    If i > 1 Then
                        Move_y = Move_y + SingModel_Wd + Gap_W
                    End If
                    S1.Move(Move_x, Move_y)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Draws the panel edge as two polylines, 1–4 and 5–8, leaving a gap from tx(3) to ty(3) for
    ''' TON2's tongue. The width comes from the form's SW field, not from the SL argument.
    ''' </summary>
    Sub Tongsa(ByVal x As Single, ByVal y As Single, ByVal SL As Single, ByVal SH As Single, ByVal Walensize As Single) '繪製實體銷        
        Dim tx(10), ty(10) As Single
        Dim px(15), Py(15) As Single
        tx(1) = x
        ty(1) = y
        tx(2) = tx(1) + SW
        ty(2) = ty(1) + SH
        ' The gap is 10 long and centred on the SH span: with SH 25 it runs from 7.5 to 17.5
        ' beyond the start.
        tx(3) = ty(1) + SH / 2 - 5
        ty(3) = ty(1) + SH / 2 - 5 + 10
        px(1) = ty(1)
        Py(1) = tx(1)
        px(2) = px(1)
        Py(2) = tx(2)
        px(3) = tx(3) - Walensize
        Py(3) = tx(2)
        px(4) = tx(3)
        Py(4) = tx(2) - Walensize


        px(5) = ty(3)
        Py(5) = tx(2) - Walensize


        px(6) = ty(3) + Walensize
        Py(6) = tx(2)


        px(7) = ty(2)
        Py(7) = tx(2)


        px(8) = ty(2)
        Py(8) = tx(1)
        LineGO1(px, Py, 1, 4, 0)
        LineGO1(px, Py, 5, 8, 0)
        ' TON2 starts at the gap's left end, and its 1 + 8 + 1 width closes the 10-long gap
        ' exactly.
        TON2(px(4), Py(4), SL, SH, Walensize)
        Kline_X(1) = px(4)
        Kline_Y(1) = Py(4)
        Kline_X(2) = px(5)
        Kline_Y(2) = Py(5)
        Dim TaiBig_x1, TaiBig_y1, TaiBig_x2, TaiBig_y2 As Single
        ' A centred block 2 wide by TbSize long; with SW 8, SH 25 and TbSize 10 it is inset 3 and
        ' 7.5. It is named Dstr_TaiBig0.
        TaiBig_x1 = tx(1) + (SW - 2) / 2
        TaiBig_y1 = ty(1) + (SH - TbSize) / 2
        TaiBig_x2 = TaiBig_x1 + 2
        TaiBig_y2 = TaiBig_y1 + TbSize
        px(10) = TaiBig_x1
        Py(10) = TaiBig_y1
        px(11) = TaiBig_x2
        Py(11) = TaiBig_y2
        方塊(TaiBig_y1, TaiBig_x1, TaiBig_y2, TaiBig_x2, 0)
        S1.Name = "Dstr_TaiBig0"

    End Sub
    ''' <summary>
    ''' Collects the fold lines into a new curve named Dstr_Boxk_Line. It draws panel boundaries
    ''' from the Ax/Ay points, the handle crease split around the 10-long handle opening, and the
    ''' crease pairs copied into KLineX/KLineY.
    ''' </summary>
    Sub K線()
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(BX(1), BY(1), BX(1), BY(1))
        BX(1) = Ax(1)
        BY(1) = Ay(1)
        BX(2) = Ax(8)
        BY(2) = Ay(8)
        LineGO1(BX, BY, 1, 2, 1)

        BX(3) = Ax(10)
        BY(3) = Ay(10)

        BX(4) = Ax(13)
        BY(4) = Ay(13)
        LineGO1(BX, BY, 3, 4, 1)


        BX(5) = Ax(15)
        BY(5) = Ay(15)
        ' The fold along Ax(15) breaks for 10 centred on SH, where the handle opening lies.
        BX(6) = BX(5) + (SH - 10) / 2
        BY(6) = BY(5)

        LineGO1(BX, BY, 5, 6, 1)


        BX(7) = BX(6) + 10
        BY(7) = BY(5)

        BX(8) = Ax(18)
        BY(8) = Ay(18)
        LineGO1(BX, BY, 7, 8, 1)
        BX(9) = Ax(21)
        BY(9) = Ay(21)


        BX(10) = Ax(24)
        BY(10) = Ay(24)
        LineGO1(BX, BY, 9, 10, 1)


        BX(11) = Ax(0)
        BY(11) = Ay(0)

        BX(12) = Ax(29)
        BY(12) = Ay(29)
        LineGO1(BX, BY, 11, 12, 1)

        BX(13) = Ax(29)
        BY(13) = Ay(29)
        BX(14) = Ax(28)
        BY(14) = Ay(28)

        LineGO1(BX, BY, 13, 14, 1)

        BX(15) = Ax(28)
        BY(15) = Ay(28)
        BX(16) = Ax(27)
        BY(16) = Ay(27)

        LineGO1(BX, BY, 15, 16, 1)

        BX(17) = Ax(27)
        BY(17) = Ay(27)
        BX(18) = Ax(26)
        BY(18) = Ay(26)
        LineGO1(BX, BY, 17, 18, 1)

        LineGO1(KLineX, KLineY, 1, 2, 1)

        LineGO1(KLineX, KLineY, 5, 6, 1)
        LineGO1(KLineX, KLineY, 7, 8, 1)
        ' Pairs 9–12 hold values only after the glued-bottom branch has called Sdicdown.
        If RadioButton6.Checked = True Then
            LineGO1(KLineX, KLineY, 9, 10, 1)
            LineGO1(KLineX, KLineY, 11, 12, 1)
        End If

        BX(19) = Ax(8)
        BY(19) = Ay(8)
        BX(20) = Ax(29)
        BY(20) = Ay(29)
        LineGO1(BX, BY, 19, 20, 1)

        BX(21) = Ax(15)
        BY(21) = Ay(15)
        BX(22) = Ax(28)
        BY(22) = Ay(28)
        LineGO1(BX, BY, 21, 22, 1)

        BX(23) = Ax(18)
        BY(23) = Ay(18)
        BX(24) = Ax(27)
        BY(24) = Ay(27)
        LineGO1(BX, BY, 23, 24, 1)

        ' The fold beside the paste flap is at the last panel's end for right pasting, and at the
        ' first edge otherwise.
        If PastRight_Check.Checked = True Then
            BX(25) = Ax(25)
            BY(25) = Ay(25)
            BX(26) = Ax(26)
            BY(26) = Ay(26)
        Else
            BX(25) = Ax(1)
            BY(25) = Ay(1)
            BX(26) = Ax(0)
            BY(26) = Ay(0)
        End If
        LineGO1(BX, BY, 25, 26, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)
    End Sub
    ''' <summary>
    ''' Draws the handle tongue from (x, y): up 1, a radius-1 corner, a straight run of 10 − 2, a
    ''' second corner, then back down to y, for a total width of 10.
    ''' </summary>
    Sub TON2(ByVal x As Single, ByVal y As Single, ByVal SL As Single, ByVal SH As Single, ByVal Walensize As Single)
        Dim tx(30), ty(30) As Single
        Dim RadX, RadY, RadSize As Single
        tx(1) = x
        ty(1) = y
        tx(2) = tx(1)
        ty(2) = ty(1) + 1
        LineGO1(tx, ty, 1, 2, 0)
        tx(3) = tx(2)
        ty(3) = ty(2)
        RadSize = 1
        LeftRadianNew(tx(3), ty(3), RadSize, 0, 0, 0)
        tx(5) = tx(3) + 1
        ty(5) = ty(3) + RadSize
        tx(6) = tx(5) + 10 - 2
        ty(6) = ty(5)
        LineGO1(tx, ty, 5, 6, 0)
        RadX = tx(6)
        RadY = ty(6)
        RadSize = 1
        LeftRadianNew(RadX, RadY, RadSize, 0, 1, 1)
        tx(10) = tx(6) + 1
        ty(10) = ty(6) - 1
        tx(11) = tx(10)
        ty(11) = ty(1)
        LineGO1(tx, ty, 10, 11, 0)
    End Sub
    ''' <summary>
    ''' Turns the form entries into centimetre sizes and stores them in fields for drawing and
    ''' tiling. It returns copies per sheet, Model_W × Model_H. When isPicture is False it also
    ''' writes the sheet size in the print unit and the sheet counts.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        ' Returns 0 and changes nothing until the Load handler has set InitFlage.
        If InitFlage = False Then Exit Function
        TbSize = 10
        If Me.TongBuckChkBox.Checked = True Then
            S_tanSize_H = Val(TxtTonWd.Text) / 10
            S_tanSize_W = Val(TxtTonHd.Text) / 10
        Else
            S_tanSize_H = 3
            S_tanSize_W = 4
        End If
        If Me.RadioButton1.Checked = True Then
            Walensize = 0.1
        ElseIf RadioButton2.Checked = True Then
            Walensize = 0.2
        ElseIf Me.RadioButton3.Checked = True Then
            Walensize = 0.3
        ElseIf Me.RadioButton4.Checked = True Then
            Walensize = Val(TxtUserDefPaperDep.Text) / 10
        End If
        ' Entries are millimetres; dividing by 10 gives the centimetre unit the document is drawn
        ' in.
        SL = Val(txt_SizeHieght.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeRL.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' Grip_Size is brought to centimetres from the print unit; for any other unit it keeps its
        ' previous value.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select

        Model_W = Model_W1
        Model_H = Model_H1
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10          '生產量
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        '橡皮圈插孔大小 直徑寬度高
        If SH > 15 Then
            InsertSize = 3
        ElseIf SH <= 15 And SH > 2 Then
            InsertSize = 2
        Else
            InsertSize = SH - 0.2
        End If
        ' The ear is SW − Walensize, capped at half of SL less Walensize. With SW 8, SL 18 and
        ' Walensize 0.2 it stays 7.8, below the 8.8 cap.
        earsize = SW - Walensize
        If earsize > SL / 2 - Walensize Then
            earsize = SL / 2 - Walensize
        End If
        ' Paste flap width from SW: 1 below 2, 1.5 from 3 up to 11, otherwise 2 (SW 8 gives 1.5).
        If SW >= 3 And SW < 11 Then
            PostSideSize = 1.5
        ElseIf SW < 2 Then
            PostSideSize = 1
        Else
            PostSideSize = 2
        End If
        Dim Ta, tB, tC, Td As Single
        ' Bottom depth TomSize. Example with SW 8: Ta 5.32, tB 2, Td 6. The inserted bottom takes
        ' the larger of Ta and Td (6); the glued bottom takes Ta (5.32).
        Ta = Int(SW / 3 * 100) / 100 * 2
        tB = Int(SW / 4 * 100) / 100
        If tB > SL / 2 Then
            tB = SL / 2
        End If
        tC = Int(SW / 2 * 100) / 100
        Td = SW / 2 + tB
        If RadioButton5.Checked = True Then
            If Ta > Td Then
                TomSize = Ta
            Else
                TomSize = Td
            End If
        Else
            TomSize = Ta
        End If
        UseCommon_distance = 2.1
        ' One copy is 67.5 wide for SH 25, SW 8 and a 1.5 flap. With SL 18 and TomSize 6 it is 6 +
        ' 18 + 8 + 2 − 0.1 = 33.9 high.
        SingModel_Wd = (SH + SW) * 2 + PostSideSize
        singModel_Hd = TomSize + SL + SW + 2 - 0.1
        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        ' UseCommon_distance is taken off once per pair of rows. With 3 rows and no gaps the
        ' height is 3 × 33.9 − 2.1 = 99.6.
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2)
        ' 99.6 exceeds a width of 67.5, so the sizes are swapped and TurnTo_Flage makes 開始繪製 tile
        ' with 拼版轉向.
        If Heig_Size > Wid_Size Then
            Dim tmp As Single
            tmp = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = tmp
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' Origin offsets: room for the bottom flaps (TomSize) and the paper margin, plus the left
        ' paste flap when pasting left.
        If PastLeft_Check.Checked = True Then
            MoveY = -PostSideSize - Paper_Gap
        Else
            MoveY = -Paper_Gap
        End If
        MoveX = -(TomSize + Paper_Gap)
        Wid_Size = Wid_Size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap + 0.5
        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then '吊手撕裂
            Heig_Size = Heig_Size - 0.5
        End If
        If isPicture = False Then
            pmw = Wid_Size
            pmh = Heig_Size
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_Size
                    pmh = Heig_Size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_Size, 3)
                    pmh = 公分轉英吋(Heig_Size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
            End Select
            Dim iLin As Double
            ' Sheets needed = order quantity / copies per sheet, rounded up. Example: 1000/6 =
            ' 166.7, which becomes 167.
            iLin = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If iLin * 10 Mod 10 <> 0 Then
                iLin = iLin - (iLin * 10 Mod 10) / 10 + 1
            End If
            ' Sheets are split into whole groups of 500 and a remainder; for example, 1167 sheets
            ' gives labLin 2 and LabPaper 167.
            LabPaper.Text = Int((iLin) Mod 500)
            If iLin >= 500 Then
                labLin.Text = (iLin - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text) : PAPER1 = Val(LabPaper.Text)
        End If
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Sets the title and default sizes in millimetres, shows only the bottom style that matches
    ''' SoftTitle, and sets InitFlage so that 計算A will run. 分析 comes last.
    ''' </summary>
    Private Sub BA008_Frm塑膠提把手提盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        GroupBoxEarStyle.Visible = False
        txt_SizeRL.Text = 250
        txt_SizeDep.Text = 80
        txt_SizeHieght.Text = 180
        Select Case SoftTitle
            Case My.Resources.手提盒塑膠提把插底型
                RadioButton5.Checked = True
                RadioButton5.Visible = True
                RadioButton6.Visible = False
            Case My.Resources.手提盒塑膠提把糊底型
                RadioButton6.Checked = True
                RadioButton5.Visible = False
                RadioButton6.Visible = True
        End Select
        Select Case SoftFunction

            Case 4 ' 全版
            Case 3 ' 標準
                RadioButton6.Visible = False
            Case 2 ' 體驗版
                RadioButton6.Visible = False
            Case 1 ' 單機版
            ' Mode 0 shows the expiry message and ends the program.
            Case 0 ' 試用
                MsgBox("體驗版到期")
                End
        End Select
        InitFlage = True

        分析()
    End Sub
End Class
End Namespace

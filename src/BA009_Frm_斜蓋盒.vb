' Computes a box die line from the form's millimetre inputs, draws it in CorelDraw, and tiles
' copies of it across one sheet. 計算A fills the shared size fields, the sheet size, the start
' offset and the turn flag. 開始繪製 then calls 插底糊底盒斜蓋盒, which sets the Ax/Ay point table through
' 座標值, draws the outline, adds the crease lines through k線, and groups both as "Dstr_BoxGroup". 拼版
' or 拼版轉向 duplicates that named group, so the group must exist first, and every step reads fields
' that 計算A must have set beforehand.
Namespace DrawMarker
Public Class BA009_Frm_斜蓋盒
    Inherits DrawMakerFrmBas1
    ''' <summary>
    ''' Body sizes are held in centimetres: 計算A divides the millimetre text by 10, so the default
    ''' 120 becomes 12.
    ''' </summary>
    Dim SL As Single           '長
    Dim SW As Single           '寬
    Dim SH As Single           '高
    Dim TonWd As Single        '上蓋寬
    Dim TonHe As Single        '上蓋高
    Dim A_Size As Single
    Dim Yb As Single
    Dim InsertSize As Single
    Dim EarSize As Single
    ''' <summary>
    ''' Final page size: 計算A swaps the two when the tiled height exceeds the width, then adds
    ''' margins and the grip allowance.
    ''' </summary>
    Dim Wid_Size As Single     '裁切大小
    Dim Heig_Size As Single
    ''' <summary>
    ''' These place point 0: Ax(0) = -MoveY = InsertSize + Paper_Gap, which leaves room for the glue
    ''' flap drawn to its left, and Ay(0) = MoveX = TomSize + SH + Paper_Gap.
    ''' </summary>
    Dim MoveY As Single        '裁向座標
    Dim MoveX As Single
    '=======頂線陣列=========
    Dim Ax(100) As Single
    ''' <summary>
    ''' Outline corner points set by 座標值; only some indices are assigned, and helpers receive index
    ''' ranges or single points from them.
    ''' </summary>
    Dim Ay(100) As Single
    Dim Bx(100) As Single
    Dim By(100) As Single
    ''' <summary>
    ''' Filled in pairs by k線, each pair being one crease segment.
    ''' </summary>
    Dim Cx(50) As Single
    Dim Cy(50) As Single
    Dim tt As Single
    Dim Dx(50) As Single
    Dim Dy(50) As Single
    Dim kx1 As Single
    Dim ky1 As Single
    Dim kx2 As Single
    Dim Startindex As Boolean
    Dim SW2 As Single
    Dim eW As Single = 1
    Dim Sb As Single
    Dim Kline_X1 As Single
    Dim Kline_Y1 As Single
    Dim Kline_X2 As Single
    Dim Kline_Y2 As Single
    ''' <summary>
    ''' Crease endpoints copied out of Kline_X/Kline_Y: slots 1–2 come after the lid call, and slots
    ''' 3–6 after the glued-bottom call.
    ''' </summary>
    Dim KLineX(10) As Single
    Dim KLineY(10) As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single
    Dim Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' True when the stacked height exceeded the width; it selects 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single = 0
    ''' <summary>
    ''' Overlap between a row and the 180°-rotated row next to it; both fields evaluate to Sb +
    ''' InsertSize - EarSize.
    ''' </summary>
    Dim UseCommon_distance As Single
    Dim UseCommon_distance2 As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W As Integer
    Dim Model_H As Integer
    Dim TomSize As Single
    Dim modl As Integer
    Dim ModpW(230) As Single
    Dim ModpH(230) As Single
    Dim Modw(230) As Integer
    Dim ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim Lin1Value As Single
    Dim Paper1Value As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single
    ''' <summary>
    ''' Shows the reference drawing for the insert-bottom variant when RadioButton5 is checked,
    ''' otherwise the glued-bottom one.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        If RadioButton5.Checked = True Then
            PictureBox1.Image = My.Resources.斜邊蓋盒插底左糊平面圖
        Else
            PictureBox1.Image = My.Resources.斜邊蓋盒糊底左糊平面圖
        End If
    End Sub

    Public Overrides Sub 開始繪製()
        Dim pMw As Single = 0
        Dim pMh As Single = 0
        Try

            ' Drawing stops without a message if CorelDraw cannot be opened.
            If Not OpenCorelDraw() Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            ' With isPicture True, only the size fields are refreshed; pMw, pMh and the
            ' sheet-count labels are left untouched.
            Call 計算A(Val(labModel_W.Text), Val(labModel_H.Text), pMw, pMh, Lin1Value, Paper1Value, True)
            SetNewPage()
            DOC1.MasterPage.SetSize(Wid_Size, Heig_Size)
            ' The caption multiplies by 10 again so the box size is shown in millimetres.
            UsersName(0, -Heig_Size / 2 + 0.5, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm")
            Call 插底糊底盒斜蓋盒()

            ' The base group must already exist here, because both layout routines duplicate it by
            ' name.
            If TurnTo_Flage Then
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
    ''' Lays out Model_W columns by Model_H rows, placing each copy by offset from the original
    ''' group. Columns advance by SingModel_Wd + Gap_W. In each column, even rows are rotated 180°
    ''' and pulled back by UseCommon_distance so they nest into the row below; odd rows advance by
    ''' the full height plus gap.
    ''' </summary>
    Sub 拼版()

        Dim mm, i As Integer
        Dim lngX As Single = 0
        Dim lngY As Single = 0

        For i = 1 To Model_W

            If i = 1 And mm = 1 Then
                lngX = 0
            ElseIf i = 1 Then
                lngX = 0
            Else
                lngX = lngX + SingModel_Wd + Gap_W
            End If

            lngY = 0
            If i Mod 2 <> 0 Then


            End If

            For mm = 1 To Model_H
                If mm = 1 Then
                    If i > 1 Then
                        ' The first row of column 1 is the original group itself, so copies are
                        ' made only for later columns.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & i
                        S1.Move(lngX, lngY)
                    End If
                Else
                    ' Example with three rows: row 2 sits at Hd + Gap_H - overlap and row 3 at
                    ' 2·Hd + 2·Gap_H - overlap, which matches the single overlap subtracted in
                    ' 計算A.
                    If mm Mod 2 = 0 Then
                        lngY = lngY + singModel_Hd + Gap_H - UseCommon_distance
                    Else

                        If RadioButton5.Checked Then
                            If mm Mod 2 = 0 Then
                                lngY = lngY + singModel_Hd + Gap_H - UseCommon_distance2
                            Else
                                lngY = lngY + singModel_Hd + Gap_H
                            End If
                        Else
                            lngY = lngY + singModel_Hd + Gap_H
                        End If

                    End If
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    S1.Name = "Dstr_BoxGroup" & i
                    ' Even rows are turned over so their facing edges can share space.
                    If mm Mod 2 <> 1 Then
                        S1.Rotate(180.0)
                    End If
                    S1.Move(lngX, lngY)
                End If

            Next
        Next

    End Sub
    ''' <summary>
    ''' Turned layout used when the sheet was swapped. The original group is rotated by -90°, then
    ''' rows step along X and columns step along Y, with even rows rotated 180°.
    ''' </summary>
    Sub 拼版轉向()

        Dim mm, i As Integer
        Dim lngX As Single = 0
        Dim lngY As Single = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' Shifts the rotated group by half the height–width difference on each axis, so the
        ' rotated copy sits where the unrotated one started.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For mm = 1 To Model_H
            If mm = 1 Then
                lngY = 0
            ElseIf mm Mod 2 = 0 Then '偶數
                lngY = lngY + singModel_Hd - UseCommon_distance2 + Gap_H
            Else
                If RadioButton5.Checked Then
                    lngY = lngY + singModel_Hd + Gap_H
                Else
                    lngY = lngY + singModel_Hd + Gap_H
                End If
            End If

            If mm = 1 Then
                lngX = 0
            End If

            lngX = 0

            For i = 1 To Model_W
                If mm = 1 Then
                    If i <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & mm
                        lngX = lngX + SingModel_Wd + Gap_W
                        ' The axes swap roles here: the row offset lngY is passed as X, and the
                        ' column offset lngX as Y.
                        S1.Move(lngY, lngX)
                    End If

                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    If mm Mod 2 = 0 Then
                        S1.Rotate(180)
                    End If
                    S1.Name = "Dstr_BoxGroup" & mm
                    If i > 1 Then
                        lngX = lngX + SingModel_Wd + Gap_W
                    End If
                    S1.Move(lngY, lngX)
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Builds one die: the outline curve from points and helper calls, then the creases, then
    ''' groups them. The named shapes "Dstr_BoxTM_Line" and "Dstr_Boxk_Line" must both exist for the
    ''' selection below to find them.
    ''' </summary>
    Sub 插底糊底盒斜蓋盒()
        Call 座標值()
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
        crv = Draw.ActiveDocument.CreateCurve
        ' Zero-length placeholder shape; its geometry is later replaced by the curve gathered in
        ' crv.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(0), Ay(0), Ax(0), Ay(0))
        LineGO1(Ax, Ay, 0, 1, 0)
        Call BoxEarNew1(Ax(1), Ay(1), EarSize, SW2, A_Size, B_Size, 1, 0) '正
        LineGO1(Ax, Ay, 8, 10, 0)
        LineGO1(Ax, Ay, 11, 12, 0)
        Call UP_lid1(Ax(12), Ay(12), SL, SW2, InsertSize, TonWd, 0, Kline_X, Kline_Y)
        ' The lid's crease ends are saved before the glued-bottom branch reads Kline_X(1)–(4)
        ' again.
        KLineX(1) = Kline_X(1)
        KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2)
        KLineY(2) = Kline_Y(2)
        LineGO1(Ax, Ay, 19, 20, 0)
        LineGO1(Ax, Ay, 21, 23, 0)
        Call BoxEarNew1(Ax(23), Ay(23), EarSize, SW2, A_Size, B_Size, 6, 0)
        LineGO1(Ax, Ay, 30, 31, 0)
        ' RadioButton5 draws the insert bottom; otherwise the glued bottom is drawn and four more
        ' crease ends are kept.
        If RadioButton5.Checked = True Then
            Call InsertdowA(Ax(39), Ay(39), 0, SH, SW, SL, B_Size)
        Else
            Call Sdicdown(Ax(39), Ay(39), 0, SH, SW, SL, A_Size, Me)

            KLineX(3) = Kline_X(1)
            KLineY(3) = Kline_Y(1)
            KLineX(4) = Kline_X(2)
            KLineY(4) = Kline_Y(2)
            KLineX(5) = Kline_X(3)
            KLineY(5) = Kline_Y(3)
            KLineX(6) = Kline_X(4)
            KLineY(6) = Kline_Y(4)
        End If
        Call PastSide(Ax(0), Ay(0), SH, InsertSize, "L")
        ' Copies the accumulated outline path into the placeholder shape, which gives it its final
        ' shape.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)
        Call k線()
        ' Selects the crease shape and the outline shape by name, then groups them into the unit
        ' that the layout routines duplicate.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"

        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate

    End Sub

    ''' <summary>
    ''' Computes the outline corner points in centimetres from point 0. Along the top edge, the
    ''' panels run SL, SW, SL, SW; with the defaults SL=12 and SW=8.6, points 1, 10, 21 and 30 lie
    ''' 12, 20.6, 32.6 and 41.2 to the right of point 0. Points 31–39 are SH lower.
    ''' </summary>
    Sub 座標值()
        Ax(0) = -MoveY
        Ay(0) = MoveX
        Ax(1) = Ax(0) + SL
        Ay(1) = Ay(0)
        Ax(2) = Ax(1) + A_Size
        Ay(2) = Ay(1) - B_Size / 2

        Ax(8) = Ax(1) + SW2
        Ay(8) = Ay(1)
        Ax(7) = Ax(8) - B_Size
        Ay(7) = Ay(8) - B_Size / 2
        Ax(9) = Ax(7) + eW
        Ay(9) = Ay(7) + eW

        Ax(10) = Ax(1) + SW
        Ay(10) = Ay(1)
        Ax(11) = Ax(10)
        Ay(11) = Ay(10) - SW2
        Ax(12) = Ax(11)
        ' Sb is the diagonal of an SW2-by-SW2 square, so point 12 rises Sb above point 11, which
        ' lies SW2 below the top edge.
        Ay(12) = Ay(11) + Sb
        Ax(13) = Ax(11)
        Ay(13) = Ay(11) + Sb + SW2

        Ax(18) = Ax(13) + SL
        Ay(18) = Ay(13)
        Ax(19) = Ax(12) + SL
        Ay(19) = Ay(12)
        Ax(20) = Ax(11) + SL
        Ay(20) = Ay(11)
        Ax(21) = Ax(10) + SL
        Ay(21) = Ay(10)

        Ax(23) = Ax(21) + SW2
        Ay(23) = Ay(21)
        Ax(24) = Ax(23) + B_Size
        Ay(24) = Ay(23) - B_Size / 2
        Ax(22) = Ax(23) - 1
        Ay(22) = Ay(23) + 1

        Ax(30) = Ax(21) + SW
        Ay(30) = Ay(21)
        Ax(29) = Ax(30) - A_Size
        Ay(29) = Ay(30) - B_Size / 2
        Ax(31) = Ax(30)
        Ay(31) = Ay(30) - SH
        Ax(32) = Ax(31) - A_Size
        Ay(32) = Ay(31)
        Ax(34) = Ax(21)
        Ay(34) = Ay(21) - SH
        Ax(33) = Ax(34) + B_Size
        Ay(33) = Ay(34)

        Ax(35) = Ax(10)
        Ay(35) = Ay(10) - SH
        Ax(36) = Ax(35) - B_Size
        Ay(36) = Ay(35)

        Ax(38) = Ax(1)
        Ay(38) = Ay(1) - SH
        Ax(37) = Ax(38) + A_Size
        Ay(37) = Ay(38)

        Ax(39) = Ax(0)
        Ay(39) = Ay(0) - SH

        Ax(40) = Ax(0)
        Ay(40) = Ay(0) - SH
        ' Points 40–43 outline the glue flap, which is InsertSize wide and lies to the left of
        ' point 0, matching the InsertSize term in SingModel_Wd.
        Ax(41) = Ax(40) - InsertSize
        Ay(41) = Ay(40) + InsertSize

        Ax(42) = Ax(0) - InsertSize
        Ay(42) = Ay(0) - InsertSize
        Ax(43) = Ax(0)
        Ay(43) = Ay(0)
    End Sub

    ''' <summary>
    ''' Collects every crease segment into one curve named "Dstr_Boxk_Line", given outline colour 1.
    ''' Each Cx/Cy pair joins two Ax/Ay points: the panel folds along the top, the fold lines along
    ''' the bottom, and the vertical folds at points 0, 1, 11 and 20.
    ''' </summary>
    Sub k線()

        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Cx(1), Cy(1), Cx(1), Cy(1))

        Cx(1) = Ax(2) : Cy(1) = Ay(2)

        Cx(2) = Ax(7) : Cy(2) = Ay(7)

        LineGO1(Cx, Cy, 1, 2, 1)

        Cx(3) = Ax(8) : Cy(3) = Ay(8)
        Cx(4) = Ax(11) : Cy(4) = Ay(11)

        LineGO1(Cx, Cy, 3, 4, 1)

        Cx(5) = Ax(11) : Cy(5) = Ay(11)
        Cx(6) = Ax(20) : Cy(6) = Cy(5)

        LineGO1(Cx, Cy, 5, 6, 1)

        Cx(7) = Ax(12) : Cy(7) = Ay(12)
        Cx(8) = Ax(19) : Cy(8) = Cy(7)

        LineGO1(Cx, Cy, 7, 8, 1)

        Cx(9) = Ax(20) : Cy(9) = Ay(20)
        Cx(10) = Ax(23) : Cy(10) = Ay(23)

        LineGO1(Cx, Cy, 9, 10, 1)

        Cx(11) = Ax(24) : Cy(11) = Ay(24)
        Cx(12) = Ax(29) : Cy(12) = Cy(11)

        LineGO1(Cx, Cy, 11, 12, 1)

        Cx(13) = Ax(39) : Cy(13) = Ay(39)
        Cx(14) = Ax(38) : Cy(14) = Ay(38)

        LineGO1(Cx, Cy, 13, 14, 1)

        Cx(15) = Ax(37) : Cy(15) = Ay(37)
        Cx(16) = Ax(36) : Cy(16) = Ay(36)

        LineGO1(Cx, Cy, 15, 16, 1)

        Cx(17) = Ax(35) : Cy(17) = Ay(35)
        Cx(18) = Ax(34) : Cy(18) = Ay(34)

        LineGO1(Cx, Cy, 17, 18, 1)

        Cx(19) = Ax(33) : Cy(19) = Ay(33)
        Cx(20) = Ax(32) : Cy(20) = Ay(32)

        LineGO1(Cx, Cy, 19, 20, 1)
        LineGO1(KLineX, KLineY, 1, 2, 1)

        ' The glued bottom adds two more crease segments, taken from KLineX slots 3–6.
        If RadioButton6.Checked = True Then

            LineGO1(KLineX, KLineY, 3, 4, 1)
            LineGO1(KLineX, KLineY, 5, 6, 1)
        End If
        Cx(21) = Ax(0) : Cy(21) = Ay(0)
        Cx(22) = Ax(39) : Cy(22) = Ay(39)

        LineGO1(Cx, Cy, 21, 22, 1)

        Cx(23) = Ax(1) : Cy(23) = Ay(1)
        Cx(24) = Ax(38) : Cy(24) = Ay(38)

        LineGO1(Cx, Cy, 23, 24, 1)

        Cx(25) = Ax(11) : Cy(25) = Ay(11)
        Cx(26) = Ax(35) : Cy(26) = Ay(35)

        LineGO1(Cx, Cy, 25, 26, 1)

        Cx(27) = Ax(20) : Cy(27) = Ay(20)
        Cx(28) = Ax(34) : Cy(28) = Ay(34)

        LineGO1(Cx, Cy, 27, 28, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

    End Sub
    ''' <summary>
    ''' Returns the number of boxes per sheet and fills the shared size fields. It returns 0 and
    ''' changes nothing until the Load handler sets InitFlage.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, _
                                    ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, _
                                    ByVal isPicture As Boolean) As Integer
        If Not InitFlage Then Exit Function
        Dim SS1 As Single
        Dim SS2 As Single
        Dim SS3 As Single
        Dim SS4 As Single
        Dim tt As Single
        SL = Val(txt_SizeRL.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeHieght.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' Grip size is converted into centimetres so it can be added to the other sizes.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select

        Gap_W = Val(Me.txtGap_W.Text) / 10
        Gap_H = Val(Me.txtGap_H.Text) / 10

        AppraiseNumber = Val(txtAppraiseNumber.Text)

        Model_W = Model_W1
        Model_H = Model_H1

        SW2 = SW / 2


        If TongBuckChkBox.Checked Then
            TonWd = Val(TxtTonWd.Text) / 10
            TonHe = Val(TxtTonHd.Text) / 10
        Else
            TonWd = 0
            TonHe = 0
        End If


        ' Preset allowances for A_Size, B_Size and Yb; RadioButton4 takes a user value in
        ' millimetres and halves it for Yb.
        If RadioButton1.Checked Then
            A_Size = 0
            B_Size = 0.1
            Yb = 0
        ElseIf RadioButton2.Checked Then
            A_Size = 0.2
            B_Size = 0.2
            Yb = 0.1
        ElseIf RadioButton3.Checked Then
            A_Size = 0.3
            B_Size = 0.3
            Yb = 0.15
        ElseIf RadioButton4.Checked Then
            A_Size = Val(TxtUserDefPaperDep.Text) / 10
            B_Size = Val(TxtUserDefPaperDep.Text) / 10
            Yb = Val(TxtUserDefPaperDep.Text) / 2 / 10
        End If


        InsertSize = 取得糊邊尺寸(SW)

        If SH >= 10 Then
            EarSize = SH * 0.35
        ElseIf SH >= 7 And SH < 10 Then
            EarSize = SH * 0.55
        ElseIf SH > 5 And SH < 7 Then
            EarSize = SH * 0.7
        ElseIf SH <= 5 And SH > 2 Then
            EarSize = SH * 0.7
        ElseIf SH <= 2 Then
            EarSize = SH * 0.8
        End If

        ' Truncates to two decimals before doubling: SW=8.6 gives Int(286.67)/100·2 = 5.72. For
        ' SL=12, SS2=3 and SS4=4.5, so the insert bottom also uses the larger value, 5.72.
        SS1 = Int(SW / 3 * 100) / 100 * 2
        SS2 = Int(SL / 4 * 100) / 100
        If SS2 > SW / 2 Then SS2 = SW / 2
        SS3 = Int(SL / 2 * 100) / 100
        SS4 = SS2 + SS2 / 2
        If SS4 > SS3 Then SS4 = SS3

        If RadioButton5.Checked Then

            If SS1 > SS4 Then
                TomSize = SS1
            Else
                TomSize = SS4
            End If
        Else
            TomSize = SS1

        End If

        If EarSize >= SW / 2 Then EarSize = SW / 2 - 0.2

        ' With SW=8.6, SW2=4.3 and Sb = 4.3·√2 ≈ 6.08.
        Sb = Math.Sqrt(SW2 ^ 2 + SW2 ^ 2)

        UseCommon_distance = Sb - SW + SW + InsertSize - EarSize
        If RadioButton6.Checked = True Then
            UseCommon_distance2 = Sb - SW / 2 + SW / 2 + InsertSize - EarSize
        Else
            UseCommon_distance2 = Sb - SW / 2 + SW / 2 + InsertSize - EarSize
        End If

        ' One die is two length panels and two depth panels plus the glue flap, so the default
        ' sizes give 41.2 + InsertSize.
        SingModel_Wd = (SL + SW) * 2 + InsertSize

        singModel_Hd = SS1 + (SH - SW / 2) + Sb + SW / 2 + InsertSize
        Wid_Size = SingModel_Wd * (Model_W) + Gap_W * (Model_W - 1)


        ' Each pair of rows nests once, so floor(Model_H/2) overlaps are subtracted; for example,
        ' 3 rows give 3·Hd + 2·Gap_H - 1·overlap.
        If Model_H Mod 2 = 0 Then '偶數

            Heig_Size = (singModel_Hd) * (Model_H) + Gap_H * (Model_H - 1) - UseCommon_distance2 * ((Model_H - Model_H Mod 2) / 2)

        Else '奇數
            Heig_Size = (singModel_Hd) * (Model_H) + Gap_H * (Model_H - 1) - UseCommon_distance2 * ((Model_H - Model_H Mod 2) / 2)
        End If

        ' Swaps the sheet's sides so the longer side is the width, and flags the turned layout for
        ' 開始繪製.
        If Heig_Size > Wid_Size Then
            tt = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = tt
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If


        ' The start offset includes Paper_Gap, which matches the margin added to the width on both
        ' sides just below.
        MoveY = -InsertSize - Paper_Gap
        MoveX = TomSize + SH + Paper_Gap

        Wid_Size = Wid_Size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap + 0.5

        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_Size = Heig_Size - 0.5
        End If

        If Not isPicture Then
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

            ' Sheet counts are needed only when the caller asks for values, not when drawing.
            Dim tmp As Double = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            ' The sheet count is rounded up to a whole sheet, e.g. 1000 pieces at 3 per sheet gives
            ' 333.3, then 334.
            If tmp * 10 Mod 10 <> 0 Then tmp = tmp - (tmp * 10 Mod 10) / 10 + 1
            ' The sheet count is split into whole units of 500 and a remainder; for example, 1200
            ' sheets give 2 and 200.
            LabPaper.Text = Int(tmp Mod 500)
            If tmp >= 500 Then
                labLin.Text = CStr((tmp - Val(LabPaper.Text)) / 500)
            Else
                labLin.Text = CStr(0)
            End If

            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        ' The return value is the box count per sheet, even when isPicture is True.
        Return (Model_W * Model_H)
    End Function

    ''' <summary>
    ''' Sets default sizes of 120×86×98 mm and shows only the bottom variant that matches SoftTitle.
    ''' </summary>
    Private Sub BA009_Frm_斜蓋盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        GroupBoxTon1.Visible = False
        GroupBoxEarStyle.Visible = False
        txt_SizeRL.Text = 120
        txt_SizeDep.Text = 86
        txt_SizeHieght.Text = 98
        ChkMale_Female.Visible = False
        ChkMale_Female.Checked = False
        CheckBoxChangeSide.Visible = False
        CheckBoxChangeSide.Checked = False

        Select Case SoftTitle

            Case My.Resources.斜蓋盒插底型
                Me.RadioButton5.Checked = True
                RadioButton5.Visible = True
                RadioButton6.Visible = False

            Case My.Resources.斜蓋盒糊底型

                Me.RadioButton6.Checked = True
                RadioButton5.Visible = False
                RadioButton6.Visible = True


        End Select


        ' SoftFunction 0 shows the expiry message and ends the whole program; values 2 and 3 hide
        ' the glued-bottom option.
        Select Case SoftFunction
            Case 0
                MsgBox("體驗版到期")
                End

            Case 1

            Case 2
                RadioButton6.Visible = False
            Case 3
                RadioButton6.Visible = False
            Case 4

        End Select
        ' Set before 分析, so 計算A no longer exits at its guard.
        InitFlage = True
        分析()
    End Sub


End Class
End Namespace

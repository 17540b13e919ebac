' Draws a hanging box with slanted sides as a die-cut drawing and tiles copies of it on one sheet.
' 開始繪製 steps the form through three tabs. On the last tab, 繪製稿件 runs 計算A, which turns the text
' fields into sizes, an origin, a page size and sheet counts kept in class fields. It then calls
' 吊掛斜邊盒, which builds the cut outline from the AX/AY points and calls K線 for the fold lines; both
' lines and two butterfly holes are grouped as Dstr_BoxGroup. 拼版 or 拼版轉向 then duplicates that
' group by name, depending on whether 計算A swapped the sheet's width and height. RadioButton7, 8
' and 9 pick the bottom style, which changes the points, fold lines, row spacing and page height.
Imports System.Math

Namespace DrawMarker
Public Class BA017_Frm_吊掛斜邊盒
    Inherits DrawMakerFrmBas1

    ''' <summary>
    ''' Outline corner points, written by 吊掛斜邊盒 and read again by K線, so K線 is only valid after
    ''' 吊掛斜邊盒 has filled them; indices 0 to 42 are used.
    ''' </summary>
    Dim AX(50) As Single
    Dim AY(50) As Single
    ''' <summary>
    ''' Fold-line endpoints handed to LineGO1 in pairs or runs; slots 35 to 38 are copied from the
    ''' bottom helpers' Kline_X/Kline_Y before K線 reads them.
    ''' </summary>
    Dim KLineX(40) As Single
    Dim KLiney(40) As Single
    Dim ButterflyH As Single
    Dim ButterflyW As Single
    Dim InsertSize As Single
    Dim Earsize As Single
    Dim SL2 As Single
    Dim Ply As Single
    Dim MoveX As Single
    Dim MoveY As Single
    Dim SideSize As Single
    Dim wid_size As Single
    Dim heig_size As Single
    Dim H1 As Single
    Dim H2 As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single
    Dim Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the computed sheet is taller than wide; width and height are then swapped,
    ''' and 繪製稿件 uses 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single
    ''' <summary>
    ''' How far each shared row is pulled back onto the previous one; 計算A's page height and both
    ''' tiling loops rely on it, so its formula and their use must change together.
    ''' </summary>
    Dim UseCommon_distance As Single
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
    Dim Lin1 As Single
    Dim Paper1 As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single

    ''' <summary>
    ''' Each press advances one tab and re-runs 分析; only a press made on the third tab draws.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Select Case TabControl1.SelectedIndex
            Case 0
                Me.TabControl1.SelectedIndex = 1
                ButtonNext.Text = My.Resources.下一步
                Call 分析()
            Case 1
                Me.TabControl1.SelectedIndex = 2
                ButtonNext.Text = My.Resources.繪製稿件
                Call 分析()
            Case 2
                Call 繪製稿件()
        End Select
    End Sub

    Sub 繪製稿件()

        Try

            ' Nothing is computed or drawn if the drawing application cannot be opened.
            If OpenCorelDraw() = False Then Exit Sub
            Dim pmw, pmh As Single

            pmw = 0 : pmh = 0

            ' Recomputes every size from the current fields, including MoveX/MoveY and the page
            ' size used just below, so it must run before the page is sized or the box drawn.
            Call 計算A(Val(labModel_W.Text), Val(labModel_H.Text), pmw, pmh, Lin1, Paper1, True)

            Me.WindowState = FormWindowState.Minimized
            Call SetNewPage()

            ' wid_size and heig_size already include the paper gap and grip, and may have been
            ' swapped by 計算A.
            doc1.MasterPage.SetSize(wid_size, heig_size)

            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            Call 吊掛斜邊盒()

            ' The single group is drawn first, then duplicated; the turned layout also rotates the
            ' original.
            If TurnTo_Flage = True Then Call 拼版轉向() Else Call 拼版()
            Call 全螢幕預覽()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Sub 吊掛斜邊盒()

        ' Points 0 to 17 run left to right along the top fold at AY(0), up over the hanging tab (8
        ' to 13), then down the right edge and back along the bottom; MoveX/MoveY leave room for
        ' the glue flap on the left and the bottom part below.
        AX(0) = MoveX
        AY(0) = MoveY
        AX(1) = AX(0) + (SH - H1)
        AY(1) = AY(0)
        AX(2) = AX(0) + SH
        AY(2) = AY(0)
        ' Points 3 to 4 form a flap raised InsertSize, inset 0.5 at each end, over the panel from
        ' AX(2) to AX(5), which is exactly SW wide.
        AX(3) = AX(2) + 0.5
        AY(3) = AY(2) + InsertSize
        AX(4) = AX(3) + SW - 1
        AY(4) = AY(2) + InsertSize
        AX(5) = AX(3) + SW - 0.5
        AY(5) = AY(2)
        AX(6) = AX(5) + H1
        AY(6) = AY(5)
        AX(7) = AX(5) + SH
        AY(7) = AY(5)
        AX(8) = AX(7)
        AY(8) = AY(7) + SL2
        ' (SW - ButterflyW) / 2 centres the ButterflyW-wide notch on the SW-wide hanging tab; e.g.
        ' SW 10 and ButterflyW 3 put point 9 at 3.5 from AX(8).
        AX(9) = AX(8) + (SW - ButterflyW) / 2
        AY(9) = AY(8)
        AX(10) = AX(9) + 0.5
        AY(10) = AY(8) + 0.5
        AX(11) = AX(10) + ButterflyW - 1
        AY(11) = AY(10)
        AX(12) = AX(9) + ButterflyW
        AY(12) = AY(8)
        AX(13) = AX(8) + SW
        AY(13) = AY(8)
        AX(14) = AX(13)
        AY(14) = AY(7)
        AX(15) = AX(14)
        AY(15) = AY(14) - SH
        AX(16) = AX(15)
        AY(16) = AY(15) - SL
        AX(17) = AX(7)
        AY(17) = AY(16)
        AX(18) = AX(5)
        AY(18) = AY(17)

        AX(20) = AX(5)
        AY(20) = AY(17)
        AX(21) = AX(5)
        AY(21) = AY(17)
        AX(22) = AX(20)
        AY(22) = AY(20) - SH
        AX(28) = AX(2)
        AY(28) = AY(21)
        AX(27) = AX(28)
        AY(27) = AY(28) - SH
        AX(29) = AX(2)
        AY(29) = AY(21)

        ' Glue flap on the left edge from AY(16) up to AY(0), InsertSize wide with its ends
        ' slanted by 0.5.
        AX(32) = AX(0)
        AY(32) = AY(16)
        AX(33) = AX(32) - InsertSize
        AY(33) = AY(32) + 0.5


        AX(34) = AX(33)
        AY(34) = AY(15)
        AX(35) = AX(33)
        AY(35) = AY(0) - 0.5
        AX(36) = AX(0)
        AY(36) = AY(0)
        ' 牆底盒-----糊底蓋底-----
        AX(37) = AX(2)
        AY(37) = AY(34)

        AX(38) = AX(5)
        AY(38) = AY(15)

        ' H2 centres a ButterflyW-wide slot, Ply deep, on the top edge of the panel between AX(2)
        ' and AX(5).
        AX(39) = AX(2) + H2
        AY(39) = AY(2)
        AX(40) = AX(39) + Ply
        AY(40) = AY(39) - Ply
        AX(41) = AX(39) + ButterflyW - (Ply * 2)
        AY(41) = AY(40)
        AX(42) = AX(39) + ButterflyW
        AY(42) = AY(2)

        ' A zero-length segment gives a shape whose curve is replaced by crv once LineGO1 and the
        ' bottom helpers have added to it.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        ' With RadioButton8 the outline also runs along the bottom to point 17; otherwise that
        ' stretch is left to K線.
        If RadioButton8.Checked = True Then
            Call LineGO1(AX, AY, 0, 17, 0)
        Else
            Call LineGO1(AX, AY, 0, 16, 0)
        End If
        Call LineGO1(AX, AY, 32, 36, 0)
        Call LineGO1(AX, AY, 39, 42, 0)

        '修改錯誤調整拉手孔

        S1 = Butterfly(AX(7) + SW / 2, AY(7) + 1, ButterflyW, ButterflyH, 0)

        S1.Name = "ButterflyHole1"

        ' Both holes are centred over the hanging panel, one 1 above and one 1 below the fold at
        ' AY(7), with the last argument 0 and 1 respectively.
        S1 = Butterfly(AX(7) + SW / 2, AY(7) - 1, ButterflyW, ButterflyH, 1)
        S1.Name = "ButterflyHole2"

        ' Each bottom style draws a different bottom part; the two styles that return fold points
        ' store them in KLineX 35 onward for K線.
        If RadioButton7.Checked = True Then
            Call InsertdowA(AX(32), AY(32), 1, SL, SH, SW, B_Size)

        ElseIf RadioButton8.Checked = True Then
            Call BoxEarNew1(AX(17), AY(17), Earsize, SH, A_Size, B_Size, 3, 0)
            Call UP_lid1(AX(20), AY(20), SW, SH, InsertSize, 0, 1, Kline_X, Kline_Y)
            KLineX(35) = Kline_X(1)
            KLiney(35) = Kline_Y(1)
            KLineX(36) = Kline_X(2)
            KLiney(36) = Kline_Y(2)

            Call BoxEarNew1(AX(28), AY(28), Earsize, SH, A_Size, B_Size, 2, 1)
        Else
            Call Sdicdown(AX(32), AY(32), 1, SL, SH, SW, A_Size, Me)
            KLineX(35) = Kline_X(1)
            KLiney(35) = Kline_Y(1)
            KLineX(36) = Kline_X(2)
            KLiney(36) = Kline_Y(2)
            KLineX(37) = Kline_X(3)
            KLiney(37) = Kline_Y(3)
            KLineX(38) = Kline_X(4)
            KLiney(38) = Kline_Y(4)
        End If
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()

        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True

        Call SetOutLineColor(0, sX)
        ' Must follow the bottom helpers because K線 draws KLineX 35 to 38, and must precede the
        ' grouping, which selects Dstr_Boxk_Line by name.
        Call K線()


        Dim Model As Object = Draw.ActivePage.Layers(My.Resources.尺寸台紙)
        ' Grouping four named shapes into Dstr_BoxGroup is what 拼版 and 拼版轉向 look up and duplicate.
        Draw.ActiveDocument.CreateSelection(Model.SelectableShapes("Dstr_Boxk_Line"), Model.SelectableShapes("Dstr_BoxTM_Line"), Model.SelectableShapes("ButterflyHole1"), Model.SelectableShapes("ButterflyHole2"))
        Model = Nothing
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub

    ''' <summary>
    ''' Places Model_W columns of Model_H rows, moving duplicates of the original group relative to
    ''' it; the original stays as column 1, row 1.
    ''' </summary>
    Sub 拼版()

        Dim num As Integer
        Dim y As Integer

        Dim x, y1 As Single
        x = 0
        y1 = 0


        For num = 1 To Model_W
            If num = 1 And y = 1 Then
                x = 0
            ElseIf num = 1 Then
                x = 0
            Else
                x = x + SingModel_Wd + Gap_W
            End If
            y1 = 0
            ' y1 restarts at 0 per column; in row 1 only columns after the first need a duplicate.
            For y = 1 To Model_H
                If y = 1 Then
                    If num > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & num
                        S1.Move(x, y1)

                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate

                    ' With RadioButton9, even rows are turned 180 and pulled back by
                    ' UseCommon_distance; e.g. singModel_Hd 20 and UseCommon_distance 4 give rows
                    ' 2, 3, 4 at 16, 36, 52.
                    If RadioButton9.Checked = True Then
                        If y Mod 2 = 0 Then
                            S1.Rotate(180)
                            y1 = y1 + singModel_Hd - UseCommon_distance

                        Else
                            y1 = y1 + singModel_Hd
                        End If
                    Else
                        If (RadioButton7.Checked = True Or RadioButton9.Checked = True) Then
                            If y Mod 2 = 0 Then
                                S1.Rotate(180)
                            End If
                        End If

                        ' Odd rows after the first add a full singModel_Hd except with
                        ' RadioButton8; every even row is pulled back, so with RadioButton8 each
                        ' row overlaps the one before.
                        If y Mod 2 = 1 Then
                            If RadioButton8.Checked = True Then
                                y1 = y1 + singModel_Hd - UseCommon_distance

                            Else
                                y1 = y1 + singModel_Hd

                            End If
                        Else
                            If RadioButton8.Checked = True Then
                                y1 = y1 + singModel_Hd - UseCommon_distance

                            Else
                                y1 = y1 + singModel_Hd - UseCommon_distance

                            End If
                        End If

                    End If

                    S1.Name = "Dstr_BoxGroup" & num
                    S1.Move(x, y1)

                End If
            Next y

        Next num
    End Sub
    ''' <summary>
    ''' Same tiling for a sheet turned a quarter: the original is rotated -90, columns are counted
    ''' by Model_H along X, and rows by Model_W along Y.
    ''' </summary>
    Sub 拼版轉向()
        Dim num As Integer
        Dim y As Integer


        Dim x, y1 As Single

        x = 0 : y1 = 0


        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' Shifts by half the difference of the two sizes, the amount each edge moves when a Wd by
        ' Hd box turns a quarter around its centre.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)


        For num = 1 To Model_H
            If num = 1 Then
                y1 = 0
            Else
                ' Column spacing mirrors the row spacing of 拼版, with Gap_H added: even columns are
                ' pulled back by UseCommon_distance except with RadioButton8, where all are.
                If RadioButton8.Checked <> True Then
                    If num Mod 2 = 0 Then
                        y1 = y1 + singModel_Hd - UseCommon_distance + Gap_H
                    Else
                        y1 = y1 + singModel_Hd + Gap_H
                    End If
                Else
                    y1 = y1 + singModel_Hd - UseCommon_distance + Gap_H
                End If
            End If
            If num = 1 Then
                x = 0
            End If
            x = 0
            ' The first column reuses the original for its first row; later columns duplicate
            ' every row and turn even columns 180 unless RadioButton8 is set.
            For y = 1 To Model_W
                If num = 1 Then
                    If y <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & num
                        x = x + SingModel_Wd + Gap_W


                        S1.Move(y1, x)

                    End If
                Else

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & num
                    If RadioButton8.Checked <> True Then
                        If num Mod 2 = 0 Then
                            S1.Rotate(180.0)

                        End If
                    End If
                    If y > 1 Then
                        x = x + SingModel_Wd + Gap_W

                    End If
                    S1.Move(y1, x)
                End If
            Next y
        Next num
    End Sub
    ''' <summary>
    ''' Builds every fold line into a second curve named Dstr_Boxk_Line, passing 1 as LineGO1's last
    ''' argument where the outline passes 0.
    ''' </summary>
    Sub K線()
        '裁刀
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        KLineX(1) = AX(37)
        KLiney(1) = AY(37)
        KLineX(2) = AX(38)
        KLiney(2) = KLiney(1)
        Call LineGO1(KLineX, KLiney, 1, 2, 1)
        KLineX(3) = AX(7)
        KLiney(3) = AY(7)
        KLineX(4) = AX(14)
        KLiney(4) = AY(14)
        Call LineGO1(KLineX, KLiney, 3, 4, 1)
        KLineX(5) = AX(21)
        KLiney(5) = AY(21)
        KLineX(6) = AX(28)
        KLiney(6) = AY(28)
        Call LineGO1(KLineX, KLiney, 5, 6, 1)
        KLineX(7) = AX(32)
        KLiney(7) = AY(32)
        KLineX(8) = AX(28)
        KLiney(8) = AY(28)
        Call LineGO1(KLineX, KLiney, 7, 8, 1)
        KLineX(9) = AX(21)
        KLiney(9) = AY(21)
        KLineX(10) = AX(17)
        KLiney(10) = AY(17)
        Call LineGO1(KLineX, KLiney, 9, 10, 1)
        KLineX(11) = AX(17)
        KLiney(11) = AY(17)
        KLineX(12) = AX(16)
        KLiney(12) = AY(16)
        If RadioButton8.Checked <> True Then

            Call LineGO1(KLineX, KLiney, 11, 12, 1)

        End If
        KLineX(13) = AX(0)
        KLiney(13) = AY(0)
        KLineX(14) = AX(32)
        KLiney(14) = AY(32)
        Call LineGO1(KLineX, KLiney, 13, 14, 1)
        KLineX(15) = AX(2)
        KLiney(15) = AY(2)
        KLineX(16) = AX(37)
        KLiney(16) = AY(37)
        KLineX(17) = AX(29)
        KLiney(17) = AY(29)
        ' Runs of three points draw the vertical folds at AX(2) and AX(5) from the top edge down
        ' to AY(16).
        Call LineGO1(KLineX, KLiney, 15, 17, 1)
        KLineX(18) = AX(5)
        KLiney(18) = AY(5)
        KLineX(19) = AX(38)
        KLiney(19) = AY(38)
        KLineX(20) = AX(21)
        KLiney(20) = AY(21)
        Call LineGO1(KLineX, KLiney, 18, 20, 1)
        KLineX(21) = AX(7)
        KLiney(21) = AY(7)
        KLineX(22) = AX(17)
        KLiney(22) = AY(17)
        Call LineGO1(KLineX, KLiney, 21, 22, 1)

        ' These four lines run from the top corners down to AY(15) at AX(2) and AX(5), giving the
        ' slanted side folds.
        KLineX(23) = AX(0)
        KLiney(23) = AY(0)
        KLineX(24) = AX(37)
        KLiney(24) = AY(37)
        Call LineGO1(KLineX, KLiney, 23, 24, 1)
        KLineX(25) = AX(7)
        KLiney(25) = AY(7)
        KLineX(26) = AX(38)
        KLiney(26) = AY(38)
        Call LineGO1(KLineX, KLiney, 25, 26, 1)
        KLineX(27) = AX(1)
        KLiney(27) = AY(1)
        KLineX(28) = AX(37)
        KLiney(28) = AY(37)
        Call LineGO1(KLineX, KLiney, 27, 28, 1)
        KLineX(29) = AX(6)
        KLiney(29) = AY(6)
        KLineX(30) = AX(38)
        KLiney(30) = AY(38)
        Call LineGO1(KLineX, KLiney, 29, 30, 1)
        ' The top edge between AX(2) and AX(5) is folded on both sides of the Ply slot, leaving
        ' the slot itself to the outline.
        KLineX(31) = AX(2)
        KLiney(31) = AY(2)
        KLineX(32) = AX(39)
        KLiney(32) = AY(39)
        Call LineGO1(KLineX, KLiney, 31, 32, 1)
        KLineX(33) = AX(42)
        KLiney(33) = AY(42)
        KLineX(34) = AX(5)
        KLiney(34) = AY(5)
        Call LineGO1(KLineX, KLiney, 33, 34, 1)

        ' Uses the fold points stored by UP_lid1 or Sdicdown; RadioButton7 adds none here.
        If RadioButton8.Checked = True Then
            Call LineGO1(KLineX, KLiney, 35, 36, 1)
        ElseIf RadioButton9.Checked = True Then
            Call LineGO1(KLineX, KLiney, 35, 36, 1)
            Call LineGO1(KLineX, KLiney, 37, 38, 1)
        End If

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()

        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True

        Call SetOutLineColor(1, sX)

    End Sub

    ''' <summary>
    ''' Converts the fields to working sizes, chooses bottom-style spacing, page size, origin and
    ''' tiling direction, fills the sheet-count labels, and returns boxes per sheet.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer


        ' Until the form has loaded, this returns the default 0 and leaves every size unchanged.
        If InitFlage = False Then Exit Function

        ' Entered sizes are divided by 10 before use; e.g. the default 100 gives SW 10.
        SW = Val(txt_SizeRL.Text) / 10  '外寬
        SH = Val(txt_SizeHieght.Text) / 10 '外高

        SL = Val(txt_SizeDep.Text) / 10  '外長
        SL2 = Val(txt_Size2Side.Text) / 10


        ButterflyW = Val(TxtTonWd.Text) / 10
        ButterflyH = Val(TxtTonHd.Text) / 10

        ' Empty or non-numeric text counts as 0, as in the other fields.
        Paper_Gap = Val(txtPaper_Gap.Text) / 10


        ' CInt rounds to the nearest whole number, so fractional counts from the labels are
        ' rounded.
        Model_W = CInt((Model_W1))
        Model_H = CInt((Model_H1))
        ' Grip_Size is converted from the print unit and is not divided by 10; an unmatched unit
        ' leaves its previous value.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)  '印數

        ' Tan takes radians; with Tan(90) ≈ -1.995, SH 5 gives H1 ≈ 2.51.
        H1 = Abs(SH / Tan(90)) '插或蓋:>90度,糊:<90度
        H2 = (SW - ButterflyW) / 2
        SideSize = 1.5
        Ply = 0.1

        ' Bottom depth candidates, truncated to two decimals: with SW 10 and SH 5, High1 = 3.32,
        ' High2 = 2.5, High4 = 3.75, so RadioButton7 takes 3.75; RadioButton8 keeps TomSize
        ' unchanged.
        Dim High1, High2, High3, High4 As Single
        High1 = Int(SH / 3 * 100) / 100
        High1 = High1 * 2
        High2 = Int(SW / 4 * 100) / 100
        If High2 > (SH / 2) Then High2 = SH / 2
        High3 = Int(SW / 2 * 100) / 100
        High4 = High2 + (High2 / 2)
        If High4 > High3 Then High4 = High3
        If RadioButton7.Checked = True Then
            If High1 > High4 Then
                TomSize = High1
            Else
                TomSize = High4
            End If
        ElseIf RadioButton8.Checked = True Then

        Else
            TomSize = High1
        End If


        InsertSize = 取得糊邊尺寸(SH)


        ' Ear size falls with box height; SH 5 gives 3.5, and it is capped just under half of SW.
        If SH >= 10 Then
            Earsize = SH * 0.35
        ElseIf SH >= 7 And SH < 10 Then
            Earsize = SH * 0.55
        ElseIf SH > 5 And SH < 7 Then
            Earsize = SH * 0.7
        ElseIf SH <= 5 And SH > 2 Then
            Earsize = SH * 0.7
        ElseIf SH <= 2 Then
            Earsize = SH * 0.8
        End If
        If Earsize >= SW / 2 Then Earsize = SW / 2 - 0.2

        UseCommon_distance = SH + 0.5 - InsertSize
        ' Row height differs by bottom style; width is always two sides and two fronts plus the
        ' glue flap, e.g. (10 + 5) × 2 + InsertSize.
        If RadioButton7.Checked = True Then
            UseCommon_distance = SH - InsertSize + 1 + Gap_H
            SingModel_Wd = (SW + SH) * 2 + InsertSize
            singModel_Hd = TomSize + SL + SH + SH + 0.5
            wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
            ' Rows overlap in pairs, so floor(Model_H / 2) overlaps are removed; Model_H 3 removes
            ' one. RadioButton8 removes Model_H - 1.
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * ((Model_H - Model_H Mod 2) / 2)
        ElseIf RadioButton8.Checked = True Then
            UseCommon_distance = SH - InsertSize - Gap_H
            SingModel_Wd = (SW + SH) * 2 + InsertSize
            singModel_Hd = InsertSize + SH + SL + SH + SH
            wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * ((Model_H - 1))
        Else
            UseCommon_distance = SH - InsertSize + 0.5 + Gap_H
            SingModel_Wd = (SW + SH) * 2 + InsertSize
            singModel_Hd = TomSize + SL + SH + SH + 0.5
            wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * ((Model_H - Model_H Mod 2) / 2)

        End If
        ' A tall layout is swapped so the sheet is wider than high; TurnTo_Flage records this for
        ' the tiling.
        If heig_size > wid_size Then
            Dim Temp_heigsize As Single

            Temp_heigsize = heig_size
            heig_size = wid_size
            wid_size = Temp_heigsize
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        ' MoveY places the top fold above the bottom part and panels, so their lowest point sits
        ' at Paper_Gap; MoveX leaves InsertSize for the glue flap.
        If RadioButton7.Checked = True Then
            MoveY = TomSize + SL + SH + Paper_Gap
            MoveX = InsertSize + Paper_Gap
        ElseIf RadioButton8.Checked = True Then
            MoveY = InsertSize + SH + SL + SH + Paper_Gap
            MoveX = InsertSize + Paper_Gap
        Else
            MoveY = TomSize + SL + SH + Paper_Gap
            MoveX = InsertSize + Paper_Gap
        End If
        ' The paper gap is added on both sides of the width, but only once to the height, along
        ' with 0.5 and the grip.
        wid_size = wid_size + Paper_Gap * 2

        heig_size = heig_size + Paper_Gap + 0.5
        heig_size = heig_size + Grip_Size


        If ChkTonToGrp.Checked = True Then
            heig_size = heig_size - 0.5
        End If


        pmw = wid_size
        pmh = heig_size

        ' pmw/pmh are reported in the print unit; an unmatched unit uses the same conversion as
        ' the 寸 case.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                pmw = wid_size
                pmh = heig_size
            Case My.Resources.吋
                pmw = 公分轉英吋(wid_size, 3)
                pmh = 公分轉英吋(heig_size, 3)
            Case My.Resources.寸
                pmw = 公分轉台寸(wid_size, 3)
                pmh = 公分轉台寸(heig_size, 3)
            Case Else
                pmw = 公分轉台寸(wid_size, 3)
                pmh = 公分轉台寸(heig_size, 3)
        End Select



        Dim LinA1 As Double
        ' Copies divided by boxes per sheet, raised to the next whole sheet: 1000 copies at
        ' 2 × 3 gives 166.7, then 167.
        LinA1 = Ceiling(AppraiseNumber / (Model_W * Model_H))

        If (LinA1 * 10) Mod 10 <> 0 Then

            LinA1 = LinA1 - ((LinA1 * 10) Mod 10 / 10) + 1

        End If
        ' The sheet count is split into whole groups of 500 and a remainder; 1234 sheets give 2
        ' and 234.
        LabPaper.Text = Int(LinA1 Mod 500)
        If LinA1 >= 500 Then
            labLin.Text = (LinA1 - Val(LabPaper.Text)) / 500

        Else
            labLin.Text = 0

        End If

        LIN1 = Val(labLin.Text)
        PAPER1 = Val(LabPaper.Text)
        ' Boxes per sheet, columns times rows.
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Fills default sizes and labels, then picks the plan picture and the bottom-style radio
    ''' button from SoftTitle; a title that matches none of the three sets no radio button here.
    ''' </summary>
    Private Sub BA017_Frm_吊掛斜邊盒_Load1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = SoftTitle
        txt_SizeRL.Text = 100
        txt_SizeDep.Text = 150
        txt_SizeHieght.Text = 50
        txt_Size2Side.Text = 50
        txt_Size2Side.Visible = True
        Label38.Visible = True
        Label38.Text = "吊掛高度"
        Label35.Visible = True
        GroupBoxTon1.Text = "蝴蝶孔"
        TongBuckChkBox.Text = "自訂蝴蝶孔"
        TxtTonWd.Text = 30
        TxtTonHd.Text = 8

        Me.GroupBoxEarStyle.Visible = False


        Select Case SoftTitle
            Case My.Resources.吊掛斜邊盒插底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒插底型平面圖
                RadioButton7.Checked = True
            Case My.Resources.吊掛斜邊盒糊底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒糊底型平面圖
                RadioButton9.Checked = True
            Case My.Resources.吊掛斜邊盒蓋底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒蓋底型平面圖
                RadioButton8.Checked = True
        End Select
        ' Must be set before 分析, because 計算A returns at once while InitFlage is False.
        InitFlage = True
        分析()
    End Sub
End Class
End Namespace

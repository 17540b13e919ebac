' Turns the sizes typed on the form into a flat box layout drawn in CorelDRAW, then repeats that
' layout across one sheet. 計算A reads the inputs into shared fields, derives every panel, tab and
' sheet size from them, and sets TurnTo_Flage; 開始繪製 calls it first and then relies on those
' fields. 立體摺邊上蓋盒 fills AX/AY with outline points and KX/KY with tab points, and K線 reads both to
' draw the inner lines; the two shapes are grouped as "Dstr_BoxGroup". 拼版 or 拼版轉向, chosen by
' TurnTo_Flage, then copy that group by name into a Model_W by Model_H grid.
Namespace DrawMarker
Public Class BA012_Frm_立體摺邊盒

    Inherits DrawMakerFrmBas1
    ''' <summary>
    ''' Box length in cm from txt_SizeRL; it is also the width of the central DX/DY rectangle.
    ''' </summary>
    Private SL As Single
    ''' <summary>
    ''' Depth in cm from txt_SizeDep; it is the height of the DX/DY rectangle and of several stacked
    ''' panels above and below it.
    ''' </summary>
    Private SW As Single
    ''' <summary>
    ''' SsH less A_SIZE; 計算A gives SsH1 the same value, so the outline code mixes the two freely.
    ''' </summary>
    Private SH As Single
    ''' <summary>
    ''' From txt_Size2Side in cm; many strips and inner lines sit SD in from an edge.
    ''' </summary>
    Private SD As Single
    ''' <summary>
    ''' Two thirds of SD (0.667 cm for SD = 1); each outline corner step such as point 3 to point 4
    ''' moves Dr on both axes.
    ''' </summary>
    Private Dr As Single

    ''' <summary>
    ''' Fixed at 1.5 cm by 計算A: the outermost strip on all four sides, and the x offset of even rows
    ''' in 拼版轉向.
    ''' </summary>
    Private SE As Single
    Private SL2 As Single
    Private SsH, SsH1, PostSideSize, SD4, A_SIZE, B_size As Single
    ''' <summary>
    ''' Outline points, indices 0 to 118, filled by 立體摺邊上蓋盒 and read again by K線.
    ''' </summary>
    Private AX(130), AY(130) As Single
    ''' <summary>
    ''' Tab anchor points 1 to 28 from 立體摺邊上蓋盒, plus higher slots that K線 fills so that each line it
    ''' draws is a consecutive index pair.
    ''' </summary>
    Private KX(95), KY(95) As Single
    Private Sh1, SH3, SD3, SW3 As Single
    Private SF, SG As Single

    ''' <summary>
    ''' Slots 0 to 3 are the corners of the SL by SW rectangle, clockwise from the top left; slot 4
    ''' repeats slot 0.
    ''' </summary>
    Private DX(10), DY(10) As Single
    ''' <summary>
    ''' Page size in cm handed to SetSize, gaps and grip included.
    ''' </summary>
    Private Wid_Size As Single
    Private Heig_Size As Single
    ''' <summary>
    ''' Negated offsets: the rectangle's top-left corner is placed at (-MoveX, -MoveY).
    ''' </summary>
    Private MoveY As Single
    Private MoveX As Single
    Private EarDown As Single
    Private CarS As Single
    Private TonWidth As Single
    Private Bx(100) As Single
    Private By(100) As Single

    Private TonMoveSize As Single

    Private Gap_W, Gap_H As Single
    Private AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the grid is taller than wide; 開始繪製 then tiles with 拼版轉向 instead of 拼版.
    ''' </summary>
    Private TurnTo_Flage As Boolean
    ''' <summary>
    ''' Width and height of one layout, and the width of one side section, which neighbouring
    ''' columns overlap by.
    ''' </summary>
    Private SingModel_Wd, singModel_Hd, UseCommon_distance As Single
    Private Paper_Gap, Grip_Size As Single
    Private Model_W, Model_H As Integer
    Private TomSize As Single
    Private modl As Integer
    Private ModpW(230), ModpH(230) As Single
    Private Modw(230), ModH(230) As Integer
    Private Totalmod As Integer = 0
    Private TotalAre As Double = 0
    Private Lin1, Paper1 As Single
    Private Lin2(230), Paper2(230) As Single
    Private Sub BA012_Frm_立體摺邊盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '顯示圖檔
        GroupBoxTon1.Visible = False
        GroupBoxEarStyle.Visible = False

        txt_SizeRL.Text = 200

        txt_SizeDep.Text = 160

        txt_SizeHieght.Text = 60

        '立體摺邊量
        txt_Size2Side.Text = 10
        txt_Size2Side.Visible = True

        GroupBoxStyle.Visible = False
        ChkMale_Female.Visible = False
        ChkMale_Female.Checked = False
        CheckBoxChangeSide.Visible = False
        CheckBoxChangeSide.Checked = False
        PictureBox1.Image = My.Resources.立體摺邊盒平面圖
        Label38.Visible = True
        Label35.Visible = True
        ' 計算A exits at once while InitFlage is False, so it is set only after the default sizes
        ' above are in place.
        InitFlage = True
        分析()
    End Sub
    Public Overrides Sub 開始繪製()
        Try
            ' If OpenCorelDraw returns False, the method stops before the form is minimized or
            ' anything is drawn.
            If Not OpenCorelDraw() Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            Dim aDoc As Object = Nothing
            Dim aLayer As Object = Nothing
            Dim oJor As Single
            Dim TmpL, TmpP As Single
            ' With isPicture True, 計算A refreshes the sizes and TurnTo_Flage but leaves TmpL, TmpP,
            ' Lin1 and Paper1 and the count labels as they were.
            TmpL = 0 : TmpP = 0
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), TmpL, TmpP, Lin1, Paper1, True)
            ' Both the application and the document work in centimetres, matching the cm values
            ' that 計算A stores, so Wid_Size and Heig_Size go straight to SetSize.
            Draw.Unit = cdrCentimeter
            aDoc = Draw.CreateDocument
            aDoc.Unit = cdrCentimeter
            aDoc.MasterPage.SetSize(Wid_Size, Heig_Size)
            aLayer = aDoc.Pages(1).CreateLayer(My.Resources.尺寸台紙)
            Dim bliX As Single = 0.3, bliy As Single = -1
            ' Sizes are held in cm, so multiplying by 10 prints them in mm; SsH is the height as
            ' entered.
            UsersName(bliX, bliy, CStr(SL * 10) & " X " & CStr(SW * 10) & " X " & CStr(SsH * 10) & "mm  紙大: " & CStr(Val(LabPaperWd.Text)) & " X " & CStr(Val(LabPaperHd.Text)) & comPaperUnit.Text)
            立體摺邊上蓋盒()
            ' 立體摺邊上蓋盒 above has left one group named "Dstr_BoxGroup" on the My.Resources.尺寸台紙
            ' layer, and both tiling methods look it up there; TurnTo_Flage comes from the 計算A
            ' call made in this run.
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If
            全螢幕預覽()
        Catch MyExceptionError As Exception
            MsgBox(MyExceptionError.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lays the group out in Model_W columns by Model_H rows. The original stays in column 1, row
    ''' 1, and every other cell gets a duplicate moved by its column and row offset; copies in even
    ''' columns are turned 180°. Columns step by SingModel_Wd + Gap_W - UseCommon_distance, and rows
    ''' by singModel_Hd + Gap_H. With the default sizes, the 1 mm option and zero gaps, a 3 by 2
    ''' grid puts copies at x 0, 34.2 and 68.4 cm and at y 0 and 76.7 cm.
    ''' </summary>
    Sub 拼版()

        Dim aa As Integer
        Dim MoveXX, MoveYY, oLen As Single
        MoveXX = 0 : MoveYY = 0
        For a = 1 To Model_W
            If a = 1 And aa = 1 Then
                MoveXX = 0
            Else
                If a = 1 Then
                    MoveXX = 0
                Else
                    MoveXX = MoveXX + SingModel_Wd + Gap_W - UseCommon_distance
                End If
            End If

            ' Each column starts again at the original's height.
            MoveYY = 0
            If a Mod 2 <> 0 Then
            End If

            For aa = 1 To Model_H


                If aa = 1 Then
                    '開始重畫 第一檔
                    If a > 1 Then
                        ' Every copy is taken from the original group, not from the previous copy,
                        ' so each Move offset is measured from the original.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & a
                        If a Mod 2 = 0 Then
                            S1.Rotate(180.0)
                        End If
                        S1.Move(MoveXX, MoveYY)
                    End If
                Else

                    ' Rows are laid edge to edge with no shared part, unlike the columns.
                    MoveYY = MoveYY + singModel_Hd + Gap_H
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & a
                    If a Mod 2 = 0 Then
                        S1.Rotate(180.0)
                    End If
                    S1.Move(MoveXX, MoveYY)

                End If

            Next aa

        Next
    End Sub
    ''' <summary>
    ''' Used when the grid is taller than wide: the original is turned -90° and each column of 拼版
    ''' becomes a row. Rows step up by SingModel_Wd - UseCommon_distance + Gap_W. Within a row, each
    ''' further copy steps right by singModel_Hd + Gap_H. Copies in even rows are turned 180° and
    ''' start SE further right.
    ''' </summary>
    Sub 拼版轉向()

        Dim aa As Integer
        Dim MoveXX, MoveYY, oLen As Single
        MoveXX = 0 : MoveYY = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' Turning about its centre shifts the layout's left and bottom edges by half of
        ' (singModel_Hd - SingModel_Wd), and this move puts them back, so later offsets are
        ' measured from the same corner as before.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For a = 1 To Model_W
            If a = 1 Then
                MoveYY = 0
            Else
                MoveYY = MoveYY + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            If a = 1 Then
                MoveXX = 0
            End If

            If a Mod 2 = 0 Then
                MoveXX = SE
            Else
                MoveXX = 0
            End If

            For aa = 1 To Model_H


                ' Row 1 keeps the original in its first cell, so only its later cells get copies.
                If a = 1 Then
                    '開始重畫 第一檔
                    If aa <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & a
                        If a Mod 2 = 0 Then
                            S1.Rotate(180)
                            MoveXX = MoveXX + singModel_Hd + Gap_W - UseCommon_distance
                        Else
                            MoveXX = MoveXX + singModel_Hd + Gap_H
                        End If
                        S1.Move(MoveXX, MoveYY)
                    End If
                Else

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & a
                    If a Mod 2 = 0 Then
                        S1.Rotate(180.0)
                        If aa > 1 Then
                            MoveXX = MoveXX + singModel_Hd + Gap_H
                        End If
                    Else
                        If aa > 1 Then
                            MoveXX = MoveXX + singModel_Hd + Gap_H
                        End If

                    End If

                    S1.Move(MoveXX, MoveYY)

                End If

            Next aa

        Next
    End Sub
    ''' <summary>
    ''' Computes the outline into AX/AY and sends it in runs to LineGO1 with mode 0, while a new
    ''' curve is held in crv until it is copied into sX. It then places the tab points, names the
    ''' outline "Dstr_BoxTM_Line", draws the inner lines through K線 and groups both shapes. With
    ''' 計算A's sizes the outline spans x from Paper_Gap to Paper_Gap + SingModel_Wd, and y from
    ''' Paper_Gap to Paper_Gap + singModel_Hd + B_size: 48.4 by 76.7 cm with the defaults and the 1
    ''' mm option.
    ''' </summary>
    Sub 立體摺邊上蓋盒()

        ''''''''''''''''''''''''''''''''''''''''''''''''
        '第一列 從左下開始
        DX(0) = -MoveX
        ' With the defaults and the 1 mm option, -MoveX and -MoveY put this corner 14.2 and 30.4
        ' cm from the origin, plus Paper_Gap.
        DY(0) = -MoveY

        DX(1) = DX(0) + SL
        DY(1) = DY(0)

        DX(2) = DX(1)
        DY(2) = DY(1) - SW

        DX(3) = DX(2) - SL
        DY(3) = DY(2)

        DX(4) = DX(0)
        DY(4) = DY(0)


        '第二列
        AX(0) = DX(0)
        ' The left edge starts SsH + SW above the rectangle's top; point 1 coincides with point 0
        ' when B_size is 0 (the first radio option).
        AY(0) = DY(0) + SsH + SW

        AX(1) = AX(0)
        AY(1) = AY(0) + B_size

        AX(2) = AX(0)
        AY(2) = AY(1) + SW - A_SIZE

        AX(3) = AX(2)
        AY(3) = AY(2) + (SD - Dr)

        crv = Draw.ActiveDocument.CreateCurve

        ' AX(1) equals AX(0), so this segment has zero length; it only provides a shape whose
        ' curve is replaced by crv at the end.
        sX = Draw.ActiveLayer.CreateLineSegment(AX(1), AY(0), AX(0), AY(0))

        LineGO1(AX, AY, 0, 3, 0)

        ' Point 4 is one Dr step right and up from point 3, and 標準弧度 is called at point 3 with Dr
        ' between the LineGO1 runs that end at 3 and start at 4. The same pattern recurs at 18 to
        ' 19, 62 to 63 and 77 to 78.
        AX(4) = AX(3) + Dr
        AY(4) = AY(3) + Dr
        標準弧度(AX(3), AY(3), Dr, 0, "左上", 1)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '第三列

        AX(5) = AX(3) + SD
        AY(5) = AY(4)

        AX(6) = AX(5)
        AY(6) = AY(5)

        AX(7) = AX(6)
        ' Points 7 to 10 step 2·A_SIZE left for the top CarS of the SsH1 rise; CarS is a quarter
        ' of SH, 1.475 cm with the defaults.
        AY(7) = AY(6) + (SsH1 - CarS)

        AX(8) = AX(7) - A_SIZE * 2
        AY(8) = AY(7)

        AX(9) = AX(8)
        AY(9) = AY(6) + SsH1

        AX(10) = AX(9) + A_SIZE * 2
        AY(10) = AY(9)

        ' Points 10 to 13 form the top strip: SE up at 45°, SL2 across, then SE back down. Since
        ' SL2 = SL - 2(SD + SE), point 13 ends SD short of the rectangle's right edge.
        AX(11) = AX(10) + SE
        AY(11) = AY(10) + SE

        AX(12) = AX(11) + SL2
        AY(12) = AY(11)

        AX(13) = AX(12) + SE
        AY(13) = AY(12) - SE

        AX(14) = AX(13) + A_SIZE * 2
        AY(14) = AY(13)

        AX(15) = AX(14)
        AY(15) = AY(14) - (CarS - A_SIZE * 2)

        AX(16) = AX(15) - A_SIZE * 2
        AY(16) = AY(15)

        AX(17) = AX(16)
        AY(17) = AY(14) - SsH1

        AX(18) = AX(17) + (SD - Dr)
        AY(18) = AY(17)

        AX(19) = AX(18) + Dr
        AY(19) = AY(18) - Dr

        LineGO1(AX, AY, 4, 18, 0)
        標準弧度(AX(18), AY(18), Dr, 0, "右上", 1)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '第四列

        AX(20) = AX(19)
        ' AY(20) works out equal to AY(2), and AY(21) to AY(1), which K線 relies on for its
        ' horizontal lines across this panel.
        AY(20) = AY(18) - SD

        AX(21) = AX(20)
        AY(21) = AY(20) - (SW - A_SIZE)

        AX(22) = AX(21)
        AY(22) = AY(21) - B_size

        AX(23) = AX(22)
        AY(23) = AY(22) - SW

        AX(24) = DX(1)
        AY(24) = DY(1) + SsH

        AX(25) = AX(24) + (SH - EarDown)
        AY(25) = AY(24) - EarDown

        AX(26) = DX(1) + SH - A_SIZE
        AY(26) = DY(1)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '第五列
        AX(27) = AX(23) + SH
        AY(27) = AY(23) - SsH

        AX(28) = AX(27) + SD
        AY(28) = AY(27) - A_SIZE

        AX(29) = AX(28)
        AY(29) = AY(27) - (SD - A_SIZE)

        AX(30) = AX(29)
        ' Point 30 climbs SL/2 + SF above point 29 (SF is 2 cm, SG half of Sh1). Points 32 to 35
        ' and their mirrors at 50 to 53, 87 to 91 and 106 to 109 take a fixed 0.5 cm diagonal
        ' step, and their B_size·2 vertical runs vanish when B_size is 0.
        AY(30) = AY(29) + SL / 2 + SF

        AX(31) = AX(30) + Sh1
        AY(31) = AY(30)

        AX(32) = AX(31)
        AY(32) = AY(31) - (SF - 0.5)

        AX(33) = AX(32) - 0.5
        AY(33) = AY(31) - SF

        AX(34) = AX(33) - (SG - 0.5)
        AY(34) = AY(33)
        AX(35) = AX(34)
        AY(35) = AY(34) - B_size * 2


        AX(36) = AX(32)
        AY(36) = AY(35)

        AX(37) = AX(36)
        AY(37) = AY(29) - A_SIZE * 2

        AX(38) = AX(36) - CarS
        AY(38) = AY(37)

        AX(39) = AX(38)
        AY(39) = AY(38) + A_SIZE * 2

        LineGO1(AX, AY, 19, 39, 0)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '第六列
        AX(40) = AX(37)
        AY(40) = AY(39)

        AX(41) = AX(40) + SE
        AY(41) = AY(40) - SE

        AX(42) = AX(41)
        ' The straight part of the right edge is SW less twice (SE + SD - A_SIZE): with the
        ' defaults, 16 - 2 × 2.4 = 11.2 cm.
        AY(42) = AY(41) - (SW - (SE + (SD - A_SIZE)) * 2)

        AX(43) = AX(42) - SE
        AY(43) = AY(42) - SE

        AX(44) = AX(43)
        AY(44) = AY(43) + A_SIZE * 2

        AX(45) = AX(38)
        AY(45) = AY(44)

        AX(46) = AX(45)
        AY(46) = AY(43)

        LineGO1(AX, AY, 40, 46, 0)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '第七列
        AX(47) = AX(44)
        AY(47) = AY(44)

        AX(48) = AX(47)
        ' Point 48 drops by the height that point 36 stands above point 37, mirroring that run
        ' below the straight edge.
        AY(48) = AY(47) - (AY(36) - AY(37))

        AX(49) = AX(35)
        AY(49) = AY(48)

        AX(50) = AX(49)
        AY(50) = AY(49) - B_size * 2

        AX(51) = AX(50) + (SG - 0.5)
        AY(51) = AY(50)


        AX(52) = AX(48)
        AY(52) = AY(51) - 0.5

        AX(53) = AX(48)
        AY(53) = AY(52) - (SF - 0.5)
        AX(54) = AX(30)
        AY(54) = AY(53)

        AX(55) = AX(54)
        AY(55) = AY(43)

        AX(56) = AX(55)
        AY(56) = AY(55) - (SD - A_SIZE * 2)

        AX(57) = AX(56) - SD
        AY(57) = AY(56) - A_SIZE

        AX(58) = AX(57) - A_SIZE
        AY(58) = AY(57)

        AX(59) = DX(2) + (SH - EarDown)
        ' Points 59, 81 and 115 lie on 45° lines out from a rectangle corner, by SH - EarDown or
        ' SsH - EarDown; point 25 is offset by SH - EarDown across and EarDown down. K線 joins each
        ' of the four to its corner, and EarDown is Sh1/7, about 0.829 cm with the defaults.
        AY(59) = DY(2) - (SH - EarDown)

        AX(60) = DX(2)
        AY(60) = DY(2) - (SH - A_SIZE)

        AX(61) = AX(60)
        AY(61) = DY(2) - SsH

        AX(62) = AX(61)
        AY(62) = AY(61) - (SD - Dr)

        AX(63) = AX(62) - Dr
        AY(63) = AY(62) - Dr


        LineGO1(AX, AY, 47, 62, 0)
        標準弧度(AX(62), AY(62), Dr, 0, "右下", 1)
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        '第八列
        AX(64) = AX(61) - SD
        AY(64) = AY(63)

        AX(65) = AX(64)
        ' Points 64 to 77 mirror points 5 to 18 along the bottom, with the same 2·A_SIZE notch and
        ' the SE, SL2, SE strip, traced right to left.
        AY(65) = AY(64) - (SsH1 - CarS)

        AX(66) = AX(65) + A_SIZE * 2
        AY(66) = AY(65)

        AX(67) = AX(66)
        AY(67) = AY(64) - SsH1

        AX(68) = AX(65)
        AY(68) = AY(67)


        AX(69) = AX(68) - SE
        AY(69) = AY(68) - SE

        AX(70) = AX(69) - SL2
        AY(70) = AY(69)

        AX(71) = AX(70) - SE
        AY(71) = AY(70) + SE

        AX(72) = AX(71) - A_SIZE * 2
        AY(72) = AY(71)

        AX(73) = AX(72)
        AY(73) = AY(65)

        AX(74) = AX(73) + A_SIZE * 2
        AY(74) = AY(73)

        AX(75) = AX(74)
        AY(75) = AY(64)

        AX(76) = AX(75)
        AY(76) = AY(75)


        AX(77) = AX(4)
        AY(77) = AY(76)

        AX(78) = AX(77) - Dr
        AY(78) = AY(77) + Dr

        LineGO1(AX, AY, 63, 77, 0)
        標準弧度(AX(77), AY(77), Dr, 0, "左下", 1)
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        '第九列
        AX(79) = AX(78)
        AY(79) = AY(61)

        AX(80) = AX(79)
        AY(80) = AY(79) + A_SIZE

        AX(81) = DX(3) - (SH - EarDown)
        AY(81) = DY(3) - (SH - EarDown)

        AX(82) = DX(3) - (SH - A_SIZE)
        AY(82) = DY(3)

        AX(83) = DX(3) - SH
        AY(83) = DY(3)

        AX(84) = AX(83) - SD
        AY(84) = AY(83) + A_SIZE

        AX(85) = AX(84)
        AY(85) = AY(55)

        AX(86) = AX(85)
        AY(86) = AY(48)

        AX(87) = AX(86) - SG
        AY(87) = AY(86)

        AX(88) = AX(87)
        AY(88) = AY(87) - B_size * 2

        AX(89) = AX(86) - 0.5
        AY(89) = AY(88)

        AX(90) = AX(89) + 0.5
        AY(90) = AY(89) - 0.5

        AX(91) = AX(90)
        AY(91) = AY(53)

        AX(92) = AX(91) - Sh1
        AY(92) = AY(91)

        AX(93) = AX(92)
        AY(93) = AY(44)

        AX(94) = AX(93) + CarS
        AY(94) = AY(93)

        AX(95) = AX(94)
        AY(95) = AY(94) - A_SIZE * 2

        LineGO1(AX, AY, 78, 95, 0)
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        '第10列
        AX(96) = AX(93)
        AY(96) = AY(85)

        AX(97) = AX(96) - SE
        AY(97) = AY(96) + SE

        AX(98) = AX(97)
        AY(98) = AY(41)

        AX(99) = AX(96)
        AY(99) = AY(40)

        AX(100) = AX(99)
        AY(100) = AY(99) - A_SIZE * 2

        AX(101) = AX(94)
        AY(101) = AY(100)

        AX(102) = AX(101)
        AY(102) = AY(101) + A_SIZE * 2

        LineGO1(AX, AY, 96, 102, 0)
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        '第11列
        AX(103) = AX(100)
        AY(103) = AY(100)

        AX(104) = AX(103)
        AY(104) = AY(30)

        AX(105) = AX(104) + Sh1
        AY(105) = AY(104)

        AX(106) = AX(105)
        AY(106) = AY(32)

        AX(107) = AX(106) - 0.5
        AY(107) = AY(106) - 0.5

        AX(108) = AX(87)
        AY(108) = AY(107)

        AX(109) = AX(108)
        AY(109) = AY(108) - B_size * 2

        AX(110) = AX(106)
        AY(110) = AY(109)

        AX(111) = AX(110)
        AY(111) = AY(102)

        AX(112) = AX(111)
        AY(112) = AY(28)

        ''''''''''''''''''''''''''''''''''''
        AX(113) = DX(0) - SsH1
        AY(113) = DY(0)

        AX(114) = DX(0) - (SsH1 - A_SIZE)
        AY(114) = DY(0)

        LineGO1(AX, AY, 103, 114, 0)
        ''''''''''''''''''''''''''''''''''''''''''
        AX(115) = DX(0) - (SsH - EarDown)
        AY(115) = DY(0) + (SsH - EarDown)

        AX(116) = DX(0)
        AY(116) = DY(0) + (SsH - A_SIZE)

        AX(117) = DX(0)
        AY(117) = DY(0) + SsH

        ' Point 118 repeats point 0, so the last run ends where the first one began.
        AX(118) = AX(0)
        AY(118) = AY(0)
        LineGO1(AX, AY, 114, 118, 0)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '1.方形舌扣
        KX(1) = AX(9)
        ' Five equal steps of SD3 = (SL - 2(SD - A_SIZE))/5 (3.64 cm with the defaults) run from
        ' point 9 and end at AX(13). K線 draws only the 1st, 3rd and 5th steps; the tab calls sit
        ' at KX(3) and KX(5), the right ends of the two steps left undrawn.
        KY(1) = AY(9)
        KX(2) = AX(9) + SD3
        KY(2) = AY(9)
        KX(3) = KX(2) + SD3
        KY(3) = KY(2)
        KX(4) = KX(3) + SD3
        KY(4) = KY(2)
        KX(5) = KX(4) + SD3
        KY(5) = KY(2)
        KX(6) = KX(5) + SD3
        KY(6) = KY(2)

        左右方形舌扣(KX(3), KY(3), SD3, SD - A_SIZE, 1)
        左右方形舌扣(KX(5), KY(5), SD3, SD - A_SIZE, 1)

        ' The bottom row mirrors this from AX(72), which works out to the same x as AX(9). Its tab
        ' calls sit at KX(24) and KX(26), the left ends of the undrawn steps, and pass 0 where the
        ' top row passes 1.
        KX(23) = AX(72)
        KY(23) = AY(72)
        KX(24) = KX(23) + SD3
        KY(24) = KY(23)
        KX(25) = KX(24) + SD3
        KY(25) = KY(24)
        KX(26) = KX(25) + SD3
        KY(26) = KY(25)
        KX(27) = KX(26) + SD3
        KY(27) = KY(26)
        KX(28) = KX(27) + SD3
        KY(28) = KY(27)

        左右方形舌扣(KX(24), KY(24), SD3, SD - A_SIZE, 0)
        左右方形舌扣(KX(26), KY(26), SD3, SD - A_SIZE, 0)


        '2.直方形舌扣
        KX(17) = AX(37)
        ' The right column runs down from AX(37). Its first step is 2·A_SIZE shorter than SD4 =
        ' (SW - 2·SD)/5, which is 2.8 cm with the defaults. The tab calls sit at KX(19) and
        ' KX(21), the lower ends of the undrawn steps 18 to 19 and 20 to 21.
        KY(17) = AY(37)
        KX(18) = KX(17)
        KY(18) = KY(17) - (SD4 - A_SIZE * 2)
        KX(19) = KX(18)
        KY(19) = KY(18) - SD4
        KX(20) = KX(19)
        KY(20) = KY(19) - SD4
        KX(21) = KX(20)
        KY(21) = KY(20) - SD4
        KX(22) = KX(21)
        KY(22) = KY(21) - SD4

        左右方形舌扣(KX(19), KY(19), SD4, SD - A_SIZE, 2)
        左右方形舌扣(KX(21), KY(21), SD4, SD - A_SIZE, 2)


        KX(11) = AX(99)
        ' The left column from AX(99) takes five full SD4 steps, with tab calls at the upper ends
        ' of the undrawn steps 12 to 13 and 14 to 15.
        KY(11) = AY(99)
        KX(12) = KX(11)
        KY(12) = KY(11) - SD4
        KX(13) = KX(12)
        KY(13) = KY(12) - SD4
        KX(14) = KX(13)
        KY(14) = KY(13) - SD4
        KX(15) = KX(14)
        KY(15) = KY(14) - SD4
        KX(16) = KX(15)
        KY(16) = KY(15) - SD4

        左右方形舌扣(KX(12), KY(12), SD4, SD - A_SIZE, 3)
        左右方形舌扣(KX(14), KY(14), SD4, SD - A_SIZE, 3)
        '3.舌扣製作

        KX(7) = AX(0)
        KY(7) = AY(0)
        ' Centres a TonWidth (SL/4) span on the top edge: with SL at 20 cm, KX(8) and KX(9) are
        ' 7.5 and 12.5 cm right of AX(0), and 舌扣一 is given that span.
        KX(8) = KX(7) + (SL - TonWidth) / 2
        KY(8) = KY(7)
        KX(9) = KX(8) + TonWidth
        KY(9) = KY(8)

        KX(10) = KX(22)
        KY(10) = KY(22)

        舌扣一(KX(8), KY(8) + A_SIZE, TonWidth, TonWidth / 5 * 2, A_SIZE, 1)
        ' The outline must be copied into sX and named before K線 runs, because K線 replaces both
        ' crv and sX with its own.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        K線()

        ' Both shapes are found by name, so the names set on sX here and in K線 must match these
        ' strings.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                                                                        Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub
    ''' <summary>
    ''' Draws the inner lines as one shape. It starts a new crv and a zero-length sX, then calls
    ''' LineGO1 with mode 1 between points that 立體摺邊上蓋盒 has already placed, copied into consecutive
    ''' KX/KY slots because LineGO1 takes a start and an end index. It reads AX/AY, DX/DY and KX/KY
    ''' 1 to 28, so it must run after that method. It ends by passing 1 to SetOutLineColor, where
    ''' the outline passed 0.
    ''' </summary>
    Sub K線()

        crv = Draw.ActiveDocument.CreateCurve

        sX = Draw.ActiveLayer.CreateLineSegment(KX(1), KY(1), KX(1), KY(1))

        ' Only the 1st, 3rd and 5th fifths of the top tab row get lines.
        LineGO1(KX, KY, 1, 2, 1)
        LineGO1(KX, KY, 3, 4, 1)
        LineGO1(KX, KY, 5, 6, 1)

        '2.底部
        KX(60) = AX(5)
        ' AY(17) equals AY(5), so this line is horizontal and runs from SD inside the rectangle's
        ' left edge to SD inside its right edge.
        KY(60) = AY(5)
        KX(61) = AX(17)
        KY(61) = AY(17)
        LineGO1(KX, KY, 60, 61, 1)


        KX(62) = AX(2)
        KY(62) = AY(2)
        KX(63) = AX(20)
        KY(63) = AY(20)
        LineGO1(KX, KY, 62, 63, 1)

        KX(64) = AX(1)
        KY(64) = AY(1)
        ' AY(21) equals AY(1), so both halves are horizontal; the line stops at KX(8) and restarts
        ' at KX(9), leaving the TonWidth span open.
        KX(65) = KX(8)
        KY(65) = AY(21)
        LineGO1(KX, KY, 64, 65, 1)
        ' Slots 64 and 65 are reused for the second half.
        KX(64) = KX(9)
        KY(64) = AY(1)
        KX(65) = AX(21)
        KY(65) = AY(21)
        LineGO1(KX, KY, 64, 65, 1)

        ' AY(22) works out to AY(0), and points 117 and 23 are both SsH above the rectangle's top,
        ' so these two lines are horizontal and span the rectangle's width.
        KX(31) = AX(0)
        KY(31) = AY(0)
        KX(32) = AX(22)
        KY(32) = AY(22)
        LineGO1(KX, KY, 31, 32, 1)

        KX(33) = AX(117)
        KY(33) = AY(117)
        KX(34) = AX(23)
        KY(34) = AY(23)
        LineGO1(KX, KY, 33, 34, 1)

        KX(35) = AX(114)
        KY(35) = AY(114)
        KX(36) = DX(0)
        KY(36) = DY(0)
        LineGO1(KX, KY, 35, 36, 1)

        KX(37) = DX(0)
        KY(37) = DY(0)
        KX(38) = DX(1)
        KY(38) = DY(1)
        LineGO1(KX, KY, 37, 38, 1)


        KX(39) = DX(1)
        KY(39) = DY(1)
        KX(40) = AX(26)
        KY(40) = AY(26)
        LineGO1(KX, KY, 39, 40, 1)


        KX(92) = AX(82)
        KY(92) = AY(82)
        KX(93) = DX(3)
        KY(93) = DY(3)
        LineGO1(KX, KY, 92, 93, 1)

        KX(41) = DX(3)
        KY(41) = DY(3)
        KX(42) = DX(2)
        KY(42) = DY(2)
        LineGO1(KX, KY, 41, 42, 1)

        KX(43) = DX(2)
        KY(43) = DY(2)
        KX(44) = AX(58)
        KY(44) = AY(58)
        LineGO1(KX, KY, 43, 44, 1)


        KX(45) = AX(79)
        KY(45) = AY(79)
        KX(46) = AX(61)
        KY(46) = AY(61)
        LineGO1(KX, KY, 45, 46, 1)



        KX(49) = AX(76)
        KY(49) = AY(76)
        KX(50) = AX(64)
        KY(50) = AY(64)
        LineGO1(KX, KY, 49, 50, 1)


        LineGO1(KX, KY, 23, 24, 1)

        LineGO1(KX, KY, 25, 26, 1)

        LineGO1(KX, KY, 27, 28, 1)


        KX(51) = AX(102)
        KY(51) = AY(102)
        KX(52) = AX(111)
        KY(52) = AY(111)
        LineGO1(KX, KY, 51, 52, 1)


        KX(53) = AX(29)
        KY(53) = AY(29)
        KX(54) = AX(39)
        KY(54) = AY(39)
        LineGO1(KX, KY, 53, 54, 1)

        KX(55) = AX(95)
        KY(55) = AY(95)
        KX(56) = AX(85)
        KY(56) = AY(85)
        LineGO1(KX, KY, 55, 56, 1)

        KX(57) = AX(55)
        KY(57) = AY(55)
        KX(58) = AX(46)
        KY(58) = AY(46)
        LineGO1(KX, KY, 57, 58, 1)

        LineGO1(KX, KY, 11, 12, 1)
        LineGO1(KX, KY, 13, 14, 1)
        LineGO1(KX, KY, 15, 16, 1)

        KX(66) = AX(111)
        KY(66) = AY(111)
        KX(67) = AX(85)
        KY(67) = AY(85)
        LineGO1(KX, KY, 66, 67, 1)

        KX(68) = AX(113)
        KY(68) = AY(113)
        KX(69) = AX(83)
        KY(69) = AY(83)
        LineGO1(KX, KY, 68, 69, 1)

        KX(70) = AX(116)
        KY(70) = AY(116)
        KX(71) = DX(0)
        KY(71) = DY(0)
        LineGO1(KX, KY, 70, 71, 1)


        KX(72) = DX(0)
        KY(72) = DY(0)
        KX(73) = DX(3)
        KY(73) = DY(3)
        LineGO1(KX, KY, 72, 73, 1)


        KX(74) = DX(3)
        KY(74) = DY(3)
        KX(75) = AX(80)
        KY(75) = AY(80)
        LineGO1(KX, KY, 74, 75, 1)

        KX(76) = AX(24)
        KY(76) = AY(24)
        KX(77) = DX(1)
        KY(77) = DY(1)
        LineGO1(KX, KY, 76, 77, 1)

        KX(78) = DX(1)
        KY(78) = DY(1)
        KX(79) = DX(2)
        KY(79) = DY(2)
        LineGO1(KX, KY, 78, 79, 1)

        KX(80) = DX(2)
        KY(80) = DY(2)
        KX(81) = AX(60)
        KY(81) = AY(60)
        LineGO1(KX, KY, 80, 81, 1)


        KX(90) = AX(27)
        KY(90) = AY(27)
        KX(91) = AX(57)
        KY(91) = AY(57)
        LineGO1(KX, KY, 90, 91, 1)

        KX(82) = AX(29)
        KY(82) = AY(29)
        KX(83) = AX(55)
        KY(83) = AY(55)
        LineGO1(KX, KY, 82, 83, 1)

        LineGO1(KX, KY, 17, 18, 1)
        LineGO1(KX, KY, 19, 20, 1)
        LineGO1(KX, KY, 21, 22, 1)


        KX(84) = AX(115)
        KY(84) = AY(115)
        KX(85) = DX(0)
        KY(85) = DY(0)
        LineGO1(KX, KY, 84, 85, 1)


        KX(86) = AX(25)
        KY(86) = AY(25)
        KX(87) = DX(1)
        KY(87) = DY(1)
        LineGO1(KX, KY, 86, 87, 1)
        ' Slots 86 and 87 are reused for the point-81 line after the point-25 one.
        KX(86) = AX(81)
        KY(86) = AY(81)
        KX(87) = DX(3)
        KY(87) = DY(3)
        LineGO1(KX, KY, 86, 87, 1)


        KX(88) = AX(59)
        KY(88) = AY(59)
        KX(89) = DX(2)
        KY(89) = DY(2)
        LineGO1(KX, KY, 88, 89, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"
    End Sub

    ''' <summary>
    ''' Reads the form into the shared fields, derives the layout sizes, sets TurnTo_Flage and sizes
    ''' the page. With isPicture False it also writes the page size in the press unit and the sheet
    ''' counts. Returns Model_W × Model_H, the copies per sheet, or 0 when InitFlage is False, since
    ''' the function then exits before any assignment.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, _
                            ByRef pmw As Single, ByRef pmh As Single, _
                            ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer

        If InitFlage = False Then Exit Function

        ' Each option sets A_SIZE and B_size in cm: 1, 2 or 3 mm, or the user's value for both. If
        ' no option is checked, both keep their previous values.
        If RadioButton1.Checked = True Then
            A_SIZE = 1 / 10
            B_size = 0
        ElseIf RadioButton2.Checked = True Then
            A_SIZE = 2 / 10
            B_size = 2 / 10
        ElseIf RadioButton3.Checked = True Then
            A_SIZE = 3 / 10
            B_size = 3 / 10
        ElseIf RadioButton4.Checked = True Then
            A_SIZE = Val(TxtUserDefPaperDep.Text) / 10
            B_size = A_SIZE
        End If
        ' Every input but the grip (in the press unit) is in mm and is divided by 10 to get cm.
        SsH = Val(txt_SizeHieght.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SL = Val(txt_SizeRL.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        Select Case bLabPrintUnit
            Case My.Resources.公分
                ' The grip is converted from the press unit to cm; if bLabPrintUnit matches none
                ' of the three cases, Grip_Size keeps its previous value.
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Gap_W = Val(txtGap_W.Text) / 10 : Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        Model_W = Model_W1 : Model_H = Model_H1

        SD = Val(txt_Size2Side.Text) / 10

        ' With the defaults (200, 160, 60 and 10 mm) and the 1 mm option: SH = SsH1 = 5.9, Sh1 =
        ' 5.8, Dr ≈ 0.667, SL2 = 15, SH3 = 18.2, SW3 = 14, CarS = 1.475 and TonWidth = 5 cm.
        SH = SsH - A_SIZE
        SsH1 = SsH - A_SIZE
        Dr = SD / 3 * 2
        SE = 1.5
        SF = 2
        Sh1 = SH - A_SIZE
        SL2 = SL - (SD + SE) * 2
        SH3 = SL - (SD - A_SIZE) * 2
        SD3 = SH3 / 5
        SG = Sh1 / 2
        SW3 = SW - SD * 2
        SD4 = SW3 / 5
        EarDown = Sh1 / 7
        CarS = SH / 4
        TonWidth = SL / 4
        ' One side section is SE + Sh1 + SD + SH, because Sh1 = SH - A_SIZE: 14.2 cm with the
        ' defaults. The layout width is SL plus two sections (48.4), and the height sums the
        ' vertical strips (76.7).
        UseCommon_distance = SE + (SH - A_SIZE) + SD + SH
        SingModel_Wd = (SE + Sh1 + SD + SH) * 2 + SL
        singModel_Hd = SE + SH + SD + SsH + SW + SsH + SW + (SW - A_SIZE) + SD + SH + SE
        ' Adjacent columns overlap by one side section, so two columns with no gap need 48.4 × 2 -
        ' 14.2 = 82.6 cm. The height adds one more SE, giving 78.2 cm for one row.
        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1) - UseCommon_distance * (Model_W - 1)
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) + SE
        ' A grid taller than wide has its sides swapped and is flagged for 拼版轉向; the margins below
        ' are added after the swap, to the swapped sides.
        If Heig_Size > Wid_Size Then
            Dim oBoo As Single = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = oBoo
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' These are computed from the unswapped layout: one side section plus Paper_Gap from the
        ' left, and the strips below the rectangle's top plus Paper_Gap from the bottom.
        MoveX = -(SE + (SH - A_SIZE) + SD + SH) - Paper_Gap
        MoveY = -(SE + SH + SD + SsH + SW) - Paper_Gap
        ' The width gains Paper_Gap on both sides. The height gains it once, plus a fixed 0.5 cm
        ' and the grip; the 0.5 cm is taken back when ChkTonToGrp is checked.
        Wid_Size = Wid_Size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap + 0.5
        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_Size = Heig_Size - 0.5
        End If

        '以下是計算打印需要的張數
        '由于印刷是最小為500張，500以上為1500之類，
        '所以用數量除以一張幾個
        If isPicture = False Then
            pmw = Wid_Size
            pmh = Heig_Size

            '============================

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
                ' Any other unit is converted as in the 寸 case.
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
            End Select

            Dim sheetCount As Double
            ' Model_W * Model_H must be non-zero here.
            sheetCount = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            ' Any fraction left over rounds up to a whole sheet. For example, 1000 copies at 12 per
            ' sheet give 83.3, then 84.
            If (sheetCount * 10) Mod 10 <> 0 Then
                sheetCount = sheetCount - ((sheetCount * 10) Mod 10) / 10 + 1
            End If
            ' For example, 10000 copies at 12 per sheet round up to 834 sheets, which shows as 334
            ' in LabPaper and 1 in labLin.
            LabPaper.Text = Int(sheetCount Mod 500)
            If sheetCount >= 500 Then
                labLin.Text = (sheetCount - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If

        Return Model_W * Model_H
    End Function

End Class
End Namespace

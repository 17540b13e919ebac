' Builds the flat blank of a box as one closed outline plus a set of fold lines, groups the two
' shapes, and repeats the group across a printing sheet. 計算A turns the mm entries into cm sizes
' and fills the form-level fields: panel and flap sizes, single-copy and sheet sizes, the turn
' flag and the start offsets. 六面盒, K線 and the two layout routines then read those fields. 開始繪製
' walks the tabs, and on the last one 繪製盒型 runs 計算A, sizes the page, draws the outline and folds,
' and lays out copies with 拼版 or 拼版轉向. The group named "Dstr_BoxGroup" is the shape both layout
' routines duplicate, so it must exist before they run.
Imports DrawMarker.mod_DrawStar1

Namespace DrawMarker
Public Class BA020_Frm_六面盒
    Inherits DrawMakerFrmBas1
    ''' <summary>
    ''' Flap allowance from 取得糊邊尺寸 for the current SH; it also gives the corner radius R (one third
    ''' of it) and the side-flap width SH + InsertSize.
    ''' </summary>
    Dim InsertSize As Single
    ''' <summary>
    ''' Outline points of one blank; 六面盒 fills indices 0 to 36 and K線 reuses them, so 六面盒 must run
    ''' first.
    ''' </summary>
    Dim AX(50) As Single, AY(50) As Single
    Dim PLY As Single
    Dim H1 As Single
    Dim R As Single
    ''' <summary>
    ''' Fold-line endpoints copied from AX/AY; only the index pairs handed to LineGO1 are drawn.
    ''' </summary>
    Dim KLineX(30) As Single, KLineY(30) As Single
    ''' <summary>
    ''' Start point of the outline; MoveX leaves room for the left flap, which reaches SH +
    ''' InsertSize to the left, so the blank's left edge lands at Paper_Gap.
    ''' </summary>
    Dim MoveX As Single, MoveY As Single
    Dim SideSize As Single = 1.5                '側邊距離

    Dim wid_size, heig_size As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the laid-out height exceeded the width and the two were swapped; 繪製盒型 then
    ''' uses 拼版轉向.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single = 0
    ''' <summary>
    ''' Width of one side flap (SH + InsertSize); neighbouring columns are pulled together by this
    ''' much so their flaps share space.
    ''' </summary>
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W As Integer, Model_H As Integer

    '畫獨立斷點用
    Dim TomSize As Single
    Dim modl As Integer
    Dim ModpW(230) As Single, ModpH(230) As Single, Modw(230) As Integer, ModH(230) As Integer, Totalmod As Integer = 0
    Dim TotalAre As Double = 0, Lin1 As Single, Paper1 As Single
    Dim Lin2(230) As Single, Paper2(230) As Single

    ''' <summary>
    ''' Each press advances one tab and re-runs 分析; only on the third tab is the artwork drawn.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Select Case TabControl1.SelectedIndex
            Case 0 '第一頁
                TabControl1.SelectedIndex = 1
                ButtonNext.Text = My.Resources.下一步
                分析()
            Case 1 '第二頁
                TabControl1.SelectedIndex = 2
                ButtonNext.Text = My.Resources.繪製稿件
                分析()
            Case 2 '第三頁
                繪製盒型()
        End Select
    End Sub

    '依照瓦盒外型打版
    Public Sub 繪製盒型()
        Try
            ' Stops here if the drawing document cannot be opened, so nothing below runs.
            If OpenCorelDraw() = False Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            Dim PlaceW, PlaceH As Single
            PlaceW = 0 : PlaceH = 0
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), PlaceW, PlaceH, Lin1, Paper1, True)
            SetNewPage()

            ' SL, SW and SH are multiplied by 10 to turn the cm fields back into mm for the
            ' caption.
            UsersName(0.3, -1.0, CStr(SL * 10) & " X " & CStr(SW * 10) & " X " & CStr(SH * 10) & "mm" & "  紙大: " & CStr(Val(LabPaperWd.Text)) & " X " & CStr(Val(LabPaperHd.Text)) & comPaperUnit.Text)
            ' The page takes the full sheet size from 計算A, already swapped if turned and including
            ' margins and grip.
            DOC1.MasterPage.SetSize(wid_size, heig_size)

            六面盒()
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
    ''' From the bottom, the blank stacks panels of height SH, SW, SH and SW and a tongue of
    ''' InsertSize, all SL wide, so its height equals singModel_Hd. A flap of width SH + InsertSize
    ''' sits on either side of the first SW panel, which makes the width SingModel_Wd.
    ''' </summary>
    Public Sub 六面盒()

        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
        crv = Draw.ActiveDocument.CreateCurve

        ' Placeholder segment whose curve is replaced by crv at the end, so its own endpoints
        ' don't matter.
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        AX(0) = MoveX : AY(0) = MoveY
        ' Two H1 steps climb the first SH panel; the midpoint AY(1) later gets a fold line.
        AX(1) = AX(0) : AY(1) = AY(0) + H1
        AX(2) = AX(1) : AY(2) = AY(1) + H1
        AX(3) = AX(2) - SH / 2 : AY(3) = AY(2) - SH / 2
        AX(4) = AX(2) - SH : AY(4) = AY(2)
        LineGO1(AX, AY, 0, 2, 1)
        零件.三角形(AX(4), AY(4), SH, 1)   '上面終了
        ' The left flap goes left by InsertSize − R and then rounds a corner of radius R, so AX(6)
        ' = AX(0) − SH − InsertSize, which equals Paper_Gap given MoveX.
        AX(5) = AX(4) - (InsertSize - R) : AY(5) = AY(4)
        AX(6) = AX(5) - R : AY(6) = AY(5) + R
        ' The straight side is SW − 2R so that with both R corners the flap spans exactly SW,
        ' ending at AY(8) = AY(2) + SW.
        AX(7) = AX(6) : AY(7) = AY(6) + SW - R * 2
        AX(8) = AX(7) + R : AY(8) = AY(7) + R

        AX(9) = AX(4) : AY(9) = AY(8)
        AX(10) = AX(9) + SH / 2 : AY(10) = AY(9) + SH / 2
        AX(11) = AX(2) : AY(11) = AY(9)
        AX(12) = AX(11) : AY(12) = AY(11) + H1
        AX(13) = AX(11) : AY(13) = AY(11) + SH
        AX(14) = AX(13) : AY(14) = AY(13)

        AX(15) = AX(13) : AY(15) = AY(13)
        AX(16) = AX(15) : AY(16) = AY(15) + SW
        ' The tongue top is inset 0.5 at each end; 0.5 + (SL − 1) + 0.5 brings AX(19) back to
        ' AX(16) + SL, straight above the start.
        AX(17) = AX(16) + 0.5 : AY(17) = AY(16) + InsertSize
        AX(18) = AX(17) + SL - 1 : AY(18) = AY(17)
        AX(19) = AX(18) + 0.5 : AY(19) = AY(16)
        AX(20) = AX(19) : AY(20) = AY(19)

        AX(21) = AX(19) : AY(21) = AY(19)
        AX(22) = AX(19) : AY(22) = AY(13)
        ' The right edge steps down SH from AY(13) to AY(24), which equals AY(11), the top of the
        ' first SW panel.
        AX(23) = AX(22) : AY(23) = AY(22) - H1
        AX(24) = AX(23) : AY(24) = AY(23) - H1

        AX(25) = AX(24) + SH / 2 : AY(25) = AY(24) + SH / 2
        AX(26) = AX(24) + SH : AY(26) = AY(24)
        ' Mirror of the left flap: out by InsertSize − R, an R corner, SW − 2R straight, and
        ' another R corner.
        AX(27) = AX(26) + (InsertSize - R) : AY(27) = AY(26)
        AX(28) = AX(27) + R : AY(28) = AY(27) - R
        AX(29) = AX(28) : AY(29) = AY(28) - (SW - R * 2)
        AX(30) = AX(29) - R : AY(30) = AY(29) - R
        AX(31) = AX(26) : AY(31) = AY(30)

        AX(32) = AX(31) - SH / 2 : AY(32) = AY(31) - SH / 2
        ' Closing leg runs down the right body edge through AY(1) to AY(0), then back to the start
        ' point, so the outline ends where it began.
        AX(33) = AX(24) : AY(33) = AY(31)
        AX(34) = AX(33) : AY(34) = AY(1)
        AX(35) = AX(33) : AY(35) = AY(0)
        AX(36) = AX(0) : AY(36) = AY(0)

        ' The links these ranges skip (2–4, 5–6, 7–8, 9–11, 24–26, 27–28, 29–30, 31–33) are drawn
        ' by the triangle and arc helpers, so the call order must follow the outline.
        LineGO1(AX, AY, 4, 5, 0)
        LeftRadianNew(AX(5), AY(5), R, 0, 3, 0)

        LineGO1(AX, AY, 6, 7, 0)
        LeftRadianNew(AX(7), AY(7), R, 0, 0, 0)
        LineGO1(AX, AY, 8, 9, 0)
        零件.三角形(AX(9), AY(9), SH, 0)   '下面部份終
        LineGO1(AX, AY, 11, 24, 0)
        零件.三角形(AX(24), AY(24), SH, 0)
        LineGO1(AX, AY, 26, 27, 0)
        LeftRadianNew(AX(27), AY(27), R, 0, 1, 0)
        LineGO1(AX, AY, 28, 29, 0)
        零件.標準圓弧(AX(29), AY(29), R, 2)
        LineGO1(AX, AY, 30, 31, 0)
        零件.三角形(AX(33), AY(33), SH, 1)
        LineGO1(AX, AY, 33, 36, 0)

        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line" : sX.Selected = True
        SetOutLineColor(0, sX)
        K線()
        ' Both named shapes are grouped into "Dstr_BoxGroup", the name the layout routines look
        ' up; renaming either shape breaks this selection.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"

        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
    End Sub

    ''' <summary>
    ''' Draws horizontal folds at AY(16), AY(13), AY(11) + H1, AY(11), AY(2) and AY(1). It also
    ''' draws vertical folds at AX(0) − SH, AX(0), AX(24) and AX(24) + SH, each spanning the flap
    ''' height.
    ''' </summary>
    Public Sub K線()
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        KLineX(1) = AX(16) : KLineY(1) = AY(16)
        KLineX(2) = AX(19) : KLineY(2) = AY(19)
        LineGO1(KLineX, KLineY, 1, 2, 1)
        KLineX(3) = AX(13) : KLineY(3) = AY(13)
        KLineX(4) = AX(22) : KLineY(4) = AY(22)
        LineGO1(KLineX, KLineY, 3, 4, 1)
        KLineX(5) = AX(12) : KLineY(5) = AY(12)
        KLineX(6) = AX(23) : KLineY(6) = AY(23)
        LineGO1(KLineX, KLineY, 5, 6, 1)
        KLineX(7) = AX(11) : KLineY(7) = AY(11)
        KLineX(8) = AX(24) : KLineY(8) = AY(24)
        LineGO1(KLineX, KLineY, 7, 8, 1)
        KLineX(9) = AX(9) : KLineY(9) = AY(9)
        KLineX(10) = AX(11) : KLineY(10) = AY(11)
        KLineX(11) = AX(24) : KLineY(11) = AY(24)
        KLineX(12) = AX(26) : KLineY(12) = AY(26)
        KLineX(13) = AX(4) : KLineY(13) = AY(4)
        KLineX(14) = AX(2) : KLineY(14) = AY(2)
        KLineX(15) = AX(2) : KLineY(15) = AY(2)
        KLineX(16) = AX(33) : KLineY(16) = AY(33)
        LineGO1(KLineX, KLineY, 15, 16, 1)
        KLineX(17) = AX(33) : KLineY(17) = AY(33)
        KLineX(18) = AX(31) : KLineY(18) = AY(31)
        KLineX(19) = AX(1) : KLineY(19) = AY(1)
        KLineX(20) = AX(34) : KLineY(20) = AY(34)
        LineGO1(KLineX, KLineY, 19, 20, 1)
        KLineX(21) = AX(9) : KLineY(21) = AY(9)
        KLineX(22) = AX(4) : KLineY(22) = AY(4)
        LineGO1(KLineX, KLineY, 21, 22, 1)
        KLineX(23) = AX(11) : KLineY(23) = AY(11)
        KLineX(24) = AX(2) : KLineY(24) = AY(2)
        LineGO1(KLineX, KLineY, 23, 24, 1)
        KLineX(25) = AX(24) : KLineY(25) = AY(24)
        KLineX(26) = AX(33) : KLineY(26) = AY(33)
        LineGO1(KLineX, KLineY, 25, 26, 1)
        KLineX(27) = AX(26) : KLineY(27) = AY(26)
        KLineX(28) = AX(31) : KLineY(28) = AY(31)
        LineGO1(KLineX, KLineY, 27, 28, 1)

        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line" : sX.Selected = True
        SetOutLineColor(1, sX)
    End Sub

    ''' <summary>
    ''' Column i is offset by (i − 1) × (SingModel_Wd + Gap_W − UseCommon_distance) from the
    ''' original; with SL 15 and SH 5 each step is 20 + InsertSize + Gap_W. Even columns are turned
    ''' 180 degrees and raised SH/2, which is why 計算A adds SH/2 to the height when there is more
    ''' than one column.
    ''' </summary>
    Sub 拼版()

        Dim i As Integer, j As Integer
        Dim pox As Single = 0 : Dim poy As Single = 0 : Dim count As Integer
        For i = 1 To Model_W
            If i = 1 And j = 1 Then
                pox = 0
            ElseIf (i = 1) Then
                pox = 0
            ElseIf (i Mod 2 = 0) Then
                pox = pox + SingModel_Wd + Gap_W - UseCommon_distance
            Else
                pox = pox + SingModel_Wd + Gap_W - UseCommon_distance
            End If
            If (i Mod 2 = 0) Then
                poy = SH / 2
            Else
                poy = 0
            End If
            If (i Mod 2 <> 0) Then
            End If

            For j = 1 To Model_H
                ' The first cell of column 1 is the original group itself, so no copy is made
                ' there.
                If j = 1 Then
                    If i > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(count)
                        If i Mod 2 = 0 Then S1.Rotate(180.0)
                        ' The copy is shifted from where Duplicate placed it, on the original, so
                        ' pox and poy are offsets from the original.
                        S1.Move(pox, poy)
                    End If
                Else
                    ' Rows advance by a full blank height plus Gap_H; poy keeps the SH/2 start of
                    ' even columns.
                    poy = poy + singModel_Hd + Gap_H
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(count)
                    If i Mod 2 = 0 Then S1.Rotate(180.0)
                    S1.Move(pox, poy)
                End If

            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Same layout with the axes swapped: the original is turned −90 degrees, columns stack upward
    ''' and rows step right, matching the width/height swap made in 計算A.
    ''' </summary>
    Public Sub 拼版轉向()

        Dim i As Integer, j As Integer
        Dim pox As Single = 0 : Dim poy As Single = 0

        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' After a turn about its centre the box is Hd wide and Wd tall; moving it (Hd − Wd)/2
        ' right and the same down puts its lower-left corner back where it was.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For i = 1 To Model_W
            If (i = 1) Then
                pox = 0
                poy = 0
            Else
                poy = poy + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            ' pox restarts in every column; even columns start SH/2 to the right, the turned form
            ' of 拼版's vertical shift.
            If i Mod 2 = 0 Then pox = SH / 2 Else pox = 0
            For j = 1 To Model_H
                If j = 1 Then
                    If j <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(j)
                        If i <> 1 Then pox = pox + singModel_Hd + Gap_H
                        S1.Move(pox, poy)
                    ElseIf i <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(j)
                        If (i Mod 2 = 0) Then S1.Rotate(180)
                        If j > 1 Then pox = pox + singModel_Hd + Gap_H
                        S1.Move(pox, poy)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(j)
                    If (i Mod 2 = 0) Then S1.Rotate(180)
                    If j > 1 Then pox = pox + singModel_Hd + Gap_H
                    S1.Move(pox, poy)
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Returns copies per sheet, or 0 when the form has not finished loading.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then
            Exit Function
        End If
        ' Entries are in mm, and dividing by 10 gives the cm the drawing uses; the load defaults
        ' 100, 50 and 150 give SW 10, SH 5 and SL 15.
        mod_DrawStar1.SW = Val(txt_SizeRL.Text) / 10
        mod_DrawStar1.SH = Val(txt_SizeHieght.Text) / 10
        mod_DrawStar1.SL = Val(txt_SizeDep.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10    '邊紙
        Select Case bLabPrintUnit
            Case My.Resources.公分
                ' The grip entry is in the chosen print unit and is converted to cm.
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Model_W = Model_W1 : Model_H = Model_H1 '幾直 幾橫
        Gap_W = Val(txtGap_W.Text) / 10  '直距離
        Gap_H = Val(txtGap_H.Text) / 10  '橫距離

        AppraiseNumber = Val(txtAppraiseNumber.Text)    '預計印數
        H1 = mod_DrawStar1.SH / 2   '上面及下面的1點距離
        PLY = 0.1                   '與P線的重疊
        InsertSize = 取得糊邊尺寸(mod_DrawStar1.SH)
        R = InsertSize / 3          '四個邊一定是寬放1/3
        UseCommon_distance = SH + InsertSize    '用共用裡款的重疊尺寸
        ' With SL 15 and SH 5, SingModel_Wd = 25 + 2·InsertSize and singModel_Hd = 30 +
        ' InsertSize, the outline extents traced in 六面盒.
        SingModel_Wd = SL + (SH + InsertSize) * 2   '單一模寬版
        singModel_Hd = (SW + SH) * 2 + InsertSize   '單一模的高版
        ' Each extra column overlaps the previous one by UseCommon_distance; for two columns,
        ' 2·SingModel_Wd + Gap_W − (SH + InsertSize).
        wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1) - UseCommon_distance * (Model_W - 1)
        If Model_W > 1 Then
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) + (mod_DrawStar1.SH / 2)
        Else
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1)
        End If
        ' A taller-than-wide layout is swapped so the sheet is landscape, and the flag makes 繪製盒型
        ' pick the turned layout.
        If heig_size > wid_size Then  'True表示轉向
            Dim tmp As Single
            tmp = heig_size : heig_size = wid_size : wid_size = tmp : TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        MoveY = 0 + Paper_Gap                            '往下的空間
        MoveX = (mod_DrawStar1.SH + InsertSize) + Paper_Gap     '下面刀模寬放內折尺寸
        ' Margins are added after the swap: Paper_Gap goes on both sides of the width, but the
        ' height gets it once plus 0.5 and the grip; a checked ChkTonToGrp takes the 0.5 back.
        wid_size = wid_size + Paper_Gap * 2
        heig_size = heig_size + Paper_Gap + 0.5                   '加入邊紙的尺寸
        heig_size = heig_size + Grip_Size      '咬口
        If ChkTonToGrp.Checked = True Then heig_size = heig_size - 0.5
        If isPicture = False Then
            '以下為統計台數資料-------------------
            pmw = wid_size : pmh = heig_size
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
                ' Any other unit is reported the same way as 寸.
                Case Else
                    pmw = 公分轉台寸(wid_size, 3)
                    pmh = 公分轉台寸(heig_size, 3)
            End Select
            Dim x1 As Double
            ' Sheets needed are the ordered count divided by copies per sheet, rounded up, then
            ' split into whole 500-sheet lots (labLin) and a remainder (LabPaper). For example,
            ' 3000 at 2 × 2 gives 750 sheets, LabPaper 250 and labLin 1.
            x1 = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If x1 * 10 Mod 10 <> 0 Then x1 = x1 - (((x1 * 10) Mod 10) / 10) + 1
            LabPaper.Text = Int(x1 Mod 500)
            If x1 >= 500 Then labLin.Text = (x1 - Val(LabPaper.Text)) / 500 Else labLin.Text = 0
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
            '-------------------------------------
        End If
        Return Model_W * Model_H
    End Function

    '載入時，指定內定值。
    Private Sub BA020_Frm_六面盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults are in mm.
        txt_SizeRL.Text = 100
        txt_SizeDep.Text = 150
        txt_SizeHieght.Text = 50
        GroupBox7.Visible = False
        GroupBoxStyle.Visible = False
        GroupBoxEarStyle.Visible = False
        Me.Text = My.Resources.六面盒
        PictureBox1.Image = My.Resources.六面盒平面圖
        ' InitFlage must be set before 分析 because 計算A returns at once while it is False.
        InitFlage = True
        分析()
    End Sub
End Class
End Namespace

' Computes and draws the flat cutting outline of a box: side flaps, insert holes, fold lines and
' an optional tongue, in one of three variants chosen by RadioButton5, 6 and 7. It then tiles
' copies of that outline across one page of the drawing document. Load writes default sizes, picks
' the variant from SoftTitle and sets InitFlage, which 計算A needs before it does anything. 計算A
' converts the text boxes into centimetre values held in class fields and returns the number of
' models per sheet. 開始繪製 reruns 計算A, has RaiseUpBox上掀式 draw one model grouped as Dstr_BoxGroup,
' then tiles it with 拼版 or 拼版轉向 depending on TurnTo_Flage.
Namespace DrawMarker
Public Class BA003_Frm_上掀式展示盒
    Dim s1 As Object
    Dim wid_size As Single
    Dim SideSize As Single
    Dim heig_size As Single
    ''' <summary>
    ''' Kx/Ky hold the fold lines beside the upper ears at indices 12-13 and 14-15; RaiseUpBox上掀式
    ''' fills them and K線 draws them.
    ''' </summary>
    Dim Kx(20) As Single, Ky(20) As Single
    Dim LxS(15) As Single, LyS(15) As Single
    ''' <summary>
    ''' Zx holds vertical values and zY the horizontal ones, so the LineGO1 calls pass zY first, as
    ''' the x array.
    ''' </summary>
    Dim Zx(50) As Single, zY(50) As Single
    Dim TunkoW As Single, TunkoH As Single
    Dim Tunkodh As Single, Tunkor As Single
    Dim Ply As Single, Smallpiz As Single
    Dim Dezx As Single, SmallEarLeng As Single
    Dim SH2 As Single
    Dim UpCover As Single, UpSize_SW As Single
    Dim y1 As Single, Y2 As Single, AY1 As Single
    Dim AY2 As Single, ey1 As Single, fy1 As Single
    Dim fy2 As Single, GY2 As Single, HY1 As Single, HY2 As Single
    Dim bx1 As Single, bx2 As Single, X2 As Single, cx2 As Single, DX1 As Single
    Dim dx2 As Single, by2 As Single, DY1 As Single, CY1 As Single, cy2 As Single
    Dim DX(20) As Single, DY(20) As Single, DY2 As Single
    ''' <summary>
    ''' Outline points of one model. K線 reuses several index pairs of this array as fold lines
    ''' (10-11, 14-15, 18-21, 23-24, 47-48, 66-67, 68-69), so moving a point moves both a cut and a
    ''' fold.
    ''' </summary>
    Dim Ax(100) As Single, Ay(100) As Single
    Dim InsertPcsLeng As Single
    Dim EX(50) As Single, EY(50) As Single
    Dim by1 As Single, movex As Single, movey As Single
    ''' <summary>
    ''' Lx/Ly carry fold-line end points between RaiseUpBox上掀式, 左右摺邊 and K線, which reads them in the
    ''' pairs 2-3, 4-5, 6-7, 8-9, 10-11 and 12-13.
    ''' </summary>
    Dim Lx(50) As Single, Ly(50) As Single
    Dim Rix(50) As Single, Riy(50) As Single
    Dim SizeX(50) As Single, Sizey(50) As Single
    ''' <summary>
    ''' Tongue fold end points are copied here from Kline_X/Kline_Y after 舌扣一 runs. K線 draws them
    ''' only when the tongue box is checked and RadioButton6 is not.
    ''' </summary>
    Dim Klinex(10) As Single, kliney(10) As Single
    Dim Ttx(10) As Single, Tty(10) As Single
    Dim TX(10) As Single, TY(10) As Single
    ''' <summary>
    ''' Taken off SH for the inner side panel in the width and overlap formulas; for example, SH 4.5
    ''' gives 4.25.
    ''' </summary>
    Const InsideAbate As Single = 0.25
    Dim IstalLocateX(2) As Single, IstalLocateY(2) As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single, Gap_H As Single, AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the tiled layout is taller than it is wide. The page width and height are
    ''' then swapped and 拼版轉向 lays out turned copies.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    ''' <summary>
    ''' Width and height of one model in centimetres, used both for the page size and for the tiling
    ''' steps.
    ''' </summary>
    Dim SingModel_Wd As Single, singModel_Hd As Single = 0
    ''' <summary>
    ''' Width that neighbouring columns share. Each column after the first is shifted by
    ''' SingModel_Wd minus this value plus Gap_W.
    ''' </summary>
    Dim UseCommon_distance As Single, Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W As Integer, Model_H As Integer, modl As Integer
    Dim ModpW(230) As Single, ModpH(230) As Single
    Dim Modw(230) As Integer, ModH(230) As Integer, Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim Lin1 As Single, Paper1 As Single, Lin2(230) As Single
    Dim Paper2(230) As Single
    Dim s2 As Object

    ''' <summary>
    ''' The defaults are millimetres, and 計算A divides them by 10. InitFlage is set only after the
    ''' picture is chosen, so 計算A returns at once while these values are being written; 分析 then runs
    ''' with the flag set.
    ''' </summary>
    Private Sub BA003_Frm_上掀式展示盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.GroupBox6.Height = 155
        Me.GroupBox7.Height = 155
        Me.txt_SizeRL.Text = 240
        Me.txt_SizeDep.Text = 150
        Me.txt_SizeHieght.Text = 45
        Me.txt_Size2Side.Text = 5
        Me.TxtTonWd.Text = 20
        Me.TxtTonHd.Text = 60
        txt_Size2Side.Visible = True
        GroupBoxEarStyle.Visible = False
        GroupBoxStyle.Visible = False
        Label38.Visible = True
        Label35.Visible = True
        ' The title decides which single variant is offered and pre-checked; the flat variant also
        ' hides the tongue group.
        Select Case SoftTitle
            Case My.Resources.上掀式展示盒標準型
                RadioButton5.Checked = True
                RadioButton5.Visible = True
                RadioButton6.Visible = False
                RadioButton7.Visible = False
            Case My.Resources.上掀式展示盒內插型
                RadioButton6.Checked = True
                RadioButton5.Visible = False
                RadioButton6.Visible = True
                RadioButton7.Visible = False
                GroupBoxEarStyle.Visible = False
            Case My.Resources.上掀式展示盒平面型
                RadioButton5.Visible = False
                RadioButton6.Visible = False
                RadioButton7.Visible = True
                RadioButton7.Checked = True
                GroupBoxTon1.Visible = False
        End Select
        ' A value of 0 shows the expiry message and ends the whole application; 3 and 2 hide
        ' further variants after the title has chosen one.
        Select Case SoftFunction
            Case 4
            Case 3
                RadioButton7.Visible = False
            Case 2
                RadioButton6.Visible = False
                RadioButton7.Visible = False
            Case 1
            Case 0
                MsgBox("體驗版到期")
                End
        End Select

        ShowPicture()
        InitFlage = True
        分析()
    End Sub
    ''' <summary>
    ''' Chooses the preview image from the variant and the tongue box; RadioButton6 shows the same
    ''' image with or without a tongue.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Dim TempN As Integer, multi As PictureBox = PictureBox1
        If TongBuckChkBox.Checked = False Then
            If RadioButton5.Checked Then
                TempN = 0
                multi.Image = My.Resources.pic上掀式外插式無舌扣1
            ElseIf RadioButton6.Checked Then
                TempN = 1
                multi.Image = My.Resources.pic上掀式內插型
            ElseIf RadioButton7.Checked Then
                TempN = 2
                multi.Image = My.Resources.pic上掀式平面型無舌扣
            End If
        Else
            If RadioButton5.Checked Then
                TempN = 3
                multi.Image = My.Resources.pic上掀式外插式有舌扣1
            ElseIf RadioButton6.Checked Then
                TempN = 1
                multi.Image = My.Resources.pic上掀式內插型
            ElseIf RadioButton7.Checked Then
                multi.Image = My.Resources.pic上掀式平面型有舌扣1
                TempN = 4
            End If
        End If
        multi = Nothing
    End Sub

    ''' <summary>
    ''' Reads the form into class fields, computes the model and layout sizes in centimetres, and
    ''' returns Model_W × Model_H (0 before InitFlage is set). With isPicture False it also returns
    ''' the sheet size in the print unit through pmw/pmh, plus the sheet count through LIN1 and
    ''' PAPER1. With True only the fields change, which is how 開始繪製 refreshes them.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        Model_W = Model_W1
        Model_H = Model_H1
        ' Gaps and box sizes are entered in millimetres and divided by 10, while the grip size is
        ' read in the chosen print unit and converted to centimetres.
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        Dim TempSize As Single
        Dim PaperCount As Double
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
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        SL = Val(txt_SizeRL.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeHieght.Text) / 10
        Dim smallEarX As Single
        Dim ModHW As Single
        smallEarX = 1

        Ply = Val(Me.TxtUserDefPaperDep.Text) / 10
        ' The flat variant measures its height one paper thickness lower; for example, 4.5 with
        ' thickness 0.05 becomes 4.45.
        If RadioButton7.Checked = True Then
            SH = SH - Ply
        End If

        ' Smallpiz and Dezx both come to a fifth of the height, 0.9 for SH 4.5.
        Smallpiz = SH / 5
        Dezx = SH * 0.2
        SideSize = Val(Me.txt_Size2Side.Text) / 10
        SH2 = SH - Ply * 2
        If RadioButton7.Checked = True Then
            ModHW = SH - Ply
        Else
            ModHW = SH
        End If
        Dezx = SH * 0.2
        ' Insert length by depth is 3 for 5 ≤ SW < 8, 2 for 4 ≤ SW < 5, and 5 otherwise, including
        ' below 4, which 開始繪製 rejects anyway.
        If SW < 8 And SW >= 5 Then
            InsertPcsLeng = 3
        ElseIf SW < 5 And SW >= 4 Then
            InsertPcsLeng = 2
        Else
            InsertPcsLeng = 5
        End If
        ' The inner variant passes a negative thickness to RightEar.
        If RadioButton6.Checked = True Then
            UpCover = -Ply
        Else
            UpCover = Ply
        End If
        ' TunkoW comes from TxtTonHd and TunkoH from TxtTonWd, so the defaults give 6 and 2.
        ' Without the tongue both are 0, and no height or offset is added for it.
        If TongBuckChkBox.Checked = True Then
            TunkoW = Val(TxtTonHd.Text) / 10
            TunkoH = Val(TxtTonWd.Text) / 10
        Else
            TunkoW = 0
            TunkoH = 0
        End If
        ' Width shared by neighbouring models. In the non-flat case the terms reduce to SH +
        ' 2·SideSize + 3·Ply − 0.15; with SH 4.5, SideSize 0.5 and Ply 0.05 that is 5.5.
        If RadioButton7.Checked Then
            UseCommon_distance = SH + SideSize + (SH - InsideAbate) + Ply * 2
        Else
            UseCommon_distance = SH + SideSize + (ModHW - InsideAbate) + Ply * 2 - (SH - (SideSize + (Ply + 0.1)))
        End If
        ' Ear length starts at 1.5·SH2, which is 6.6 for SH 4.5 and Ply 0.05. For the flat variant
        ' with several columns, it falls back to SH2 + 2·Ply + SideSize when it exceeds half the
        ' shared width. In every variant it is cut to SW/2 − 0.5 when two ears would not fit in
        ' SW; SW 10 gives 4.5.
        SmallEarLeng = SH2 + SH2 / 2

        If RadioButton7.Checked = True Then
            If Model_W > 1 Then
                If (SmallEarLeng > UseCommon_distance / 2) Then
                    SmallEarLeng = SH2 + Ply * 2 + SideSize
                End If
            End If
        End If
        If SW < SmallEarLeng * 2 Then SmallEarLeng = SW / 2 - 0.5
        ' Model width is SL plus a side band of SH + (SH − 0.25) + SideSize + 2·Ply on each side.
        ' The defaults give 24 + 2·9.35 = 42.7.
        SingModel_Wd = ((SH + (SH - 0.25) + SideSize + Ply * 2) * 2) + SL
        ' Model height stacks three height panels, two depth panels and the tongue. For
        ' RadioButton5 the Ply terms cancel to 3·SH + 2·SW + TunkoH, which is 43.5 for the
        ' defaults without a tongue.
        If RadioButton6.Checked Then
            singModel_Hd = SH - Ply + SW + SH + (SW - Ply) + SH - Ply + TunkoH
        ElseIf RadioButton7.Checked Then
            singModel_Hd = SH + SW + SH + SW + SH + TunkoH + Ply
        Else
            singModel_Hd = SH - Ply + SW + SH + (SW + Ply) + SH + TunkoH
        End If
        ' Columns overlap by UseCommon_distance, so two columns without a gap give 2·42.7 − 5.5 =
        ' 79.9.
        wid_size = SingModel_Wd * Model_W - (UseCommon_distance * (Model_W - 1)) + (Gap_W * (Model_W - 1))
        heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1))
        ' Offsets for the first model: RaiseUpBox上掀式 uses −movey as its left offset (one side band
        ' plus Paper_Gap) and −movex as its bottom offset (Paper_Gap plus the tongue height).
        movey = -(SH + (SH - 0.25) + SideSize + Ply * 2) - Paper_Gap
        movex = -Paper_Gap - TunkoH
        ' The longer side becomes the width before margins are added, so the margins below follow
        ' the turned orientation.
        If heig_size > wid_size Then
            TempSize = heig_size
            heig_size = wid_size
            wid_size = TempSize
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' Margins are Paper_Gap on both sides of the width, and on the height Paper_Gap, the 0.5
        ' bottom edge and the grip. The height is 0.5 less when ChkTonToGrp is checked.
        wid_size = wid_size + (Paper_Gap * 2)
        heig_size = heig_size + Paper_Gap + 0.5 '底摺紙邊(0.5)
        heig_size = heig_size + Grip_Size

        If ChkTonToGrp.Checked = True Then
            heig_size = heig_size - 0.5 '剪裁記號寬度
        End If
        If isPicture = False Then
            pmw = wid_size
            pmh = heig_size
            ' Converts the sheet size from centimetres to the print unit; any unit not listed is
            ' treated like 寸.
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
            ' Sheets needed equals pieces divided by models per sheet, rounded up to a whole sheet,
            ' for example 1000 / 3 = 333.3 becomes 334.
            PaperCount = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If PaperCount * 10 Mod 10 <> 0 Then PaperCount = PaperCount - (PaperCount * 10 Mod 10) / 10 + 1
            ' The sheet count is split into whole groups of 500 and a remainder; for example, 1234
            ' sheets give 234 in LabPaper and 2 in labLin.
            LabPaper.Text = Int(PaperCount Mod 500)
            If PaperCount >= 500 Then
                labLin.Text = (PaperCount - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Validates the sizes, then rebuilds the geometry. 計算A must run before RaiseUpBox上掀式 because
    ''' the drawing reads every size from the fields it sets.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Dim Info As Single, Tx2 As Single

        Info = 0
        Tx2 = 0
        If OpenCorelDraw() = False Then Exit Sub

        ' The checks use the millimetre text: length and depth at least 40, height at least 20,
        ' and the side size at least twice the paper thickness plus 1 (thickness 0.5 needs 2).
        If Val(txt_SizeRL.Text) < 40 Or Val(txt_SizeDep.Text) < 40 Or Val(txt_SizeHieght.Text) < 20 Then
            Beep()
            MsgBox(My.Resources.長寬的尺寸不可小於40mm高度不可小於20mm)
            Exit Sub
        ElseIf Val(txt_Size2Side.Text) < Val(Me.TxtUserDefPaperDep.Text) * 2 + 1 Then
            MsgBox(My.Resources.摺邊至少要有紙厚的2倍以上)
            Exit Sub
        End If
        Me.WindowState = FormWindowState.Minimized

        計算A(Val(labModel_W.Text), Val(labModel_H.Text), Info, Tx2, Lin1, Paper1, True)
        '=========================================
        ' 在 CorelDraw中新增一頁
        '=========================================
        Call SetNewPage()

        '在 CorelDraw中設定一頁的大小(單位mm)
        DOC1.MasterPage.SetSize(wid_size, heig_size)

        '=========================================
        'CorelDraw 接下來的工作都在第一層中完成
        '=========================================
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

        '================================================
        '在 CorelDraw中開始繪製 
        ' 在繪圖區的左下端標示這個模型的尺寸說明
        '================================================
        Call UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm" & "  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
        ' RaiseUpBox上掀式 leaves a group named Dstr_BoxGroup, which both tiling methods duplicate by
        ' that name.
        Call RaiseUpBox上掀式()
        If TurnTo_Flage = True Then
            Call 拼版轉向()
        Else
            Call 拼版()
        End If

        Call 全螢幕預覽()
    End Sub
    ''' <summary>
    ''' Tiles the model in Model_W columns and Model_H rows without turning. The original group
    ''' stays in column 1, row 1, and every other cell is a duplicate, turned 180 degrees in even
    ''' columns. Columns step right by SingModel_Wd − UseCommon_distance + Gap_W (37.2 for the
    ''' defaults) and rows step up by singModel_Hd + Gap_H, matching 計算A.
    ''' </summary>
    Sub 拼版()
        Dim W_multi As Single, H_multi As Single
        Dim modpage As Integer, modl As Integer
        W_multi = 0 : H_multi = 0
        For modpage = 1 To Model_W
            If modpage = 1 And modl = 1 Then
                W_multi = 0
            ElseIf modpage = 1 Then
                W_multi = 0
            Else
                W_multi = W_multi + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            H_multi = 0
            If modpage Mod 2 = 0 Then
                H_multi = H_multi '設定雙數版時是0
            End If
            ' Row 1 of column 1 is the original, so only later columns create a copy in row 1.
            For modl = 1 To Model_H
                If modl = 1 Then
                    If modpage > 1 Then
                        '將左右組合為一模
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        s2.Name = "Dstr_BoxGroup" & modpage
                        If modpage Mod 2 <> 1 Then '雙數版時設定旋轉180度角
                            s2.Rotate(180.0)
                        End If
                        s2.Move(W_multi, H_multi)
                    End If
                Else
                    H_multi = H_multi + singModel_Hd + Gap_H
                    '將左右組合為一模
                    s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    s2.Name = "Dstr_BoxGroup" & modpage
                    If modpage Mod 2 <> 1 Then '雙數版時設定旋轉180度角
                        s2.Rotate(180.0)
                    End If
                    s2.Move(W_multi, H_multi) '將右邊展開圖移動到定位

                End If
            Next modl
        Next modpage
    End Sub

    ''' <summary>
    ''' Tiles the model for a turned sheet. The original is turned 90 degrees and shifted by half
    ''' the difference between model height and width: 0.4 right and 0.4 down for 43.5 and 42.7. A
    ''' copy turned a further 180 degrees, Dstr_BoxGroupB, is the source for even columns.
    ''' </summary>
    Sub 拼版轉向()
        Dim modpage As Integer, W_multi As Single, modl As Integer
        Dim H_multi As Single
        H_multi = 0
        W_multi = 0
        '將左右組合為一模
        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        s2.Rotate(90.0) '逆時針轉90度
        s2.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        '將左右組合為一模
        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
        s2.Name = "Dstr_BoxGroupB"
        s2.Rotate(180.0)
        ' The whole layout is turned, so rows advance along x by singModel_Hd + Gap_H and columns
        ' advance along y by the overlapped column step.
        For modpage = 1 To Model_W
            If modpage = 1 Then
                W_multi = 0
            Else
                W_multi = W_multi + SingModel_Wd - UseCommon_distance + Gap_W
            End If

            If modl = 1 Then
                H_multi = 0
            End If
            H_multi = 0
            For modl = 1 To Model_H
                If modl = 1 Then
                    If modpage <> 1 Then
                        If modpage Mod 2 = 0 Then
                            '將右邊展開圖移動到定位&旋轉
                            s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Duplicate
                        Else
                            '將左邊展開圖移動到旋轉定位
                            s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        End If
                        s2.Name = "Dstr_BoxGroup" & modl
                        If modl = 1 Then
                            H_multi = 0
                        Else
                            H_multi = H_multi + singModel_Hd
                        End If
                        s2.Move(H_multi, W_multi)
                    End If
                Else 'modl <> 1
                    If modpage Mod 2 = 0 Then
                        '將右邊展開圖移動到定位&旋轉
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Duplicate
                    Else
                        '將左邊展開圖移動到旋轉定位
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    End If
                    s2.Name = "Dstr_BoxGroup" & modl
                    '將右邊展開圖移動到定位,將群組整理好
                    H_multi = H_multi + singModel_Hd + Gap_H
                    s2.Move(H_multi, W_multi)
                End If
            Next modl
        Next modpage
        ' After the loop modpage is Model_W + 1, so the helper copy is deleted whenever at least
        ' one column was laid out.
        If modpage > 1 Then
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Delete()
        End If
    End Sub
    ''' <summary>
    ''' Draws one model at the lower left of the page. Cut lines are collected into crv and copied
    ''' into the shape Dstr_BoxTM_Line, and K線 then builds the fold lines. The outline, fold lines
    ''' and insert holes are grouped as Dstr_BoxGroup for the tiling methods.
    ''' </summary>
    Sub RaiseUpBox上掀式()
        ' These locals hide class fields of the same names, so values computed here stay inside
        ' this method. bx2, by2, DX1, dx2 and the point arrays are still the class fields.
        Dim ey1 As Single, ey2 As Single, fy1 As Single, fy2 As Single
        Dim HY1 As Single, HY2 As Single, GY2 As Single, X2 As Single
        Dim AY1 As Single, AY2 As Single, CY1 As Single, CY2 As Single
        Dim y1 As Single, Y2 As Single, by1 As Single, Y3 As Single
        Dim jb As Single, jc As Single, jx1 As Single, jx2 As Single
        Dim iy1 As Single, iy2 As Single, ix1 As Single, ix2 As Single
        Dim StartX As Single, StartY As Single
        Dim cx2 As Single, bx3 As Single, dy3 As Single, cy3 As Single
        Dim ModHW As Single, hh As Single, ab As Single, px As Single, py As Single
        '展開圖的放置設定
        Ax(0) = 0 + (Ply) - movey
        Ay(0) = 0 - movex
        bx2 = Ay(0) + SH
        by2 = Ax(0) + SL - Ply * 2
        '參考座標位置
        crv = Draw.ActiveDocument.CreateCurve

        '使用函數來開始畫圖
        Dim ModeName As String
        ModeName = SL & " X " & SW & " X " & SH & "mm"
        ' The outer and flat variants build the bottom band from Ax(0..8); the inner variant draws
        ' its front cover through 內插型前蓋 instead.
        If RadioButton5.Checked = True Or RadioButton7.Checked = True Then
            '上下摺邊
            Ax(1) = Ax(0)
            Ay(1) = bx2 - Ply * 3
            '外插A
            If RadioButton7.Checked = True Then
                Ax(3) = Ax(0) - Ply
                Ay(3) = bx2
                Ax(2) = Ax(3)
                Ay(2) = Ay(3)
                Ax(4) = by2 + Ply
                Ay(4) = bx2
            Else
                Ax(3) = (Ax(0) + (SideSize + 0.1 - Ply))
                Ay(3) = bx2
                Ax(4) = by2 - (SideSize + 0.1 - Ply)
                Ay(4) = bx2
                Ax(2) = Ax(3)
                Ay(2) = Ay(3)
            End If
            Lx(12) = Ax(2)
            Ly(12) = Ay(2)
            '底
            Ax(6) = by2
            Ay(6) = Ay(1)
            Ax(5) = Ax(6)
            Ay(5) = Ay(6)

            Ax(7) = by2
            Ay(7) = Ay(0)
            Ax(8) = Ax(0)
            Ay(8) = Ay(0)

            '有無舌扣
            If TongBuckChkBox.Checked = True Then
                ' The tongue is centred on the bottom edge. With SL 24, Ply 0.05 and TunkoW 6, the
                ' edge is 23.9 long and 8.95 remains on each side of the tongue.
                TX(0) = Ax(7) : TY(0) = Ay(7)
                TX(1) = TX(0) - ((Ax(7) - Ax(8) - TunkoW) / 2) : TY(1) = TY(0)
                ' sX starts as a zero-length segment and later receives the whole collected curve,
                ' so only its final geometry matters.
                sX = Draw.ActiveLayer.CreateLineSegment(TX(0), TY(0), TX(0), TY(0))
                Call LineGO1(TX, TY, 0, 1, 0)
                TX(2) = TX(1) - TunkoW : TY(2) = TY(1)
                TX(3) = Ax(8) : TY(3) = TY(2)
                Call LineGO1(TX, TY, 2, 3, 0)
                '舌扣一(橫向開始座標,垂直開始座標,舌扣橫寬,舌扣直寬,設定厚度,是否為向下開口)
                Call 舌扣一(TX(2), TY(1), TunkoW, TunkoH, Ply, 0)
                Klinex(1) = Kline_X(1) : kliney(1) = Kline_Y(1)
                Klinex(2) = Kline_X(2) : kliney(2) = Kline_Y(2)
            Else
                sX = Draw.ActiveLayer.CreateLineSegment(Ax(7), Ay(7), Ax(7), Ay(7))
                Call LineGO1(Ax, Ay, 7, 8, 0)
            End If
            Rix(0) = Ax(7)
            Riy(0) = Ay(7)
            ' The fold lines beside the upper ears run SH − 3·Ply up from each base corner; K線
            ' draws them from Kx/Ky.
            If RadioButton6.Checked = False Then
                '加入上插舌
                Call UpEar(Ax(0), Ay(0), 0, Ply, Smallpiz)
                Kx(12) = Ax(0)
                Ky(12) = Ay(0)
                Kx(13) = Kx(12) : Ky(13) = Ky(12) + (SH - Ply * 3)
            End If
            Call LineGO1(Ax, Ay, 1, 3, 0)

            Lx(0) = Ax(2)
            Ly(0) = Ay(2)
            Ly(1) = Ly(0)
            '加入左邊上插舌
            Lx(13) = Ax(4)
            Ly(13) = Ly(12)
        Else
            '上下摺邊
            Ax(1) = 0 + (Ply) - movey + Ply * 2
            Ay(1) = 0 - movex + SH
            SizeX(1) = Ax(1)
            Sizey(1) = Ay(1)
            '加入上插舌
            Lx(12) = Ax(1)
            Ly(12) = Ay(1)
            Ax(2) = Ax(1) + Dezx
            Ay(2) = Ay(1) - (SH - (Ply + Dezx))
            ab = Dezx * Dezx / (SH - (Ply + Dezx))
            px = Ax(2)
            py = Ay(2)
            ModHW = Dezx - ab
            hh = Dezx
            '外插A
            Ax(3) = (Ax(0) + Ply * 2) + Dezx + Dezx
            Ay(3) = Ay(0) + Ply
            Ax(4) = Ax(0) + SL - Ply * 2 * 2 - Dezx - Dezx
            Ay(4) = Ay(0) + Ply
            Riy(0) = Ay(3)
            px = Ax(0) + SL - Ply * 2 * 2 - Dezx
            py = Ay(0) + Ply + (Dezx)
            hh = Dezx
            ModHW = Dezx * Dezx / (SH - Ply - Dezx)
            DX(3) = Ax(0) + SL - Ply * 2 * 2 - Dezx
            DY(3) = Ay(0) + Ply + (Dezx)
            DX(4) = Ax(0) + SL - Ply * 2 * 2
            DY(4) = bx2
            Lx(13) = DX(4)
            Ly(13) = DY(4)
            sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))

            Call 內插型前蓋(Ax(1), Ay(1), Ply)
            SizeX(2) = DX(4)
            Sizey(2) = DY(4)
        End If
        '前蓋位置計算 '0,4,17,22
        'A. 上下摺邊 B.外插A C. 左右摺邊
        ey1 = 0 + bx2

        ' In a single-line If, every statement after Else belongs to Else. The non-flat variants
        ' inset fy1 and fy2 by SideSize + 0.1 at each end, which is 0.6 for SideSize 0.5.
        If RadioButton7.Checked = True Then fy1 = 0 - movey : fy2 = fy1 + SL Else fy1 = 0 + (SideSize + 0.1) - movey : fy2 = fy1 + SL - (SideSize + 0.1) * 2
        If RadioButton5.Checked = True Or RadioButton7.Checked = True Then ey2 = ey1 + SW + Ply Else ey2 = ey1 + SW - Ply
        '第二片
        Zx(1) = ey1 : zY(1) = fy1
        Zx(2) = ey2 : zY(2) = fy1
        ' The flat variant closes this edge with a straight line; the other variants draw ears
        ' through RightEar, at fy1 here and at fy2 further down.
        If RadioButton7.Checked = True Then
            Call LineGO1(zY, Zx, 1, 2, 0)
        End If
        If RadioButton5.Checked = True Or RadioButton6.Checked = True Then
            Call RightEar(fy1, ey2, 1, Dezx, UpCover, Ply)
        End If

        ' HY1 to HY2 is the height panel above the first depth panel. GY2 and X2 sit Ply + 0.05
        ' inside the centre panel's left and right edges.
        HY1 = 0 + ey2
        GY2 = 0 + (Ply + 0.05) - movey
        HY2 = HY1 + SH
        X2 = 0 - movey + SL - (Ply + 0.05)
        AY1 = GY2 : AY2 = HY1 + Ply

        Ax(9) = fy1 : Ay(9) = HY1
        Ax(10) = GY2 : Ay(10) = HY1 + Ply
        Ax(11) = GY2
        If RadioButton7.Checked = True Then
            Ay(11) = HY2
        Else
            Ay(11) = HY2 - Ply
        End If
        Ax(12) = GY2 : Ay(12) = HY2
        Ax(13) = X2 : Ay(13) = HY2
        Ax(14) = X2
        If RadioButton7.Checked = True Then
            Ay(14) = HY2
        Else
            Ay(14) = HY2 - Ply
        End If
        Ax(15) = X2 : Ay(15) = HY1 + Ply
        Ax(16) = fy2 : Ay(16) = HY1
        Lx(2) = Ax(9)
        Ly(2) = Ay(9)
        Ly(3) = Ly(2)
        Call LineGO1(Ax, Ay, 9, 10, 0)
        '配合外插型的4小舌
        If RadioButton7.Checked = True Then
            Call FourSmallEar(GY2, HY1 + Ply, 3, Ply, SH + Ply, RadioButton7.Checked, SmallEarLeng)
        Else
            Call FourSmallEar(GY2, HY1 + Ply, 3, Ply, SH, RadioButton7.Checked, SmallEarLeng)
        End If

        ' The second depth panel spans jb to jc across the centre width jx1 to jx2; the flat
        ' variant starts it Ply higher.
        If RadioButton7.Checked = True Then jb = 0 + HY2 + Ply Else jb = 0 + HY2
        jx1 = 0 - movey
        jc = jb + SW
        jx2 = jx1 + SL
        Ax(17) = jx1 + (Ply + 0.05) : Ay(17) = jb - Ply
        Ax(18) = jx1 : Ay(18) = jb
        Ax(19) = jx1 : Ay(19) = jc
        Ax(20) = jx2 : Ay(20) = jc
        Ax(21) = jx2 : Ay(21) = jb
        Ax(22) = jx2 - (Ply + 0.05) : Ay(22) = jb - Ply
        Ax(23) = Ax(21) : Ay(23) = Ay(21)
        Ax(24) = Ax(18) : Ay(24) = Ay(18)

        Call LineGO1(Ax, Ay, 17, 18, 0)
        ' The top height panel spans DX1 to dx2. Ax(65..70) trace its edge, with steps inset by
        ' SideSize − Ply and raised by Ply at both ends.
        DX1 = 0 + jc
        DY1 = 0.3 - movey
        dx2 = DX1 + SH
        DY2 = DY1 + SL - 0.6
        Ax(65) = Ax(19) : Ay(65) = DX1
        Ax(66) = Ax(65) + (SideSize - Ply)
        Ay(66) = DX1 + Ply
        Ax(67) = Ax(66) : Ay(67) = dx2 - Ply
        Ax(68) = Ax(20) - (SideSize - Ply) : Ay(68) = Ay(67)
        Ax(69) = Ax(68) : Ay(69) = DX1 + Ply
        Ax(70) = Ax(20) : Ay(70) = DX1

        Ay(25) = jb
        Ax(25) = 0 - SH - movey
        Ay(26) = Ay(25) + SW
        Ay(27) = Ax(25) + SH
        Ax(25) = Ax(25)
        Ax(26) = Ax(25)
        Ay(27) = Ay(26)
        Ax(27) = Ay(27)
        Ax(28) = Ax(65)
        Ay(28) = Ay(25)
        Ax(29) = Ax(25)
        Ay(29) = Ay(25)
        Ay(42) = jb + Ply
        Ax(35) = 0 + Ax(25) - (SH - Ply) - SideSize
        Ay(35) = Ay(42) + SW - (Ply * 2)
        Ax(34) = Ax(35) + SH - Ply
        StartY = Ay(42)
        StartX = Ax(35)
        iy1 = 0 + StartY + (Ay(35) - Ay(42) - InsertPcsLeng) / 2
        ix1 = 0 + StartX - Ply * 2
        iy2 = iy1 + InsertPcsLeng
        ix2 = ix1 + (Ply * 2)
        Ax(33) = Ax(26)
        Ay(33) = Ay(26)
        Ax(34) = Ax(34)
        Ay(34) = Ay(35)
        Ay(35) = Ay(35)
        Ax(36) = ix2
        Ay(36) = iy2
        Ax(37) = ix2
        Ay(37) = iy2
        Ax(38) = ix1
        Ay(38) = iy2 - 0.1
        Ax(39) = ix1
        Ay(39) = iy1 + 0.1
        Ax(40) = ix2
        Ay(40) = iy1
        Ax(41) = ix2
        Ay(41) = Ay(40)
        Ax(42) = Ax(35)
        Ay(42) = Ay(42)
        Ax(43) = Ax(34)
        Ay(43) = Ay(42)
        Ax(44) = Ax(29)
        Ay(44) = Ay(29)
        DX(1) = Ax(34)
        DY(1) = Ay(34)
        DX(2) = Ax(43)
        DY(2) = Ay(43)
        '消防扣
        StartY = Ay(26)
        StartX = Ay(27)
        Ay(40) = 0 + StartY + (Ay(25) - Ay(26) - InsertPcsLeng) / 2
        ix1 = 0 + StartX
        iy2 = Ay(40) + InsertPcsLeng
        ix2 = ix1 + SideSize

        cx2 = Ax(25)
        dy3 = Ay(26)
        bx3 = Ax(34)
        cy3 = Ay(35)
        cx2 = Ax(25)
        dy3 = Ay(25)
        bx3 = Ax(34)
        cy3 = Ay(42)

        AY1 = jb
        CY1 = 0 + jx2
        AY2 = AY1 + SW
        CY2 = CY1 + SH
        Ax(46) = CY1
        Ay(46) = AY1
        Ax(47) = CY2
        Ay(47) = AY1
        Ax(48) = CY2
        Ay(48) = AY2
        Ax(49) = CY1
        Ay(49) = AY2
        y1 = AY1 + Ply
        Y2 = CY2 + SideSize
        by1 = y1 + SW - Ply * 2
        Y3 = Y2 + SH - Ply
        ' The left side flap runs upward from the panel corner (jx1, jb), and the matching
        ' right-hand call runs downward from (jx2, jb + SW), so the outline is traced as one loop.
        Call 左右摺邊(Ax(28), Ay(28), SideSize, Ply, 0)
        Call LineGO1(Ax, Ay, 65, 66, 0)
        Call FourSmallEar(Ax(67), dx2 - Ply, 1, Ply, SH, RadioButton7.Checked, SmallEarLeng)

        Call LineGO1(Ax, Ay, 67, 68, 0)
        Call FourSmallEar(Ax(68), dx2 - Ply, 0, Ply, SH, RadioButton7.Checked, SmallEarLeng)

        Call LineGO1(Ax, Ay, 69, 70, 0)

        StartY = y1
        StartX = Y3
        iy1 = 0 + StartY + (by1 - y1 - InsertPcsLeng) / 2
        ix1 = 0 + StartX
        iy2 = iy1 + InsertPcsLeng
        ix2 = ix1 + Ply * 2
        Ax(50) = Ax(48) : Ay(50) = Ay(48)
        Ax(51) = Y2 : Ay(51) = by1
        Ax(52) = Y3 : Ay(52) = by1
        Ax(53) = ix1 : Ay(53) = iy2
        Ax(54) = ix1 : Ay(54) = iy2
        Ax(55) = ix2 : Ay(55) = iy2 - 0.1
        Ax(56) = ix2 : Ay(56) = iy1 + 0.1
        Ax(57) = ix1 : Ay(57) = iy1
        Ax(58) = ix1 : Ay(58) = iy1
        Ax(59) = Y3 : Ay(59) = y1
        Ax(60) = Y2 : Ay(60) = y1
        Ax(61) = Ax(47) : Ay(61) = Ay(47)
        Ax(62) = Ax(51) : Ay(62) = Ay(51)
        Ax(63) = Ax(60) : Ay(63) = Ay(60)
        StartY = AY2
        StartX = CY1
        iy1 = 0 + StartY + (AY1 - AY2 - InsertPcsLeng) / 2
        ix1 = 0 + StartX - SideSize
        iy2 = iy1 + InsertPcsLeng
        ix2 = ix1 + SideSize
        Call 左右摺邊(Ax(49), Ay(49), SideSize, Ply, 1)
        Call LineGO1(Ax, Ay, 21, 22, 0)
        If RadioButton7.Checked = True Then
            Call FourSmallEar(X2, HY1 + Ply, 2, Ply, SH + Ply, RadioButton7.Checked, SmallEarLeng)
        Else
            Call FourSmallEar(X2, HY1 + Ply, 2, Ply, SH, RadioButton7.Checked, SmallEarLeng)
        End If
        Call LineGO1(Ax, Ay, 15, 16, 0)
        Lx(3) = Ax(16)
        Lx(4) = Ax(16)
        Ly(4) = Ay(16)
        Lx(5) = Lx(4)
        If RadioButton7.Checked = True Then
            Ttx(0) = Ax(16) : Tty(0) = Ay(16)
            Ttx(1) = Ax(4) : Tty(1) = Ay(4)
            Call LineGO1(Ttx, Tty, 0, 1, 0)
        Else
            Call RightEar(fy2, ey2, 0, Dezx, UpCover, Ply)
        End If
        If RadioButton5.Checked = True Then
            Ly(5) = Ay(4)
        Else
            Ly(5) = DY(4)
        End If
        ' The outer and flat variants finish with the right-hand upper ear and close the bottom
        ' band back to Ax(6).
        If RadioButton6.Checked = False Then
            '加入右邊上插舌
            Lx(1) = Ax(4)
            Call UpEar(by2, Ay(0), 1, Ply, Smallpiz)
            Kx(14) = by2 : Ky(14) = Ay(0)
            Kx(15) = Kx(14) : Ky(15) = Ky(14) + (SH - Ply * 3)
            Call LineGO1(Ax, Ay, 4, 6, 0)
        End If

        ' Both side insert holes are centred across SW at the same height: Ay(28) + (SW −
        ' InsertPcsLeng)/2 and Ay(49) − (SW + InsertPcsLeng)/2 both give jb + 5 for SW 15 and
        ' length 5. The right hole starts SideSize inside jx2.
        IstalLocateX(0) = Ax(28) : IstalLocateY(0) = Ay(28) + ((SW - InsertPcsLeng) / 2)
        s1 = 插孔(IstalLocateX(0), IstalLocateY(0), SideSize, InsertPcsLeng, 0, "InsterHole")
        s1.Name = "InsertBox1"
        IstalLocateX(1) = Ax(49) - SideSize : IstalLocateY(1) = Ay(49) - ((SW + InsertPcsLeng) / 2)
        s1 = 插孔(IstalLocateX(1), IstalLocateY(1), SideSize, InsertPcsLeng, 0, "InsterHole")
        s1.Name = "InsertBox2"
        ' The tongue slot is cut on the line DX1, starting where the tongue starts, as wide as the
        ' tongue and 2·Ply high.
        If TongBuckChkBox.Checked = True And RadioButton6.Checked = False Then
            s1 = 插孔(TX(2), DX1, TunkoW, Ply * 2, 1, "InsterHole")
            s1.Name = "InsertBox3"
        End If

        ' Copies the cut lines into sX before K線 runs, because K線 replaces crv with a new curve.
        Call sX.Curve.CopyAssign(crv)

        '設定無色填滿
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        Call K線()
        ' CorelDraw中,將這個區域(圖形)全選
        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            ' InsertBox3 exists only when the tongue slot was drawn, so only that branch adds it
            ' to the selection; every name listed must match a name given above or in K線.
            If TongBuckChkBox.Checked = True And RadioButton6.Checked = False Then
                Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                .SelectableShapes("Dstr_BoxTM_Line"), _
                .SelectableShapes("Dstr_BoxTM_Line"), _
                .SelectableShapes("InsertBox1"), _
                .SelectableShapes("InsertBox2"), _
                .SelectableShapes("InsertBox3"))
            Else
                Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                .SelectableShapes("Dstr_BoxTM_Line"), _
                .SelectableShapes("Dstr_BoxTM_Line"), _
                .SelectableShapes("InsertBox1"), _
                .SelectableShapes("InsertBox2"))
            End If
        End With

        ' 設定圖形群組
        s2 = Draw.ActiveSelection.Group
        s2.Name = "Dstr_BoxGroup"
        ' CorelDraw中,設定在第一層繪圖
        With Draw.ActivePage
            .Layers(My.Resources.尺寸台紙).Activate()
        End With
    End Sub

    ''' <summary>
    ''' Draws one side flap as a single run of twelve points, with a notch for the insert. RorL 0
    ''' goes left and upward from (X, Y), and RorL 1 goes right and downward; both end SW away from
    ''' Y. The rises AgapDepth, hh, 0.1, cs − 0.2, 0.1, hh and AgapDepth add up to exactly SW. With
    ''' SW 15, Ply 0.05 and cs 5, AgapDepth is 0.15 and hh is 4.85.
    ''' </summary>
    Sub 左右摺邊(ByVal X As Single, ByVal Y As Single, ByVal SideSize As Single, ByVal PaperDepth As Single, ByVal RorL As Integer)
        Dim AgapDepth As Single, cs As Single, hh As Single, ts1 As Single, bx2 As Single
        ' The local bx2 hides the class field, giving an inner panel SH − InsideAbate wide; the
        ' parameter SideSize also hides the field of that name.
        ts1 = SH : bx2 = ts1 - InsideAbate

        '上下底
        AgapDepth = PaperDepth + 0.1
        cs = InsertPcsLeng
        hh = (SW - AgapDepth * 2 - cs) / 2
        '==========================
        '第二片
        If RorL = 0 Then
            LxS(0) = X
            LyS(0) = Y
            LxS(1) = LxS(0) - ts1
            LyS(1) = Y
            ' Lx/Ly entries 6 to 9 on the left side and 10 to 11 on the right record fold-line
            ' ends that K線 draws.
            Lx(8) = LxS(1) : Ly(8) = LyS(1)
            LxS(2) = LxS(1) - SideSize
            LyS(2) = LyS(1) + AgapDepth
            Lx(6) = LxS(2) : Ly(6) = LyS(2)
            LxS(3) = LxS(2) - bx2
            LyS(3) = LyS(2)
            Rix(3) = LxS(3) : Riy(3) = LyS(3)
            LxS(4) = LxS(3)
            LyS(4) = LyS(3) + (SW - AgapDepth * 2 - cs) / 2
            LxS(5) = LxS(4) - PaperDepth * 2
            LyS(5) = LyS(4) + 0.1
            LxS(6) = LxS(5)
            LyS(6) = LyS(5) + (cs - 0.2)
            LxS(7) = LxS(6) + PaperDepth * 2
            LyS(7) = LyS(6) + 0.1
            LxS(8) = LxS(7)
            LyS(8) = LyS(7) + (SW - AgapDepth * 2 - cs) / 2
            LxS(9) = LxS(8) + bx2
            LyS(9) = LyS(8)
            Lx(7) = LxS(9) : Ly(7) = LyS(9)
            LxS(10) = LxS(9) + SideSize
            LyS(10) = LyS(9) + AgapDepth
            Lx(9) = LxS(10) : Ly(9) = LyS(10)
            LxS(11) = LxS(10) + ts1
            LyS(11) = Y + SW
            Call LineGO1(LxS, LyS, 0, 11, 0)
        Else
            LxS(0) = X
            LyS(0) = Y
            LxS(1) = LxS(0) + ts1
            LyS(1) = Y
            LxS(2) = LxS(1) + SideSize
            LyS(2) = LyS(1) - AgapDepth
            Lx(10) = LxS(2) : Ly(10) = LyS(2)
            LxS(3) = LxS(2) + bx2
            LyS(3) = LyS(2)
            Rix(4) = LxS(3) : Riy(4) = LyS(3)
            LxS(4) = LxS(3)
            LyS(4) = LyS(3) - (SW - AgapDepth * 2 - cs) / 2
            LxS(5) = LxS(4) + PaperDepth * 2
            LyS(5) = LyS(4) - 0.1
            LxS(6) = LxS(5)
            LyS(6) = LyS(5) - (cs - 0.2)
            LxS(7) = LxS(6) - PaperDepth * 2
            LyS(7) = LyS(6) - 0.1
            LxS(8) = LxS(7)
            LyS(8) = LyS(7) - (SW - AgapDepth * 2 - cs) / 2
            LxS(9) = LxS(8) - bx2
            LyS(9) = LyS(8)
            Lx(11) = LxS(9) : Ly(11) = LyS(9)
            LxS(10) = LxS(9) - SideSize
            LyS(10) = LyS(9) - AgapDepth
            LxS(11) = LxS(10) - ts1
            LyS(11) = Y - SW
            Call LineGO1(LxS, LyS, 0, 11, 0)
        End If

    End Sub

    ''' <summary>
    ''' Builds every fold line of one model into a fresh curve, passing mode 1 to each LineGO1 call,
    ''' and stores it as Dstr_Boxk_Line with outline colour 1. It reads points set by RaiseUpBox上掀式
    ''' and 左右摺邊, so it must run after both.
    ''' </summary>
    Sub K線()
        crv = Draw.ActiveDocument.CreateCurve

        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(2), Ax(1), Ay(2))
        Call LineGO1(Lx, Ly, 12, 13, 1)
        Call LineGO1(Lx, Ly, 2, 3, 1)
        '合底摺縫
        Call LineGO1(Ax, Ay, 23, 24, 1)
        Call LineGO1(Ax, Ay, 18, 21, 1)

        If TongBuckChkBox.Checked = True And RadioButton6.Checked = False Then
            Call LineGO1(Klinex, kliney, 1, 2, 1)
        End If
        Call LineGO1(Ax, Ay, 66, 67, 1)
        Call LineGO1(Ax, Ay, 68, 69, 1)
        Call LineGO1(Lx, Ly, 6, 7, 1)
        Call LineGO1(Lx, Ly, 8, 9, 1)
        '外插A
        Call LineGO1(Ax, Ay, 47, 48, 1)
        Call LineGO1(Lx, Ly, 10, 11, 1)
        Call LineGO1(Ax, Ay, 10, 11, 1)
        Call LineGO1(Ax, Ay, 14, 15, 1)
        ' The flat variant has no fold along the Zx edge or at Lx(4)-Lx(5), and RadioButton6 has
        ' no upper ears, so it gets no Kx folds.
        If RadioButton7.Checked = False Then
            Call LineGO1(zY, Zx, 1, 2, 1)
            Call LineGO1(Lx, Ly, 4, 5, 1)
        End If
        If RadioButton6.Checked = False Then
            Call LineGO1(Kx, Ky, 12, 13, 1)
            Call LineGO1(Kx, Ky, 14, 15, 1)
        End If

        Call sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

    End Sub

End Class
End Namespace

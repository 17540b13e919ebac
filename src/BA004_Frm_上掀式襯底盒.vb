' Computes and draws a flat box layout in three variants, chosen by RadioButton5, RadioButton6 and
' RadioButton7, each with or without a tongue buckle (TongBuckChkBox). 計算A reads the millimetre
' fields as centimetres, derives the part sizes and the size of one layout, and from these the
' sheet size and sheet counts. 開始繪製 checks the inputs, runs 計算A, then RaiseUpBox上掀式 draws one
' layout as an outline curve plus a second curve from K線 and groups them as "Dstr_BoxGroup". 拼版 or
' 拼版轉向 then copies that group across the sheet. The many class fields carry points and sizes from
' one step to the next, so 計算A must run before RaiseUpBox上掀式, and RaiseUpBox上掀式 must fill Lx/Ly,
' Ax/Ay, kx/ky and klinex/kliney before K線 reads them.
Namespace DrawMarker
''' <summary>
''' All lengths below are in centimetres: 計算A divides each millimetre text field by 10 before
''' storing it.
''' </summary>
Public Class BA004_Frm_上掀式襯底盒
    ''' <summary>
    ''' Final sheet width and height that 計算A works out and 開始繪製 passes to SetSize; both include the
    ''' paper gap and grip margins.
    ''' </summary>
    Dim wid_size, heig_size As Single '對齊用 
    Dim LxS(20), LyS(20) As Single '反摺邊用
    Dim lr1 As Object
    Dim TunkoW As Single '舌扣
    Dim TunkoH As Single '舌扣
    Dim Tunkodh As Single '舌扣
    Dim Tunkor As Single

    '軸孔
    Dim kx(10), ky(10) As Single
    Dim Ply As Single '紙厚
    Dim Smallpiz As Single '小耳幅
    Dim Dezx As Single
    Dim SmallEarLeng As Single '小耳長
    Dim SH2 As Single
    '-------------------------------------------------
    Dim UpCover As Single '上摺邊但要有寬度
    Dim UpSize_SW As Single ' 0.3----->選擇面厚

    ''' <summary>
    ''' Corner values for the panels. 計算A derives some of them and RaiseUpBox上掀式 the rest. Several
    ''' "Y" values are later stored into Ax and "X" values into Ay, so the coordinate pairs passed
    ''' on are swapped.
    ''' </summary>
    Dim y1, Y2, AY1, AY2, ey1, fy1, fy2, GY2, HY1, HY2, bx1, bx2, X2, cx2, DX1, dx2, by2, DY1, CY1, cy2 As Single
    Dim DX(20), DY(20), DY2 As Single
    Dim Ax(100), Ay(100) As Single
    ''' <summary>
    ''' InsertPcsLeng is the length of each insert slot and tab, picked from SW in 計算A; SideSize is
    ''' the side fold width taken from txt_Size2Side.
    ''' </summary>
    Dim InsertPcsLeng, SideSize As Single '內插用
    Dim EX(50), EY(50) As Single '內插
    Dim klinex(10), kliney(10) As Single '內插舌扣K線
    ''' <summary>
    ''' movex and movey are set in 計算A and subtracted from every origin in RaiseUpBox上掀式, so the
    ''' drawing starts one paper gap (plus TunkoH in x) in from the page edge.
    ''' </summary>
    Dim movex As Single '內插
    Dim movey As Single '內插
    '反摺邊
    Dim Lx(30), Ly(30) As Single
    Dim Rix(30), Riy(30) As Single

    ''' <summary>
    ''' hhHeight comes from Txt_SizeInHeight. insSL and insWd are the inner piece sizes that the
    ''' dfx/dfy outline uses.
    ''' </summary>
    Dim hhHeight, insSL, insWd As Single '內插外插用
    Dim Zx(50), zY(50) As Single '內插
    '-------------------------------------------------
    Dim dfx(20), dfy(20) As Single

    Dim AX2 As Single
    Dim hhwd As Single
    '--------------------------
    Dim fx(10), fy(10) As Single '右上摺邊
    Dim IstalLocateX(2), IstalLocateY(2) As Single
    Dim ShA As Single
    Dim PageNumber As Single
    Dim x As String
    Dim TunkoY, TunkoX As Single
    Dim LeftDown_X, LeftDown_Y As Single
    '-------------------------
    Dim X1, ex1, ey2, fx1, AAX1, aay1, aaX2, aaY2, movx, movy As Single
    Dim qx5, qy5, qx6, qy6, GX1, GY1, GX2, hX1, hX2 As Single


    Dim Ttx(10), Tty(10) As Single '內插
    Dim TX(10), TY(10) As Single '內插
    '-------------------------------------------------
    Dim fx2, ex2, cx1, ax1 As Single

    ''' <summary>
    ''' Height handed to FourSmallEar for the back ears. For the flat variant it is one paper
    ''' thickness taller than SH.
    ''' </summary>
    Dim BoxBackEar_Height As Single


    Dim TonMoveSize As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the layout grid is taller than wide, so that 開始繪製 calls 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    ''' <summary>
    ''' Width and height of one layout including every flap; 拼版 and 拼版轉向 use them as the step
    ''' between copies.
    ''' </summary>
    Dim SingModel_Wd As Single, singModel_Hd As Single = 0  '一模型的寬與高
    '間距
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    '咬口
    Dim Grip_Size As Single
    Dim Model_W, Model_H As Integer '版面寬度 ， 高度
    Dim modl As Integer '模數
    Dim ModpW(230), ModpH(230) As Single '每模寬,每模高
    Dim Modw(230), ModH(230) As Integer '每模幾個寬,幾個高
    Dim Totalmod As Integer = 0 '總共模數=每模寬*每模高
    Dim TotalAre As Double = 0  '總面積=每模數*模數

    Dim Lin1, Paper1 As Single
    Dim Lin2(230), Paper2(230) As Single

    ''' <summary>
    ''' Fills the size fields with default millimetre values. It shows only the radio button that
    ''' matches SoftTitle and hides more of them as SoftFunction gets lower.
    ''' </summary>
    Private Sub BA004_Frm_上掀式襯底盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        GroupBox6.Height = Txt_SizeInHeight.Bottom + 12
        GroupBox7.Height = 155
        txt_SizeRL.Text = 240
        txt_SizeDep.Text = 150
        txt_SizeHieght.Text = 45
        txt_Size2Side.Text = 5
        TxtTonWd.Text = 20
        TxtTonHd.Text = 60

        txt_Size2Side.Visible = True
        GroupBoxEarStyle.Visible = False
        GroupBoxStyle.Visible = False

        Label38.Visible = True
        Label35.Visible = True
        Label40.Visible = True
        Label41.Visible = True
        Txt_SizeInHeight.Visible = True

        Select Case SoftTitle
            Case My.Resources.Resources.上掀式襯底盒標準型
                RadioButton5.Checked = True
                RadioButton5.Visible = True
                RadioButton6.Visible = False
                RadioButton7.Visible = False
            Case My.Resources.Resources.上掀式襯底盒內插型
                RadioButton6.Checked = True
                RadioButton5.Visible = False
                RadioButton6.Visible = True
                RadioButton7.Visible = False
                GroupBoxTon1.Visible = False
            Case My.Resources.Resources.上掀式襯底盒平面型
                RadioButton5.Visible = False
                RadioButton6.Visible = False
                RadioButton7.Visible = True
                RadioButton7.Checked = True
        End Select
        Select Case SoftFunction
            Case 4
            Case 3
                RadioButton7.Visible = False
            Case 2
                RadioButton6.Visible = False
                RadioButton7.Visible = False
            Case 1
            Case 0
                ' SoftFunction 0 shows the message, then End stops the whole program, so the form
                ' never finishes loading.
                MsgBox("體驗版到期")
                End
        End Select
        Call ShowPicture()
        ' InitFlage has to be True before 分析 runs, because 計算A returns at once, doing nothing,
        ' while it is False.
        InitFlage = True

        分析()

    End Sub
    ''' <summary>
    ''' Picks the preview image from two things: whether the tongue buckle is checked and which
    ''' variant button is checked. The inner-insert variant shows the same picture either way.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        With PictureBox1
            Dim Mode As Integer
            If TongBuckChkBox.Checked = False Then
                If RadioButton5.Checked Then
                    Mode = 0
                    .Image = My.Resources.pic_上掀式襯底盒標準型無舌扣
                ElseIf RadioButton6.Checked Then
                    Mode = 1
                    .Image = My.Resources.pic_上掀式襯底盒內插式
                ElseIf RadioButton7.Checked Then
                    Mode = 2
                    .Image = My.Resources.pic_上掀式襯底盒平面型無耳朵

                End If
            Else
                If RadioButton5.Checked Then
                    Mode = 3
                    .Image = My.Resources.pic_上掀式襯底盒外插有舌扣
                ElseIf RadioButton6.Checked Then
                    Mode = 1
                    .Image = My.Resources.pic_上掀式襯底盒內插式
                ElseIf RadioButton7.Checked Then
                    Mode = 4
                    .Image = My.Resources.pic_上掀式襯底盒平面型有舌扣

                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Turns the form fields into working sizes and the single layout size. It then works out the
    ''' sheet size for a grid of Model_W1 by Model_H1 copies. When isPicture is False, it also
    ''' returns that size in the chosen print unit through pmw/pmh and splits the order count into
    ''' LIN1 (whole 500s) and PAPER1 (remainder). It returns the number of copies per sheet.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function '初始化中 不執行
        SL = Val(txt_SizeRL.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeHieght.Text) / 10
        hhHeight = Val(Txt_SizeInHeight.Text) / 10

        Ply = Val(TxtUserDefPaperDep.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10

        Model_W = Model_W1
        Model_H = Model_H1
        Select Case bLabPrintUnit
            Case My.Resources.Resources.公分
                ' In the 公分 case the grip field is taken as it stands, with no division by 10,
                ' unlike the millimetre size fields above.
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)

        ' Flat variant: the back ears keep the full height, and SH itself is reduced by one
        ' thickness. With SH 4.5 and Ply 0.05 this gives BoxBackEar_Height 4.55 and SH 4.45, and
        ' every later formula uses the reduced SH.
        If RadioButton7.Checked = True Then
            BoxBackEar_Height = SH + Ply
            SH = SH - Ply
        Else
            BoxBackEar_Height = SH
        End If
        Smallpiz = SH / 5
        Dezx = SH * 0.2
        SideSize = Val(txt_Size2Side.Text) / 10
        ' With SW 15, Ply 0.05, SH 4.5 and hhHeight 3, insSL = 15 − 0.15 − 1.5 = 13.35. With SL 24
        ' and SideSize 0.5, insWd = 24 − (0.25 + 0.2) × 2 = 23.1.
        insSL = SW - Ply * 3 - (SH - hhHeight)
        insWd = SL - ((SideSize / 2) + Ply * 4) * 2

        SH2 = SH - Ply * 2
        ' The small ear is 1.5 times SH2, but is cut to half of SW minus 0.5 when two ears would
        ' not fit. With SH2 4.4 it is 6.6, which fits SW 15 (6.6 × 2 = 13.2); with SW 10 it
        ' becomes 4.5.
        SmallEarLeng = SH2 + SH2 / 2
        If SW < (SmallEarLeng * 2) Then SmallEarLeng = (SW / 2) - 0.5


        If RadioButton7.Checked = True Then
            ShA = SH - Ply
        Else
            ShA = SH
        End If


        Dezx = SH * 0.2

        ' The slot length steps with SW: 3 for 5 ≤ SW < 8, 2 for 4 ≤ SW < 5, and 5 for every other
        ' SW, including those below 4.
        If SW < 8 And SW >= 5 Then
            InsertPcsLeng = 3

        ElseIf SW < 5 And SW >= 4 Then
            InsertPcsLeng = 2
        Else
            InsertPcsLeng = 5
        End If

        ' The inner-insert variant gets a negative UpCover, which RightEar receives in place of
        ' the positive thickness used by the other variants.
        If RadioButton6.Checked Then
            UpCover = -Ply
        Else
            UpCover = Ply
        End If


        If TongBuckChkBox.Checked = True Then
            ' The tongue's width along the edge comes from TxtTonHd and its depth from TxtTonWd.
            ' With the defaults 60 and 20, TunkoW is 6 and TunkoH is 2. Without the buckle both
            ' are 0, so TunkoH adds nothing to the heights below.
            TunkoW = Val(TxtTonHd.Text) / 10
            TunkoH = Val(TxtTonWd.Text) / 10
        Else
            TunkoW = 0
            TunkoH = 0


        End If
        TunkoY = bx1 - TunkoH

        TunkoX = Ax(1) + (by2 - Ax(1) - TunkoW) / 2

        ' Int drops the fraction: SW 15 gives 5, and SW 14 gives 4.
        hhwd = Int(SW / 3)

        UseCommon_distance = 0
        SmallEarLeng = SH2 + SH2 / 2
        If SW < (SmallEarLeng * 2) Then SmallEarLeng = (SW / 2) - 0.5
        ' Width of one layout is two flap stacks of SH + (SH − 0.25) + SideSize + 2·Ply plus the
        ' length. With SH 4.5, SideSize 0.5, Ply 0.05 and SL 24 that is 9.35 × 2 + 24 = 42.7.
        SingModel_Wd = ((SH + (SH - 0.25) + SideSize + Ply * 2) * 2) + SL
        ' Height of one layout adds the stacked panels, the tongue depth and the inner piece
        ' (insSL + hhHeight). The variants differ only in which panels gain or lose one thickness.
        If RadioButton5.Checked Then
            singModel_Hd = SH + (SW + Ply) + SH + SW + (SH - Ply) + TunkoH + insSL + hhHeight

        ElseIf RadioButton6.Checked Then
            singModel_Hd = SH - Ply + (SW - Ply) + SH + SW + (SH - Ply) + TunkoH + insSL + hhHeight
        Else
            singModel_Hd = SH - Ply + SW + SH + (SW + Ply) + SH + TunkoH + insSL + hhHeight

        End If
        PageNumber = 1
        ' Gaps are counted only between copies. For 2 by 3 copies at 42.7 wide with Gap_W 0.3, the
        ' width is 42.7 × 2 + 0.3 = 85.7.
        wid_size = SingModel_Wd * Model_W - UseCommon_distance * (Model_W - 1) + (Gap_W * (Model_W - 1))
        heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1)
        ' movey equals the width of one flap stack plus the paper gap. Subtracting it later moves
        ' the first panel right by that much, which leaves room for the left flaps.
        movey = -((SH + (SH - 0.25) + SideSize + Ply * 2)) - Paper_Gap
        movex = -Paper_Gap - TunkoH

        ' If the grid is taller than wide, the sheet is turned: the width and height swap and
        ' TunkoH is added to the new width. TurnTo_Flage makes the drawing step use the rotated
        ' layout.
        If heig_size > wid_size Then
            heig_size = SingModel_Wd * Model_W - UseCommon_distance * (Model_W - 1) + (Gap_W * (Model_W - 1))
            wid_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) + TunkoH
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        ' Margins: one paper gap on each side of the width, and one paper gap plus 0.5 and the
        ' grip on the height. Checking ChkTonToGrp takes the 0.5 back off.
        wid_size = wid_size + Paper_Gap * 2
        heig_size = heig_size + (Paper_Gap + 0.5)
        heig_size = heig_size + Grip_Size
        If ChkTonToGrp.Checked Then
            heig_size = heig_size - 0.5
        End If

        If isPicture = False Then
            pmw = wid_size
            pmh = heig_size

            Select Case bLabPrintUnit
                Case My.Resources.Resources.公分
                    pmw = wid_size
                    pmh = heig_size
                Case My.Resources.Resources.吋
                    pmw = 公分轉英吋(wid_size, 3)
                    pmh = 公分轉英吋(heig_size, 3)
                Case My.Resources.Resources.寸
                    pmw = 公分轉台寸(wid_size, 3)
                    pmh = 公分轉台寸(heig_size, 3)
                Case Else
                    pmw = 公分轉台寸(wid_size, 3)
                    pmh = 公分轉台寸(heig_size, 3)
            End Select

            ' Sheets per order: any fraction rounds up to a whole sheet. For 1000 boxes at 6 per
            ' sheet, 166.7 becomes 167.
            Dim App As Double = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If App * 10 Mod 10 <> 0 Then App = App - (App * 10 Mod 10) / 10 + 1
            ' The order's sheet count is split into whole blocks of 500 and a remainder. For 1234
            ' sheets, LabPaper shows 234 and labLin shows (1234 − 234) / 500 = 2.
            LabPaper.Text = Int(App Mod 500)
            If App >= 500 Then
                labLin.Text = (App - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If

            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)

        End If

        ' The return value is the number of copies on one sheet, whatever isPicture is.
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Entry point for drawing. Nothing is drawn if opening the drawing program fails or the sizes
    ''' fail the checks. Any exception is shown as a message box instead of being passed on.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Try
            Dim PaperW1, PaperH1 As String
            PaperW1 = 0
            PaperH1 = 0
            If OpenCorelDraw() = False Then Exit Sub
            '功能一進來前的動作
            If Val(txt_SizeRL.Text) < 40 Or Val(txt_SizeDep.Text) < 40 Or Val(txt_SizeHieght.Text) < 20 Then
                Beep()
                MsgBox(My.Resources.Resources.長寬的尺寸不可小於40mm高度不可小於20mm)
                Exit Sub
            End If
            ' The side fold must be at least twice the paper thickness plus 1 mm. A 0.5 mm board
            ' needs a fold of at least 2 mm.
            If (Val(txt_Size2Side.Text) < (Val(TxtUserDefPaperDep.Text) * 2) + 1) Then
                MsgBox(My.Resources.Resources.摺邊至少要有紙厚的2倍以上)
                Exit Sub
            End If
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), PaperW1, PaperH1, Lin1, Paper1, True)

            Me.WindowState = FormWindowState.Minimized '視窗狀態:最小化

            SetNewPage()
            ' The page takes the sheet size 計算A just computed, so 計算A has to run before this line.
            DOC1.MasterPage.SetSize(wid_size, heig_size) '設定文件快大小 2
            Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Activate '使用點陣圖的套表層(如果有點陣圖) 2


            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            '起始工作程式
            RaiseUpBox上掀式()
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If

            全螢幕預覽()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one complete layout. Each step puts corner points into index ranges of the point
    ''' arrays and passes those ranges to LineGO1 with mode 0. It finishes by copying crv onto sX as
    ''' "Dstr_BoxTM_Line", adding the K線 curve and the slot shapes, and grouping them all as
    ''' "Dstr_BoxGroup".
    ''' </summary>
    Sub RaiseUpBox上掀式()
        ' Origin of the front panel: bx1 is Paper_Gap + TunkoH, and Ax(1) is one thickness beyond
        ' the left flap stack and the paper gap.
        bx1 = 0 - movex
        Ax(1) = 0 + Ply - movey
        bx2 = bx1 + SH
        by2 = Ax(1) + (SL - Ply * 2)
        x = SL & " X " & SW & " X " & SH & "mm"
        ' A new curve is created here; it is the one copied onto sX at the end of this method,
        ' after all the mode-0 LineGO1 calls.
        crv = Draw.ActiveDocument.CreateCurve
        If RadioButton5.Checked = True Or RadioButton7.Checked = True Then
            Ax(0) = Ax(1)
            Ay(1) = bx1
            Ay(1) = bx2 - Ply * 3
            ' The flat variant puts the lower corners one thickness outside the panel ends. The
            ' other variants pull them in by SideSize + 0.1 − Ply, which is 0.55 for a 0.5 side
            ' fold and 0.05 thickness.
            If RadioButton7.Checked = True Then


                Ax(3) = Ax(1) - Ply
                Ay(3) = bx2
                Ax(2) = Ax(3) '左下摺邊
                Ay(2) = Ay(3)
                Ax(4) = by2 + Ply
                Ay(4) = bx2
            Else


                Ax(3) = CSng(Ax(1) + (SideSize + 0.1 - Ply))
                Ay(3) = bx2
                Ax(4) = by2 - (SideSize + 0.1 - Ply)

                Ay(4) = bx2
                Ax(2) = Ax(3) '左下摺邊
                Ay(2) = Ay(3)
            End If


            Lx(12) = Ax(2)
            Ly(12) = Ay(2)

            Ax(6) = by2
            Ay(6) = Ay(1)
            Ax(5) = Ax(6)
            Ay(5) = Ay(6)

            Ax(7) = by2
            Ay(7) = bx1
            Ax(8) = Ax(1)
            Ay(8) = bx1

            If TongBuckChkBox.Checked Then

                TX(0) = Ax(7)
                TY(0) = Ay(7)
                ' Centres the tongue opening on the top edge. The edge spans SL − 2·Ply, so for SL
                ' 24, Ply 0.05 and TunkoW 6, TX(1) sits (23.9 − 6) / 2 = 8.95 in from Ax(7).
                TX(1) = TX(0) - (Ax(7) - Ax(8) - TunkoW) / 2
                TY(1) = TY(0)

                LineGO1(TX, TY, 0, 1, 0)
                TX(2) = TX(1) - TunkoW
                TY(2) = TY(1)

                TX(3) = Ax(8)
                TY(3) = TY(2)

                sX = Draw.ActiveLayer.CreateLineSegment(TX(2), TY(2), TX(2), TY(2))
                LineGO1(TX, TY, 2, 3, 0)

                舌扣一(TX(2), TY(1), TunkoW, TunkoH, Ply, 0)  '外插
                ' Kline_X and Kline_Y are read only after 舌扣一 has run. klinex/kliney keep the
                ' result for K線.
                klinex(1) = Kline_X(1)
                kliney(1) = Kline_Y(1)
                klinex(2) = Kline_X(2)
                kliney(2) = Kline_Y(2)
            Else
                sX = Draw.ActiveLayer.CreateLineSegment(Ax(7), Ay(7), Ax(7), Ay(7))
                LineGO1(Ax, Ay, 7, 8, 0)

            End If

            Rix(0) = Ax(7)
            Riy(0) = Ay(7)

            ' The ear and its kx/ky points exist only for the variants that are not inner-insert.
            ' K線 checks the same condition before using kx/ky.
            If RadioButton6.Checked = False Then

                UpEar(Ax(1), bx1, 0, Ply, Smallpiz) '右上耳
                kx(1) = Ax(1)
                ky(1) = bx1
                kx(2) = kx(1)
                ky(2) = ky(1) + (SH - Ply * 3)

            End If

            LineGO1(Ax, Ay, 1, 3, 0)
            Lx(0) = Ax(2)
            Ly(0) = Ay(2)
            Ly(1) = Ly(0)


            Lx(13) = Ax(4)
            Ly(13) = Ly(12)
        Else
            ' Inner-insert variant: the front starts two thicknesses further in and one SH lower.
            ' Its cover comes from 內插型前蓋, and Lx(13)/Ly(13) mark an end of SL − 6·Ply.
            Dim insertSL As Single = SL - Ply * 6

            Ax(1) = 0 + Ply - movey + Ply * 2
            Ay(1) = 0 - movex + SH


            Lx(12) = Ax(1)
            Ly(12) = Ay(1)

            Ax(2) = Ax(1) + Dezx
            Ay(2) = Ay(1) - (SH - (Ply + Dezx))
            Ax(3) = Ax(1) + Ply * 2 + Dezx + Dezx
            Ay(3) = bx1 + Ply
            Ax(4) = Ax(1) + SL - Ply * 2 * 2 - Dezx - Dezx
            Ay(4) = bx1 + Ply

            Riy(0) = Ay(3)

            DX(3) = Ax(1) + SL - Ply * 2 * 2 - Dezx
            DY(3) = bx1 + Ply + Dezx
            DX(4) = Ax(1) + SL - Ply * 2 * 2
            DY(4) = bx2
            Lx(13) = Ax(1) + insertSL
            Ly(13) = DY(4)


            sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))

            內插型前蓋(Ax(1), Ay(1), Ply)

        End If

        ax1 = 0 + bx2

        ' The flat variant's back panel spans the full SL. The others are inset by SideSize + 0.1
        ' at each end, so with SideSize 0.5 and SL 24 the span is 22.8.
        If RadioButton7.Checked Then
            AY1 = 0 - movey
            AY2 = AY1 + SL

        Else
            AY1 = 0 + (SideSize + 0.1) - movey
            AY2 = AY1 + SL - (SideSize + 0.1) * 2

        End If
        ' Only the standard variant makes this panel one thickness deeper than SW; the other two
        ' make it one thickness shallower.
        If RadioButton5.Checked = True Then '加Ply
            AX2 = ax1 + SW + Ply
        Else
            AX2 = ax1 + SW - Ply
        End If
        Zx(1) = ax1
        zY(1) = AY1
        Zx(2) = AX2
        zY(2) = AY1

        If RadioButton7.Checked = True Then
            ' zY and Zx are passed in swapped order, matching the swapped pairs used for this
            ' panel. The flat variant draws this edge as part of the outline, while K線 draws it
            ' for the other variants.
            LineGO1(zY, Zx, 1, 2, 0)
        End If

        If RadioButton5.Checked = True Or RadioButton6.Checked = True Then '內插
            RightEar(AY1, AX2, 1, Dezx, UpCover, Ply)
        End If

        If RadioButton7.Checked = True Then
            If TongBuckChkBox.Checked = True Then
            End If
        Else
            If RadioButton6.Checked Then

            Else
                If TongBuckChkBox.Checked = True Then
                End If
            End If
        End If
        cx1 = 0 + AX2
        ' The side panel's ends are inset by Ply + 0.05 from both ends of SL.
        CY1 = 0 + (Ply + 0.05) - movey

        If RadioButton7.Checked = True Then
            cx2 = cx1 + SH + Ply
        Else
            cx2 = cx1 + SH
        End If

        cy2 = 0 - movey + SL - (Ply + 0.05)

        LeftDown_X = CY1
        LeftDown_Y = cx1 + Ply
        Ax(9) = AY1
        Ay(9) = cx1
        Ax(10) = CY1
        Ay(10) = cx1 + Ply
        Ax(11) = CY1

        If RadioButton7.Checked = True Then
            Ay(11) = cx2
        Else
            Ay(11) = cx2 - Ply
        End If

        Ax(12) = CY1
        Ay(12) = cx2

        Ax(13) = cy2
        Ay(13) = cx2

        Ax(14) = cy2


        If RadioButton7.Checked = True Then
            Ay(14) = cx2
        Else
            Ay(14) = cx2 - Ply
        End If
        Ax(15) = cy2
        Ay(15) = cx1 + Ply

        Ax(16) = AY2
        Ay(16) = cx1
        Lx(2) = Ax(9)
        Ly(2) = Ay(9)

        Ly(3) = Ly(2)

        LineGO1(Ax, Ay, 9, 10, 0)
        ' The last numeric argument of FourSmallEar changes between calls (3, 1, 0, 2) for the
        ' four ears. The back-side calls pass BoxBackEar_Height, and the front-side calls pass SH.
        FourSmallEar(CY1, cx1 + Ply, 3, Ply, BoxBackEar_Height, RadioButton7.Checked, SmallEarLeng)

        If RadioButton7.Checked Then
            X1 = cx2 + Ply
        Else
            X1 = cx2
        End If
        X2 = X1 + SW

        Y2 = -movey + SL

        Ax(17) = -movey + (Ply + 0.05)
        Ay(17) = X1 - Ply
        Ax(18) = -movey
        Ay(18) = X1
        Ax(19) = -movey
        Ay(19) = X2
        Ax(20) = Y2
        Ay(20) = X2
        Ax(21) = Y2
        Ay(21) = X1
        Ax(22) = Y2 - (Ply + 0.05)
        Ay(22) = X1 - Ply
        Ax(23) = Ax(21)
        Ay(23) = Ay(21)
        Ax(24) = Ax(18)
        Ay(24) = Ay(18)

        LineGO1(Ax, Ay, 17, 18, 0)
        ' The DX1/dx2 band is SH high. Its fold points 66–69 are inset by SideSize − Ply at each
        ' end and are reused for the fx arcs and by K線.
        DX1 = 0 + X2
        DY1 = 0.3 - movey

        dx2 = DX1 + SH
        DY2 = DY1 + SL - 0.6

        Ax(65) = Ax(19)
        Ay(65) = DX1
        Ax(66) = Ax(65) + (SideSize - Ply)
        Ay(66) = DX1 + Ply
        Ax(67) = Ax(66)
        Ay(67) = dx2 - Ply
        Ax(68) = Ax(20) - (SideSize - Ply)
        Ay(68) = Ay(67)
        Ax(69) = Ax(68)
        Ay(69) = DX1 + Ply
        Ax(70) = Ax(20)
        Ay(70) = DX1

        LineGO1(Ax, Ay, 65, 66, 0)
        ex1 = X1
        ey1 = 0 - SH - movey

        ex2 = ex1 + SW
        ey2 = ey1 + SH

        Ax(25) = ey1
        Ay(25) = ex1
        Ax(26) = ey1
        Ay(26) = ex2
        Ax(27) = ey2
        Ay(27) = ex2
        Ax(28) = ey2
        Ay(28) = ex1
        Ax(29) = Ax(25)
        Ay(29) = Ay(25)

        ' The fy1/fy2 band and the aa slot values are computed and put into Ax/Ay 33–44, but this
        ' method passes no LineGO1 range over those indices.
        fx1 = X1 + Ply
        fy1 = 0 + ey1 - (SH - Ply) - SideSize
        fx2 = fx1 + SW - Ply * 2
        fy2 = fy1 + SH - Ply
        movx = fx1
        movy = fy1

        AAX1 = 0 + movx + ((fx2 - fx1) - InsertPcsLeng) / 2
        aay1 = 0 + movy - Ply * 2
        aaX2 = AAX1 + InsertPcsLeng
        aaY2 = aay1 + Ply * 2

        Ax(33) = Ax(26)
        Ay(33) = Ay(26)
        Ax(34) = fy2
        Ay(34) = fx2
        Ax(35) = fy1
        Ay(35) = fx2
        Ax(36) = aaY2
        Ay(36) = aaX2
        Ax(37) = aaY2
        Ay(37) = aaX2
        Ax(38) = aay1
        Ay(38) = aaX2 - 0.1
        Ax(39) = aay1
        Ay(39) = AAX1 + 0.1
        Ax(40) = aaY2
        Ay(40) = AAX1
        Ax(41) = aaY2
        Ay(41) = AAX1
        Ax(42) = fy1
        Ay(42) = fx1
        Ax(43) = fy2
        Ay(43) = fx1
        Ax(44) = Ax(29)
        Ay(44) = Ay(29)

        DX(1) = Ax(34)
        DY(1) = Ay(34)
        DX(2) = Ax(43)
        DY(2) = Ay(43)

        movx = ex2
        movy = ey2
        AAX1 = 0 + movx + ((ex1 - ex2) - InsertPcsLeng) / 2
        aay1 = 0 + movy
        aaX2 = AAX1 + InsertPcsLeng
        aaY2 = aay1 + SideSize

        qx5 = ey1
        qy5 = ex2
        qx6 = fy2
        qy6 = fx2

        qx5 = ey1
        qy5 = ex1
        qx6 = fy2
        qy6 = fx1

        GX1 = X1
        GY1 = 0 + Y2
        GX2 = GX1 + SW
        GY2 = GY1 + SH

        Ax(46) = GY1
        Ay(46) = GX1
        Ax(47) = GY2
        Ay(47) = GX1
        Ax(48) = GY2
        Ay(48) = GX2
        Ax(49) = GY1
        Ay(49) = GX2
        hX1 = GX1 + Ply
        HY1 = GY2 + SideSize
        hX2 = hX1 + SW - Ply * 2
        HY2 = HY1 + SH - Ply

        左右摺邊(Ax(28), Ay(28), SideSize, Ply, 0)

        FourSmallEar(Ax(67), dx2 - Ply, 1, Ply, SH, RadioButton7.Checked, SmallEarLeng)

        ' Int truncates the height left above the inner piece times 2/3. SH 4.5 with hhHeight 3
        ' gives Int(1.0) = 1, but a difference of 1.2 gives Int(0.8) = 0 and so a zero arc.
        Dim hhHeight2 As Single = Int((SH - hhHeight) / 3 * 2)

        fx(0) = Ax(67)
        fy(0) = Ay(67)
        ' Each top corner runs straight for hhwd − hhHeight2, then curves through hhHeight2 and
        ' drops the rest of SH − hhHeight. With hhwd 5 and hhHeight2 1, the straight part is 4.
        fx(1) = fx(0) + (hhwd - hhHeight2)
        fy(1) = fy(0)

        LineGO1(fx, fy, 0, 1, 0)
        標準弧度(fx(1), fy(1), hhHeight2, 0, "右上", 0)
        fx(2) = fx(1) + hhHeight2
        fy(2) = fy(1) - hhHeight2
        fx(3) = fx(2)
        fy(3) = fy(2) - (SH - hhHeight - hhHeight2)
        LineGO1(fx, fy, 2, 3, 0)

        fx(5) = Ax(68)
        fy(5) = Ay(68)
        fx(6) = fx(5) - (hhwd - hhHeight2)
        fy(6) = fy(5)

        LineGO1(fx, fy, 5, 6, 0)
        標準弧度(fx(6) - hhHeight2, fy(6) - hhHeight2, hhHeight2, 0, "左上", 0)
        fx(7) = fx(6) - hhHeight2
        fy(7) = fy(6) - hhHeight2
        fx(8) = fx(7)
        fy(8) = fy(7) - (SH - hhHeight - hhHeight2)
        LineGO1(fx, fy, 7, 8, 0)


        Lx(14) = fx(3)
        Ly(14) = fy(3)
        Lx(15) = fx(8)
        Ly(15) = fy(8)

        ' The ten dfx/dfy points trace the inner piece. It starts 4·Ply right of fx(0), steps back
        ' hhHeight, runs insSL, turns through hhHeight, crosses insWd, and comes back the same
        ' way. The Lx/Ly copies 16–21 below are the fold lines that K線 draws.
        dfx(1) = fx(0) + Ply * 4
        dfy(1) = fy(0)
        dfx(2) = dfx(1) - hhHeight
        dfy(2) = dfy(1)
        dfx(3) = dfx(2)
        dfy(3) = dfy(2) + insSL

        dfx(4) = dfx(3) + hhHeight
        dfy(4) = dfy(3)
        dfx(5) = dfx(4)
        dfy(5) = dfy(4) + hhHeight

        dfx(6) = dfx(5) + insWd
        dfy(6) = dfy(5)
        dfx(7) = dfx(6)
        dfy(7) = dfy(6) - hhHeight
        dfx(8) = dfx(7) + hhHeight
        dfy(8) = dfy(7)
        dfx(9) = dfx(8)
        dfy(9) = dfy(8) - insSL
        dfx(10) = dfx(9) - hhHeight
        dfy(10) = dfy(9)

        LineGO1(dfx, dfy, 1, 10, 0)

        Lx(16) = dfx(4)
        Ly(16) = dfy(4)
        Lx(17) = dfx(7)
        Ly(17) = dfy(7)

        Lx(18) = dfx(1)
        Ly(18) = dfy(1)
        Lx(19) = dfx(4)
        Ly(19) = dfy(4)

        Lx(20) = dfx(7)
        Ly(20) = dfy(7)
        Lx(21) = dfx(10)
        Ly(21) = dfy(10)

        FourSmallEar(Ax(68), dx2 - Ply, 0, Ply, SH, RadioButton7.Checked, SmallEarLeng)
        movx = hX1
        movy = HY2
        AAX1 = 0 + movx + ((hX2 - hX1) - InsertPcsLeng) / 2
        aay1 = 0 + movy
        aaX2 = AAX1 + InsertPcsLeng
        aaY2 = aay1 + Ply * 2

        Ax(50) = Ax(48)
        Ay(50) = Ay(48)

        Ax(51) = HY1
        Ay(51) = hX2
        Ax(52) = HY2
        Ay(52) = hX2
        Ax(53) = aay1
        Ay(53) = aaX2
        Ax(54) = aay1
        Ay(54) = aaX2
        Ax(55) = aaY2
        Ay(55) = aaX2 - 0.1
        Ax(56) = aaY2
        Ay(56) = AAX1 + 0.1
        Ax(57) = aay1
        Ay(57) = AAX1
        Ax(58) = aay1
        Ay(58) = AAX1
        Ax(59) = HY2
        Ay(59) = hX1
        Ax(60) = HY1
        Ay(60) = hX1
        Ax(61) = Ax(47)
        Ay(61) = Ay(47)
        Ax(62) = Ax(51)
        Ay(62) = Ay(51)

        Ax(63) = Ax(60)
        Ay(63) = Ay(60)

        movx = GX2
        movy = GY1
        AAX1 = 0 + movx + ((GX1 - GX2) - InsertPcsLeng) / 2
        aay1 = 0 + movy - SideSize
        aaX2 = AAX1 + InsertPcsLeng
        aaY2 = aay1 + SideSize

        左右摺邊(Ax(49), Ay(49), SideSize, Ply, 1)

        LineGO1(Ax, Ay, 21, 22, 0)
        FourSmallEar(cy2, cx1 + Ply, 2, Ply, BoxBackEar_Height, RadioButton7.Checked, SmallEarLeng)

        LineGO1(Ax, Ay, 15, 16, 0)
        Lx(3) = Ax(16)
        Lx(4) = Ax(16)
        Ly(4) = Ay(16)

        Lx(5) = Lx(4)

        If RadioButton7.Checked Then
            Ttx(0) = Ax(16)
            Tty(0) = Ay(16)
            Ttx(1) = Ax(4)
            Tty(1) = Ay(4)

            LineGO1(Ttx, Tty, 0, 1, 0)
        Else
            RightEar(AY2, AX2, 0, Dezx, UpCover, Ply)
        End If


        ' Ly(5), the end of a fold line drawn by K線, follows the front edge: Ay(4) for the
        ' standard variant, and DY(4) for the others.
        If RadioButton5.Checked Then
            Ly(5) = Ay(4)
        Else
            Ly(5) = DY(4)
        End If
        If RadioButton6.Checked Then
        Else
            Lx(1) = Ax(4)
            UpEar(by2, bx1, 1, Ply, Smallpiz) '下耳
            kx(3) = by2
            ky(3) = bx1
            kx(4) = kx(3)
            ky(4) = ky(3) + (SH - Ply * 3)
        End If


        If RadioButton6.Checked Then
        Else
            LineGO1(Ax, Ay, 4, 6, 0)
        End If


        '--------------------------------------------------------------
        IstalLocateX(0) = Ax(28)
        ' Centres the slot along SW: for SW 15 and slot length 5 it starts 5 in. The second slot
        ' subtracts (SW + InsertPcsLeng) / 2 because that side runs the other way from Ay(49).
        IstalLocateY(0) = Ay(28) + ((SW - InsertPcsLeng) / 2)

        S1 = 插孔(IstalLocateX(0), IstalLocateY(0), SideSize, InsertPcsLeng, 0, "InsterHole")
        S1.Name = "InstrBox1"

        IstalLocateX(1) = Ax(49) - SideSize
        IstalLocateY(1) = Ay(49) - ((SW + InsertPcsLeng) / 2)

        S1 = 插孔(IstalLocateX(1), IstalLocateY(1), SideSize, InsertPcsLeng, 0, "InsterHole")
        S1.Name = "InstrBox2"
        If TongBuckChkBox.Checked Then

            ' The slot for the tongue shares TX(2) with the tongue, so the tongue lines up with
            ' it; its depth is two thicknesses.
            S1 = 插孔(TX(2), DX1, TunkoW, Ply * 2, 1, "InsterHole")
            S1.Name = "InstrBox3"  '舌扣到箱子
        End If
        If TongBuckChkBox.Checked Then
        End If
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"

        '   '-----------------------------------------------------外盒
        K線()
        ' The selection gathers shapes by these exact names. The tongue slot "InstrBox3" is added
        ' only when the buckle is drawn, and the group name "Dstr_BoxGroup" is the name the layout
        ' methods look up.
        If TongBuckChkBox.Checked Then
            Dim D1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙)
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), D1.SelectableShapes("Dstr_BoxTM_Line"), D1.SelectableShapes("InstrBox1"), D1.SelectableShapes("InstrBox2"), D1.SelectableShapes("InstrBox3"))


            D1 = Nothing
        Else
            Dim D1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙)
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), D1.SelectableShapes("Dstr_BoxTM_Line"), D1.SelectableShapes("InstrBox1"), D1.SelectableShapes("InstrBox2"))
            D1 = Nothing
        End If
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        With Draw.ActivePage
            .Layers(My.Resources.Resources.尺寸台紙).Activate() '使用點陣圖的套表層(如果有點陣圖)
        End With
    End Sub

    ''' <summary>
    ''' Copies the grouped layout into a Model_W by Model_H grid. The first cell keeps the original;
    ''' columns step by SingModel_Wd + Gap_W and rows by singModel_Hd + Gap_H. A 2 by 3 grid makes
    ''' five duplicates.
    ''' </summary>
    Sub 拼版()
        Dim mw As Integer
        Dim movewid, moveA As Single
        movewid = 0

        moveA = 0
        For i As Integer = 1 To Model_W

            If i = 1 And mw = 1 Then
                movewid = 0

            ElseIf i = 1 Then
                movewid = 0
            Else
                movewid = movewid + SingModel_Wd + Gap_W
            End If
            moveA = 0

            If i Mod 2 = 0 Then moveA = moveA

            For mw = 1 To Model_H

                If mw = 1 Then
                    If i > 1 Then

                        ' Every duplicate is taken from the original and gets a name with the
                        ' column number added, which leaves the original as the one named
                        ' "Dstr_BoxGroup".
                        S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & i
                        S1.Move(movewid, moveA)

                    End If
                Else
                    moveA = moveA + singModel_Hd + Gap_H

                    S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & i
                    S1.Move(movewid, moveA)


                End If

            Next

        Next
    End Sub
    ''' <summary>
    ''' Rotated layout for sheets that 計算A turned. The original group is turned −90 degrees and
    ''' shifted, then copied with rows running along x (movehei) and columns along y (movew).
    ''' </summary>
    Sub 拼版轉向()
        Dim mw As Integer
        Dim movew As Single = 0

        Dim movehei As Single = 0

        S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' Shifts by half the height–width difference: for 60 and 42.7 that is 8.65 in x and −8.65
        ' in y.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)

        For i As Integer = 1 To Model_W
            If i = 1 Then
                movew = 0
            Else
                movew = movew + SingModel_Wd - UseCommon_distance + Gap_W

            End If
            If mw = 1 Then movehei = 0
            movehei = 0

            For mw = 1 To Model_H


                If mw = 1 Then
                    If i <> 1 Then

                        S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & mw

                        If mw = 1 Then
                            movehei = 0

                        Else
                            movehei = movehei + singModel_Hd

                        End If

                        S1.Move(movehei, movew)

                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & mw

                    movehei = movehei + singModel_Hd + Gap_H
                    S1.Move(movehei, movew)

                End If

            Next


        Next

    End Sub
    ''' <summary>
    ''' Draws one side fold as twelve points from (X, Y). The fold goes out SH, slopes in by
    ''' PaperDepth + 0.1 over SideSize, runs SH − 0.25, and has a notch 2·PaperDepth deep around the
    ''' slot length. RorL 1 draws the mirror image with every sign reversed.
    ''' </summary>
    Sub 左右摺邊(ByVal X As Single, ByVal Y As Single, ByVal SideSize As Single, ByVal PaperDepth As Single, ByVal RorL As Integer)
        Dim smallpicy, smallpicx, AA, BB, diaLeng As Single
        Dim dia As Single = SH
        smallpicy = 1 / 4
        diaLeng = dia - smallpicy
        smallpicx = PaperDepth + 0.1
        BB = InsertPcsLeng
        AA = (SW - (smallpicx * 2) - BB) / 2

        Select Case RorL

            Case 0

                LxS(0) = X
                LyS(0) = Y
                '
                LxS(1) = LxS(0) - SH
                LyS(1) = Y
                ' Lx/Ly 6 to 11 keep the corners of both folds so that K線 can draw the lines
                ' across them.
                Lx(8) = LxS(1)
                Ly(8) = LyS(1)

                LxS(2) = LxS(1) - SideSize
                LyS(2) = LyS(1) + smallpicx
                Lx(6) = LxS(2)
                Ly(6) = LyS(2)

                LxS(3) = LxS(2) - diaLeng
                LyS(3) = LyS(2)

                Rix(3) = LxS(3)
                Riy(3) = LyS(3)

                LxS(4) = LxS(3)
                ' The two straight runs either side of the notch are equal. With SW 15, PaperDepth
                ' 0.05 and a slot of 5, each is (15 − 0.3 − 5) / 2 = 4.85, and the Y steps add
                ' back up to SW.
                LyS(4) = LyS(3) + (SW - (smallpicx * 2) - BB) / 2
                LxS(5) = LxS(4) - PaperDepth * 2
                LyS(5) = LyS(4) + 0.1
                LxS(6) = LxS(5)
                LyS(6) = LyS(5) + (BB - 0.2)
                LxS(7) = LxS(6) + PaperDepth * 2
                LyS(7) = LyS(6) + 0.1
                LxS(8) = LxS(7)
                LyS(8) = LyS(7) + (SW - (smallpicx * 2) - BB) / 2
                LxS(9) = LxS(8) + diaLeng
                LyS(9) = LyS(8)
                Lx(7) = LxS(9)
                Ly(7) = LyS(9)

                LxS(10) = LxS(9) + SideSize
                LyS(10) = LyS(9) + smallpicx
                Lx(9) = LxS(10)
                Ly(9) = LyS(10)

                LxS(11) = LxS(10) + SH
                LyS(11) = Y + SW

                LineGO1(LxS, LyS, 0, 11, 0)

            Case 1
                LxS(0) = X
                LyS(0) = Y
                LxS(1) = LxS(0) + SH
                LyS(1) = Y
                LxS(2) = LxS(1) + SideSize
                LyS(2) = LyS(1) - smallpicx
                Lx(10) = LxS(2)
                Ly(10) = LyS(2)
                LxS(3) = LxS(2) + diaLeng
                LyS(3) = LyS(2)
                Rix(4) = LxS(3)
                Riy(4) = LyS(3)
                LxS(4) = LxS(3)
                LyS(4) = LyS(3) - (SW - (smallpicx * 2) - BB) / 2
                LxS(5) = LxS(4) + PaperDepth * 2
                LyS(5) = LyS(4) - 0.1
                LxS(6) = LxS(5)
                LyS(6) = LyS(5) - (BB - 0.2)
                LxS(7) = LxS(6) - PaperDepth * 2
                LyS(7) = LyS(6) - 0.1
                LxS(8) = LxS(7)
                LyS(8) = LyS(7) - (SW - (smallpicx * 2) - BB) / 2
                LxS(9) = LxS(8) - diaLeng
                LyS(9) = LyS(8)
                Lx(11) = LxS(9)
                Ly(11) = LyS(9)
                LxS(10) = LxS(9) - SideSize
                LyS(10) = LyS(9) - smallpicx
                LxS(11) = LxS(10) - SH
                LyS(11) = Y - SW

                LineGO1(LxS, LyS, 0, 11, 0)

        End Select

    End Sub
    ''' <summary>
    ''' Builds the second curve from points RaiseUpBox上掀式 left in Lx/Ly, Ax/Ay, zY/Zx, klinex/kliney
    ''' and kx/ky, using mode 1 throughout. It names the result "Dstr_Boxk_Line" with outline colour
    ''' 1, separate from the mode-0 outline.
    ''' </summary>
    Sub K線()
        crv = Draw.ActiveDocument.CreateCurve

        sX = Draw.ActiveLayer.CreateLineSegment(Lx(16), Ly(16), Lx(16), Ly(16))
        LineGO1(Lx, Ly, 16, 17, 1)
        LineGO1(Lx, Ly, 18, 19, 1)

        LineGO1(Lx, Ly, 20, 21, 1)
        LineGO1(Lx, Ly, 14, 15, 1)

        LineGO1(Ax, Ay, 66, 67, 1)
        LineGO1(Ax, Ay, 68, 69, 1)
        LineGO1(Ax, Ay, 69, 70, 1)
        LineGO1(Ax, Ay, 18, 21, 1)

        LineGO1(Ax, Ay, 47, 48, 1)

        LineGO1(Lx, Ly, 10, 11, 1)
        LineGO1(Lx, Ly, 6, 7, 1)
        LineGO1(Lx, Ly, 8, 9, 1)

        LineGO1(Ax, Ay, 14, 15, 1)
        LineGO1(Ax, Ay, 10, 11, 1)

        LineGO1(Ax, Ay, 23, 24, 1)


        LineGO1(Lx, Ly, 2, 3, 1)

        ' These lines are added only where the matching flaps were drawn: the zY/Zx edge outside
        ' the flat variant, the tongue line only with the buckle, and the ear lines only outside
        ' the inner-insert variant.
        If RadioButton7.Checked = False Then
            LineGO1(zY, Zx, 1, 2, 1)

            LineGO1(Lx, Ly, 4, 5, 1)

        End If

        LineGO1(Lx, Ly, 12, 13, 1)

        If TongBuckChkBox.Checked Then
            LineGO1(klinex, kliney, 1, 2, 1)
        End If

        If RadioButton6.Checked = False Then
            LineGO1(kx, ky, 1, 2, 1)
            LineGO1(kx, ky, 3, 4, 1)
        End If

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)
    End Sub


End Class
End Namespace

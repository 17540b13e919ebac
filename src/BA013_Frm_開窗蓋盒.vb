' Builds a folding box die with a rounded-corner window in CorelDraw and tiles it over one sheet.
' 計算A reads the millimetre text boxes and derives centimetre panel, ear and glue sizes, the size
' of one die and of the sheet, and the sheet and ream counts. 開始繪製 runs 計算A, opens a document of
' that size, lets 開窗蓋盒 draw one die as the group "Dstr_BoxGroup", then has 拼版 or 拼版轉向 copy that
' group into the grid. The module fields carry every size from 計算A to the drawing routines, so 計算A
' must run before any drawing.
Namespace DrawMarker
Public Class BA013_Frm_開窗蓋盒
    ''' <summary>
    ''' All in centimetres except SRag: SL, SW and SH are the box height, width and depth. SL1 and
    ''' SW1 are the window height and width. SRag is the window corner value, taken from its text
    ''' box without scaling.
    ''' </summary>
    Dim SL, SW, SH, SL1, SW1, SRag, W1, W2, Ld, Ld2 As Single
    ''' <summary>
    ''' Outline points of one die, set by 開窗蓋盒 and read again by Kline for the fold lines. Only the
    ''' indices assigned there hold values.
    ''' </summary>
    Dim Ax(60) As Single
    Dim Ay(60) As Single
    Dim Bx(60) As Single
    Dim By(60) As Single
    ''' <summary>
    ''' H1, H2, H3, W1 and W2 are panel sizes reduced by the board allowance B_Size. EarSize is the
    ''' side ear width and InsertSize the glue strip width.
    ''' </summary>
    Dim H1, H2, H3, EarSize, InsertSize As Single
    Dim Wid_Size, Heig_size As Single
    ''' <summary>
    ''' Position of point Ax(1)/Ay(1). It places the die's tongue edge Paper_Gap from the left of
    ''' the page.
    ''' </summary>
    Dim MoveX, Movey As Single
    ''' <summary>
    ''' Start and end pairs of the fold lines drawn by Kline.
    ''' </summary>
    Dim Kx(35), Ky(35) As Single
    Dim Kline_X1, Kline_Y1, Kline_X2, Kline_Y2 As Single
    ''' <summary>
    ''' Cut line ends copied from the two UP_lid1 calls, indices 1 to 4.
    ''' </summary>
    Dim KLineX(10), KLineY(10) As Single
    Dim TonMoveSize As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the sheet came out taller than wide and its sides were swapped. Selects 拼版轉向
    ''' instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    ''' <summary>
    ''' Width and height of one die before gaps.
    ''' </summary>
    Dim SingModel_Wd, singModel_Hd As Single
    ''' <summary>
    ''' Height two neighbouring rows share, SH + InsertSize, subtracted once for each row step.
    ''' </summary>
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W, Model_H As Integer, TomSize As Single
    Dim modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim Lin1, Paper1 As Single
    Dim Lin2(230), Paper2(230) As Single
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 於 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Loads default box sizes (120 x 40 x 180 mm) and a window of 80% of the width (96 mm). The
    ''' window height is the height minus 20% of the width, 156 mm.
    ''' </summary>
    Private Sub BA013_Frm_開窗蓋盒_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txt_SizeRL.Text = CStr(120)
        Me.txt_SizeDep.Text = CStr(40)
        Me.txt_SizeHieght.Text = CStr(180)


        TextBoxSW.Text = CStr(Val(Me.txt_SizeRL.Text) * 0.8)
        TextBoxSL.Text = CStr(Val(Me.txt_SizeHieght.Text) - Val(Me.txt_SizeRL.Text) * 0.2)
        TextBoxSR.Text = CStr(Val(TextBoxSW.Text) / 8)


        GroupBox6.Height = 118
        With GroupWinSize
            .Left = 16
            .Top = 135
            .Visible = True
        End With

        PictureBox1.Image = My.Resources.Pic_開窗蓋盒
        GroupBoxEarStyle.Visible = False
        GroupBoxTon1.Visible = False

        GroupBoxStyle.Visible = False
        ' 計算A returns at once until this flag is set, so it is raised only after the text boxes
        ' hold their defaults.
        InitFlage = True '起始
        Call 分析()
    End Sub

    Public Overrides Sub 開始繪製()
        If Not OpenCorelDraw() Then Exit Sub
        Try
            Dim pppw, ppph As Single
            pppw = 0 : ppph = 0
            WindowState = FormWindowState.Minimized
            ' isPicture True, so only the geometry fields are refreshed and the labels, pmw, pmh,
            ' Lin1 and Paper1 stay untouched.
            Call 計算A(Val(Me.labModel_W.Text), Val(Me.labModel_H.Text), pppw, ppph, Lin1, Paper1, True)
            Draw.Unit = cdrCentimeter
            Dim spage
            spage = Draw.CreateDocument
            spage.Unit = cdrCentimeter

            ' Wid_Size and Heig_size are already swapped and padded by 計算A, so the page fits
            ' either layout.
            spage.MasterPage.SetSize(Wid_Size, Heig_size)
            LR1 = spage.Pages(1).CreateLayer(My.Resources.尺寸台紙)

            ' Sizes are turned back into millimetres for the label.
            Call UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm" & "  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)


            Call 開窗蓋盒()

            ' The group named "Dstr_BoxGroup" made by 開窗蓋盒 must exist before either tiling routine
            ' runs, since both look it up by that name.
            If TurnTo_Flage = True Then
                Call 拼版轉向()
            Else
                Call 拼版()
            End If
            ' The die layer is locked after tiling so the finished layout cannot be edited by
            ' accident.
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Editable = False
            Call 全螢幕預覽()
        Catch exp As Exception
            Dim em1 As String = exp.Message.ToString()
            MessageBox.Show(em1)
        End Try
    End Sub
    ''' <summary>
    ''' Converts the text boxes to centimetres, derives panel sizes and die size, then the sheet
    ''' size in cm, swapping sides if it is taller than wide. When isPicture is False it also writes
    ''' the sheet size in the print unit to pmw and pmh and the ream/sheet split. Returns copies per
    ''' sheet.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        SH = Val(txt_SizeDep.Text) / 10
        SW = Val(txt_SizeRL.Text) / 10
        SL = Val(txt_SizeHieght.Text) / 10

        If Chk_AutoWindSize.Checked = False Then
            TextBoxSW.Text = CStr(Val(Me.txt_SizeRL.Text) * 0.8)
            TextBoxSL.Text = CStr(Val(Me.txt_SizeHieght.Text) - Val(Me.txt_SizeRL.Text) * 0.2)
            TextBoxSR.Text = CStr(Val(TextBoxSW.Text) / 8)
        End If
        SL1 = Val(TextBoxSL.Text) / 10
        SW1 = Val(TextBoxSW.Text) / 10
        ' Used as given, unlike the other text box values, which are divided by 10.
        SRag = Val(TextBoxSR.Text)

        Paper_Gap = Val(txtPaper_Gap.Text) / 10

        ' Grip_Size is entered in the print unit and converted to cm. An unmatched unit leaves its
        ' earlier value.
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
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)

        ' The window must stay 2 cm inside the panel height and width. The defaults give 15.6 < 16
        ' and 9.6 < 10. Otherwise the function leaves with the fields only partly updated and
        ' returns 0.
        If SL1 > SL - 2 Or SW1 > SW - 2 Then Exit Function

        ' A_Size offsets the ear hinge points and B_Size trims panel sizes. With no button checked
        ' both keep their earlier values.
        If RadioButton1.Checked = True Then
            A_Size = 0
            B_Size = 0.1
        ElseIf RadioButton2.Checked = True Then
            A_Size = 0.15
            B_Size = 0.15
        ElseIf RadioButton3.Checked = True Then
            A_Size = 0.2
            B_Size = 0.2
        ElseIf RadioButton4.Checked = True Then
            A_Size = Val(TxtUserDefPaperDep.Text) / 10
            B_Size = Val(TxtUserDefPaperDep.Text) / 10
        End If


        ' Defaults with 0.15 allowance: H1 3.85, H2 1.85, H3 0.925, W1 11.85, W2 11.7.
        H1 = SH - B_Size
        H2 = SH / 2 - B_Size
        H3 = H2 / 2
        W1 = SW - B_Size
        W2 = SW - B_Size * 2
        ' Tongue length is a whole third of the height, centred by Ld2. SL 18 gives Ld 6 and Ld2
        ' 6.
        Ld = Int(SL / 3)
        Ld2 = (SL - Ld) / 2

        ' Ears get a smaller share of the depth as the box gets deeper. SH 4 falls in the 2–5
        ' band: 4 × 0.7 = 2.8.
        If SH >= 10 Then
            EarSize = (SH * 0.35)
        ElseIf SH >= 7 And SH < 10 Then
            EarSize = (SH * 0.55)
        ElseIf SH > 5 And SH < 7 Then
            EarSize = (SH * 0.7)
        ElseIf SH <= 5 And SH > 2 Then
            EarSize = (SH * 0.7)
        ElseIf SH <= 2 Then
            EarSize = (SH * 0.8)
        End If
        ' Ears are then capped below half the width and at half of depth plus glue strip, so
        ' facing ears do not overrun.
        If EarSize >= SW / 2 Then
            EarSize = SW / 2 - 0.2
        End If
        InsertSize = 取得糊邊尺寸(SH) '進位的糊邊
        If EarSize > (SH + InsertSize) / 2 Then
            EarSize = (SH + InsertSize) / 2 '小耳 
        End If
        UseCommon_distance = SH - InsertSize + 0.5
        UseCommon_distance = (SH + InsertSize)




        ' Sum of the panel chain from the tongue (H3) to the glue strip, matching the x steps in
        ' 開窗蓋盒.
        SingModel_Wd = H3 + H2 + SW + SH + W1 + H1 + W2 + InsertSize
        singModel_Hd = (SH + InsertSize) * 2 + SL

        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        ' Each row after the first overlaps the previous by UseCommon_distance, because alternate
        ' rows are turned 180° so their lids nest.
        Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)

        Dim TomSize As Single
        If Heig_size > Wid_Size Then
            TomSize = Heig_size
            Heig_size = Wid_Size
            Wid_Size = TomSize
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' With Ax(1) = MoveX, the tongue edge Ax(23) lands at MoveX − (SingModel_Wd − InsertSize)
        ' = Paper_Gap.
        MoveX = SingModel_Wd - InsertSize + Paper_Gap
        Movey = -(SH + InsertSize) - Paper_Gap

        ' Adds side margins, a top and bottom margin plus 0.5 cm and the grip strip. The 0.5 cm is
        ' taken back when ChkTonToGrp is checked.
        Wid_Size = Wid_Size + (Paper_Gap * 2)
        Heig_size = Heig_size + Paper_Gap + 0.5
        Heig_size += Grip_Size
        If Me.ChkTonToGrp.Checked = True Then
            Heig_size = Heig_size - 0.5
        End If
        If isPicture = False Then
            pmw = Wid_Size
            pmh = Heig_size
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_Size
                    pmh = Heig_size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_Size, 3)
                    pmh = 公分轉英吋(Heig_size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_size, 3)
                ' Any other unit is reported in 寸, like the 寸 case.
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_size, 3)
            End Select

            Dim pp As Double
            ' Sheets needed are the order quantity over copies per sheet, raised to the next whole
            ' sheet when anything remains. For example, 1000 over 2 x 3 gives 166.7, then 167.
            pp = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If pp * 10 Mod 10 <> 0 Then
                pp = pp - (pp * 10 Mod 10) / 10 + 1
            End If
            ' Splits sheets into reams of 500 and a remainder. 1167 sheets gives LabPaper 167 and
            ' labLin 2.
            LabPaper.Text = CStr(Int(pp Mod 500))
            If pp >= 500 Then
                labLin.Text = CStr((pp - Val(LabPaper.Text)) / 500)
            Else
                labLin.Text = CStr(0)
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        ' Copies per sheet, Model_W × Model_H.
        Return Model_W * Model_H
    End Function
    ''' <summary>
    ''' Tiles columns along x and rows along y. Every copy is duplicated from the untouched original
    ''' at its place and moved by the offset of its cell. The original itself fills column 1, row 1.
    ''' </summary>
    Sub 拼版()
        Dim i As Integer
        Dim tempi As Integer
        Dim yy, xx As Single
        xx = 0 : yy = 0
        For i = 1 To Model_W
            If i = 1 And tempi = 1 Then
                xx = 0
            ElseIf i = 1 Then
                xx = 0
            Else
                xx = xx + SingModel_Wd + Gap_W
            End If
            yy = 0

            For tempi = 1 To Model_H
                If tempi = 1 Then
                    If i > 1 Then
                        ' First row of a later column: shift right by one die and gap.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & i
                        S1.Move(xx, yy)
                    End If
                Else
                    ' Row step is die height plus gap less the shared height. For row 3 that is 2
                    ' × (singModel_Hd + Gap_H − UseCommon_distance).
                    yy = yy + singModel_Hd + Gap_H - UseCommon_distance

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & i
                    ' Even rows are turned 180° about their centre so their lids face the
                    ' neighbouring row.
                    If tempi Mod 2 <> 1 Then
                        S1.Rotate(180)
                    End If
                    S1.Move(xx, yy)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same grid for a swapped sheet. The original is turned first, then rows advance along x and
    ''' copies within a row along y, so Move takes (yy, xx).
    ''' </summary>
    Sub 拼版轉向()
        Dim yy, xx As Single
        Dim tempi As Integer
        Dim i As Integer
        xx = 0 : yy = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90)
        ' Rotation keeps the centre, so a Wd by Hd box shifts its lower-left corner. This move by
        ' half the size difference puts that corner back.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)

        For tempi = 1 To Model_H
            If tempi = 1 Then
                yy = 0
            Else
                yy = yy + singModel_Hd - UseCommon_distance + Gap_H
            End If
            If tempi = 1 Then
                xx = 0
            End If
            xx = 0
            For i = 1 To Model_W

                If tempi = 1 Then
                    If i <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & tempi
                        xx = xx + SingModel_Wd + Gap_W
                        ' In the turned layout, xx is the vertical offset, stepping by die width
                        ' plus gap.
                        S1.Move(yy, xx)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & tempi
                    If tempi Mod 2 = 0 Then
                        S1.Rotate(180)
                    End If
                    If i > 1 Then
                        xx = xx + SingModel_Wd + Gap_W
                    End If
                    S1.Move(yy, xx)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Works out the outline points from Ax(1), then draws the perimeter: lower lid, ears, tongue,
    ''' upper lid and glue strip. It adds the window and slot, then groups outline, folds and window
    ''' as "Dstr_BoxGroup".
    ''' </summary>
    Sub 開窗蓋盒()
        Ax(0) = MoveX : Ay(0) = -Movey
        Ax(1) = Ax(0) : Ay(1) = Ay(0)
        Ax(2) = Ax(1) : Ay(2) = Ay(1) - H1
        Ax(4) = Ax(2) : Ay(4) = Ay(2) - InsertSize

        Ax(8) = Ax(1) - W2 : Ay(8) = Ay(1)
        Ax(7) = Ax(8) : Ay(7) = Ay(8) - H1

        ' Odd-offset points sit A_Size in from a panel corner and A_Size/2 off the edge. Kline
        ' joins them for the ear hinges.
        Ax(9) = Ax(8) - A_Size : Ay(9) = Ay(8) + A_Size / 2
        Ax(13) = Ax(8) - H1 : Ay(13) = Ay(8)
        Ax(12) = Ax(13) + A_Size : Ay(12) = Ay(13) + A_Size / 2
        Ax(14) = Ax(13) - W1 : Ay(14) = Ay(13)
        Ax(15) = Ax(14) - A_Size : Ay(15) = Ay(14) + A_Size / 2
        Ax(19) = Ax(14) - SH : Ay(19) = Ay(14)
        Ax(18) = Ax(19) + A_Size : Ay(18) = Ay(19) + A_Size / 2
        Ax(20) = Ax(19) - SW : Ay(20) = Ay(19)
        Ax(21) = Ax(20) - H2 : Ay(21) = Ay(20)
        Ax(22) = Ax(21) : Ay(22) = Ay(21) + Ld2
        Ax(23) = Ax(22) - H3 : Ay(23) = Ay(22)
        Ax(27) = Ax(22) : Ay(27) = Ay(22) + Ld
        Ax(25) = Ax(27) - H3 : Ay(25) = Ay(27)
        Ax(26) = Ax(27) - H3 : Ay(26) = Ay(27)
        Ax(28) = Ax(27) : Ay(28) = Ay(27) + Ld2
        Ax(29) = Ax(28) + H2 : Ay(29) = Ay(28)
        ' Ay(28) is Ay(1) + SL, so points 29 to 47 run along the opposite edge. Ax(40) equals
        ' Ax(8) and Ax(47) equals Ax(1).
        Ax(30) = Ax(29) + SW : Ay(30) = Ay(29)
        Ax(31) = Ax(30) + A_Size : Ay(31) = Ay(30) - A_Size / 2
        Ax(35) = Ax(30) + SH : Ay(35) = Ay(30)
        Ax(34) = Ax(35) - A_Size : Ay(34) = Ay(35) - A_Size / 2
        Ax(36) = Ax(35) + W1 : Ay(36) = Ay(35)
        Ax(37) = Ax(36) + A_Size : Ay(37) = Ay(36) - A_Size / 2
        Ax(40) = Ax(36) + H1 : Ay(40) = Ay(36)
        Ax(41) = Ax(40) : Ay(41) = Ay(40) + H1
        Ax(43) = Ax(41) : Ay(43) = Ay(41) + InsertSize
        Ax(51) = Ax(40) - A_Size : Ay(51) = Ay(35) - A_Size / 2
        Ax(47) = Ax(40) + W2 : Ay(47) = Ay(40)
        Ax(48) = Ax(47) + InsertSize : Ay(48) = Ay(47)
        Ax(46) = Ax(47) : Ay(46) = Ay(47) + H1
        Ax(44) = Ax(46) : Ay(44) = Ay(46) + InsertSize

        crv = Draw.ActiveDocument.CreateCurve
        ' A zero-length seed shape; its curve is later replaced by crv.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))

        Call UP_lid1(Ax(1), Ay(1), W2, H1, InsertSize, 0, 1, Kline_X, Kline_Y)
        KLineX(1) = Kline_X(1) : KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2) : KLineY(2) = Kline_Y(2)
        Call BoxEarNew1(Ax(8), Ay(8), EarSize, H1, A_Size, B_Size, 2, 0)
        Call LineGO1(Ax, Ay, 13, 14, 0)
        Call BoxEarNew1(Ax(14), Ay(14), EarSize, SH, A_Size, B_Size, 3, 0)
        Call LineGO1(Ax, Ay, 19, 22, 0)
        Call 左右方形舌扣(Ax(22), Ay(22), Ld, H3, 2)
        Call LineGO1(Ax, Ay, 27, 30, 0)
        Call BoxEarNew1(Ax(30), Ay(30), EarSize, SH, A_Size, B_Size, 1, 0)
        Call LineGO1(Ax, Ay, 35, 36, 0)
        Call BoxEarNew1(Ax(36), Ay(36), EarSize, H1, A_Size, B_Size, 6, 0)
        Call UP_lid1(Ax(40), Ay(40), W2, H1, InsertSize, 0, 0, Kline_X, Kline_Y)
        KLineX(3) = Kline_X(1) : KLineY(3) = Kline_Y(1)
        KLineX(4) = Kline_X(2) : KLineY(4) = Kline_Y(2)
        Call PastSide(Ax(47), Ay(47), SL, InsertSize, "R")
        ' Window centred in the W2 by SL panel. Defaults give insets of (11.7 − 9.6)/2 = 1.05 and
        ' (18 − 15.6)/2 = 1.2.
        S1 = 圓角方框(Ax(8) + (W2 - SW1) / 2, Ay(8) + (SL - SL1) / 2, SW1, SL1, SRag)
        ' Slot across the middle of the H1 panel, the tongue length plus B_Size at each end: 6 +
        ' 0.3 = 6.3.
        Call 單線插孔(Ax(36) + H1 / 2, Ay(27) + B_Size, Ld + B_Size * 2, B_Size, 0)
        ' Copies the crv curve into sX, so the perimeter becomes one shape.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        Call SetOutLineColor(0, sX)
        Call Kline()
        ' Kline must have run first so "Dstr_Boxk_Line" exists when the selection is made.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), S1)
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

    End Sub
    ''' <summary>
    ''' Draws fold lines as a second shape with outline colour 1. Each pair joins a point on one
    ''' long edge to the matching point on the other, then come the hinge lines and the cut lines.
    ''' </summary>
    Sub Kline()
        ' Vertical folds: each pair shares an x value, spanning the full height SL between panels.
        Kx(1) = Ax(29) : Ky(1) = Ay(29)
        Kx(2) = Ax(20) : Ky(2) = Ay(20)
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Kx(1), Ky(1), Kx(1), Ky(1))
        Call LineGO1(Kx, Ky, 1, 2, 1)
        Kx(3) = Ax(30) : Ky(3) = Ay(30)
        Kx(4) = Ax(19) : Ky(4) = Ay(19)
        Call LineGO1(Kx, Ky, 3, 4, 1)
        Kx(5) = Ax(35) : Ky(5) = Ay(35)
        Kx(6) = Ax(14) : Ky(6) = Ay(14)
        Call LineGO1(Kx, Ky, 5, 6, 1)
        Kx(7) = Ax(36) : Ky(7) = Ay(36)
        Kx(8) = Ax(13) : Ky(8) = Ay(13)
        Call LineGO1(Kx, Ky, 7, 8, 1)
        Kx(9) = Ax(40) : Ky(9) = Ay(40)
        Kx(10) = Ax(8) : Ky(10) = Ay(8)
        Call LineGO1(Kx, Ky, 9, 10, 1)

        ' Points 47 and 1 share an x value, so this is the fold between the lid panel and the glue
        ' strip.
        Kx(11) = Ax(47) : Ky(11) = Ay(47)
        Kx(12) = Ax(1) : Ky(12) = Ay(1)
        Call LineGO1(Kx, Ky, 11, 12, 1)

        ' Ear hinge lines between the A_Size offset points, inside each ear base.
        Kx(21) = Ax(31) : Ky(21) = Ay(31)
        Kx(22) = Ax(34) : Ky(22) = Ay(34)
        Call LineGO1(Kx, Ky, 21, 22, 1)
        Kx(23) = Ax(37) : Ky(23) = Ay(37)
        Kx(24) = Ax(51) : Ky(24) = Ay(51)
        Call LineGO1(Kx, Ky, 23, 24, 1)

        ' Hinges of the lids across the top and bottom of the window panel.
        Kx(25) = Ax(40) : Ky(25) = Ay(40)
        Kx(26) = Ax(47) : Ky(26) = Ay(47)
        Call LineGO1(Kx, Ky, 25, 26, 1)

        Kx(27) = Ax(18) : Ky(27) = Ay(18)
        Kx(28) = Ax(15) : Ky(28) = Ay(15)
        Call LineGO1(Kx, Ky, 27, 28, 1)

        Kx(29) = Ax(12) : Ky(29) = Ay(12)
        Kx(30) = Ax(9) : Ky(30) = Ay(9)
        Call LineGO1(Kx, Ky, 29, 30, 1)

        Kx(31) = Ax(8) : Ky(31) = Ay(8)
        Kx(32) = Ax(1) : Ky(32) = Ay(1)
        Call LineGO1(Kx, Ky, 31, 32, 1)


        '切刀
        Call LineGO1(KLineX, KLineY, 1, 2, 1)
        Call LineGO1(KLineX, KLineY, 3, 4, 1)

        sX.Curve.CopyAssign(crv)

        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

    End Sub

End Class
End Namespace

' Computes the sheet size and order sheet count for a four-panel carton, then draws its die line
' in CorelDRAW and repeats it across the sheet. 計算A turns the millimetre text boxes into
' centimetre fields (SW, SL, SH, InsertSize, EarSize, gaps) and decides whether the layout must be
' turned. 開始繪製 calls it again, sizes the page and draws one piece with 插底糊底盒, whose cut path and
' k線 fold path are grouped as Dstr_BoxGroup. 拼模 or 拼模轉向 then duplicates that group into Model_W
' columns and Model_H rows, with alternate rows flipped so paired rows share flap space. With
' CheckBoxChangeSide the alternate rows use the mirrored group from 插底糊底盒換邊, which is deleted once
' copied. Nearly all state lives in shared fields, so 計算A must run before any drawing routine.
Namespace DrawMarker
Public Class BA002_Frm_插底糊底盒

    Dim Startindex As Boolean
    '定位點
    Dim Ax(100) As Single
    Dim Ay(100) As Single
    ''' <summary>
    ''' Endpoint pairs for fold lines: k線 and K線1 fill consecutive pairs and pass each pair's
    ''' indexes to LineGO1.
    ''' </summary>
    Dim Cx(50) As Single
    Dim Cy(50) As Single
    ''' <summary>
    ''' Half of A_Size. Ear, lid and glue-edge start points sit this far below the panel top line,
    ''' e.g. 0.1 for the 0.2 preset.
    ''' </summary>
    Dim Yb As Single '對邊
    Dim Dx(50) As Single
    Dim Dy(50) As Single
    ''' <summary>
    ''' Two-point scratch pair for the straight edge drawn on the side opposite the glue flap.
    ''' </summary>
    Dim Bx(50) As Single
    Dim By(50) As Single
    ''' <summary>
    ''' Glue flap width from 取得糊邊尺寸(SL). It also enters the row overlap and the x shift of flipped
    ''' copies.
    ''' </summary>
    Dim InsertSize As Single

    ''' <summary>
    ''' In centimetres after 計算A. It includes Paper_Gap on both sides, and after a turn it holds the
    ''' larger dimension.
    ''' </summary>
    Dim Wid_Size As Single '紙張總寬
    Dim Heig_Size As Single '紙張總高
    ''' <summary>
    ''' Set from SH bands in 計算A, then capped against SL/2.
    ''' </summary>
    Dim EarSize As Single '金魚尾巴設定
    'Kline
    Dim Kline_X1 As Single
    Dim Kline_Y1 As Single
    Dim Kline_X2 As Single
    Dim Kline_Y2 As Single
    ''' <summary>
    ''' Fold points saved after helper calls: slots 1–4 from UP_lid1, 5–8 from TonugLine1, 10–13
    ''' from BoxEarNew1/2, and 15–18 from Sdicdown. k線 and K線1 draw them by these slot numbers.
    ''' </summary>
    Dim KLineX(30) As Single
    Dim KLINEY(30) As Single

    ''' <summary>
    ''' Read in 計算A from the tongue text boxes in cm, and set to zero when TongBuckChkBox is off.
    ''' </summary>
    Dim TonWd As Single
    Dim TonHe As Single
    ''' <summary>
    ''' Origin of the first piece: 插底糊底盒 uses −MoveY as the x of Ax(1) and MoveX as the y of Ay(1).
    ''' </summary>
    Dim MoveY As Single
    Dim MoveX As Single
    ''' <summary>
    ''' Columns and rows of pieces on the sheet, rounded from the Single arguments of 計算A.
    ''' </summary>
    Dim Model_W As Integer
    Dim Model_H As Integer
    ''' <summary>
    ''' Twice SL/3 truncated to two decimals: SL 9.6 gives 3.2 × 2 = 6.4. It is the depth below the
    ''' panels that is counted into the piece height.
    ''' </summary>
    Dim InstrD32 As Single
    ''' <summary>
    ''' SL + InsertSize, the height two paired rows share. It is subtracted once per pair from the
    ''' sheet height and added back between pairs in the layout loops.
    ''' </summary>
    Dim UseCommon_distance As Single

    '-----------------------------台紙
    Dim Paper_Gap As Single '台紙與作品間的距離
    Dim Grip_Size As Single '實際設定咬口的大小
    ''' <summary>
    ''' Extra row shift for the tongue; zero when TongBuckChkBox is off.
    ''' </summary>
    Dim TonMoveSize As Single
    Dim Gap_W As Single
    Dim Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' True when the unturned layout is taller than wide; 開始繪製 then uses 拼模轉向 instead of 拼模.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    ''' <summary>
    ''' Width and height of one unrotated piece. 拼模轉向 uses their difference to re-seat the piece
    ''' after rotating it.
    ''' </summary>
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single = CType(0, Single)
    ''' <summary>
    ''' Computed as InstrD32 − SL/2 (6.4 − 4.8 = 1.6 for SL 9.6). It is taken off the pitch between
    ''' row pairs when the male/female option applies.
    ''' </summary>
    Dim Male_Famale As Single '銑槽深度

    '----------------------------拼模應用---
    Dim modl As Integer
    Dim ModpW(230) As Single
    Dim ModpH(230) As Single
    Dim Modw(230) As Integer
    Dim ModH(230) As Integer
    Dim Totalmod As Integer = CType(0, Integer)
    Dim TotalAre As Double = CType(0, Double)
    Dim Lin1 As Single
    Dim Paper1 As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single
    '------------------
    Private Sub BA002_Frm_插底糊底盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        txt_SizeRL.Text = 116
        txt_SizeDep.Text = 96
        txt_SizeHieght.Text = 86


        GroupBox6.Height = 119
        '調整控制項位置
        GroupBoxEarStyle.Left = 15
        GroupBoxEarStyle.Top = 133
        Label40.Visible = False
        ' Only one of RadioButton5/RadioButton6 is shown and checked here, and the male/female
        ' option is offered only alongside RadioButton5.
        If SoftTitle = My.Resources.上蓋插底盒 Then
            Me.RadioButton5.Visible = True
            Me.RadioButton5.Checked = True
            Me.RadioButton6.Visible = False
            ChkMale_Female.Visible = True
        Else
            Me.RadioButton5.Visible = False
            Me.RadioButton6.Visible = True
            Me.RadioButton6.Checked = True
            ChkMale_Female.Visible = False
        End If
        ' 計算A returns at once while InitFlage is False, so the flag is raised only after the
        ' defaults above are in place.
        InitFlage = True
        分析()
    End Sub

    ''' <summary>
    ''' Picks the preview from three switches: glue side, bottom style (RadioButton5 or not) and
    ''' tongue. If neither glue side is checked, the current image is kept.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        With Me.PictureBox1
            If PastLeft_Check.Checked Then
                If RadioButton5.Checked = True Then
                    If TongBuckChkBox.Checked = True Then
                        .Image = My.Resources.插底糊底盒LHS
                    Else
                        .Image = My.Resources.插底糊底盒LNS
                    End If
                Else
                    If TongBuckChkBox.Checked = True Then
                        .Image = My.Resources.插底糊底盒LHF
                    Else
                        .Image = My.Resources.插底糊底盒LNF
                    End If
                End If
            ElseIf PastRight_Check.Checked Then
                If RadioButton5.Checked = True Then
                    If TongBuckChkBox.Checked = True Then
                        .Image = My.Resources.插底糊底盒RHS
                    Else
                        .Image = My.Resources.插底糊底盒RNS
                    End If
                Else
                    If TongBuckChkBox.Checked = True Then
                        .Image = My.Resources.插底糊底盒RHF
                    Else
                        .Image = My.Resources.插底糊底盒RNF
                    End If
                End If
            End If
        End With
    End Sub
#Region "計算作品展開尺寸A "
    ''' <summary>
    ''' Derives every size the drawing needs. Unless isPicture is True, it also writes the sheet
    ''' size in the chosen unit to pmw/pmh and the sheet count to LIN1/PAPER1 and the labels. It
    ''' returns pieces per sheet, or 0 when InitFlage is False.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, _
                                    ByRef pmw As Single, ByRef pmh As Single, _
                                    ByRef LIN1 As Single, ByRef PAPER1 As Single, _
                                    ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        Dim Mthp As Integer = 0
        Dim Max_W As Single
        Dim Icrement_Size As Single
        Dim copyMax_W As Single
        ' Text boxes hold millimetres; dividing by 10 gives the centimetres used for all geometry,
        ' e.g. 116 → 11.6.
        SW = Val(Me.txt_SizeRL.Text) / 10
        SL = Val(txt_SizeDep.Text) / 10
        '-----------------------
        SH = Val(txt_SizeHieght.Text) / 10
        InstrD32 = Int((SL / 3) * 100) / 100 * 2
        '-----------------取得拼台所需張數
        Model_W = CType(Model_W1, Integer)
        Model_H = CType(Model_H1, Integer)
        '-------------------------------------------------------------------
        Paper_Gap = Val(txtPaper_Gap.Text) / 10 '台紙與作品間的距離
        ' Grip is entered in the print unit and converted to cm. A unit other than these three
        ' leaves Grip_Size at its value from the last call.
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
        If TongBuckChkBox.Checked = True Then
            TonMoveSize = Val(TxtTonWd.Text) / 10 - B_Size / 2
        Else
            TonMoveSize = 0
        End If
        If TongBuckChkBox.Checked = True Then
            TonWd = Val(TxtTonHd.Text) / 10
            TonHe = Val(TxtTonWd.Text) / 10
        Else
            TonWd = 0
            TonHe = 0
        End If
        ' A_Size and B_Size come from the selected preset in cm: 0/0.1, 0.2/0.2, 0.3/0.3, or the
        ' user value divided by 10 for both. B_Size insets the bottom folds, and A_Size offsets
        ' the ear starts.
        If RadioButton1.Checked = True Then
            A_Size = 0
            B_Size = 1 / 10
        ElseIf RadioButton2.Checked = True Then
            A_Size = 2 / 10
            B_Size = 2 / 10
        ElseIf RadioButton3.Checked = True Then
            A_Size = 3 / 10
            B_Size = 3 / 10
        ElseIf RadioButton4.Checked = True Then
            A_Size = Val(TxtUserDefPaperDep.Text) / 10
            B_Size = Val(TxtUserDefPaperDep.Text) / 10
        End If
        Yb = A_Size / 2 '對邊
        '-------------------------
        InsertSize = 取得糊邊尺寸(SL)
        '取得插頭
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
        ' With ChkTonToGrp the grip is reworked from InsertSize. Grip 2 with insert 1.5 gives 2 −
        ' 1.0 = 1.0; grip 1 with insert 1.5 gives 0.5 + 0.3 = 0.8.
        If ChkTonToGrp.Checked = True Then
            If (Grip_Size - InsertSize) > 0 Then
                Grip_Size = Grip_Size - (InsertSize - 0.5)
            Else
                Grip_Size = (InsertSize - Grip_Size) + 0.3
            End If
        End If
        Male_Famale = Int((SL / 3) * 100) / 100 * 2 - SL / 2
        If EarSize >= SL / 2 Then EarSize = SL / 2 - 0.2
        UseCommon_distance = SL + InsertSize
        ' Max_W only feeds Icrement_Size below; left glue adds nothing.
        If PastLeft_Check.Checked = True Then
            Max_W = CType(0, Single)
        Else
            Max_W = InsertSize * 2 '插底盒
        End If
        ' Icrement_Size is still 0 here, so it adds nothing to Wid_Size. For example, with left
        ' glue, SW 11.6, SL 9.6, InsertSize 1.5, two columns and no gap: 42.4 × 2 + 9.6 + 1.5 =
        ' 95.9.
        If CheckBoxChangeSide.Checked Then
            Wid_Size = ((SW + SL) * 2 + InsertSize) * Model_W + Icrement_Size + Gap_W * (Model_W - 1)
        ElseIf PastRight_Check.Checked = True Then
            Wid_Size = ((SW + SL) * 2 + InsertSize) * Model_W + Icrement_Size + Gap_W * (Model_W - 1) + SL + InsertSize
        Else
            If Model_W = 1 Then
                Wid_Size = (SW + SL) * 2 * Model_W + Icrement_Size + Gap_W * (Model_W - 1) + SL
            Else
                Wid_Size = (SW + SL) * 2 * Model_W + Icrement_Size + Gap_W * (Model_W - 1) + SL + InsertSize
            End If
        End If
        ' Piece height is SL + InsertSize above the panel line, SH of panel and InstrD32 below:
        ' with InsertSize 1.5 that is 9.6 + 1.5 + 8.6 + 6.4 = 26.1.
        SingModel_Wd = (SW + SL) * 2 + InsertSize
        singModel_Hd = SL + InsertSize + SH + Int((SL / 3) * 100) / 100 * 2
        ' Rows stack in pairs that share UseCommon_distance less TonMoveSize. (Model_H − Model_H
        ' Mod 2)/2 is the pair count, so 3 rows overlap once and 4 rows twice.
        If Me.RadioButton5.Checked = True And Me.ChkMale_Female.Checked = True Then
            Dim Fcount As Integer
            Heig_Size = (singModel_Hd * Model_H) - (UseCommon_distance - TonMoveSize) * (Model_H - Model_H Mod 2) / 2 + Gap_H * (Model_H - 1)
            ' With the male/female option, each junction between pairs loses Male_Famale more.
            ' Fcount is 1 for 3 or 4 rows and 2 for 5 or 6 rows.
            If Model_H > 2 Then
                If (Model_H Mod 2) > 0 Then
                    Fcount = CType((Model_H - 1) / 2, Integer)
                Else
                    Fcount = CType(Model_H / 2 - 1, Integer)
                End If
                Heig_Size -= Male_Famale * Fcount
            End If
            '假如是偶數，少Model_H/2-１；假如是基數，少(Model_H-1)/2
        Else
            Heig_Size = (singModel_Hd * Model_H) - (UseCommon_distance - TonMoveSize) * (Model_H - Model_H Mod 2) / 2 + Gap_H * (Model_H - 1)
        End If
        ' A layout taller than wide is swapped so the width is the larger side, and TurnTo_Flage
        ' sends 開始繪製 to the turned layout.
        If Heig_Size > Wid_Size Then
            copyMax_W = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = copyMax_W
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' Icrement_Size moves the first piece right to make room for the flipped second row; it is
        ' zero for mirrored rows, a turned layout or a single row. For SL 9.6 and InsertSize 1.5
        ' it is 8.1 with left glue and 11.1 otherwise.
        If CheckBoxChangeSide.Checked Then
            Icrement_Size = 0
        ElseIf Model_H > 1 Then
            If TurnTo_Flage = True Then
                Icrement_Size = 0
            Else
                Icrement_Size = SL - InsertSize + Max_W
            End If
        Else
            Icrement_Size = 0
        End If
        ' Negated into Ax(1): left glue starts the first piece a further InsertSize to the right.
        If PastLeft_Check.Checked = True Then
            MoveY = -InsertSize - Paper_Gap - Icrement_Size
        Else
            MoveY = -Icrement_Size - Paper_Gap
        End If
        ' Simplifies to SH + InstrD32 + Paper_Gap, which becomes Ay(1), so the panel line sits
        ' above the bottom zone and the paper margin.
        MoveX = -(SL + InsertSize) + (SL + InsertSize + SH + Int((SL / 3) * 100) / 100 * 2) + Paper_Gap
        ' Paper_Gap is added on both sides of the width but only once on the height, plus the
        ' grip; 0.5 is taken back when ChkTonToGrp is on.
        Wid_Size = Wid_Size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap
        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_Size = Heig_Size - 0.5
        End If
        '=========================================================================================
        If isPicture = False Then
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
            Dim tmpRenewal As Double
            ' Sheets for the order: any fraction of the quotient is rounded up to a whole sheet.
            ' 1000 pieces on 3 x 2 up is 166.67, giving 167. Model_W * Model_H must not be zero
            ' here.
            tmpRenewal = Math.Ceiling(AppraiseNumber / ((Model_W * Model_H)))
            If (tmpRenewal * 10) Mod 10 <> 0 Then
                tmpRenewal = tmpRenewal - ((tmpRenewal * 10) Mod 10) / 10 + 1
            End If
            ' Sheets split into whole 500-sheet lots and the rest: 167 sheets give 0 and 167, and
            ' 1250 give 2 and 250.
            LabPaper.Text = Int(tmpRenewal Mod 500)
            If tmpRenewal >= 500 Then
                labLin.Text = (tmpRenewal - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = CType(0, Integer)
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        ' Pieces per sheet.
        Return Model_W * Model_H
    End Function
#End Region
#Region " 開始繪製 "
    ''' <summary>
    ''' Draws the whole sheet. Any exception is shown in a message box, and the remaining steps are
    ''' skipped.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Dim FW As Single = 0
        Dim fh As Single = 0
        Try
            If OpenCorelDraw() = False Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), FW, fh, Lin1, Paper1, True)
            'Add NewLayout
            SetNewPage()
            DOC1.MasterPage.SetSize(Wid_Size, Heig_Size)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

            ' Sizes are printed back in millimetres, in the order SL, SW, SH.
            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)

            插底糊底盒()
            If TurnTo_Flage = True Then
                拼模轉向()
            Else
                拼模()
            End If
            Draw.ActiveWindow.FullScreen = True
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
#End Region
#Region " 搓條背面 "
    ''' <summary>
    ''' Draws one piece at the position from MoveX/MoveY. Panels SW, SL, SW, SL run left to right
    ''' from Ax(1), with flaps above Ay(1) and bottoms below Ay(1) − SH. Cuts built in crv by the
    ''' helper calls end up in Dstr_BoxTM_Line and folds in Dstr_Boxk_Line, and both are grouped as
    ''' Dstr_BoxGroup, the template the layout routines duplicate.
    ''' </summary>
    Sub 插底糊底盒()
        '//////////////////////////////////////*作品線*/////////////////////////////////////////////////////////////////////
        '========================================================================================================================
        Ax(1) = -MoveY
        Ay(1) = MoveX
        '--------------
        Ax(2) = Ax(1)
        Ay(2) = Ay(1) + SL
        '--------------
        Ax(0) = Ax(2) + SW
        Ay(0) = Ay(2)
        '----------------
        Ax(4) = Ax(2)
        Ay(4) = Ay(2) + InsertSize
        '-------------------
        Ax(5) = Ax(2) + (SW - InsertSize / 2)
        Ay(5) = Ay(2) + InsertSize
        '--------------------------------------------------*///////
        '-----------------------------------
        Ax(7) = Ax(1) + SW
        Ay(7) = Ay(1)
        '--------------
        Ax(8) = Ax(7) + A_Size
        Ay(8) = Ay(7) - Yb
        '-----------
        Ax(12) = Ax(8) + (SL - A_Size) - B_Size
        Ay(12) = Ay(8)
        '------------------------
        Ax(13) = Ax(7) + SL
        Ay(13) = Ay(7)
        '-----------------
        Ax(14) = Ax(13) + SW
        Ay(14) = Ay(13)
        '------------
        Ax(15) = Ax(14) + A_Size
        Ay(15) = Ay(14) - Yb
        '----------------------------------------------
        Ax(19) = Ax(14) + (SL - A_Size)
        Ay(19) = Ay(14)
        '----------------
        Ax(20) = Ax(14) + SL
        Ay(20) = Ay(14)
        '----------------------
        Ax(21) = Ax(20) + InsertSize
        Ay(21) = Ay(20) - 0.5
        '-------------
        Ax(22) = Ax(21)
        Ay(22) = Ay(21) + 15
        '-------------------
        Ax(23) = Ax(20)
        Ay(23) = Ay(20) - SH
        '----------------
        Ax(24) = Ax(23)
        Ay(24) = Ay(23)
        '----------------------------
        Ax(25) = Ax(24)
        Ay(25) = Ay(24) - SH
        '--------------
        Ax(27) = Ax(25) - InsertSize / 2
        Ay(27) = Ay(25) - InsertSize
        '--------------------
        Ax(28) = Ax(27) - (SL - (InsertSize / 2))
        Ay(28) = Ay(27)
        '*/////////////////////////////////////////
        '-----------
        Ax(29) = Ax(14) + B_Size
        Ay(29) = Ay(14) - SH
        '-----------------
        Ax(30) = Ax(14)
        Ay(30) = Ay(14) - SH
        '---------------
        Ax(31) = Ax(30)
        Ay(31) = Ay(30)
        '-------------------------
        Ax(32) = Ax(24) - SL - A_Size
        Ay(32) = Ay(24)
        '-------------------------------
        Ax(36) = Ax(31) - (SH - A_Size)
        Ay(36) = Ay(31)
        '--------------------------------
        Ax(37) = Ax(31) - SH
        Ay(37) = Ay(36)
        '-----------------------------------------------------------------------------------
        Ax(38) = Ax(13)
        Ay(38) = Ay(13) - SH
        '------------------
        Ax(39) = Ax(13)
        Ay(39) = Ay(13) - SH
        '----------------------------------
        Ax(40) = Ax(39) - B_Size
        Ay(40) = Ay(39)
        '-------------------------------
        Ax(43) = Ax(38) - (SH - A_Size)
        Ay(43) = Ay(38)
        '-----------------------------
        Ax(44) = Ax(38) - SH
        Ay(44) = Ay(38) + Yb
        '=======================================
        '-----------------
        Ax(45) = Ax(1) + SW
        Ay(45) = Ay(1) - SH
        '-----------
        Ax(46) = Ax(1) + SW
        Ay(46) = Ay(1) - SH
        '-------------------
        Ax(47) = Ax(46) - B_Size
        Ay(47) = Ay(46)

        ' Ay(55) marks the lower end of the InstrD32 zone. Ax(56) and Ax(47) inset the first
        ' bottom fold by B_Size at both ends.
        Ax(55) = Ax(1) + B_Size
        Ay(55) = Ay(1) - SH - Int((SL / 3) * 100) / 100 * 2
        Ax(56) = Ax(1) + B_Size
        Ay(56) = Ay(1) - SH
        Ax(57) = Ax(1)
        Ay(57) = Ay(1) - SH
        '----------------------
        Ax(58) = Ax(1)
        Ay(58) = Ay(1)

        '/////////////////////////////////////////////////////////////////////////////////////////////////
        '*///////////////////////////////*結合線設定     
        crv = Draw.ActiveDocument.CreateCurve
        ' A zero-length segment whose curve is replaced by crv once every cut has been added,
        ' giving one shape for all cuts.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(2), Ax(1), Ay(2))

        '*************************************
        UP_lid1(Ax(1), Ay(1), SW, SL, InsertSize, TonWd, 0, Kline_X, Kline_Y)
        If TongBuckChkBox.Checked = True Then
            KLineX(1) = Kline_X(1) : KLINEY(1) = Kline_Y(1)
            KLineX(2) = Kline_X(2) : KLINEY(2) = Kline_Y(2)
            KLineX(3) = Kline_X(3) : KLINEY(3) = Kline_Y(3)
            KLineX(4) = Kline_X(4) : KLINEY(4) = Kline_Y(4)
        Else
            KLineX(1) = Kline_X(1) : KLINEY(1) = Kline_Y(1)
            KLineX(2) = Kline_X(2) : KLINEY(2) = Kline_Y(2)
        End If
        If EarRadioButton1.Checked Then
            BoxEarNew1(Ax(7), Ay(7), EarSize, SL, A_Size, B_Size, 1, 0)
        Else
            BoxEarNew2(Ax(7), Ay(7), EarSize, SL, A_Size, B_Size, 1, 0)
        End If
        KLineX(10) = Kline_X(1) : KLINEY(10) = Kline_Y(1)
        KLineX(11) = Kline_X(2) : KLINEY(11) = Kline_Y(2)

        '-----------------------------
        If TongBuckChkBox.Checked = True Then
            TonugLine1(Ax(13), Ay(13), SW, TonHe, TonWd, 1, "up")
            KLineX(5) = Kline_X(1) : KLINEY(5) = Kline_Y(1)
            KLineX(6) = Kline_X(2) : KLINEY(6) = Kline_Y(2)
            KLineX(7) = Kline_X(3) : KLINEY(7) = Kline_Y(3)
            KLineX(8) = Kline_X(4) : KLINEY(8) = Kline_Y(4)
        Else
            LineGO1(Ax, Ay, 13, 14, 0)
        End If
        If EarRadioButton1.Checked Then
            BoxEarNew1(Ax(14), Ay(14), EarSize, SL, A_Size, B_Size, 0, 2)
        Else
            BoxEarNew2(Ax(14), Ay(14), EarSize, SL, A_Size, B_Size, 0, 2)
        End If
        KLineX(12) = Kline_X(1) : KLINEY(12) = Kline_Y(1)
        KLineX(13) = Kline_X(2) : KLINEY(13) = Kline_Y(2)

        ' Left glue gives a straight right edge from Ay(20) − Yb to Ay(23) and a PastSide flap at
        ' Ax(1); right glue puts the flap at Ax(20) and draws a straight left edge from Ax(57) to
        ' Ax(58).
        If PastLeft_Check.Checked = True Then
            Bx(1) = Ax(20)
            By(1) = Ay(20) - Yb
            Bx(2) = Ax(23)
            By(2) = Ay(23)
            LineGO1(Bx, By, 1, 2, 0)
        Else
            Call PastSide(Ax(20), Ay(20) - Yb, SH - Yb, InsertSize, "R")
        End If

        ' RadioButton5 draws the InsertdowA bottom. Otherwise Sdicdown runs, and its four fold
        ' points are saved for k線.
        If RadioButton5.Checked = True Then
            InsertdowA(Ax(57), Ay(57), 0, SH, SL, SW, B_Size)
        Else
            Sdicdown(Ax(57), Ay(57), 0, SH, SL, SW, A_Size, Me)
            KLineX(15) = Kline_X(1) : KLINEY(15) = Kline_Y(1)
            KLineX(16) = Kline_X(2) : KLINEY(16) = Kline_Y(2)
            KLineX(17) = Kline_X(3) : KLINEY(17) = Kline_Y(3)
            KLineX(18) = Kline_X(4) : KLINEY(18) = Kline_Y(4)
        End If
        'L線
        If PastLeft_Check.Checked = True Then
            Call PastSide(Ax(1), Ay(1), SH, InsertSize, "L")
        Else
            LineGO1(Ax, Ay, 57, 58, 0)
        End If
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"

        ' Must run before the selection below, which finds both shapes by name.
        k線() '本格線

        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))

        S1 = Draw.ActiveSelection.Group
        ' The name that 拼模 and 拼模轉向 look up to duplicate the piece.
        S1.Name = "Dstr_BoxGroup"
        '/////////////////////////////////////////
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub
    ''' <summary>
    ''' Mirrored variant used for alternate rows when CheckBoxChangeSide is on. Panels run SL, SW,
    ''' SL, SW, so ears sit at Ax(1) and Ax(13), UP_lid1 runs at Ax(7), the tongue is at Ax(14), and
    ''' the glue side is the opposite of PastLeft_Check. The result is grouped as Dstr_BoxGroup2.
    ''' </summary>
    Sub 插底糊底盒換邊()
        '//////////////////////////////////////*作品線*/////////////////////////////////////////////////////////////////////
        '========================================================================================================================
        Ax(1) = -MoveY
        Ay(1) = MoveX
        '--------------
        Ax(2) = Ax(1)
        Ay(2) = Ay(1) + SL
        '--------------
        Ax(0) = Ax(2) + SH
        Ay(0) = Ay(2)
        '----------------
        Ax(4) = Ax(2)
        Ay(4) = Ay(2) + InsertSize
        '-------------------
        Ax(5) = Ax(2) + (SW - InsertSize / 2)
        Ay(5) = Ay(2) + InsertSize
        '------------
        Ax(7) = Ax(1) + SL
        Ay(7) = Ay(1)
        '--------------
        Ax(8) = Ax(7) + A_Size
        Ay(8) = Ay(7) - Yb

        Ax(12) = Ax(8) + (SL - A_Size) - B_Size
        Ay(12) = Ay(8)

        Ax(13) = Ax(7) + SW
        Ay(13) = Ay(7)

        Ax(14) = Ax(13) + SL
        Ay(14) = Ay(13)
        '-----------------
        Ax(15) = Ax(14)
        Ay(15) = Ay(14)
        '----------------
        Ax(16) = Ax(15) + SW
        Ay(16) = Ay(15)
        '------------
        Ax(19) = Ax(14) + (SL - A_Size)
        Ay(19) = Ay(14)
        '----------------
        Ax(20) = Ax(16)
        Ay(20) = Ay(16)
        '----------------------
        Ax(21) = Ax(20) + InsertSize
        Ay(21) = Ay(20) - 0.5
        '-------------
        Ax(22) = Ax(21)
        Ay(22) = Ay(21) + 15
        '-------------------
        Ax(23) = Ax(20)
        Ay(23) = Ay(20) - SH
        '----------------
        Ax(24) = Ax(23)
        Ay(24) = Ay(23)
        '----------------------------
        Ax(25) = Ax(24)
        Ay(25) = Ay(24) - SH
        '--------------
        Ax(27) = Ax(25) - InsertSize / 2
        Ay(27) = Ay(25) - InsertSize
        '--------------------
        Ax(28) = Ax(27) - (SL - (InsertSize / 2))
        Ay(28) = Ay(27)
        '*/////////////////////////////////////////
        '-----------
        Ax(29) = Ax(14) + B_Size
        Ay(29) = Ay(14) - SH
        '-----------------
        Ax(30) = Ax(14)
        Ay(30) = Ay(14) - SH
        '---------------
        Ax(31) = Ax(30)
        Ay(31) = Ay(30)
        '-------------------------
        Ax(32) = Ax(24) - SL - A_Size
        Ay(32) = Ay(24)
        '-------------------------------
        Ax(36) = Ax(31) - (SH - A_Size)
        Ay(36) = Ay(31)
        '--------------------------------
        Ax(37) = Ax(31) - SH
        Ay(37) = Ay(36)
        '-----------------------------------------------------------------------------------
        Ax(38) = Ax(13)
        Ay(38) = Ay(13) - SH
        '------------------
        Ax(39) = Ax(13)
        Ay(39) = Ay(13) - SH
        '----------------------------------
        Ax(40) = Ax(39) - B_Size
        Ay(40) = Ay(39)
        '-------------------------------
        Ax(43) = Ax(38) - (SH - A_Size)
        Ay(43) = Ay(38)
        '-----------------------------
        Ax(44) = Ax(38) - SH
        Ay(44) = Ay(38) + Yb
        '=======================================
        '-----------------
        Ax(45) = Ax(1) + SW
        Ay(45) = Ay(1) - SH
        '-----------
        Ax(46) = Ax(1) + SW
        Ay(46) = Ay(1) - SH
        '-------------------
        Ax(47) = Ax(46) - B_Size
        Ay(47) = Ay(46)

        Ax(55) = Ax(1) + B_Size
        Ay(55) = Ay(1) - SH - Int((SL / 3) * 100) / 100 * 2
        Ax(56) = Ax(1) + B_Size
        Ay(56) = Ay(1) - SH
        Ax(57) = Ax(1)
        Ay(57) = Ay(1) - SH
        '----------------------
        Ax(58) = Ax(1)
        Ay(58) = Ay(1)

        '/////////////////////////////////////////////////////////////////////////////////////////////////
        '*///////////////////////////////*結合線設定     
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(2), Ax(1), Ay(2))
        '*************************************
        If EarRadioButton1.Checked Then
            BoxEarNew1(Ax(1), Ay(1), EarSize, SL, A_Size, B_Size, 0, 2)
        Else
            BoxEarNew2(Ax(1), Ay(1), EarSize, SL, A_Size, B_Size, 0, 2)
        End If
        KLineX(12) = Kline_X(1) : KLINEY(12) = Kline_Y(1)
        KLineX(13) = Kline_X(2) : KLINEY(13) = Kline_Y(2)
        UP_lid1(Ax(7), Ay(7), SW, SL, InsertSize, TonWd, 0, Kline_X, Kline_Y)
        If TongBuckChkBox.Checked = True Then
            KLineX(1) = Kline_X(1) : KLINEY(1) = Kline_Y(1)
            KLineX(2) = Kline_X(2) : KLINEY(2) = Kline_Y(2)
            KLineX(3) = Kline_X(3) : KLINEY(3) = Kline_Y(3)
            KLineX(4) = Kline_X(4) : KLINEY(4) = Kline_Y(4)
        Else
            KLineX(1) = Kline_X(1) : KLINEY(1) = Kline_Y(1)
            KLineX(2) = Kline_X(2) : KLINEY(2) = Kline_Y(2)
        End If
        If EarRadioButton1.Checked Then
            BoxEarNew1(Ax(13), Ay(13), EarSize, SL, A_Size, B_Size, 1, 0)
        Else
            BoxEarNew2(Ax(13), Ay(13), EarSize, SL, A_Size, B_Size, 1, 0)
        End If
        KLineX(10) = Kline_X(1) : KLINEY(10) = Kline_Y(1)
        KLineX(11) = Kline_X(2) : KLINEY(11) = Kline_Y(2)
        '-----------------------------
        If TongBuckChkBox.Checked = True Then
            TonugLine1(Ax(14), Ay(14), SW, TonHe, TonWd, 1, "up")
            KLineX(5) = Kline_X(1) : KLINEY(5) = Kline_Y(1)
            KLineX(6) = Kline_X(2) : KLINEY(6) = Kline_Y(2)
            KLineX(7) = Kline_X(3) : KLINEY(7) = Kline_Y(3)
            KLineX(8) = Kline_X(4) : KLINEY(8) = Kline_Y(4)
        Else
            LineGO1(Ax, Ay, 15, 16, 0)
        End If

        ' Glue sides are swapped relative to 插底糊底盒, because the layout routines turn this group
        ' 180° relative to Dstr_BoxGroup.
        If PastLeft_Check.Checked = True Then
            Call PastSide(Ax(20), Ay(20) - Yb, SH - Yb, InsertSize, "R")
        Else
            Bx(1) = Ax(20)
            By(1) = Ay(20) - Yb
            Bx(2) = Ax(23)
            By(2) = Ay(23)
            LineGO1(Bx, By, 1, 2, 0)
        End If
        If RadioButton5.Checked = True Then
            ' Bottoms use direction argument 1 here, against 0 in the unmirrored piece.
            InsertdowA(Ax(57), Ay(57), 1, SH, SL, SW, B_Size)
        Else
            Sdicdown(Ax(57), Ay(57), 1, SH, SL, SW, A_Size, Me)
            KLineX(15) = Kline_X(1) : KLINEY(15) = Kline_Y(1)
            KLineX(16) = Kline_X(2) : KLINEY(16) = Kline_Y(2)
            KLineX(17) = Kline_X(3) : KLINEY(17) = Kline_Y(3)
            KLineX(18) = Kline_X(4) : KLINEY(18) = Kline_Y(4)
        End If
        'L線
        If Not PastLeft_Check.Checked Then
            Call PastSide(Ax(1), Ay(1), SH, InsertSize, "L")
        Else
            LineGO1(Ax, Ay, 57, 58, 0)
        End If
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"

        K線1() '本格線

        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                                Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))

        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup2"
        '/////////////////////////////////////////
    End Sub
#End Region
#Region " 拼模 "
    ''' <summary>
    ''' Lays out an unturned sheet: first it copies Dstr_BoxGroup across the first row, then it adds
    ''' rows 2 to Model_H. Pjx1 is the accumulated row offset: flipped rows nest into the row before
    ''' by H_Real, and the next upright row starts a new pair one full piece further.
    ''' </summary>
    Sub 拼模()
        Dim KI As Integer
        Dim KJ As Integer
        Dim KK As Integer
        Dim pmx As Single = 0
        Dim pmy As Single = 0
        Dim pmw As Single
        Dim Widill As Double = 0
        Dim H_Real As Double = 0
        Dim Pjx1 As Single = 0
        Dim PjWid As Double

        ' H_Real simplifies to SH + InstrD32 because UseCommon_distance is SL + InsertSize. With
        ' SH 8.6 and SL 9.6 it is 15.0, the pitch of a flipped row nested into its partner.
        PjWid = (SL + SW) * 2 + InsertSize
        H_Real = SL + InsertSize + SH + InstrD32 - UseCommon_distance

        Widill = CType(0, Double)
        '===========================================================================================
        '單模移動
        '===========================================================================================
        For KJ = 1 To Val(labModel_W.Text) - 1
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
            S1.Move((PjWid + Gap_W) * KJ, Widill * KK)
            S1.OrderToFront()
            S1.Name = "Dstr_BoxTM_Line_W" & CInt(KJ)
        Next KJ
        '===========================================================================================
        If CheckBoxChangeSide.Checked Then
            Call 插底糊底盒換邊()
            ' In each row KJ restarts at 0 and equals KK − 1, so the column offset is KJ × (PjWid
            ' + Gap_W) plus the flip shift.
            For KI = 1 To Model_H - 1
                KJ = 0
                If (KI Mod 2) = 1 Then
                    If KI = 1 Then
                        Widill = 0
                    Else
                        Widill = 0
                    End If
                    ' Flipped rows advance by H_Real + Gap_H + TonMoveSize; Widill is 0 in both
                    ' branches.
                    Pjx1 += H_Real + Widill + Gap_H + TonMoveSize

                Else
                    ' Upright rows start a new pair by adding back UseCommon_distance, less
                    ' Male_Famale when nested male/female is on, matching the per-pair terms in
                    ' Heig_Size.
                    If Me.RadioButton5.Checked = True And Me.ChkMale_Female.Checked = True Then
                        Pjx1 += H_Real + Gap_H + UseCommon_distance - Male_Famale
                    Else
                        Pjx1 += H_Real + Gap_H + UseCommon_distance
                    End If
                End If
                For KK = 1 To Model_W
                    If (KI Mod 2) = 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Duplicate()
                        S1.Rotate(180.0)
                        ' The flipped copy shifts InsertSize left for left glue or right for right
                        ' glue, and Gap_W × (KK − 1) restores the column gap.
                        If PastLeft_Check.Checked Then
                            pmx = InsertSize - Gap_W * (KK - 1)
                            S1.Move(PjWid * KJ - pmx, Pjx1 + Gap_H)
                        Else
                            pmx = (InsertSize + Gap_W * (KK - 1))
                            S1.Move(PjWid * KJ + pmx, Pjx1 + Gap_H)
                        End If
                    Else
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        pmx = Gap_W * (KK - 1)
                        S1.Move(PjWid * KJ + pmx, Pjx1 + Gap_H)
                    End If
                    S1.OrderToFront()
                    S1.Name = "Dstr_BoxTM_Line_W" & CInt(KJ)
                    KJ += 1
                Next
            Next
            ' The mirrored template has been copied and is removed, so only placed pieces remain.
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Delete()
        Else
            For KI = 1 To Model_H - 1
                KJ = 0
                ' pmy is InsertSize for both glue sides, so odd rows shift by SL ∓ InsertSize in x
                ' below.
                If KI Mod 2 <> 0 Then

                    Pjx1 += H_Real + Gap_H
                    If PastLeft_Check.Checked Then
                        pmy = InsertSize
                    Else
                        pmy = InsertSize
                    End If
                Else
                    If Me.RadioButton5.Checked = True And Me.ChkMale_Female.Checked = True Then
                        Pjx1 += H_Real + UseCommon_distance + Gap_H - Male_Famale
                    Else
                        Pjx1 += H_Real + UseCommon_distance + Gap_H
                    End If
                    pmy = CType(0, Single)
                End If
                For KK = 1 To Model_W
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    If KI Mod 2 <> 0 Then
                        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Rotate(180.0)
                        If PastLeft_Check.Checked Then
                            pmx = SL - pmy - Gap_W * (KK - 1)
                        Else
                            pmx = SL + pmy - Gap_W * (KK - 1)
                        End If
                        pmw = Gap_H & CStr(KI)
                    Else
                        pmx = -(Gap_W * (KK - 1))
                        pmw = Gap_H & CStr(KI + 1)
                    End If
                    ' For odd rows with left glue, x works out to KJ × (PjWid + Gap_W) − SL +
                    ' InsertSize. Every row's y also adds TonMoveSize.
                    S1.Move(PjWid * KJ - pmx, Pjx1 + TonMoveSize)
                    S1.OrderToFront()
                    S1.Name = "Dstr_BoxTM_Line_W" & CInt(KJ)
                    KJ += 1
                Next
            Next
        End If


    End Sub
#End Region
#Region " 轉面拼模"
    ''' <summary>
    ''' Lays out a turned sheet: the piece is rotated a quarter turn, so rows run along x and
    ''' columns along y. For each column, pmy steps by SingModel_Wd + Gap_W and Pjx1 restarts at 0.
    ''' The original group already fills row 1 of column 1, so that slot is skipped.
    ''' </summary>
    Sub 拼模轉向()
        Dim KI As Integer
        Dim KJ As Integer
        Dim KK As Integer
        Dim pmx As Single = 0
        Dim pmy As Single = 0
        Dim Widill As Double = 0
        Dim H_Real As Double = 0
        Dim Pjx1 As Single = 0
        Dim PjWid As Double

        PjWid = (SL + SW) * 2 + InsertSize
        H_Real = SL + InsertSize + SH + InstrD32 - UseCommon_distance

        Widill = CType(0, Double)
        '===============================================================================
        '單模移動
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        ' Rotating swaps the piece's extents, and moving by half their difference re-seats it. For
        ' example, (43.9 − 26.1)/2 = 8.9 with SW 11.6, SL 9.6, SH 8.6 and InsertSize 1.5.
        S1.Rotate(-90.0)
        S1.Move(-(SingModel_Wd - singModel_Hd) / 2, (SingModel_Wd - singModel_Hd) / 2)
        '==============================================================================
        If CheckBoxChangeSide.Checked Then
            ' The mirrored piece turns the other way, +90°, so it faces its partner. It then
            ' shifts by InsertSize according to the glue side, plus TonMoveSize.
            If Model_H > 1 Then
                Call 插底糊底盒換邊()
                S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2")
                S1.Rotate(90.0)
                If PastLeft_Check.Checked Then
                    S1.Move(-(SingModel_Wd - singModel_Hd) / 2 - InsertSize + TonMoveSize, (SingModel_Wd - singModel_Hd) / 2)
                Else
                    S1.Move(-(SingModel_Wd - singModel_Hd) / 2 + InsertSize + TonMoveSize, (SingModel_Wd - singModel_Hd) / 2)
                End If
            End If
            pmy = 0
            For KJ = 1 To Model_W
                Pjx1 = 0
                For KI = 1 To Model_H
                    ' Even rows nest into the previous row: the pitch is the piece height less
                    ' UseCommon_distance, i.e. H_Real, plus Gap_H.
                    If (KI Mod 2) = 0 Then
                        Pjx1 += (singModel_Hd - UseCommon_distance) + Gap_H
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Duplicate()
                        S1.Move(Pjx1, pmy)
                        S1.OrderToFront()
                        S1.Name = "Dstr_BoxTM_Line_W" & CType(KK, String)
                    Else
                        If KI = 1 And KJ = 1 Then
                        Else
                            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                            If KI = 1 Then
                                Pjx1 = CType(0, Single)
                            Else
                                ' Odd rows after the first start a new pair one full piece height
                                ' further, less Male_Famale when nested male/female is on.
                                If Me.RadioButton5.Checked = True And Me.ChkMale_Female.Checked = True Then
                                    Pjx1 += singModel_Hd + TonMoveSize + Gap_H - Male_Famale
                                Else
                                    Pjx1 += singModel_Hd + TonMoveSize + Gap_H
                                End If
                            End If
                            S1.Move(Pjx1, pmy)
                            S1.OrderToFront()
                            S1.Name = "Dstr_BoxTM_Line_W" & CType(KK, String)
                        End If
                    End If
                Next
                pmy += SingModel_Wd + Gap_W
            Next
            If Model_H > 1 Then
                Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Delete()
            End If
        Else
            ' Without mirroring, the alternate row is a 180° copy of the already turned piece,
            ' renamed so the loop and cleanup below handle it like the mirrored one.
            If Model_H > 1 Then
                S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                S1.Rotate(180.0)
                S1.Name = "Dstr_BoxGroup2"
            End If
            pmy = 0
            For KJ = 1 To Model_W
                Pjx1 = 0
                For KI = 1 To Model_H
                    If (KI Mod 2) = 0 Then
                        Pjx1 += (singModel_Hd - UseCommon_distance) + Gap_H + TonMoveSize
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Duplicate()
                        If CheckBoxChangeSide.Checked Then
                            ' Flipped copies shift across by SL − InsertSize for left glue and SL
                            ' + InsertSize otherwise.
                            S1.Move(Pjx1, pmy + (SL - InsertSize))
                        ElseIf PastLeft_Check.Checked Then
                            S1.Move(Pjx1, pmy + (SL - InsertSize))
                        Else
                            S1.Move(Pjx1, pmy + (SL + InsertSize))
                        End If

                        S1.OrderToFront()
                        S1.Name = "Dstr_BoxTM_Line_W" & CType(KK, String)
                    Else
                        If KI = 1 And KJ = 1 Then
                        Else
                            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                            If KI = 1 Then
                                Pjx1 = CType(0, Single)
                            Else
                                If ChkMale_Female.Checked = True Then
                                    Pjx1 += singModel_Hd + Gap_H - Male_Famale
                                Else
                                    Pjx1 += singModel_Hd + Gap_H
                                End If
                            End If
                            S1.Move(Pjx1, pmy)
                            S1.OrderToFront()
                            S1.Name = "Dstr_BoxTM_Line_W" & CType(KK, String)
                        End If
                    End If
                Next
                pmy += SingModel_Wd + Gap_W
            Next
            ' The alternate-row template exists only when Model_H > 1, so deletion is guarded the
            ' same way.
            If Model_H > 1 Then
                Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Delete()
            End If
        End If
    End Sub
#End Region
#Region " K線"
    ''' <summary>
    ''' Builds all folds of the piece from 插底糊底盒 into one shape, Dstr_Boxk_Line, with outline colour
    ''' 1 against 0 for cuts. Points come from Ax/Ay and the KLineX/KLINEY slots, so it must run
    ''' after the helper calls of 插底糊底盒.
    ''' </summary>
    Sub k線()
        '在此進行K線
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Cx(1), Cy(1), Cx(1), Cy(1))
        ' Top fold across the first SW panel, from Ax(1) to Ax(7).
        Cx(1) = Ax(1) : Cy(1) = Ay(1)
        Cx(2) = Ax(7) : Cy(2) = Cy(1)
        Call LineGO1(Cx, Cy, 1, 2, 1)

        ' Cx(3)–Cx(6) are filled, but the ear folds are drawn from KLineX slots 10–13.
        Cx(3) = Ax(8) : Cy(3) = Ay(8)
        Cx(4) = Ax(12) : Cy(4) = Ay(12)
        Call LineGO1(KLineX, KLINEY, 10, 11, 1)

        Cx(5) = Ax(15) : Cy(5) = Ay(15)
        Cx(6) = Ax(19) : Cy(6) = Cy(5)
        Call LineGO1(KLineX, KLINEY, 12, 13, 1)

        ' Bottom folds run along Ay(1) − SH, inset by B_Size. The first runs from Ax(1) + B_Size
        ' to Ax(1) + SW − B_Size, i.e. 0.1 to 11.5 with SW 11.6 and the 0.1 preset.
        Cx(7) = Ax(56) : Cy(7) = Ay(56)
        Cx(8) = Ax(47) : Cy(8) = Cy(7)
        Call LineGO1(Cx, Cy, 7, 8, 1)

        Cx(9) = Ax(45) : Cy(9) = Ay(45)
        Cx(10) = Ax(40) : Cy(10) = Cy(9)
        Call LineGO1(Cx, Cy, 9, 10, 1)

        Cx(11) = Ax(38) : Cy(11) = Ay(38)
        Cx(12) = Ax(31) : Cy(12) = Cy(11)
        Call LineGO1(Cx, Cy, 11, 12, 1)

        Cx(13) = Ax(30) : Cy(13) = Ay(30)
        Cx(14) = Ax(24) : Cy(14) = Cy(13)
        Call LineGO1(Cx, Cy, 13, 14, 1)
        If TongBuckChkBox.Checked Then
            Call LineGO1(KLineX, KLINEY, 1, 2, 1)
            Call LineGO1(KLineX, KLINEY, 3, 4, 1)
            Call LineGO1(KLineX, KLINEY, 5, 6, 1)
            Call LineGO1(KLineX, KLINEY, 7, 8, 1)
        Else
            Call LineGO1(KLineX, KLINEY, 1, 2, 1)
        End If

        ' Vertical folds between panels at Ax(7), Ax(13) and Ax(14), running from the top line
        ' down by SH.
        Cx(15) = Ax(7) : Cy(15) = Ay(7)
        Cx(16) = Ax(46) : Cy(16) = Ay(46)
        Call LineGO1(Cx, Cy, 15, 16, 1)

        Cx(17) = Ax(13) : Cy(17) = Ay(13)
        Cx(18) = Ax(39) : Cy(18) = Ay(39)
        Call LineGO1(Cx, Cy, 17, 18, 1)

        Cx(19) = Ax(14) : Cy(19) = Ay(14)
        Cx(20) = Ax(30) : Cy(20) = Ay(30)
        Call LineGO1(Cx, Cy, 19, 20, 1)

        ' The glue fold sits on the side where 插底糊底盒 drew the flap.
        If PastLeft_Check.Checked = True Then
            Cx(21) = Ax(1) : Cy(21) = Ay(1)
            Cx(22) = Ax(57) : Cy(22) = Ay(57)
            Call LineGO1(Cx, Cy, 21, 22, 1)
        Else
            Cx(21) = Ax(20) : Cy(21) = Ay(20) - Yb
            Cx(22) = Ax(23) : Cy(22) = Ay(23)
            Call LineGO1(Cx, Cy, 21, 22, 1)
        End If

        ' Sdicdown's folds are drawn only for the RadioButton6 bottom.
        If RadioButton6.Checked = True Then
            Call LineGO1(KLineX, KLINEY, 15, 16, 1)
            Call LineGO1(KLineX, KLINEY, 17, 18, 1)
        End If

        '--------------------------------------------------------------------------------------------------
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)
    End Sub
    ''' <summary>
    ''' Folds for the mirrored piece, following k線 step by step. The top fold lies on the SW panel
    ''' Ax(7)–Ax(13), the bottom folds run from Ax(1) + B_Size through Ax(7) to Ax(13), and the glue
    ''' fold is on the side opposite PastLeft_Check.
    ''' </summary>
    Sub K線1()
        '
        '在此進行K線
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Cx(1), Cy(1), Cx(1), Cy(1))
        Cx(1) = Ax(13) : Cy(1) = Ay(1)
        Cx(2) = Ax(7) : Cy(2) = Cy(1)
        Call LineGO1(Cx, Cy, 1, 2, 1)

        Cx(3) = Ax(8) : Cy(3) = Ay(8)
        Cx(4) = Ax(12) : Cy(4) = Ay(12)
        Call LineGO1(KLineX, KLINEY, 10, 11, 1)

        Cx(5) = Ax(15) : Cy(5) = Ay(15)
        Cx(6) = Ax(19) : Cy(6) = Cy(5)
        Call LineGO1(KLineX, KLINEY, 12, 13, 1)

        Cx(7) = Ax(56) : Cy(7) = Ay(56)
        Cx(8) = Ax(7) : Cy(8) = Cy(7)
        Call LineGO1(Cx, Cy, 7, 8, 1)
        Cx(9) = Cx(8) : Cy(9) = Cy(8)
        Cx(10) = Ax(13) : Cy(10) = Cy(9)
        Call LineGO1(Cx, Cy, 9, 10, 1)

        Cx(11) = Ax(38) : Cy(11) = Ay(38)
        Cx(12) = Ax(31) : Cy(12) = Cy(11)
        Call LineGO1(Cx, Cy, 11, 12, 1)

        Cx(13) = Ax(30) : Cy(13) = Ay(30)
        Cx(14) = Ax(24) : Cy(14) = Cy(13)
        Call LineGO1(Cx, Cy, 13, 14, 1)
        If TongBuckChkBox.Checked Then
            Call LineGO1(KLineX, KLINEY, 1, 2, 1)
            Call LineGO1(KLineX, KLINEY, 3, 4, 1)
            Call LineGO1(KLineX, KLINEY, 5, 6, 1)
            Call LineGO1(KLineX, KLINEY, 7, 8, 1)
        Else
            Call LineGO1(KLineX, KLINEY, 1, 2, 1)
        End If

        Cx(15) = Ax(7) : Cy(15) = Ay(7)
        Cx(16) = Ax(7) : Cy(16) = Ay(46)
        Call LineGO1(Cx, Cy, 15, 16, 1)

        Cx(17) = Ax(13) : Cy(17) = Ay(13)
        Cx(18) = Ax(39) : Cy(18) = Ay(39)
        Call LineGO1(Cx, Cy, 17, 18, 1)

        ' Ax(15) equals Ax(14) in the mirrored piece, so this is the fold between the third and
        ' fourth panels.
        Cx(19) = Ax(15) : Cy(19) = Ay(15)
        Cx(20) = Ax(30) : Cy(20) = Ay(30)
        Call LineGO1(Cx, Cy, 19, 20, 1)

        If PastLeft_Check.Checked = False Then
            Cx(21) = Ax(1) : Cy(21) = Ay(1)
            Cx(22) = Ax(57) : Cy(22) = Ay(57)
            Call LineGO1(Cx, Cy, 21, 22, 1)
        Else
            Cx(21) = Ax(20) : Cy(21) = Ay(20) - Yb
            Cx(22) = Ax(23) : Cy(22) = Ay(23)
            Call LineGO1(Cx, Cy, 21, 22, 1)
        End If

        If RadioButton6.Checked = True Then
            Call LineGO1(KLineX, KLINEY, 15, 16, 1)
            Call LineGO1(KLineX, KLINEY, 17, 18, 1)
        End If

        '--------------------------------------------------------------------------------------------------
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)
    End Sub
#End Region

End Class
End Namespace

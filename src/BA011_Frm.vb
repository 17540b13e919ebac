' Draws the die line for a bottle box that has round finger holes, then tiles copies of it across
' a printing sheet. 計算A reads the form's millimetre inputs and converts them to centimetres. It
' also derives the flap sizes, the single-unit and sheet sizes, the origin offsets and whether the
' layout must turn 90°. 開始繪製 runs the steps in a fixed order: 計算A, page sizing, 裝瓶盒, then 拼版 or
' 拼版轉向. 裝瓶盒 draws the cut lines, calls 繪製內襯 twice and then K_Line for the creases, and groups the
' result as "Dstr_BoxGroup", which both tiling routines look up by name and duplicate. The
' coordinate arrays, the move offsets and the derived sizes are class fields shared by all these
' steps.
Imports System.Math
Imports My.Resources

Namespace DrawMarker
Public Class BA011_Frm_裝瓶盒
    Inherits DrawMakerFrmBas1
    Dim Pg, collPages, col As Object
    Dim InsertSize As Single      '糊邊大小
    ''' <summary>
    ''' Set by 計算A from SH in bands, then capped just below half of SW.
    ''' </summary>
    Dim EarSize As Single         '內舌大小
    Dim AY1, AY2, by1, bx2, by2, CY1, DY1, DY2, AX1, AX2, GX2 As Single
    Dim fx1, fy1, fx2, fy2, dx2 As Single
    Dim Wid_Size As Single        '包裝紙寬
    Dim Walensize As Single       '瓦楞原紙寬
    Dim Heig_size As Single       '包裝紙高
    Dim tonwd As Single           '壓線寬
    Dim tonhe As Single           '壓線高
    ' ''----刀模線座標(實際尺寸)
    Dim Ax(50), Ay(50), BX(5), BY(5), CX(35), CY(35), DX(50), DY(50) As Single
    Dim InsDep As Single          '挿舌深度
    Dim Yb As Single             '摺線

    Dim Startindex As Boolean     '開始繪圖

    '----K線
    Dim Kline_X1, Kline_Y1, Kline_X2, Kline_Y2 As Single
    ''' <summary>
    ''' Used in pairs. Slots 1–2, 3–4, 5–6 and 7–8 come from the four BoxEarNew1 calls in 裝瓶盒, and
    ''' 9–10 and 11–12 from the two UP_lid1 calls; K_Line draws each pair as one crease.
    ''' </summary>
    Dim KLineX(15), KLineY(15) As Single


    ''' <summary>
    ''' MoveX and MoveY are negative offsets set by 計算A. 裝瓶盒 negates them to place Ax(1), so the die
    ''' line starts one flap depth plus margins in from the page corner.
    ''' </summary>
    Dim MoveX As Single
    Dim MoveY As Single
    Dim s2 As Object
    Dim TonMoveSize As Single
    Dim Gap_W, Gap_H As Single '紙張間距

    Dim AppraiseNumber As Long 'C3 訂購數量

    Dim TurnTo_Flage As Boolean '轉向

    Dim SingModel_Wd As Single '單模寬
    Dim singModel_Hd As Single '單模高
    ''' <summary>
    ''' The overlap between two rows when alternate rows are turned 180°; both tiling routines
    ''' subtract it from the row pitch.
    ''' </summary>
    Dim UseCommon_distance As Single '共用距離

    Dim Paper_Gap As Single '紙張間隙
    Dim Grip_Size As Single '咬口尺寸
    '---------------------
    Dim Model_W, Model_H As Integer  '拼版行列式(長,高)
    Dim TomSize As Single
    Dim modl As Integer      '模數
    Dim ModpW(230), ModpH(230) As Single   '模數
    Dim Modw(230), ModH(230) As Integer '拼版數
    Dim Totalmod As Integer = 0  '全拼版模數
    Dim TotalAre As Double = 0  '全拼版面積
    Dim LinCount As Single   '_Frm.已拼好塊數的全令數
    Dim PaperCount As Single     ' 餘下部分印數
    Dim Lin2(230), Paper2(230) As Single
    Private Sub BA011_Frm_裝瓶盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        ' Defaults are in millimetres. 計算A turns them into SL=10, SW=4, SH=4, SR=3 and InsDep=1
        ' cm.
        txt_SizeRL.Text = 40
        txt_SizeDep.Text = 40     'A1+2A+A2
        txt_SizeHieght.Text = 100 'B1+C1+C2
        txt_Size2Side.Text = 30
        Txt_SizeInHeight.Text = 10
        Txt_SizeInHeight.Visible = True  '20091218
        txt_Size2Side.Visible = True  '20091218
        GroupBoxEarStyle.Visible = False  '20091218
        GroupBoxStyle.Visible = False
        Label38.Visible = True
        Label38.Text = "圓孔直徑"
        Label35.Visible = True
        CheckBoxInDep.Top = 145
        CheckBoxInDep.Left = 4
        CheckBoxInDep.Visible = True
        GroupBox6.Height = 175
        GroupBoxTon1.Visible = False
        Label41.Visible = True
        ' 計算A returns 0 and computes nothing while InitFlage is False, so it must be True before
        ' any size can be derived.
        InitFlage = True  '取消"畫內襯"
        分析()
    End Sub
    Public Overrides Sub ShowPicture()
        PictureBox1.Image = My.Resources.裝瓶盒2
    End Sub

    Public Overrides Sub 開始繪製()

        Try
            ' Compares in millimetres. With the defaults, 40-30 = 10 on both checks, so drawing
            ' proceeds.
            If Val(txt_SizeRL.Text) - Val(txt_Size2Side.Text) < 5 Or Val(txt_SizeDep.Text) - Val(txt_Size2Side.Text) < 5 Then
                MsgBox("圓孔直徑必須小於長或寬5mm以上，建議至少10mm以上。")
                Exit Sub
            End If
            Dim pageModel_W, pageModel_H As Single '拼版行列式(長,高)
            pageModel_W = 0 '拼版行列式(長,高)
            pageModel_H = 0
            '--------如已開啟則插入 
            If Not OpenCorelDraw() Then Exit Sub
            WindowState = FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), pageModel_W, pageModel_H, LinCount, PaperCount, True)
            SetNewPage()
            ' The page can only be sized after 計算A, because Wid_Size and Heig_size come from it.
            DOC1.MasterPage.SetSize(Wid_Size, Heig_size)
            Draw.ActivePage.Layers(尺寸台紙).Activate()

            ' The sizes were converted to centimetres by 計算A, so multiplying by 10 shows them in
            ' millimetres again.
            UsersName(0.3, -1, sL * 10 & " X " & sW * 10 & " X " & sH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            '---裝瓶盒-------------------------
            裝瓶盒()
            ' TurnTo_Flage comes from the 計算A call above. Both branches need the "Dstr_BoxGroup"
            ' group that 裝瓶盒 has just created.
            If TurnTo_Flage Then
                拼版轉向()
            Else
                拼版()
            End If
            '--------------------------------
            全螢幕預覽()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function

        ' The text boxes hold millimetres, and dividing by 10 makes every size from here on
        ' centimetres. SL is read from the height box and SW from txt_SizeRL.
        SL = Val(txt_SizeHieght.Text) / 10  '長
        SW = Val(txt_SizeRL.Text) / 10     '寬
        SH = Val(txt_SizeDep.Text) / 10     '高
        SR = Val(txt_Size2Side.Text) / 10   '圓孔直徑
        InsDep = Val(Txt_SizeInHeight.Text) / 10 '挿舌深度
        Paper_Gap = Val(Me.txtPaper_Gap.Text) / 10
        '----咬口 
        Dim usersMeasureUnit As String = bLabPrintUnit
        ' Any unit not matched below leaves Grip_Size at its previous value.
        Select Case usersMeasureUnit
            Case 公分
                Grip_Size = Val(txtGrip_Size.Text) '公分
            Case 吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3) '公分
            Case 寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3) '公分
        End Select
        Model_W = Model_W1
        Model_H = Model_H1
        Gap_W = Val(txtGap_W.Text) / 10    '紙張間隙
        Gap_H = Val(txtGap_H.Text) / 10    '紙張間隙
        '
        AppraiseNumber = Val(txtAppraiseNumber.Text)  'C3訂購數量
        tonwd = 0
        tonhe = 0

        ''--------setting 壓線形式
        If RadioButton1.Checked Then
            ' A_Size and B_Size are crease allowances in cm. B_Size shortens the flap depth to SH
            ' - B_Size, and Yb trims each end of the left edge in 裝瓶盒.
            A_Size = 0 : B_Size = 0.1 : Yb = 0
        ElseIf RadioButton2.Checked Then
            A_Size = 0.15 : B_Size = 0.15
            Yb = 0.1
        ElseIf RadioButton3.Checked Then
            A_Size = 0.2 : B_Size = 0.2
            Yb = 0.1
        ElseIf RadioButton4.Checked Then
            A_Size = Val(TxtUserDefPaperDep.Text) / 10 : B_Size = Val(TxtUserDefPaperDep.Text) / 10  '挿舌紙厚(2層)
            Yb = Val(TxtUserDefPaperDep.Text) / 10 / 2
        End If
        '---------------算糊邊
        InsertSize = 取得糊邊尺寸(SH)
        ''------計算內舌------------------------------------------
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

        If EarSize >= SW / 2 Then EarSize = SW / 2 - 0.2
        ' One flap runs InsDep + (SH - B_Size) + InsDep deep, and the ear length is the part that
        ' does not overlap the next row. Defaults with RadioButton1 give 1+3.9+1-1.8 = 4.1 cm.
        UseCommon_distance = InsDep + (SH - B_Size) + InsDep - EarSize
        ' Two side panels and two body panels plus the glue flap, the same span as Ax(22) - Ax(1)
        ' in 裝瓶盒.
        SingModel_Wd = (SH + SW) * 2 + InsertSize - Walensize '算單模寬
        ' The body length SL plus one flap at the top and one at the bottom. The defaults give
        ' 5.9*2+10 = 21.8 cm.
        singModel_Hd = (InsDep + (SH - B_Size) + InsDep) * 2 + SL '算單模高
        ' With more than one column or row, one extra glue-flap width is allowed for the even rows, which
        ' 拼版 shifts by InsertSize.
        If Model_W > 1 Or Model_H > 1 Then
            Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1) + InsertSize
        Else
            Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        End If

        ' Example: singModel_Hd=21.8, Model_H=2, Gap_H=0 gives 43.6-4.1 = 39.5 cm.
        Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)

        ' The sheet is made landscape by swapping. TurnTo_Flage then routes 開始繪製 to 拼版轉向.
        If Heig_size > Wid_Size Then
            Dim tmps As Single
            tmps = Heig_size
            Heig_size = Wid_Size
            Wid_Size = tmps
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        ' Paper_Gap is left out of MoveX only when there are several rows and the layout is not
        ' turned.
        If Model_H > 1 Then

            If TurnTo_Flage Then
                MoveX = -(InsDep + (SH - B_Size) + InsDep) - Paper_Gap
            Else
                MoveX = -(InsDep + (SH - B_Size) + InsDep)
            End If
        Else
            MoveX = -(InsDep + (SH - B_Size) + InsDep) - Paper_Gap
        End If

        ' The glue-flap width is reserved on the near side unless the sheet is turned and the glue
        ' flap is on the right.
        If PastLeft_Check.Checked Then
            MoveY = -InsertSize - Paper_Gap
        Else
            If TurnTo_Flage Then
                MoveY = -Paper_Gap
            Else
                MoveY = -(InsertSize + Paper_Gap)
            End If
        End If


        ' Margins: Paper_Gap is added on both sides of the width. The height gets one Paper_Gap,
        ' an extra 0.5 cm and the grip edge, and ChkTonToGrp drops the 0.5 cm again.
        Wid_Size = Wid_Size + Paper_Gap * 2 '寬紙
        Heig_size = Heig_size + Paper_Gap + 0.5 '高紙
        Heig_size = Heig_size + Grip_Size '咬口
        If Me.ChkTonToGrp.Checked Then
            Heig_size = Heig_size - 0.5
        End If
        ' Only for the quotation path. The ByRef outputs receive the sheet size in the chosen
        ' print unit, along with the ream and sheet counts.
        If Not isPicture Then
            pmw = Wid_Size
            pmh = Heig_size


            ''---------------印數 數量 指定數量
            Select Case bLabPrintUnit
                Case 公分 : pmw = Wid_Size : pmh = Heig_size
                Case 吋 : pmw = 公分轉英吋(Wid_Size, 3) : pmh = 公分轉英吋(Heig_size, 3)
                Case 寸 : pmw = 公分轉台寸(Wid_Size, 3) : pmh = 公分轉台寸(Heig_size, 3)
                Case Else : pmw = 公分轉台寸(Wid_Size, 3) : pmh = 公分轉台寸(Heig_size, 3)
            End Select
            Dim AR1 As Double
            ' Sheets = quantity / boxes per sheet. Any remainder rounds up: 1000/3 = 333.3 becomes
            ' 334.
            AR1 = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If (AR1 * 10) Mod 10 <> 0 Then '算印數的尾數無條件進入 1 
                AR1 = AR1 - ((AR1 * 10) Mod 10) / 10 + 1
            End If
            ' Splits the sheet count into reams of 500 and leftover sheets. For example, 1234
            ' sheets give LabPaper 234 and labLin (1234-234)/500 = 2.
            LabPaper.Text = Int(AR1 Mod 500)   '每令500張
            If AR1 >= 500 Then
                labLin.Text = (AR1 - Val(LabPaper.Text)) / 500  ''令數 
            Else
                labLin.Text = 0
            End If

            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If

        ' The number of boxes per sheet.
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Tiles Model_W × Model_H copies of "Dstr_BoxGroup". The original group stays in the first
    ''' cell of row 1, and every other cell gets a duplicate moved by (X1, Y1) from it.
    ''' </summary>
    Public Sub 拼版()
        Dim X_i, Y_i As Integer
        Dim X1 As Single = 0
        Dim Y1 As Single = 0
        For Y_i = 1 To Model_H
            If X_i = 1 And Y_i = 1 Then
                X1 = 0
            ElseIf Y_i = 1 Then
                X1 = 0
            Else
                ' The row pitch is one unit height plus the gap, minus the shared flap depth. The
                ' defaults give 21.8-4.1 = 17.7 cm.
                Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                If Y_i Mod 2 = 0 Then
                    X1 = -InsertSize
                Else
                    X1 = 0 '寬度相同
                End If


            End If
            For X_i = 1 To Model_W
                If Y_i = 1 Then
                    If X_i > 1 Then

                        ' Row 1 duplicates only from column 2 on, because the original already
                        ' fills column 1.
                        S1 = Draw.ActivePage.Layers(尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & X_i
                        X1 = X1 + SingModel_Wd + Gap_W '寬度相同
                        S1.Move(X1, Y1)
                    End If

                Else
                    ' X1 was reset for this row above, so column 1 uses the row's start offset and
                    ' later columns advance by one unit width plus the gap.
                    If X_i > 1 Then '不忘 10/08/03
                        X1 = X1 + SingModel_Wd + Gap_W '寬度相同
                    End If
                    S1 = Draw.ActivePage.Layers(尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & X_i
                    If Y_i Mod 2 = 0 Then
                        S1.Rotate(180.0)
                    End If
                    S1.Move(X1, Y1)


                End If
            Next
        Next
    End Sub
    '-----拼版轉向------------
    Public Sub 拼版轉向()

        Dim X_i, Y_i As Integer
        Dim X1 As Single = 0
        Dim Y1 As Single = 0
        Y1 = 0
        X1 = 0
        ' The original is turned -90° and then shifted by half the difference between the unit's
        ' height and width on each axis, which places its turned bounds at the corner the unturned
        ' unit used.
        S1 = Draw.ActivePage.Layers(尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)

        For Y_i = 1 To Model_H
            If Y_i = 1 Then
                Y1 = 0
            Else
                Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
            End If
            If Y_i Mod 2 = 0 Then
                ' On even rows the column axis starts InsertSize in, mirroring the -InsertSize
                ' shift used by 拼版.
                X1 = InsertSize
            Else
                X1 = 0 '寬度相同
            End If
            For X_i = 1 To Model_W
                If Y_i = 1 Then
                    If X_i <> 1 Then
                        S1 = Draw.ActivePage.Layers(尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & Y_i
                        If Y_i Mod 2 = 0 Then
                            S1.Rotate(180)
                            X1 = X1 + singModel_Hd + Gap_W - UseCommon_distance
                        Else
                            If X_i Mod 2 = 0 Then
                                X1 = X1 + SingModel_Wd + Gap_W
                            Else
                                X1 = X1 + SingModel_Wd + Gap_W
                            End If
                        End If
                        ' The arguments are swapped because the unit is turned: the row position
                        ' Y1 runs along x and the column position X1 along y.
                        S1.Move(Y1, X1)

                    End If
                Else
                    S1 = Draw.ActivePage.Layers(尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & Y_i
                    If Y_i Mod 2 = 0 Then
                        S1.Rotate(180.0)
                    End If
                    If X_i > 1 Then
                        X1 = X1 + SingModel_Wd + Gap_W
                    End If
                    S1.Move(Y1, X1)
                End If

            Next
        Next


    End Sub
    Public Sub 裝瓶盒()

        ' The origin is at the top-left of the first side panel, and the body hangs SL below it.
        ' This leaves exactly one flap depth (plus Paper_Gap) below Ay(24) for the lower flaps.
        Ax(1) = -MoveY : Ay(1) = -MoveX + SL    '-----設定原點
        '------定位座標
        Ax(2) = Ax(1) + A_Size : Ay(2) = Ay(1)  '壓線編輯器用座標
        Ax(6) = Ax(1) + (SH - A_Size) : Ay(6) = Ay(1)  '內襯起始座標
        ' Along x the panels run SH, SW, SH, SW: side Ax(1)→Ax(7), body Ax(7)→Ax(14), side
        ' Ax(14)→Ax(20), body Ax(20)→Ax(21).
        Ax(7) = Ax(1) + SH : Ay(7) = Ay(1)     '主體起始座標
        Ax(8) = Ax(7) : Ay(8) = Ay(7) + SH     '外襯起始座標
        Ax(10) = Ax(8) + InsertSize / 2 : Ay(10) = Ay(8) + InsertSize  '內舌1座標起始
        Ax(11) = Ax(8) + (SW - InsertSize / 2) : Ay(11) = Ay(8) + InsertSize  '內舌2座標起始
        Ax(13) = Ax(8) + SW : Ay(13) = Ay(8)  'A4 座標起始
        Ax(14) = Ax(7) + SW : Ay(14) = Ay(7) 'A5主體更上方
        Ax(15) = Ax(14) + A_Size : Ay(15) = Ay(14)  '壓線編輯器用座標
        Ax(19) = Ax(14) + (SH - B_Size) : Ay(19) = Ay(14)  '內襯起始座標
        Ax(20) = Ax(14) + SH : Ay(20) = Ay(14) 'A6 座標起始
        Ax(21) = Ax(20) + SW : Ay(21) = Ay(20) 'A7 座標起始
        Ax(22) = Ax(21) + InsertSize : Ay(22) = Ay(21) - 0.5 'A8 座標起始
        ' The glue-flap corners are set 0.5 cm in from the top and bottom of the body.
        Ax(23) = Ax(22) : Ay(23) = Ay(21) - (SL - 0.5)   'A9 座標起始
        Ax(24) = Ax(21) : Ay(24) = Ay(21) - SL   'A10 座標起始
        Ax(25) = Ax(24) : Ay(25) = Ay(24) - SH   'A11 座標起始

        Ax(27) = Ax(25) - InsertSize / 2 : Ay(27) = Ay(25) - InsertSize  '內舌1座標起始
        Ax(28) = Ax(27) - (SW - InsertSize / 2) : Ay(28) = Ay(27)  '內舌2座標起始
        Ax(30) = Ax(25) - SW : Ay(30) = Ay(25)  'A13 座標起始
        Ax(31) = Ax(24) - SW : Ay(31) = Ay(24) 'A13主體更上方
        Ax(32) = Ax(24) - SW - A_Size : Ay(32) = Ay(24)  '壓線編輯器用座標
        Ax(36) = Ax(31) - (SH - B_Size) : Ay(36) = Ay(31)  '內襯起始座標
        Ax(37) = Ax(31) - SH : Ay(37) = Ay(36) 'A14 座標起始
        Ax(38) = Ax(37) - SW : Ay(38) = Ay(37) 'A15 座標起始
        Ax(39) = Ax(38) - B_Size : Ay(39) = Ay(38)  '壓線編輯器用座標
        Ax(43) = Ax(38) - (SH - A_Size) : Ay(43) = Ay(38)  '內襯起始座標
        ' Ax(38) works out to Ax(1)+SH, so Ax(44) equals Ax(1). The left edge A44→A45 is the full
        ' body height shortened by Yb at each end.
        Ax(44) = Ax(38) - SH : Ay(44) = Ay(38) + Yb
        Ax(45) = Ax(1) : Ay(45) = Ay(1) - Yb


        '----------------------------------------以下是實刻---------------------
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        '--插舌與第一側襯
        BoxEarNew1(Ax(1), Ay(2), EarSize, SH, A_Size, B_Size, 1, 1)
        ' Each helper's crease ends are copied into their own KLineX/KLineY slots at once, so that
        ' K_Line can draw them all later.
        KLineX(1) = Kline_X(1) : KLineY(1) = Kline_Y(1) : KLineX(2) = Kline_X(2) : KLineY(2) = Kline_Y(2)    'K線
        CX(1) = EarX1 : CY(1) = EarY1 : CX(2) = EarX2 : CY(2) = EarY2    '內襯線
        '--內襯
        繪製內襯(Ax(7), Ay(7), SW, SH, B_Size, SR / 2, 0)
        '--插舌與第二側襯
        BoxEarNew1(Ax(14), Ay(14), EarSize, SH, A_Size, B_Size, 0, 0)
        KLineX(3) = Kline_X(1) : KLineY(3) = Kline_Y(1) : KLineX(4) = Kline_X(2) : KLineY(4) = Kline_Y(2)    'K線
        CX(5) = EarX1 : CY(5) = EarY1 : CX(6) = EarX2 : CY(6) = EarY2    '內襯線

        ''------上蓋
        UP_lid1(Ax(14) + SH, Ay(14), SW, SH, InsertSize, tonwd, 0, Kline_X, Kline_Y)
        KLineX(9) = Kline_X(1) : KLineY(9) = Kline_Y(1) : KLineX(10) = Kline_X(2) : KLineY(10) = Kline_Y(2)    'K線

        ' The top crease of the second body panel, from A20 to A21.
        CX(29) = Ax(20) : CY(29) = Ay(20) : CX(30) = Ax(21) : CY(30) = Ay(21)    '第二側襯線

        Draw.ActiveWindow.ActiveView.ToFitPage()
        ''-----第一側襯
        If PastLeft_Check.Checked Then
            '---單邊糊邊
            BX(1) = Ax(21) : BY(1) = Ay(21)
            BX(2) = Ax(24) : BY(2) = Ay(24)
            LineGO1(BX, BY, 1, 2, 0)     'A7--A10
        Else
            ' The glue flap is drawn to the right of the second body panel.
            PastSideNew(Ax(21), Ay(21), SL, InsertSize, "R")
        End If
        UP_lid1(Ax(24), Ay(24), SW, SH, InsertSize, tonwd, 1, Kline_X, Kline_Y)
        KLineX(11) = Kline_X(1) : KLineY(11) = Kline_Y(1) : KLineX(12) = Kline_X(2) : KLineY(12) = Kline_Y(2)    'K線
        ''-----
        BoxEarNew1(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 2, 0)
        KLineX(5) = Kline_X(1) : KLineY(5) = Kline_Y(1) : KLineX(6) = Kline_X(2) : KLineY(6) = Kline_Y(2)    'K線
        CX(7) = EarX1 : CY(7) = EarY1 : CX(8) = EarX2 : CY(8) = EarY2    '內襯線
        繪製內襯(Ax(37), Ay(38), SW, SH, B_Size, SR / 2, 1)
        CX(31) = Ax(37) - B_Size : CY(31) = Ay(37) : CX(32) = Ax(38) + B_Size : CY(32) = Ay(38)    '內襯線
        '-----內舌
        BoxEarNew1(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 3, 1)
        KLineX(7) = Kline_X(1) : KLineY(7) = Kline_Y(1) : KLineX(8) = Kline_X(2) : KLineY(8) = Kline_Y(2)    'K線
        CX(11) = EarX1 : CY(11) = EarY1 : CX(12) = EarX2 : CY(12) = EarY2    '內襯線 
        If PastLeft_Check.Checked Then
            '---單邊糊邊
            PastSideNew(Ax(1), Ay(1) - Yb, SL - Yb * 2, InsertSize, "L")
        Else
            LineGO1(Ax, Ay, 44, 45, 0)     'A44--A1
        End If

        ' The cut line has to be finished here, because K_Line replaces both crv and sX with the
        ' crease curve.
        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill : sX.Name = "Dstr_BoxTM_Line" : sX.Selected = True  'K 線
        SetOutLineColor(0, sX)   'K
        K_Line()    '----------K線
        With Draw.ActivePage.Layers(尺寸台紙)
            ' The cut line, the crease line and the two holes are grouped as one unit, which is
            ' what the tiling routines duplicate.
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), .SelectableShapes("Dstr_BoxTM_Line"), .SelectableShapes("Dstr_Circular1"), .SelectableShapes("Dstr_Circular2"))
        End With
        S1 = Draw.ActiveSelection.Group : S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(尺寸台紙).Activate()
    End Sub

    ''-----K線程式----
    Public Sub K_Line()
        ' The top crease of the first body panel, inset by B_Size at both ends.
        CX(3) = Ax(7) + B_Size : CY(3) = Ay(7)
        CX(4) = Ax(14) - B_Size : CY(4) = Ay(14)
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(CX(3), CY(3), CX(4), CY(4))
        LineGO1(CX, CY, 3, 4, 1)
        LineGO1(CX, CY, 29, 30, 1) '加前插(B_Size寬)２側襯線  
        LineGO1(CX, CY, 31, 32, 1) '加後插舌(B_Size寬)的 2側襯線 
        CX(9) = Ax(31) : CY(9) = Ay(31) : CX(10) = Ax(24) : CY(10) = Ay(24)
        LineGO1(CX, CY, 9, 10, 1)   'A13--A10
        LineGO1(CX, CY, 25, 26, 1)  'AA11--A7 
        LineGO1(CX, CY, 27, 28, 1)  'AA111--AA110 行23~24 後插舌的 2側襯線 
        ' ----- KLine
        LineGO1(KLineX, KLineY, 1, 2, 1)    'A7--A10 k line
        LineGO1(KLineX, KLineY, 3, 4, 1)    'A1--A2 k line 第一側襯
        LineGO1(KLineX, KLineY, 5, 6, 1)    'A1--A2 k line 插舌 
        LineGO1(KLineX, KLineY, 7, 8, 1)    'A1--A2 k line 第二側襯
        LineGO1(KLineX, KLineY, 9, 10, 1)    'A1--A2 k line 上蓋
        LineGO1(KLineX, KLineY, 11, 12, 1)    'A1--A2 k line 下蓋

        If PastLeft_Check.Checked Then
            LineGO1(Ax, Ay, 44, 45, 1)     'A44--A1  k-line
        End If

        ' Ax(38)=Ax(7), Ax(37)=Ax(14) and Ax(31)=Ax(20), so these three lines are the vertical
        ' panel folds over the full body height.
        CX(13) = Ax(7) : CY(13) = Ay(7)
        CX(14) = Ax(38) : CY(14) = Ay(38)
        LineGO1(CX, CY, 13, 14, 1)  'A6--A7
        CX(15) = Ax(14) : CY(15) = Ay(14)
        CX(16) = Ax(37) : CY(16) = Ay(37)
        LineGO1(CX, CY, 15, 16, 1)       'A19--A20 
        CX(17) = Ax(20) : CY(17) = Ay(20)
        CX(18) = Ax(31) : CY(18) = Ay(31)
        LineGO1(CX, CY, 17, 18, 1)       'A20--A13
        ' The crease follows whichever edge carries the glue flap: the shortened left edge, or the
        ' right edge A21→A24.
        If PastLeft_Check.Checked Then
            CX(19) = Ax(1) : CY(19) = Ay(1) - Yb
            CX(20) = Ax(44) : CY(20) = Ay(44)
        Else
            CX(19) = Ax(21) : CY(19) = Ay(21)
            CX(20) = Ax(24) : CY(20) = Ay(24)
        End If

        ' CX/CY 21–28 are filled only by 繪製內襯 (case 0 and the mirrored case), so both
        ' 繪製內襯 calls must run before K_Line().
        LineGO1(CX, CY, 19, 20, 1)    '--第一側襯
        LineGO1(CX, CY, 21, 22, 1)    '第二側襯
        LineGO1(CX, CY, 23, 24, 1)
        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill : sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

    End Sub
    ''' <summary>
    ''' Draws one lining flap with a centred hole. It spans exactly SW across (BS_4 + BS_18 + BS_4)
    ''' and InsDep*2 + SH - PaperDep deep. Case 0 grows right and up from (X1, Y1), and any other
    ''' HorV mirrors it left and down.
    ''' </summary>
    Public Sub 繪製內襯(ByVal X1 As Single, ByVal Y1 As Single, ByVal SW As Single, ByVal SH As Single, ByVal PaperDep As Single, ByVal SR1 As Single, ByVal HorV As Integer)

        Dim BS_4 As Single = PaperDep '壓線厚度
        Dim BS_6 As Single = InsDep '保護舌寬度
        Dim BS_7 As Single = SH - PaperDep '第二側襯寬度
        Dim BS_18 As Single = SW - BS_4 * 2 '主體寬度

        Dim S5X(30), S5Y(30) As Single   '主
        ''曲線定位
        Select Case HorV
            Case 0
                ' The outline runs across BS_4, up the three depths, across the middle, down again
                ' and out by BS_4, ending at X1+SW.
                S5X(0) = X1 : S5Y(0) = Y1
                S5X(1) = S5X(0) + BS_4 : S5Y(1) = S5Y(0)
                S5X(2) = S5X(1) : S5Y(2) = S5Y(1) + BS_6
                S5X(3) = S5X(2) : S5Y(3) = S5Y(2) + BS_7
                S5X(4) = S5X(3) : S5Y(4) = S5Y(3) + BS_6
                S5X(5) = S5X(4) + BS_18 : S5Y(5) = S5Y(4)
                S5X(6) = S5X(5) : S5Y(6) = S5Y(5) - BS_6
                S5X(7) = S5X(6) : S5Y(7) = S5Y(6) - BS_7
                S5X(8) = S5X(7) : S5Y(8) = S5Y(7) - BS_6
                S5X(9) = S5X(8) + BS_4 : S5Y(9) = S5Y(8)
                ' These are the two fold lines that separate the InsDep tongues from the middle
                ' strip, at Y1+BS_6 and Y1+BS_6+BS_7. K_Line draws them from these slots.
                CX(21) = S5X(2) : CY(21) = S5Y(2)
                CX(22) = S5X(7) : CY(22) = S5Y(7)
                CX(23) = S5X(3) : CY(23) = S5Y(3)
                CX(24) = S5X(6) : CY(24) = S5Y(6)
                LineGO1(S5X, S5Y, 0, 9, 0)
                ''------------
                S5X(10) = S5X(0) + SW / 2 : S5Y(10) = S5Y(0) + BS_7 / 2 + BS_6
                S1 = 畫圓圈(S5X(10), S5Y(10), S5X(10) + SR1, S5Y(10) + SR1, 0)
                S1.Name = "Dstr_Circular1"
            Case Else
                ' This mirrored case fills CX/CY 25–28, which K_Line also draws.
                S5X(0) = X1 : S5Y(0) = Y1
                S5X(1) = S5X(0) - BS_4 : S5Y(1) = S5Y(0)
                S5X(2) = S5X(1) : S5Y(2) = S5Y(1) - BS_6
                S5X(3) = S5X(2) : S5Y(3) = S5Y(2) - BS_7
                S5X(4) = S5X(3) : S5Y(4) = S5Y(3) - BS_6
                S5X(5) = S5X(4) - BS_18 : S5Y(5) = S5Y(4)
                S5X(6) = S5X(5) : S5Y(6) = S5Y(5) + BS_6
                S5X(7) = S5X(6) : S5Y(7) = S5Y(6) + BS_7
                S5X(8) = S5X(7) : S5Y(8) = S5Y(7) + BS_6
                S5X(9) = S5X(8) - BS_4 : S5Y(9) = S5Y(8)
                CX(25) = S5X(2) : CY(25) = S5Y(2)
                CX(26) = S5X(7) : CY(26) = S5Y(7)
                CX(27) = S5X(3) : CY(27) = S5Y(3)
                CX(28) = S5X(6) : CY(28) = S5Y(6)
                LineGO1(S5X, S5Y, 0, 9, 0)
                S5X(10) = S5X(0) - SW / 2 : S5Y(10) = S5Y(0) - BS_7 / 2 - BS_6
                S1 = 畫圓圈(S5X(10), S5Y(10), S5X(10) - SR1, S5Y(10) - SR1, 0)
                S1.Name = "Dstr_Circular2"
        End Select
    End Sub
End Class
End Namespace

Namespace DrawMarker
Public Class BA014_Frm_吊掛盒
    ''' <summary>
    ''' Declared in metres of the drawing page only after 計算A runs: InsertSize comes from
    ''' 取得糊邊尺寸(SH), and earsize is a fraction of SH chosen by size band, capped below SW/2.
    ''' </summary>
    Dim Startindex As Boolean
    Dim InsertSize, earsize As Single
    Dim TonWd, TonHe As Single
    ''' <summary>
    ''' Corner points of one flat box outline, filled by 吊掛盒 and read again by 畫k線. X values grow
    ''' across the panels and Y values fall from the top edge toward the bottom flaps.
    ''' </summary>
    Dim Ax(60), Ay(60) As Single '母線矩陣
    Dim BX(5), BY(5) As Single '母線矩陣
    ''' <summary>
    ''' Scratch endpoints for crease segments in 畫k線. Each consecutive index pair, such as 1–2 or
    ''' 23–24, is one line.
    ''' </summary>
    Dim CX(30), CY(30) As Single '副線矩陣
    Dim DX(50), DY(50) As Single '副線矩陣
    ''' <summary>
    ''' Yb and YC are set together with A_Size and B_Size by the margin radio buttons in 計算A. In
    ''' every preset, Yb is half the margin.
    ''' </summary>
    Dim Yb, YC As Single
    ''' <summary>
    ''' Holds the full sheet size in cm after 計算A has added the gaps and grip. The two values are
    ''' swapped when the layout is taller than it is wide.
    ''' </summary>
    Dim Wid_Size As Single '拼版寬
    Dim Heig_Size As Single '拼版高
    Dim I32 As Single
    Dim Walensize As Single 'A面對方斜的跌價及舌片
    Dim Movex, Movey As Single
    Dim Tt As Single
    Dim ky1, kx2, kx1 As Single
    Dim Kline_X1, Kline_Y1, Kline_X2, Kline_Y2 As Single
    ''' <summary>
    ''' Crease endpoints copied out of Kline_X/Kline_Y after each helper call. The copy is needed
    ''' because the next helper overwrites those arrays.
    ''' </summary>
    Dim KLineX(20), KLineY(20) As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single
    Dim Gap_H As Single
    Dim AppraiseNumber As Long '需求片數
    ''' <summary>
    ''' Set by 計算A when the tiled layout was taller than wide and was swapped. 開始繪製 then picks a
    ''' rotated tiling routine.
    ''' </summary>
    Dim TurnTo_Flage As Boolean '拼版轉向旗號
    ''' <summary>
    ''' One unfolded box, in cm. The tiling routines use these as the step between copies.
    ''' </summary>
    Dim SingModel_Wd As Single '單個模型寬
    Dim singModel_Hd As Single = 0 '單個模型高
    ''' <summary>
    ''' Amount by which a rotated row is pulled back onto the row before it, so that paired rows
    ''' nest. It equals SH + 1 - InsertSize.
    ''' </summary>
    Dim UseCommon_distance As Single '公用片距
    ''' <summary>
    ''' Second overlap, used only by the double-lid layout between row pairs. It depends on the
    ''' larger of TonHe and earsize when the tongue is on.
    ''' </summary>
    Dim UseCommon_distance1 As Single '公用片距1
    Dim Paper_Gap As Single 'A1
    Dim Grip_Size As Single 'A2 紙咬
    Dim Model_W As Integer 'A3 拼版數量寬
    Dim Model_H As Integer 'A3 拼版數量高
    Dim TomSize As Single
    Dim modl As Integer
    Dim ModpW(230) As Single
    Dim ModpH(230) As Single
    Dim Modw(230) As Integer
    Dim ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    ''' <summary>
    ''' Paper counts written by 計算A through its ByRef arguments, but only when it is called with
    ''' isPicture False.
    ''' </summary>
    Dim Lin01, Paper01, Lin2(230), Paper2(230) As Single
    ''' <summary>
    ''' Fills default sizes, fixes the bottom style from SoftTitle and hides options by
    ''' SoftFunction. It then shows the preview and runs 分析 once InitFlage allows 計算A to work.
    ''' </summary>
    Private Sub BA014_Frm_吊掛盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        ' Defaults are in mm. 計算A divides them by 10, so 120, 40 and 180 become SW 12, SH 4 and SL
        ' 18 cm.
        Me.txt_SizeRL.Text = 120 ' 長
        Me.txt_SizeDep.Text = 40 ' 寬
        Me.txt_SizeHieght.Text = 180 ' 高
        Me.GroupBoxEarStyle.Visible = False '舌片
        Startindex = True
        Me.Text = SoftTitle
        ' Only the radio button that matches the title stays visible. The bottom style therefore
        ' cannot be switched on this form.
        Select Case SoftTitle
            Case My.Resources.吊掛盒插底型
                RadioButton7.Checked = True
                RadioButton7.Visible = True
                RadioButton8.Visible = False
                RadioButton9.Visible = False
            Case My.Resources.吊掛盒糊底型
                RadioButton9.Checked = True
                RadioButton7.Visible = False
                RadioButton8.Visible = False
                RadioButton9.Visible = True
            Case My.Resources.吊掛盒雙蓋型
                RadioButton8.Checked = True
                RadioButton7.Visible = False
                RadioButton8.Visible = True
                RadioButton9.Visible = False
        End Select
        ' SoftFunction 3 and 2 hide further style options. 0 shows a message, and End then
        ' terminates the whole application.
        Select Case SoftFunction
            Case 4
            Case 3
                RadioButton8.Visible = False
                RadioButton9.Visible = False
            Case 2
                RadioButton6.Visible = False
            Case 1
            Case 0
                MsgBox("體驗版到期")
                End
        End Select
        '輸入預設值
        '顯示
        ShowPicture()
        ' Must come before 分析, because 計算A exits at once and returns 0 while InitFlage is False.
        InitFlage = True
        分析() '測試
    End Sub

    ''' <summary>
    ''' Picks the preview image from glue side × bottom style × tongue buckle. If neither glue-side
    ''' box is checked, the current image is left unchanged.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Dim PicBox As PictureBox
        PicBox = PictureBox1
        If PastLeft_Check.Checked = True Then
            If RadioButton7.Checked = True Then
                PicBox.Image = My.Resources.pic_吊掛盒左插底
            ElseIf RadioButton8.Checked = True Then
                If TongBuckChkBox.Checked = True Then
                    PicBox.Image = My.Resources.pic_吊掛盒左蓋底舌扣
                Else
                    PicBox.Image = My.Resources.pic_吊掛盒左雙蓋
                End If
            ElseIf RadioButton9.Checked = True Then
                PicBox.Image = My.Resources.pic_吊掛盒左糊底
            End If
        ElseIf PastRight_Check.Checked = True Then
            If RadioButton7.Checked = True Then
                PicBox.Image = My.Resources.pic_吊掛盒右插底
            ElseIf RadioButton8.Checked = True Then
                If TongBuckChkBox.Checked = True Then
                    PicBox.Image = My.Resources.pic_吊掛盒右蓋底舌扣
                Else
                    PicBox.Image = My.Resources.pic_吊掛盒右雙蓋
                End If
            ElseIf RadioButton9.Checked = True Then
                PicBox.Image = My.Resources.pic_吊掛盒右糊底
            End If
        End If
        PicBox = Nothing
    End Sub


    ''' <summary>
    ''' Drawing sequence: open the drawing program, compute sizes, size the page, label it, draw one
    ''' box, then tile copies of it. The local Kline variables hide the fields of the same name.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Dim Kline_X1, Kline_Y1, Kline_X2, Kline_Y2 As Single '泓視用K線
        Try
            '開始製圖
            If OpenCorelDraw() = False Then Exit Sub
            Kline_Y1 = 0 'Y1起始嘆測值
            Kline_X1 = 0 'X1起始嘆測值
            Me.WindowState = FormWindowState.Minimized
            ' isPicture True skips the paper count. The two zero locals only satisfy the ByRef
            ' parameters and are not written back.
            Call 計算A(Val(labModel_W.Text), Val(labModel_H.Text), Kline_X1, Kline_Y1, Lin01, Paper01, True)
            Call SetNewPage()
            ' Wid_Size and Heig_Size are only valid after 計算A, so the page must be sized after
            ' that call.
            DOC1.MasterPage.SetSize(Wid_Size, Heig_Size)
            ' SL, SW and SH are held in cm, so multiplying by 10 prints the label in mm.
            UsersName(0.3, -1, mod_DrawStar1.SL * 10 & " X " & mod_DrawStar1.SW * 10 & " X " & mod_DrawStar1.SH * 10 & "mm  " & "紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            ' The single box is grouped as Dstr_BoxGroup. Every tiling routine duplicates that
            ' group by name, so it must exist first.
            Call 吊掛盒()
            ' The double-lid style has its own tiling because its rows overlap by two different
            ' distances.
            If RadioButton8.Checked = True Then
                If TurnTo_Flage = True Then
                    拼版轉向蓋底()
                Else
                    拼版雙蓋盒()
                End If
            Else
                If TurnTo_Flage = True Then
                    拼版轉向()
                Else
                    拼版()
                End If
            End If
            Call 全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Computes the outline points and draws the cut outline (sides, lids, hang part, bottom and
    ''' glue tab) into one curve. It then draws the creases and groups everything as Dstr_BoxGroup.
    ''' </summary>
    Public Sub 吊掛盒()
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
        '格式設定
        Ax(1) = Movey : Ay(1) = Movex
        crv = Draw.ActiveDocument.CreateCurve
        With Draw.ActiveLayer
            ' A zero-length placeholder segment. At the end it receives the accumulated outline
            ' curve through CopyAssign.
            sX = .CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        End With
        ' Panel edges run SH, SW, SH, SW across, followed by the glue tab. With SW 12 and SH 4,
        ' Ax(7), Ax(12), Ax(18) and Ax(27) sit at +4, +16, +20 and +32 from Ax(1).
        Ax(2) = Ax(1) + B_Size : Ay(2) = Ay(1) - Yb
        Ax(6) = Ax(1) + (SH - A_Size) : Ay(6) = Ay(2)
        Ax(7) = Ax(1) + SH : Ay(7) = Ay(1)
        Ax(8) = Ax(7) : Ay(8) = Ay(7) + SH
        Ax(9) = Ax(8) : Ay(9) = Ay(8) + InsertSize 'InsertSize
        Ax(11) = Ax(8) + SW : Ay(11) = Ay(8)
        Ax(12) = Ax(7) + SW : Ay(12) = Ay(7)
        Ax(13) = Ax(12) + A_Size : Ay(13) = Ay(12) - Yb
        Ax(17) = Ax(12) + SH - B_Size : Ay(17) = Ay(12) - Yb
        Ax(18) = Ax(12) + SH : Ay(18) = Ay(12)
        Ax(20) = Ax(18) : Ay(20) = Ay(18) + SH
        Ax(21) = Ax(20) : Ay(21) = Ay(20) + SH
        Ax(24) = Ax(18) + SW : Ay(24) = Ay(18) + SH * 2
        Ax(25) = Ax(18) + SW : Ay(25) = Ay(18) + SH
        Ax(27) = Ax(18) + SW : Ay(27) = Ay(18)
        Ax(28) = Ax(27) + InsertSize : Ay(28) = Ay(27) - 0.5
        ' Points 30–34 lie SL below the top fold line and form the bottom edge of the body panels.
        Ax(30) = Ax(27) : Ay(30) = Ay(27) - SL
        Ax(31) = Ax(18) : Ay(31) = Ay(18) - SL
        Ax(32) = Ax(12) : Ay(32) = Ay(12) - SL
        Ax(33) = Ax(7) : Ay(33) = Ay(7) - SL
        Ax(34) = Ax(1) : Ay(34) = Ay(1) - SL
        Ax(35) = Ax(1) : Ay(35) = Ay(1) - YC
        If RadioButton8.Checked = True Then
            Ax(36) = Ax(33) : Ay(36) = Ay(33) + Yb
            Ax(37) = Ax(34) + A_Size : Ay(37) = Ay(34) + Yb
        Else
            Ax(36) = Ax(33) : Ay(36) = Ay(33)
            Ax(37) = Ax(34) : Ay(37) = Ay(34)
        End If


        Ax(40) = Ax(30) : Ay(40) = Ay(30) - SH
        Ax(41) = Ax(31) : Ay(41) = Ay(31) - SH


        '開始畫圖
        Call BoxEarNew1(Ax(1), Ay(1), earsize, SH, A_Size, B_Size, 0, 1)
        ' Draws the top lid of height SH - YC on the first SW panel. Its two crease endpoints are
        ' copied right away, before the next helper reuses Kline_X.
        Call UP_lid1(Ax(7), Ay(7), SW, SH - YC, InsertSize, 0, 0, Kline_X, Kline_Y)
        KLineX(1) = Kline_X(1) : KLineY(1) = Kline_Y(1)  'K線
        KLineX(2) = Kline_X(2) : KLineY(2) = Kline_Y(2)  'K線
        Call BoxEarNew1(Ax(12), Ay(12), earsize, SH, A_Size, B_Size, 1, 0)
        ' HangPart returns four crease endpoints, which are stored as KLineX 3–6.
        Call HangPart(Ax(18), Ay(18), SW, SH, B_Size)
        KLineX(3) = Kline_X(1) : KLineY(3) = Kline_Y(1)  'K線
        KLineX(4) = Kline_X(2) : KLineY(4) = Kline_Y(2)  'K線
        KLineX(5) = Kline_X(3) : KLineY(5) = Kline_Y(3)  'K線
        KLineX(6) = Kline_X(4) : KLineY(6) = Kline_Y(4)  'K線


        ' With left glue, the right edge is a plain cut from point 27 down to point 30. Otherwise
        ' the glue tab is drawn on the right.
        If PastLeft_Check.Checked = True Then
            BX(1) = Ax(27) : BY(1) = Ay(27)
            BX(2) = Ax(30) : BY(2) = Ay(30)
            LineGO1(BX, BY, 1, 2, 0)
        Else
            Call PastSide(Ax(27), Ay(27), SL, InsertSize, "R")
        End If

        ' Bottom style: 7 draws the insert bottom and 9 draws the glued bottom with four creases
        ' (KLineX 7–10). 8 draws a second lid, with or without tongue buckle, under the far SW
        ' panel.
        If RadioButton7.Checked = True Then
            Call InsertdowA(Ax(34), Ay(34), 1, SL, SH, SW, B_Size)
        ElseIf RadioButton9.Checked = True Then
            Call Sdicdown(Ax(34), Ay(34), 1, SL, SH, SW, A_Size, Me)
            KLineX(7) = Kline_X(1) : KLineY(7) = Kline_Y(1)  'K線
            KLineX(8) = Kline_X(2) : KLineY(8) = Kline_Y(2)  'K線
            KLineX(9) = Kline_X(3) : KLineY(9) = Kline_Y(3)  'K線
            KLineX(10) = Kline_X(4) : KLineY(10) = Kline_Y(4)  'K線
        ElseIf RadioButton8.Checked = True Then
            If TongBuckChkBox.Checked = True Then
                ' The tongue hangs below point 31 across width SW. Its four returned points go to
                ' KLineX 11–14.
                Call TonugLine1(Ax(31), Ay(31), SW, TonHe, TonWd, 1, "down")
                KLineX(11) = Kline_X(1) : KLineY(11) = Kline_Y(1) : KLineX(12) = Kline_X(2) : KLineY(12) = Kline_Y(2) '舌扣K線
                KLineX(13) = Kline_X(3) : KLineY(13) = Kline_Y(3) : KLineX(14) = Kline_X(4) : KLineY(14) = Kline_Y(4)
            Else
                LineGO1(Ax, Ay, 30, 31, 0)
            End If
            '上蓋
            Call BoxEarNew1(Ax(31), Ay(31), earsize, SH, A_Size, B_Size, 3, 0)
            ' The lower lid is offset by TonWd. It reuses KLineX 7–8, which the double-lid style
            ' does not otherwise fill.
            Call UP_lid1(Ax(32), Ay(32), SW, SH - YC, InsertSize, TonWd, 1, Kline_X, Kline_Y)
            KLineX(7) = Kline_X(1) : KLineY(7) = Kline_Y(1)  'K線
            KLineX(8) = Kline_X(2) : KLineY(8) = Kline_Y(2)  'K線
            Call BoxEarNew1(Ax(33), Ay(33), earsize, SH, A_Size, B_Size, 2, 1)
        End If
        ' The left glue tab starts Yb below the top. For the double lid it is also shortened by Yb
        ' at the bottom: with SL 18 and Yb 0.1 the lengths are 17.8 and 17.9.
        If PastLeft_Check.Checked = True Then
            If RadioButton8.Checked = True Then
                Call PastSide(Ax(1), Ay(1) - Yb, SL - (Yb * 2), InsertSize, "L")
            Else
                Call PastSide(Ax(1), Ay(1) - Yb, SL - Yb, InsertSize, "L")
            End If
        Else
            ' With right glue, the left edge is closed by a straight cut from the bottom corner up
            ' to Yb below point 1.
            BX(3) = Ax(34)
            If RadioButton8.Checked = True Then
                BY(3) = Ay(34) + Yb
            Else
                BY(3) = Ay(34)
            End If
            BX(4) = Ax(1) : BY(4) = Ay(1) - Yb
            LineGO1(BX, BY, 3, 4, 0)
        End If
        '填色
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        ' This name and Dstr_Boxk_Line are the keys used by the selection at 262, so they must
        ' stay in step.
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        Call SetOutLineColor(0, sX)
        '畫K線
        Call 畫k線()
        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            ' Groups the outline, the creases and any shape named ButterflyHole into one shape.
            Draw.ActiveDocument.CreateSelection(.SelectableShapes("Dstr_Boxk_Line"), .SelectableShapes("Dstr_BoxTM_Line"), .SelectableShapes("ButterflyHole"))
        End With
        S1 = Draw.ActiveSelection.Group
        ' All tiling routines look the box up by this exact name.
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
    End Sub
    ''' <summary>
    ''' Reads the form inputs in mm and converts them to cm. It derives flap, margin and glue sizes,
    ''' one box's size and the tiled sheet size, places the drawing origin, and optionally counts
    ''' sheets. It returns the number of boxes per sheet.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        ' Text boxes hold mm. Dividing by 10 gives the cm used in every later formula.
        SH = Val(txt_SizeDep.Text) / 10
        SW = Val(txt_SizeRL.Text) / 10
        SL = Val(txt_SizeHieght.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' Grip size is entered in the print unit and converted to cm. If the unit matches none of
        ' the three cases, the previous Grip_Size is kept.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text) ' 紙咬
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Model_W = Model_W1 ' 拼版數量寬
        Model_H = Model_H1 ' 拼版數量高
        Gap_W = (Val(txtGap_W.Text) / 10) ' 間距設定 
        Gap_H = (Val(txtGap_H.Text) / 10) ' 間距設定 
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        ' When the buckle is off, both tongue sizes are zero, so the lid offset and the overlap
        ' distance ignore it.
        If TongBuckChkBox.Checked Then
            TonWd = (Val(TxtTonHd.Text) / 10) ' 舌片咬合
            TonHe = (Val(TxtTonWd.Text) / 10) ' 舌片長
        Else
            TonWd = 0
            TonHe = 0
        End If
        '舌片
        '飛邊大小
        I32 = Int((SH / 3) * 100) / 100 * 2
        Dim A1 As Single
        Dim A2 As Single
        ' With SW 12 and SH 4: A1 = 3 capped to SH/2 = 2, A3 = 3, and A2 = 6 does not cap it. The
        ' insert bottom then takes TomSize = max(2.66, 3) = 3.
        A1 = Int((SW / 4) * 100) / 100
        If A1 > (SH / 2) Then A1 = (SH / 2)
        A2 = Int((SW / 2) * 100) / 100
        Dim A3 As Single
        Dim A4 As Single
        A3 = A1 + A1 / 2
        If A3 > A2 Then A3 = A2
        ' The double lid leaves TomSize unchanged; its height formula does not use TomSize.
        If RadioButton7.Checked = True Then
            If I32 > A3 Then
                TomSize = I32
            Else
                TomSize = A3
            End If
        ElseIf RadioButton8.Checked = True Then '雙蓋
        Else
            TomSize = I32
        End If
        '---------------------
        If RadioButton1.Checked = True Then
            A_Size = 0
            B_Size = 0.1
            Yb = 0.0
            YC = 0.1
        ElseIf RadioButton2.Checked = True Then
            A_Size = 0.2 ' A面的左邊距
            B_Size = 0.2 ' 大信封沖出去的飛邊
            Yb = A_Size / 2
            YC = 0.2 ' C 
        ElseIf RadioButton3.Checked = True Then
            A_Size = 0.3 ' A面的左邊距
            B_Size = 0.3 ' 大信封沖出去的飛邊
            Yb = A_Size / 2
            YC = 0.3 ' C 
        ElseIf RadioButton4.Checked = True Then
            A_Size = 0.2 ' A面的左邊距
            B_Size = 0.2 ' 大信封沖出去的飛邊
            Yb = A_Size / 2
            YC = 0.2 ' C
            A_Size = (Val(TxtUserDefPaperDep.Text) / 10) ' A面的左邊距
            B_Size = (Val(TxtUserDefPaperDep.Text) / 10) ' 大信封沖出去的飛邊
            Yb = (Val(TxtUserDefPaperDep.Text) / 10) / 2
            YC = (Val(TxtUserDefPaperDep.Text) / 10) ' C
        End If
        InsertSize = 取得糊邊尺寸(SH)
        ' The bands cover every SH. For example, SH 4 falls in the 2–5 band and gives earsize 2.8,
        ' which stays below the SW/2 - 0.2 cap of 5.8.
        If SH >= 10 Then
            earsize = SH * 0.35 ' 佔多長
        ElseIf SH >= 7 And SH < 10 Then
            earsize = SH * 0.55 ' 佔多長
        ElseIf SH > 5 And SH < 7 Then
            earsize = SH * 0.7 ' 佔多長
        ElseIf SH <= 5 And SH > 2 Then
            earsize = SH * 0.7 ' 佔多長
        ElseIf SH <= 2 Then
            earsize = SH * 0.8 ' 佔多長
        End If
        If earsize >= (SW / 2) Then earsize = (SW / 2) - 0.2
        UseCommon_distance = SH + 1 - InsertSize
        If RadioButton7.Checked = True Then
            SingModel_Wd = ((SW + SH) * 2) + InsertSize - Walensize ' 單個模型的寬
            ' Single box height is two SH lids, 1 cm, the body SL and the bottom flap. Defaults
            ' give 8 + 1 + 18 + 3 = 30.
            singModel_Hd = SH * 2 + 1 + SL + TomSize ' 單個模型的高
            Wid_Size = ((SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))) ' 拼版寬
            ' One overlap is removed per complete pair of rows. Model_H 3 removes one
            ' UseCommon_distance and Model_H 4 removes two, matching the rotated rows in 拼版.
            Heig_Size = (((singModel_Hd * Model_H) + (Gap_H * (Model_H - 1))) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2)))
        ElseIf RadioButton8.Checked = True Then '雙蓋
            SingModel_Wd = ((SW + SH) * 2) + InsertSize - Walensize ' 單個模型的寬
            ' The double-lid height adds a second lid of SH plus InsertSize in place of the bottom
            ' flap.
            singModel_Hd = (InsertSize + (SH - YC) + SL + SH + SH + 1)
            UseCommon_distance = SH + 1 - InsertSize
            If TongBuckChkBox.Checked = True Then
                UseCommon_distance1 = (SH + InsertSize) - If(TonHe > earsize, TonHe, earsize)
            Else
                If PastLeft_Check.Checked = True And Model_H > 1 Then
                    UseCommon_distance1 = (SH + InsertSize) - (earsize)
                Else
                    UseCommon_distance1 = (SH + InsertSize) - (earsize)
                End If
            End If
            ' With left glue and several rows, 拼版雙蓋盒 shifts even rows right by InsertSize, so the
            ' sheet is widened by the same amount.
            If PastLeft_Check.Checked = True And Model_H > 1 Then
                Wid_Size = ((SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + (InsertSize))
            Else
                Wid_Size = ((SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)))
            End If
            Dim I1 As Integer
            ' I1 counts the UseCommon_distance1 overlaps. 拼版雙蓋盒 applies them on odd rows after the
            ' first, so Model_H 2, 3, 4 and 5 give 0, 1, 1 and 2.
            If Model_H <= 2 Then
                I1 = 0
            ElseIf (Model_H Mod 2) = 1 Then
                I1 = (Model_H - (Model_H Mod 2)) / 2
            Else
                I1 = (Model_H - 2) / 2
            End If
            Heig_Size = ((((singModel_Hd * Model_H) + (Gap_H * (Model_H - 1))) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2))) - (UseCommon_distance1 * I1))
        Else
            SingModel_Wd = ((SW + SH) * 2) + InsertSize - Walensize ' 單個模型的寬
            singModel_Hd = SH * 2 + 1 + SL + TomSize ' 單個模型的高
            Wid_Size = ((SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))) ' 拼版寬
            Heig_Size = (((singModel_Hd * Model_H) + (Gap_H * (Model_H - 1))) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2)))
        End If
        Dim Tt As Single
        ' Keeps the sheet landscape: the larger dimension always ends up in Wid_Size, and
        ' TurnTo_Flage records that a swap happened.
        If Heig_Size > Wid_Size Then
            Tt = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = Tt
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' With left glue, the tab is drawn to the left of Ax(1), so the X origin moves right by
        ' InsertSize.
        If PastLeft_Check.Checked = True Then
            Movey = InsertSize + Paper_Gap
        Else
            Movey = Paper_Gap
        End If
        ' The Y origin sits above the bottom section: the double lid reserves its lower lid and
        ' glue depth, and the other styles reserve I32.
        If RadioButton6.Checked = True Then '蓋子同邊
            Movex = (Heig_Size / 2) + ((SH * 2) + InsertSize)
        ElseIf RadioButton8.Checked = True Then
            Movex = SL + (SH - YC) + InsertSize + Paper_Gap
        Else
            Movex = SL + I32 + Paper_Gap
        End If
        ' Adds Paper_Gap on both sides of the width. The height gets Paper_Gap plus 0.5 and the
        ' grip; ChkTonToGrp removes the 0.5 again.
        Wid_Size = Wid_Size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap + 0.5
        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then Heig_Size = Heig_Size - 0.5
        ' Only the quoting path fills the ByRef outputs, converting the sheet size into the
        ' selected print unit.
        If isPicture = False Then
            pmw = Wid_Size : pmh = Heig_Size
            '----------計算紙張用量
            Dim LIN0 As Double
            Dim Paper0 As Double
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_Size : pmh = Heig_Size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_Size, 3) : pmh = 公分轉英吋(Heig_Size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_Size, 3) : pmh = 公分轉台寸(Heig_Size, 3)
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3) : pmh = 公分轉台寸(Heig_Size, 3)
            End Select
            ' Sheets needed: any fraction rounds up to a whole sheet. Example: 1000 boxes at 6 per
            ' sheet gives 166.7, which becomes 167.
            LIN0 = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If (LIN0 * 10) Mod 10 <> 0 Then
                LIN0 = LIN0 - (((LIN0 * 10) Mod 10) / 10) + 1
            End If
            Dim PAPER00 As Double
            ' Splits the sheet count into full 500-sheet units and a remainder. For example, 1250
            ' sheets gives LabPaper 250 and labLin 2.
            PAPER00 = Int(LIN0 Mod 500)
            LabPaper.Text = PAPER00 'LIN0 Mod 500
            If LIN0 >= 500 Then
                labLin.Text = ((LIN0 - (Val(LabPaper.Text))) / 500)
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text) : PAPER1 = Val(LabPaper.Text)
        End If
        ' Returned even when isPicture is True. It is 0 only on the early exit before InitFlage is
        ' set.
        Return Model_W * Model_H
    End Function
    ''' <summary>
    ''' Reads the Ax/Ay points computed in 吊掛盒, so it must run after them. KLineX 7–10 are only
    ''' drawn for the style that filled them: 7–10 for the glue bottom, 7–8 for the double lid and 11–14 for its tongue.
    ''' </summary>
    Public Sub 畫k線()
        ' Each CX/CY index pair becomes one crease drawn through LineGO1 with mode 1, on a curve
        ' separate from the outline.
        CX(1) = Ax(2) : CY(1) = Ay(2) ' 譁線
        CX(2) = Ax(6) : CY(2) = CY(1)
        ' A new curve keeps the creases out of the outline, so they can carry outline color 1
        ' rather than 0.
        crv = Draw.ActiveDocument.CreateCurve
        With Draw.ActiveLayer
            sX = .CreateLineSegment(CX(1), CY(1), CX(1), CY(1))
        End With
        LineGO1(CX, CY, 1, 2, 1)
        CX(3) = Ax(7) : CY(3) = Ay(7)
        CX(4) = Ax(12) : CY(4) = Ay(12)
        LineGO1(CX, CY, 3, 4, 1)
        CX(5) = Ax(13) : CY(5) = Ay(13)
        CX(6) = Ax(17) : CY(6) = CY(5)
        LineGO1(CX, CY, 5, 6, 1) ' 接舌
        ' For the double lid, the fold above the lower flaps is inset by A_Size or B_Size and
        ' lifted by Yb, matching the offset lid flaps.
        If RadioButton8.Checked = True Then
            CX(7) = Ax(33) - A_Size
            CY(7) = Ay(33) + Yb
            CX(8) = Ax(34) + B_Size
            CY(8) = CY(7)
        Else
            CX(7) = Ax(33)
            CY(7) = Ay(33)
            CX(8) = Ax(34) + B_Size
            CY(8) = CY(7)
        End If
        LineGO1(CX, CY, 7, 8, 1)
        If RadioButton8.Checked = True Then
            CX(9) = Ax(32) + A_Size
            CY(9) = Ay(32) + Yb
            CX(10) = Ax(31) - B_Size
            CY(10) = CY(9)
        Else
            CX(9) = Ax(32)
            CY(9) = Ay(32)
            CX(10) = Ax(31) - B_Size
            CY(10) = CY(9)
        End If
        LineGO1(CX, CY, 9, 10, 1)
        ' A horizontal fold across the far SH panel at the body's bottom edge, extended by A_Size
        ' on both ends.
        CX(11) = Ax(32) - A_Size
        CY(11) = Ay(32)
        CX(12) = Ax(33) + A_Size
        CY(12) = CY(11)
        LineGO1(CX, CY, 11, 12, 1)
        ' For bottoms other than the double lid, the edge between points 30 and 31 is a fold. For
        ' the double lid, 吊掛盒 draws it as a cut or as a tongue.
        If RadioButton8.Checked <> True Then
            CX(23) = Ax(30) : CY(23) = Ay(30)
            CX(24) = Ax(31) : CY(24) = Ay(31)
            LineGO1(CX, CY, 23, 24, 1)
        End If

        ' Creases returned by the lid and hang-part helpers (KLineX 1–6) are drawn for every
        ' style.
        LineGO1(KLineX, KLineY, 1, 2, 1)
        LineGO1(KLineX, KLineY, 3, 4, 1)
        LineGO1(KLineX, KLineY, 5, 6, 1)
        If RadioButton9.Checked = True Then
            LineGO1(KLineX, KLineY, 7, 8, 1)
            LineGO1(KLineX, KLineY, 9, 10, 1)
        ElseIf RadioButton8.Checked = True Then
            LineGO1(KLineX, KLineY, 7, 8, 1)
            If TongBuckChkBox.Checked = True Then LineGO1(KLineX, KLineY, 11, 12, 1) : LineGO1(KLineX, KLineY, 13, 14, 1)
        End If
        ' Vertical folds between the body panels, running from the top fold line down to the
        ' bottom edge.
        CX(13) = Ax(7) : CY(13) = Ay(7)
        CX(14) = Ax(33) : CY(14) = Ay(33)
        LineGO1(CX, CY, 13, 14, 1)
        CX(15) = Ax(12) : CY(15) = Ay(12)
        CX(16) = Ax(32) : CY(16) = Ay(32)
        LineGO1(CX, CY, 15, 16, 1)
        CX(17) = Ax(18) : CY(17) = Ay(18)
        CX(18) = Ax(31) : CY(18) = Ay(31)
        LineGO1(CX, CY, 17, 18, 1)
        ' The glue-tab fold follows the glue side: the left edge with left glue, otherwise the
        ' edge between points 27 and 30.
        If PastLeft_Check.Checked = True Then
            CX(19) = Ax(1) : CY(19) = Ay(1) - Yb
            CX(20) = Ax(34) : CY(20) = Ay(34) + Yb
        Else
            CX(19) = Ax(27) : CY(19) = Ay(27)
            CX(20) = Ax(30) : CY(20) = Ay(30)
        End If
        LineGO1(CX, CY, 19, 20, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)
    End Sub
    ''' <summary>
    ''' Tiles columns across Model_W and rows down Model_H. The first box stays in place, and every
    ''' other copy is duplicated from Dstr_BoxGroup and moved. Even rows are rotated 180° and pulled
    ''' up by UseCommon_distance so they nest with the row above.
    ''' </summary>
    Public Sub 拼版()
        Dim X1, Y1 As Single
        X1 = 0 : Y1 = 0
        Dim F1, F2, Home1, Home2 As Integer
        For F1 = 1 To Model_W
            '單個模型移動X 的距離
            If F1 = 1 And F2 = 1 Then
                X1 = 0
            ElseIf F1 = 1 Then
                X1 = 0
            Else
                X1 = X1 + SingModel_Wd + Gap_W
            End If
            Y1 = 0
            For F2 = 1 To Model_H
                '單個模型移動Y 的距離
                If F2 = 1 Then
                    If F1 <= 1 Then
                    Else
                        ' First row of a later column: the copy only shifts by X1, one unit width
                        ' plus Gap_W per column.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate : S1.Name = "Dstr_BoxGroup" & CStr(F1) : S1.Move(X1, Y1)
                    End If
                Else
                    ' For the insert and glue bottoms, the overlap applies only when stepping into
                    ' an even row. With height 30, Gap_H 0 and UseCommon_distance 5 - InsertSize,
                    ' rows sit at 0, 25 + InsertSize, then 55 + InsertSize.
                    If RadioButton9.Checked = True Or RadioButton7.Checked = True Then
                        If F2 Mod 2 = 0 Then
                            Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                        Else
                            Y1 = Y1 + singModel_Hd + Gap_H
                        End If
                    Else
                        Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                    End If
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(F1)
                    ' Odd rows keep their orientation, and even rows are turned 180° to face their
                    ' partner.
                    If F2 Mod 2 = 1 Then
                    Else
                        S1.Rotate(180.0)

                    End If
                    S1.Move(X1, Y1)
                End If
            Next
        Next
        Exit Sub
    End Sub
    ''' <summary>
    ''' Tiling for the swapped sheet. The base box is turned -90° and shifted by half the difference
    ''' between unit height and width. The former rows then advance along X and the former columns
    ''' along Y.
    ''' </summary>
    Public Sub 拼版轉向()
        Dim X1, Y1 As Single
        Y1 = 0 : X1 = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        Dim F1, F2, Home1, Home2 As Integer
        ' The outer loop walks the former rows, so each step in X uses unit height, less
        ' UseCommon_distance on even columns or on every column for the double lid.
        For F1 = 1 To Model_H
            If F1 = 1 Then
                X1 = 0
            ElseIf RadioButton8.Checked = True Then
                X1 = X1 + singModel_Hd - UseCommon_distance + Gap_H

            Else
                If F1 Mod 2 = 0 Then
                    X1 = X1 + singModel_Hd - UseCommon_distance + Gap_H
                Else
                    X1 = X1 + singModel_Hd + Gap_H
                End If
            End If
            If F1 = 1 Then
                Y1 = 0
            End If
            Y1 = 0
            For F2 = 1 To Model_W
                ' In the first column the original box is reused, and only the copies below it are
                ' created.
                If F1 = 1 Then
                    If F2 = 1 Then
                    Else
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(F1)
                        Y1 = Y1 + SingModel_Wd + Gap_W
                        S1.Move(X1, Y1)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(F1)
                    ' Only the non-lid styles rotate every second column 180°. Double-lid copies
                    ' keep one orientation.
                    If RadioButton8.Checked = True Then
                    Else
                        If F1 Mod 2 = 0 Then
                            S1.Rotate(180.0)
                        End If
                    End If
                    If F2 <= 1 Then
                    Else
                        Y1 = Y1 + SingModel_Wd + Gap_W
                    End If
                    S1.Move(X1, Y1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Uses the same column-then-row stepping, alternate-row rotation and overlap rules as 拼版.
    ''' </summary>
    Public Sub 拼版蓋底()
        Dim X1, Y1 As Single
        X1 = 0 : Y1 = 0
        Dim F1, F2, Home1, Home2 As Integer
        For F1 = 1 To Model_W
            '單個模型移動X 的距離
            If F1 = 1 And F2 = 1 Then
                X1 = 0
            ElseIf F1 = 1 Then
                X1 = 0
            Else
                X1 = X1 + SingModel_Wd + Gap_W
            End If
            Y1 = 0
            For F2 = 1 To Model_H
                '單個模型移動Y 的距離
                If F2 = 1 Then
                    If F1 <= 1 Then
                    Else
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate : S1.Name = "Dstr_BoxGroup" & CStr(F1) : S1.Move(X1, Y1)
                    End If
                Else
                    If RadioButton9.Checked = True Or RadioButton7.Checked = True Then
                        If F2 Mod 2 = 0 Then
                            Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                        Else
                            Y1 = Y1 + singModel_Hd + Gap_H
                        End If
                    Else
                        Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                    End If
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(F1)
                    If F2 Mod 2 = 1 Then
                    Else
                        S1.Rotate(180.0)

                    End If
                    S1.Move(X1, Y1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Rotated tiling reached from 開始繪製 for the double lid. Every column after the first subtracts
    ''' UseCommon_distance, and no copy is rotated 180° when RadioButton8 is checked.
    ''' </summary>
    Public Sub 拼版轉向蓋底()
        Dim X1, Y1 As Single
        Y1 = 0 : X1 = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        Dim F1, F2, Home1, Home2 As Integer
        For F1 = 1 To Model_H
            If F1 = 1 Then
                X1 = 0
            ElseIf RadioButton8.Checked = True Then
                X1 = X1 + singModel_Hd - UseCommon_distance + Gap_H

            Else
                If F1 Mod 2 = 0 Then
                    X1 = X1 + singModel_Hd - UseCommon_distance + Gap_H
                Else
                    X1 = X1 + singModel_Hd + Gap_H
                End If
            End If
            If F1 = 1 Then
                Y1 = 0
            End If
            Y1 = 0
            For F2 = 1 To Model_W
                If F1 = 1 Then
                    If F2 = 1 Then
                    Else
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(F1)
                        Y1 = Y1 + SingModel_Wd + Gap_W
                        S1.Move(X1, Y1)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(F1)
                    If RadioButton8.Checked = True Then
                    Else
                        If F1 Mod 2 = 0 Then
                            S1.Rotate(180.0)
                        End If
                    End If
                    If F2 <= 1 Then
                    Else
                        Y1 = Y1 + SingModel_Wd + Gap_W
                    End If
                    S1.Move(X1, Y1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Double-lid tiling with rows as the outer loop. Even rows subtract UseCommon_distance and are
    ''' rotated 180°; odd rows after the first subtract UseCommon_distance1. These are the overlaps
    ''' 計算A counts for Heig_Size.
    ''' </summary>
    Public Sub 拼版雙蓋盒()
        Dim X1, Y1 As Single
        X1 = 0 : Y1 = 0
        Dim F1, F2, Home1, Home2 As Integer
        For F1 = 1 To Model_H
            '單個模型移動Y 的距離
            If F1 = 1 And F2 = 1 Then
                Y1 = 0
            ElseIf F1 = 1 Then
                Y1 = 0
            Else
                If PastLeft_Check.Checked = True Then
                    If F1 Mod 2 = 0 Then
                        Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                    Else
                        Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance1
                    End If
                Else
                    If F1 Mod 2 = 0 Then
                        Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                    Else
                        Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance1
                    End If
                End If

            End If
            ' X restarts at each row. With left glue, the first copy in an even row then moves
            ' right by InsertSize, matching the extra width added in 計算A.
            X1 = 0
            For F2 = 1 To Model_W
                '單個模型移動X 的距離
                If F2 = 1 Then
                    If F1 <= 1 Then

                    Else
                        If PastLeft_Check.Checked = True Then
                            If F1 Mod 2 = 0 Then
                                X1 = X1 + InsertSize

                            End If
                        End If
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(F1)
                        If F1 Mod 2 = 1 Then
                        Else
                            S1.Rotate(180.0)
                        End If
                        S1.Move(X1, Y1)
                    End If
                Else
                    If F2 Mod 2 = 0 Then
                        X1 = X1 + SingModel_Wd + Gap_W

                    Else
                        X1 = X1 + SingModel_Wd + Gap_W

                    End If
                    ' Later columns step by unit width plus Gap_W and take the same 180° rotation
                    ' as the row's first copy.
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(F1)
                    If F1 Mod 2 = 1 Then
                    Else
                        S1.Rotate(180.0)

                    End If
                    S1.Move(X1, Y1)
                End If
            Next
        Next
        Exit Sub
    End Sub
End Class
End Namespace

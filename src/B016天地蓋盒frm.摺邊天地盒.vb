' Computes the sizes of a folded lid-and-base box whose lining shows a margin past the outer
' frame, and draws the box's outer cut outline on the active page. 計算1 reads the entry fields in
' millimetres and converts them to centimetres. It derives the shared values that
' HeavenEarthHEMBox reads (SH1, SR1, SH2, hem, InsertSize, the start offsets Movex/Movey) and the
' sheet size, so it has to run first. HeavenEarthHEMBox walks one path through the Ax/Ay point
' arrays and hands the corner, hem and flap sections to helper routines. It then turns the path
' into a named, black, unfilled shape and groups it with the shapes named Dstr_Boxk_Line.
Namespace DrawMarker
Partial Public Class B016天地蓋盒frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to PaperSize in 計算1.
    ''' </summary>
    Dim YC As Single

    ''' <summary>
    ''' Read from TextBox7 in millimetres and stored in centimetres; the outline offsets many points
    ''' by hem.
    ''' </summary>
    Dim hem As Single               '宣告外框漏出襯底大小為浮點數


    ''' <summary>
    ''' Relies on 計算1 having set Movex, Movey, hem, SH1, SH2, SR1 and InsertSize. The path starts at
    ''' point 1 and ends back at point 91, which equals point 1.
    ''' </summary>
    Public Sub HeavenEarthHEMBox() '建立天地蓋盒襯底三摺天地盒外型
        '刀路座標設定
        Ax(1) = -Movey
        ' The axes are swapped: Ax(1) = -Movey = InsertSize and Ay(1) = Movex = SL + 2·SH + B_Size
        ' + InsertSize.
        Ay(1) = 0 + Movex

        'L刀路設定
        '刀路起點
        crv = Draw.ActiveDocument.CreateCurve

        ' sX starts as a zero-length segment at the start point; its curve is overwritten with crv
        ' near the end.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))

        '單一盒型設定  
        'hem襯底SH2+SH1+PaperSize+hem+hem+InsertSize   2310.11更新
        '襯底三摺天地盒處理
        MFunctionHem(Ax(1), Ay(1) - (hem - PaperSize), SH2, SH1, SR1, InsertSize, 0)
        '輸入布林集合刀路記錄
        KLineX(13) = Kline_X(1)
        ' Each helper leaves its results in Kline_X/Kline_Y, and the next helper's results are
        ' read from the same entries, so they are copied into their own KLineX/KLineY slot right
        ' away.
        KLineY(13) = Kline_Y(1)
        KLineX(14) = Kline_X(2)
        KLineY(14) = Kline_Y(2)
        '刀路座標設定
        Ax(4) = Ax(1) + SH1
        Ay(4) = Ay(1) - PaperSize
        Ax(5) = Ax(4) + hem
        Ay(5) = Ay(1) - PaperSize
        Ax(6) = Ax(5)
        Ay(6) = Ay(5)
        '計算L刀路座標
        LineGO1(Ax, Ay, 4, 5, 0)

        '外框天-外扇轉角依刀-結構面相關處理 
        '加上襯底R角  2310.11更新
        '外框與襯底四角R角處理
        MinFunction(Ax(6), Ay(6), SH2, SH, SR1, 0)

        '輸入布林集合刀路記錄
        KLineX(15) = Kline_X(1)
        KLineY(15) = Kline_Y(1)
        KLineX(16) = Kline_X(2)
        KLineY(16) = Kline_Y(2)

        Ax(11) = Ax(6) + SH
        Ay(11) = Ay(6)
        Ax(12) = Ax(6) + SH
        Ay(12) = Ay(1)

        '外框扇型轉角
        UpcaasHEM(Ax(12), Ay(12), SW, SH + PaperSize, InsertSize, hem, 0)

        '輸入布林集合刀路記錄
        KLineX(1) = Kline_X(1)
        ' UpcaasHEM mode 0 fills slots 1–6; mode 1 later fills 7–12.
        KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2)
        KLineY(2) = Kline_Y(2)
        KLineX(3) = Kline_X(3)
        KLineY(3) = Kline_Y(3)
        KLineX(4) = Kline_X(4)
        KLineY(4) = Kline_Y(4)
        KLineX(5) = Kline_X(5)
        KLineY(5) = Kline_Y(5)
        KLineX(6) = Kline_X(6)
        KLineY(6) = Kline_Y(6)

        '刀路座標設定
        Ax(13) = Ax(12)
        Ay(13) = Ay(12) + SH
        Ax(15) = Ax(13) + hem
        Ay(15) = Ay(13) + hem

        '襯底天與外框chk問題  2309.20更新
        Ax(18) = Ax(13)
        Ay(18) = Ay(13) + SH1 + hem
        Ax(19) = Ax(18)
        Ay(19) = Ay(18) + InsertSize

        Ax(20) = Ax(19) + SW   '漏內側襯底
        Ay(20) = Ay(19)

        Ax(21) = Ax(18) + SW    '漏盒內襯底
        Ay(21) = Ay(18)

        '外框天與外扇主要結構面 
        '漏襯底   2310.11更新
        Ax(24) = Ax(15) + (SW - hem * 2)   '漏襯底  hem*2視內外襯底寬度
        ' Since Ax(15) = Ax(13) + hem, this x is Ax(13) + SW - hem, so the edge stops hem short of
        ' Ax(26) = Ax(13) + SW.
        Ay(24) = Ay(15)

        Ax(23) = Ax(15) + (SW - hem * 2)  '漏襯底
        Ay(23) = Ay(15)

        Ax(26) = Ax(13) + SW  '漏襯底
        Ay(26) = Ay(13)

        Ax(27) = Ax(12) + SW  '漏內側襯底
        Ay(27) = Ay(12)
        Ax(28) = Ax(27)
        Ay(28) = Ay(27)

        '外框第一片配屋角刀路.
        '加上襯底R角  2310.11更新
        '外框與襯底四角R角處理
        MinFunction(Ax(28), Ay(28), SH2, SH, SR1, 1)
        '輸入布林集合刀路記錄
        KLineX(17) = Kline_X(1)
        KLineY(17) = Kline_Y(1)
        KLineX(18) = Kline_X(2)
        KLineY(18) = Kline_Y(2)
        '漏襯底二分之一的A 紙張以實切銜接虛切漏出部份(及delt)
        Ax(33) = Ax(28) + SH
        Ay(33) = Ay(28) - PaperSize
        Ax(34) = Ax(33) + hem
        Ay(34) = Ay(33)
        '刀路連線
        LineGO1(Ax, Ay, 33, 34, 0)
        '紙張間隔處以斜線連接至內部
        Ax(35) = Ax(34)
        ' The drop is hem less two PaperSize; one PaperSize is taken by the dashed cut that is
        ' shared with point 48 below, where the same offset is added.
        Ay(35) = Ay(34) - (hem - PaperSize * 2)

        '襯底天與外框chk問題   
        '已2310.11更新,使用 SH2+SH1+PaperSize+hem-3PaperSize+hem-PaperSize=SH2+SH1+PaperSize-2PaperSize+2hem 
        '襯底三摺天地盒處理
        MFunctionHem(Ax(35), Ay(35), SH2, SH1, SR1, InsertSize, 1)
        '輸入布林集合刀路記錄
        KLineX(19) = Kline_X(1)
        KLineY(19) = Kline_Y(1)
        KLineX(20) = Kline_X(2)
        KLineY(20) = Kline_Y(2)

        '外框與主要結構面   2309.20更新 
        Ax(38) = Ax(27) + SH + hem + SH1
        Ay(38) = Ay(35) - PaperSize

        Ax(39) = Ax(38)
        Ay(39) = Ay(27) - InsertSize   '此時放入InsertSize  2309.20

        Ax(40) = Ax(34) + (SH - PaperSize)
        Ay(40) = Ay(39)

        Ax(41) = Ax(40) + InsertSize  '放入InsertSize  2309.20
        Ay(41) = Ay(40)

        Ax(42) = Ax(41)
        ' The vertical edge loses one InsertSize at each end. Point 42 sits at Ay(27) - SL +
        ' InsertSize; with SL 20 and InsertSize 2, the run from point 39 is 16 long.
        Ay(42) = Ay(41) - (SL - InsertSize * 2) '扣InsertSize   2309.20

        Ax(43) = Ax(42) - InsertSize  '放入InsertSize  2309.20
        Ay(43) = Ay(42)

        Ax(44) = Ax(39)
        Ay(44) = Ay(43)

        Ax(45) = Ax(44)
        Ay(45) = Ay(44) - (InsertSize - hem)  '扣除InsertSize  2309.20

        '連接外框與主要結構面  2309.20更新
        LineGO1(Ax, Ay, 38, 45, 0)

        '漏襯底  2309.20更新
        Ax(50) = Ax(32) + A_Size
        Ay(50) = Ay(32) - (SL - PaperSize)          '共用一虛切線  2309.19 增加一共用虛切線 2309.20更新

        '第二片盒子主要結構面
        Ax(56) = Ax(27)
        ' The second piece starts one box length SL below the first.
        Ay(56) = Ay(27) - SL
        Ax(51) = Ax(56) + SH
        Ay(51) = Ay(56)

        '外扇.天
        '襯底天與外框chk問題  2320.11更新
        Ax(57) = Ax(27)
        Ay(57) = Ay(27) - SL
        Ax(58) = Ax(57)
        Ay(58) = Ay(57) - SH
        '外扇轉角

        Ax(60) = Ax(58) - hem
        Ay(60) = Ay(58) - hem

        Ax(63) = Ax(58)
        Ay(63) = Ay(58) - hem - SH1   'hem為襯底大小

        Ax(64) = Ax(63)
        Ay(64) = Ay(63) - InsertSize

        Ax(50) = Ax(56) + SH
        Ay(50) = Ay(56) + PaperSize

        Ax(49) = Ax(50) + hem
        Ay(49) = Ay(50)

        Ax(48) = Ax(49)
        ' This mirrors point 35 above: hem minus two PaperSize, added here instead of subtracted.
        Ay(48) = Ay(49) + (hem - PaperSize * 2) 'hem為襯底大小,扣兩次PaperSize因為有個共用虛切PaperSize   2309.20更新

        '襯底三摺天地盒處理 
        MFunctionHem(Ax(48), Ay(48), SH2, SH1, SR1, InsertSize, 2)
        '輸入布林集合刀路記錄

        KLineX(21) = Kline_X(1)
        KLineY(21) = Kline_Y(1)
        KLineX(22) = Kline_X(2)
        KLineY(22) = Kline_Y(2)
        LineGO1(Ax, Ay, 49, 50, 0)

        '第二片盒子副結構外框

        '加上襯底R角  2310.11更新
        '外框與襯底四角R角處理
        MinFunction(Ax(56), Ay(56), SH2, SH, SR1, 2)

        '輸入布林集合刀路記錄
        KLineX(23) = Kline_X(1)
        KLineY(23) = Kline_Y(1)
        KLineX(24) = Kline_X(2)
        KLineY(24) = Kline_Y(2)

        Ax(71) = Ax(12)
        Ay(71) = Ay(12) - SL - SH
        Ax(66) = Ax(71)
        Ay(66) = Ay(71) - hem - SH1

        Ax(65) = Ax(66)
        Ay(65) = Ay(66) - InsertSize


        Ax(69) = Ax(71) + hem
        Ay(69) = Ay(71) - hem

        '外框和主結構面

        Ax(72) = Ax(12)
        ' Points 72–91 set the second piece's frame and the return to the start point.
        Ay(72) = Ay(12) - SL


        Ax(73) = Ax(72)
        Ay(73) = Ay(72) - PaperSize
        Ax(78) = Ax(73) - SH
        Ay(78) = Ay(73)


        Ax(79) = Ax(73) - SH
        Ay(79) = Ay(49)


        Ax(80) = Ax(79) - hem
        Ay(80) = Ay(79)

        Ax(81) = Ax(80)
        Ay(81) = Ay(80) + (hem - PaperSize)

        Ax(84) = Ax(81) - SH1
        Ay(84) = Ay(81)

        Ax(85) = Ax(84)
        Ay(85) = Ay(72) + InsertSize

        Ax(86) = Ax(85) - PaperSize  '襯底,縮數值紙張間隔，2310.26
        Ay(86) = Ay(85)

        Ax(87) = Ax(85) - InsertSize
        Ay(87) = Ay(85)

        Ax(90) = Ax(1)
        Ay(90) = Ay(12) - InsertSize


        Ax(89) = Ax(90) - PaperSize
        Ay(89) = Ay(90)

        Ax(88) = Ax(90) - InsertSize
        Ay(88) = Ay(90)

        Ax(91) = Ax(1)
        ' Point 91 repeats point 1, which closes the LineGO1 range 84–91 at the start.
        Ay(91) = Ay(1)
        '外扇.內
        '扇型

        UpcaasHEM(Ax(72), Ay(72), SW, SH + PaperSize, InsertSize, hem, 1)

        '輸入布林集合刀路記錄
        KLineX(7) = Kline_X(1)
        KLineY(7) = Kline_Y(1)
        KLineX(8) = Kline_X(2)
        KLineY(8) = Kline_Y(2)
        KLineX(9) = Kline_X(3)
        KLineY(9) = Kline_Y(3)
        KLineX(10) = Kline_X(4)
        KLineY(10) = Kline_Y(4)
        KLineX(11) = Kline_X(5)
        KLineY(11) = Kline_Y(5)
        KLineX(12) = Kline_X(6)
        KLineY(12) = Kline_Y(6)

        '外框第二片配屋角刀路.
        '加上襯底R角
        '外框與襯底四角R角處理
        MinFunction(Ax(79), Ay(56) + PaperSize, SH2, SH, SR1, 3)
        '輸入布林集合刀路記錄
        KLineX(25) = Kline_X(1)
        KLineY(25) = Kline_Y(1)
        KLineX(26) = Kline_X(2)
        KLineY(26) = Kline_Y(2)

        LineGO1(Ax, Ay, 79, 80, 0)

        '襯底轉角三折
        ''襯底三摺天地盒處理
        MFunctionHem(Ax(84), Ay(48), SH2, SH1, SR1, InsertSize, 3)
        KLineX(27) = Kline_X(1)
        KLineY(27) = Kline_Y(1)
        KLineX(28) = Kline_X(2)
        KLineY(28) = Kline_Y(2)

        LineGO1(Ax, Ay, 84, 91, 0)

        '複製外框刀路圖   
        sX.Curve.CopyAssign(crv)

        '外框刀路盒不填色  
        sX.Fill.ApplyNoFill()

        '外框刀路盒線色設定為黑色   
        SetOutLineColor(0, sX)

        '名稱 
        sX.Name = "Dstr_BoxTM_Line"

        '選擇物件
        sX.Selected = True

        '盒摺線片線設定
        k_lineHe()

        '群組 
        Dim s As Object
        ' The shapes named Dstr_Boxk_Line are looked up only after k_lineHe has run above.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"))
        s = Draw.ActiveSelection.Group
        s.Name = "Dstr_BoxGroup"
        '選擇圖層
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub

    Sub 計算1()
        '單片主要結構面:  長寬高設定.換算成公分為單位
        If InitFlage = False Then
            ' Until InitFlage is set, nothing is recomputed and the earlier values stay as they
            ' were.
            Return '結束副程式
        End If
        ' For example, an entry of 200 becomes 20.
        SL = Val(TextBox4.Text) / 10
        SW = Val(TextBox5.Text) / 10
        SH = Val(TextBox6.Text) / 10
        '整版總片數設定
        Model_H = Val(labModel_H.Text)
        Model_W = Val(labModel_W.Text)
        '版型檔紙張間隔大小設定
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        '板型檔入片口大小設定
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                ' If the unit label matches none of the three resources, Grip_Size keeps its
                ' previous value.
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        '小圖間格值輸入
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        '評鑑號碼設定
        AppraiseNumber = Val(txtAppraiseNumber.Text)

        ' The lining height is the box height less one PaperSize on each side.
        SH1 = SH - PaperSize * 2
        ' Int truncates to two decimals; SH 6.37 gives 1.274, which becomes 1.27.
        SR1 = Int(SH / 5 * 100) / 100  '襯底切R角作為刀路依據
        SH2 = SH + Int(SH / 2 * 100) / 100    '外圍打開切R角之距離
        hem = Val(TextBox7.Text) / 10

        ' For example, SH 6 gives SH2 = 6 + 3 = 9. With SW 15 that exceeds 7.5, so SH2 becomes 7.5
        ' - PaperSize.
        If SH2 > SW / 2 Then         '若外圍打開切R角之距離大於寬的一半則執行，去定義外圍打開切R角之距離＝寬的一半
            SH2 = SW / 2 - PaperSize '外圍打開切R角之距離
        End If
        A_Size = 0
        B_Size = PaperSize
        YC = PaperSize
        '設定三摺插舌面大小
        If SH >= 15 Then
            InsertSize = 3
        ElseIf SH < 15 And SH > 5 Then
            InsertSize = 2
        ElseIf SH <= 5 And SH >= 3 Then
            InsertSize = 1.5
        ElseIf SH < 3 And SH >= 2 Then
            InsertSize = 1
        Else
            InsertSize = SH / 2
        End If
        '用盒與盒之間共用刀路距離設定
        UseCommon_distance = 0

        '單一模型寬度片數用變數設定
        SingModel_Wd = (SH + SH1 + InsertSize + hem) * 2 + SW

        '單一模型高度片數用變數設定-有帶disP q
        singModel_Hd = (SH + SH + B_Size + hem + InsertSize) * 2 + SL

        '拼板後的尺寸大小設定
        Wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)

        '範例盒原格式轉A4紙張格式
        If Heig_size > Wid_size Then
            Dim tmp_Heig_size As Single
            tmp_Heig_size = Heig_size
            Heig_size = Wid_size
            Wid_size = tmp_Heig_size
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        '載入單一小圖時左下角之座標 
        Movex = SL + (SH + SH + B_Size + InsertSize)
        Movey = -InsertSize

        '加上板型檔紙張間隔大小
        Wid_size = Wid_size + Paper_Gap * 2
        Heig_size = Heig_size + Paper_Gap + 0.5

        Heig_size = Heig_size + Grip_Size
        If CheckBox9.Checked = True Then Heig_size = Heig_size - 0.5
    End Sub
End Class
End Namespace

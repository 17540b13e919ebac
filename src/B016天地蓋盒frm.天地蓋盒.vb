' Works out the layout sizes of an unfolded outline from form inputs and draws that outline on the
' layer named by the 尺寸台紙 resource. 計算2 reads the dimension, PaperSize, gap, grip and count
' fields. It derives SH1, SH2, SR1, InsertSize, the overall width and height, and the start
' offsets, and stores them in the form's fields. HeavenEarthBox reads those fields, so 計算2 must
' run first. It turns them into a table of points, traces the outline through helper calls, then
' groups the result with the other line shapes and names the group.
Namespace DrawMarker
Partial Public Class B016天地蓋盒frm
    Inherits System.Windows.Forms.Form
    Friend WithEvents labModel_H As System.Windows.Forms.Label
    Friend WithEvents labModel_W As System.Windows.Forms.Label
    ''' <summary>
    ''' Single fields (the ! suffix) shared by both methods. PaperSize is the step picked by the
    ''' radio buttons, and InsertSize is chosen from SH in 計算2.
    ''' </summary>
    Dim PaperSize!, PaperSizeA!, IstCarSize!, InsertSize!
    ''' <summary>
    ''' Ax/Ay hold point coordinates indexed by the numbers in the '1, '6 ... comments. Only those
    ''' indices are filled; the rest stay 0. SH1, SH2, SR1, A_Size and B_Size are set in 計算2.
    ''' </summary>
    Dim Ax(91) As Single, Ay(91) As Single, SH1!, SH2!, A_Size!, B_Size!, SR1!
    ''' <summary>
    ''' KLineX/KLineY use slots 1 to 24 to keep copies of Kline_X/Kline_Y taken after each helper
    ''' call. Wid_size and Heig_size are the overall layout size, and Movex/Movey the offset of
    ''' point 1.
    ''' </summary>
    Dim KLineX(28) As Single, KLineY(28) As Single, Wid_size!, Heig_size!, Movex!, Movey!
    ''' <summary>
    ''' Gap_W and Gap_H are the spacing between repeated copies, read with the same division by 10
    ''' as the other inputs.
    ''' </summary>
    Dim AppraiseNumber As Long, Gap_W!, Gap_H!
    '----各項所需變數

    Public Sub HeavenEarthBox()     '天地盒
        Dim Lsel As Object
        ' Same selection as in 計算2, repeated so the current buttons apply. If no button is
        ' checked, PaperSize keeps its previous value.
        If RadioButton1.Checked = True Then
            PaperSize = 0.1 : PaperSizeA = 0
        ElseIf RadioButton2.Checked = True Then
            PaperSize = 0.15 : PaperSizeA = 0.15
        ElseIf RadioButton3.Checked = True Then
            PaperSize = 0.25 : PaperSizeA = 0.25
        ElseIf RadioButton4.Checked = True Then
            ' The typed value is divided by 10, e.g. 3 gives 0.3.
            PaperSize = Val(TextBox8.Text) / 10 : PaperSizeA = PaperSize
        End If

        ' With CheckBox6 ticked and TextBox7 over 5, the size follows PaperSize, e.g. 0.25 * 2.5 =
        ' 0.625; otherwise it is TextBox7 / 10. Both sides of And are always evaluated.
        If CheckBox6.Checked = True And Val(TextBox7.Text) > 5 Then
            IstCarSize = PaperSize * 2.5
        Else
            IstCarSize = Val(TextBox7.Text) / 10
        End If
        '1
        Ax(1) = -Movey + PaperSize : Ay(1) = +Movex
        '6
        Ax(6) = Ax(1) + (SH1 - A_Size) : Ay(6) = Ay(1)
        '7
        Ax(7) = Ax(1) + SH1 : Ay(7) = Ay(1)
        '8
        Ax(8) = Ax(7) + A_Size : Ay(8) = Ay(7)
        '13
        Ax(13) = Ax(7) + SH : Ay(13) = Ay(7) + SH
        '14
        Ax(14) = Ax(1) + SH1 + SH : Ay(14) = Ay(1)
        '15
        Ax(15) = Ax(13) + PaperSize * 2 : Ay(15) = Ay(13)
        '18
        Ax(18) = Ax(13) : Ay(18) = Ay(13) + SH - PaperSize
        '19
        Ax(19) = Ax(18) : Ay(19) = Ay(18) + InsertSize
        '20
        Ax(20) = Ax(19) + SW : Ay(20) = Ay(19)
        '21
        Ax(21) = Ax(18) + SW : Ay(21) = Ay(18)
        '24
        Ax(24) = Ax(13) + (SW - PaperSize * 3) : Ay(24) = Ay(15)
        '25
        Ax(25) = Ax(13) + SW : Ay(25) = Ay(13)
        '26
        Ax(26) = Ax(14) + SW : Ay(26) = Ay(14)
        '27
        Ax(27) = Ax(18) + SW : Ay(27) = Ay(18)
        '28
        Ax(28) = Ax(27) + InsertSize : Ay(28) = Ay(27) - 0.5
        '30
        Ax(30) = Ax(27) : Ay(30) = Ay(27) - SW
        '31
        Ax(31) = Ax(26) + (SH - A_Size) : Ay(31) = Ay(26)
        '32
        Ax(32) = Ax(26) + SH : Ay(32) = Ay(26)
        '33
        Ax(33) = Ax(32) + A_Size : Ay(33) = Ay(32)
        '34
        Ax(34) = Ax(1) : Ay(34) = Ay(1) - SW
        '38
        Ax(38) = Ax(32) + SH1 : Ay(38) = Ay(32)
        '39
        Ax(39) = Ax(38) : Ay(39) = Ay(38) - InsertSize
        '40
        Ax(40) = Ax(39) + A_Size : Ay(40) = Ay(39)
        '41
        Ax(41) = Ax(40) + InsertSize - A_Size : Ay(41) = Ay(40)
        '42
        Ax(42) = Ax(41) : Ay(42) = Ay(41) - (SL - InsertSize * 2)
        '43
        Ax(43) = Ax(42) - InsertSize : Ay(43) = Ay(42)
        '44
        Ax(44) = Ax(43) - PaperSize : Ay(44) = Ay(43)
        '45
        Ax(45) = Ax(44) : Ay(45) = Ay(44) - InsertSize
        '50
        Ax(50) = Ax(32) + A_Size : Ay(50) = Ay(32) - SL
        '51
        Ax(51) = Ax(32) : Ay(51) = Ay(32) - SL
        '52
        Ax(52) = Ax(51) - A_Size : Ay(52) = Ay(51)
        '57
        Ax(57) = Ax(26) : Ay(57) = Ay(26) - SL
        '58
        Ax(58) = Ax(57) : Ay(58) = Ay(57) - SH
        '59
        Ax(59) = Ax(58) - A_Size : Ay(59) = Ay(58)
        '62
        Ax(62) = Ax(58) : Ay(62) = Ay(58) - (SH - PaperSize)
        '63
        Ax(63) = Ax(62) : Ay(63) = Ay(62) - InsertSize
        '69
        Ax(69) = Ax(14) : Ay(69) = Ay(14) - SL - SH
        '68
        Ax(68) = Ax(69) + A_Size : Ay(68) = Ay(69)
        '65
        Ax(65) = Ax(69) : Ay(65) = Ay(69) - (SH - PaperSize)
        '64
        Ax(64) = Ax(65) : Ay(64) = Ay(65) - InsertSize
        '70
        Ax(70) = Ax(14) : Ay(70) = Ay(14) - SL
        '75
        Ax(75) = Ax(8) : Ay(75) = Ay(8) - SL
        '76
        Ax(76) = Ax(7) : Ay(76) = Ay(7) - SL
        '77
        Ax(77) = Ax(76) - A_Size : Ay(77) = Ay(76)
        '82
        Ax(82) = Ax(1) : Ay(82) = Ay(1) - SL
        '83
        Ax(83) = Ax(82) : Ay(83) = Ay(82) + InsertSize
        '84
        Ax(84) = Ax(83) - InsertSize : Ay(84) = Ay(83)
        '85
        Ax(85) = Ax(1) - InsertSize : Ay(85) = Ay(1) - InsertSize
        '86
        Ax(86) = Ax(1) : Ay(86) = Ay(1) - InsertSize
        '87
        Ax(87) = Ax(1) : Ay(87) = Ay(1)
        ' Every point above is an offset from point 1 at (-Movey + PaperSize, Movex), so x comes
        ' from the vertical move and y from the horizontal one. Point 87 equals point 1. The layer
        ' is activated and made editable before shapes are created on it.
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            If .Editable = False Then .Editable = True
        End With
        '第一個功能
        crv = Draw.ActiveDocument.CreateCurve
        ' sX starts as a zero-length segment at point 1. At the end, the path of crv is copied
        ' into it.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        ' Helpers run in a fixed order starting at point 1, with the last argument counting 0 to 3
        ' for each helper. Kline_X/Kline_Y are read right after every call, before the next call,
        ' into separate slots: 1-16 from MFunction and MinFunction, 17-24 from UpCaas.
        MFunction(Ax(1), Ay(1), SH2, SH1, SR1, InsertSize, 0)
        KLineX(1) = Kline_X(1) : KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2) : KLineY(2) = Kline_Y(2)
        MinFunction(Ax(7), Ay(7), SH2, SH, SR1, 0)
        KLineX(3) = Kline_X(1) : KLineY(3) = Kline_Y(1)
        KLineX(4) = Kline_X(2) : KLineY(4) = Kline_Y(2)
        UpCaas(Ax(14), Ay(14), SW, SH - PaperSize, InsertSize, 0)
        KLineX(17) = Kline_X(1) : KLineY(17) = Kline_Y(1)
        KLineX(18) = Kline_X(2) : KLineY(18) = Kline_Y(2)
        KLineX(19) = Kline_X(3) : KLineY(19) = Kline_Y(3)
        KLineX(20) = Kline_X(4) : KLineY(20) = Kline_Y(4)
        MinFunction(Ax(26), Ay(26), SH2, SH, SR1, 1)
        KLineX(5) = Kline_X(1) : KLineY(5) = Kline_Y(1)
        KLineX(6) = Kline_X(2) : KLineY(6) = Kline_Y(2)
        MFunction(Ax(32), Ay(32), SH2, SH1, SR1, InsertSize, 1)
        KLineX(7) = Kline_X(1) : KLineY(7) = Kline_Y(1)
        KLineX(8) = Kline_X(2) : KLineY(8) = Kline_Y(2)
        ' LineGO1 receives the whole arrays plus the index range 38 to 45.
        LineGO1(Ax, Ay, 38, 45, 0)
        MFunction(Ax(51), Ay(51), SH2, SH1, SR1, InsertSize, 2)
        KLineX(9) = Kline_X(1) : KLineY(9) = Kline_Y(1)
        KLineX(10) = Kline_X(2) : KLineY(10) = Kline_Y(2)
        MinFunction(Ax(57), Ay(57), SH2, SH, SR1, 2)
        KLineX(11) = Kline_X(1) : KLineY(11) = Kline_Y(1)
        KLineX(12) = Kline_X(2) : KLineY(12) = Kline_Y(2)
        UpCaas(Ax(70), Ay(70), SW, SH - PaperSize, InsertSize, 1)
        KLineX(21) = Kline_X(1) : KLineY(21) = Kline_Y(1)
        KLineX(22) = Kline_X(2) : KLineY(22) = Kline_Y(2)
        KLineX(23) = Kline_X(3) : KLineY(23) = Kline_Y(3)
        KLineX(24) = Kline_X(4) : KLineY(24) = Kline_Y(4)
        MinFunction(Ax(76), Ay(76), SH2, SH, SR1, 3)
        KLineX(13) = Kline_X(1) : KLineY(13) = Kline_Y(1)
        KLineX(14) = Kline_X(2) : KLineY(14) = Kline_Y(2)
        MFunction(Ax(82), Ay(82), SH2, SH1, SR1, InsertSize, 3)
        KLineX(15) = Kline_X(1) : KLineY(15) = Kline_Y(1)
        KLineX(16) = Kline_X(2) : KLineY(16) = Kline_Y(2)
        ' This range ends on point 87, which has the same coordinates as point 1.
        LineGO1(Ax, Ay, 82, 87, 0)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        ' The selection below finds this shape by this name.
        sX.Name = "Dstr_BoxTM_Line"
        ' K_Line runs only after all KLineX/KLineY slots are filled.
        K_Line()
        ' Shapes named Dstr_Boxk_Line and Dstr_BoxTM_Line on the layer are selected together,
        ' grouped and the group named Dstr_BoxGroup. Lsel is late-bound as Object.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        Lsel = Draw.ActiveSelection.Group
        Lsel.Name = "Dstr_BoxGroup" : Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub

    ''' <summary>
    ''' Nothing is computed until InitFlage is True. RL 0 reads TextBox1-3; any other value reads
    ''' TextBox4-6. Each value is divided by 10.
    ''' </summary>
    Public Sub 計算2(ByVal RL As Integer)
        If InitFlage = False Then Exit Sub
        If RL = 0 Then
            SL = Val(TextBox1.Text) / 10
            SW = Val(TextBox2.Text) / 10
            SH = Val(TextBox3.Text) / 10
        Else
            SL = Val(TextBox4.Text) / 10
            SW = Val(TextBox5.Text) / 10
            SH = Val(TextBox6.Text) / 10
        End If

        Model_H = Val(labModel_H.Text)   '排列 Hd
        Model_W = Val(labModel_W.Text)   '排列 Wd
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' A 公分 grip is taken as typed, not divided by 10; inch and 寸 values go through the
        ' conversion helpers. If the label matches none of the three cases, Grip_Size keeps its
        ' old value.
        Select Case labPrintUnit.Text   ' 咬口設定 單位
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)    ' 咬口尺寸
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Gap_W = Val(txtGap_W.Text) / 10  ' 排列 間距W / Cm
        Gap_H = Val(txtGap_H.Text) / 10  ' 排列 間距H / Cm
        AppraiseNumber = Val(txtAppraiseNumber.Text)  ' 算出份數
        '-----------------------------

        If RadioButton1.Checked = True Then
            PaperSize = 0.1 : PaperSizeA = 0
        ElseIf RadioButton2.Checked = True Then
            PaperSize = 0.15 : PaperSizeA = 0.15
        ElseIf RadioButton3.Checked = True Then
            PaperSize = 0.25 : PaperSizeA = 0.25
        ElseIf RadioButton4.Checked = True Then
            PaperSize = Val(TextBox8.Text) / 10 : PaperSizeA = PaperSize
        End If
        ' SH less two PaperSize steps, e.g. SH 8 and PaperSize 0.25 give 7.5.
        SH1 = SH - PaperSize * 2

        If CheckBox6.Checked = True And Val(TextBox7.Text) > 5 Then
            IstCarSize = PaperSize * 2.5
        Else
            IstCarSize = Val(TextBox7.Text) / 10
        End If
        ' Int(x * 100) / 100 truncates to two decimals. SH 7.33 gives SR1 1.46 (from 1.466) and
        ' SH2 = 7.33 + 3.66 = 10.99.
        SR1 = Int(SH / 5 * 100) / 100
        SH2 = (SH + Int(SH / 2 * 100) / 100)
        ' SH2 is capped just below half of SW. With SW 20 and PaperSize 0.25, any SH2 above 10
        ' becomes 9.75.
        If SH2 > SW / 2 Then SH2 = SW / 2 - PaperSize
        A_Size = 0
        B_Size = PaperSize
        ' Steps by SH: 15 and up gives 3, above 5 gives 2, 3 to 5 gives 1.5, 2 up to 3 gives 1.
        ' Below 2 it is half of SH, e.g. 1.6 gives 0.8.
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
        UseCommon_distance = 0
        ' One copy: SH 8, SH1 7.5 and InsertSize 2 give 17.5 * 2 = 35. Adding SW 20 gives a width
        ' of 55; adding SL 30 gives a height of 65.
        SingModel_Wd = ((SH + SH1 + InsertSize) * 2) + SW
        singModel_Hd = ((SH + SH1 + InsertSize) * 2) + SL
        ' Gaps sit only between copies, e.g. Model_W 2 and Gap_W 0.5 give 110.5.
        ' UseCommon_distance is 0, so its subtraction removes nothing.
        Wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
        Heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (Model_H - 1))
        ' Keeps the width as the larger side. TurnTo_Flage records whether the two were swapped.
        If Heig_size > Wid_size Then
            Dim A!
            A = Heig_size : Heig_size = Wid_size
            Wid_size = A : TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        ' Offsets of point 1, read by HeavenEarthBox.
        Movex = SL + (SH + SH1 + InsertSize) + Paper_Gap  ' 移動Ｘ
        Movey = -InsertSize + B_Size - Paper_Gap  ' 移動Ｙ
        ' Paper_Gap is added on both sides of the width but once to the height, plus 0.5 and the
        ' grip. A checked CheckBox9 takes the 0.5 back off.
        Wid_size = Wid_size + (Paper_Gap * 2)          '寬度
        Heig_size = Heig_size + Paper_Gap + 0.5          '高度
        Heig_size = Heig_size + Grip_Size                '加咬口的高度
        If CheckBox9.Checked = True Then
            Heig_size = Heig_size - 0.5
        End If
    End Sub

End Class
End Namespace

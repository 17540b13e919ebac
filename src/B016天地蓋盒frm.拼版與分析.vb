' Builds the fold-line curve for the box from the point arrays Ax/Ay, and places copies of the
' drawn box group on the sheet in normal or turned orientation. It also runs the layout analysis
' that tries grid counts, keeps the paper sizes the press accepts and picks the cheapest. 分析 fills
' the ModpW/ModpH/Modw/ModH/Lin2/Paper2 arrays, and the ListBox1 and comPaperUnit handlers later
' read them, so 分析 must run before a list pick shows real values. 拼版 and 拼版轉向 need a shape named
' "Dstr_BoxGroup" on the 尺寸台紙 layer. Most input-change handlers and tab switches rerun 分析, and
' both 分析 and ListBox1_Click do nothing until InitFlage is True.
Namespace DrawMarker
Partial Public Class B016天地蓋盒frm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Scratch endpoint buffers shared by K_Line and k_lineHe; only indices 1 to 40 are written,
    ''' and each pair of slots holds one segment's two ends.
    ''' </summary>
    Dim CX(40) As Single        '線條座標
    Dim CY(40) As Single
    ''' <summary>
    ''' Late-bound shape handle that 拼版 and 拼版轉向 reuse for the original group or its newest
    ''' duplicate.
    ''' </summary>
    Dim s1                     '操作之圖件


    ''' <summary>
    ''' These arrays are filled from index 1 by 分析, at most 225 entries (15 x 15 trials), so ListBox
    ''' item k maps to entry k+1; entry 0 is never written and stays zero.
    ''' </summary>
    Dim ModpW(230) As Single   '最適拼版尺寸_W
    Dim ModpH(230) As Single   '最適拼版尺寸_H
    Dim Modw(230) As Integer   '模切寬
    Dim ModH(230) As Integer   '模切高

    Dim Lin2(230) As Single     '每拼一個利用每一拼的面積
    Dim Paper2(230) As Single

    '===============================================
    '製出K Line
    Public Sub K_Line()
        ' The InsertSize offset moves this end along X, away from the Ax(1) point.
        CX(1) = Ax(1) + InsertSize
        CY(1) = Ay(1)
        CX(2) = Ax(6)
        CY(2) = Ay(6)
        crv = Draw.ActiveDocument.CreateCurve
        ' The zero-length segment only creates the sX shape; its geometry is replaced by crv at
        ' the end of the method.
        sX = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))
        LineGO1(KLineX, KLineY, 1, 2, 1)

        CX(3) = Ax(8)
        CY(3) = Ay(8)
        CX(4) = Ax(14)
        CY(4) = Ay(14)
        LineGO1(KLineX, KLineY, 3, 4, 1)

        CX(5) = Ax(18)
        CY(5) = Ay(18)
        CX(6) = Ax(21)
        CY(6) = CY(5)

        LineGO1(CX, CY, 5, 6, 1)
        CX(7) = Ax(15)
        CY(7) = Ay(15)
        CX(8) = Ax(24)
        CY(8) = CY(7)
        CX(9) = Ax(14)
        CY(9) = Ay(14)
        CX(10) = Ax(26)
        CY(10) = CY(9)
        CX(11) = Ax(26)
        CY(11) = Ay(26)
        CX(12) = Ax(31)
        CY(12) = CY(11)

        ' Each LineGO1 call receives an X/Y array pair and two indices that select the segment's
        ' endpoints in that pair, so the same index pair means different points in KLineX/KLineY
        ' than in CX/CY.
        LineGO1(KLineX, KLineY, 17, 18, 1) 'T1
        LineGO1(KLineX, KLineY, 19, 20, 1) 'T3
        LineGO1(KLineX, KLineY, 5, 6, 1) '(T5,T6)

        CX(13) = Ax(33)
        CY(13) = Ay(33)
        CX(14) = Ax(38) - InsertSize
        CY(14) = Ay(38)
        LineGO1(KLineX, KLineY, 7, 8, 1)

        CX(15) = Ax(82) + InsertSize
        CY(15) = Ay(82)
        CX(16) = Ax(77)
        CY(16) = Ay(77)
        CX(17) = Ax(75)
        CY(17) = Ay(75)
        CX(18) = Ax(70)
        CY(18) = Ay(70)
        CX(19) = Ax(70)
        CY(19) = Ay(70)
        CX(20) = Ax(57)
        CY(20) = Ay(57)
        CX(21) = Ax(57)
        CY(21) = Ay(57)
        CX(22) = Ax(52)
        CY(22) = Ay(52)
        LineGO1(KLineX, KLineY, 11, 12, 1)

        CX(23) = Ax(50)
        CY(23) = Ay(50)
        CX(24) = Ax(45) - InsertSize
        CY(24) = Ay(45)
        LineGO1(KLineX, KLineY, 9, 10, 1)

        CX(25) = Ax(68)
        CY(25) = Ay(68)
        CX(26) = Ax(59)
        CY(26) = Ay(59)

        CX(27) = Ax(65)
        CY(27) = Ay(65)
        CX(28) = Ax(62)
        CY(28) = Ay(62)

        LineGO1(CX, CY, 27, 28, 1)
        LineGO1(KLineX, KLineY, 13, 14, 1)
        LineGO1(KLineX, KLineY, 15, 16, 1)
        LineGO1(KLineX, KLineY, 23, 24, 1)
        LineGO1(KLineX, KLineY, 21, 22, 1)

        CX(29) = Ax(86) - PaperSize
        CY(29) = Ay(86)
        CX(30) = Ax(83) - PaperSize
        CY(30) = Ay(83)
        LineGO1(CX, CY, 29, 30, 1)

        CX(31) = Ax(7)
        CY(31) = Ay(7)
        CX(32) = Ax(76)
        CY(32) = Ay(76)

        ' Both ends are pushed out by PaperSize along Y, for example Ay(7)=100 and PaperSize=3
        ' give KLineY(23)=97, while the Ay(76) end gains 3.
        KLineX(23) = Ax(7)
        KLineY(23) = Ay(7) - PaperSize
        KLineX(24) = Ax(76)
        KLineY(24) = Ay(76) + PaperSize

        LineGO1(KLineX, KLineY, 23, 24, 1)

        CX(33) = Ax(14)
        CY(33) = Ay(14) - PaperSize
        CX(34) = Ax(70)
        CY(34) = Ay(70) + PaperSize

        LineGO1(CX, CY, 33, 34, 1)

        CX(35) = Ax(26)
        CY(35) = Ay(26) - PaperSize
        CX(36) = Ax(57)
        CY(36) = Ay(57) + PaperSize

        LineGO1(CX, CY, 35, 36, 1)

        CX(37) = Ax(32)
        CY(37) = Ay(32) - PaperSize
        CX(38) = Ax(51)
        CY(38) = Ay(51) + PaperSize

        LineGO1(CX, CY, 37, 38, 1)

        CX(39) = Ax(40) + PaperSize
        CY(39) = Ay(40)
        CX(40) = Ax(43) + PaperSize
        CY(40) = Ay(43)

        LineGO1(CX, CY, 39, 40, 1)
        ' After every segment call, crv's geometry is copied into sX, which gets no fill, outline
        ' color 1 and a fixed name so the line can be found by name later.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"
    End Sub
    '===============================================
    '製出摺邊型K Line: HeavenEarthHEMBox 記下的 KLineX/KLineY 1~28 兩兩一條,
    '再加長邊的摺線(插舌、內襯、漏襯底、外框)與上下插舌摺線
    Public Sub k_lineHe()
        Dim i As Integer
        ' 左側: 插舌, 內襯|漏襯底, 漏襯底|外框, 外框|底
        CX(1) = Ax(89) : CY(1) = Ay(89) : CX(2) = Ax(86) : CY(2) = Ay(86)
        CX(3) = Ax(4) : CY(3) = Ay(38) : CX(4) = Ax(80) : CY(4) = Ay(45)
        CX(5) = Ax(5) : CY(5) = Ay(5) : CX(6) = Ax(79) : CY(6) = Ay(79)
        CX(7) = Ax(12) : CY(7) = Ay(4) : CX(8) = Ax(72) : CY(8) = Ay(79)
        ' 右側: 底|外框, 外框|漏襯底, 漏襯底|內襯, 插舌
        CX(9) = Ax(27) : CY(9) = Ay(4) : CX(10) = Ax(56) : CY(10) = Ay(79)
        CX(11) = Ax(33) : CY(11) = Ay(33) : CX(12) = Ax(50) : CY(12) = Ay(50)
        CX(13) = Ax(34) : CY(13) = Ay(38) : CX(14) = Ax(49) : CY(14) = Ay(45)
        CX(15) = Ax(40) : CY(15) = Ay(40) : CX(16) = Ax(43) : CY(16) = Ay(43)
        ' 上下插舌
        CX(17) = Ax(18) : CY(17) = Ay(18) : CX(18) = Ax(21) : CY(18) = Ay(21)
        CX(19) = Ax(66) : CY(19) = Ay(66) : CX(20) = Ax(63) : CY(20) = Ay(63)

        crv = Draw.ActiveDocument.CreateCurve
        ' As in K_Line, the zero-length segment only creates sX until crv is copied into it.
        sX = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))
        For i = 1 To 27 Step 2
            LineGO1(KLineX, KLineY, i, i + 1, 1)
        Next
        For i = 1 To 19 Step 2
            LineGO1(CX, CY, i, i + 1, 1)
        Next
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"
    End Sub
    '========================================================
    Public Sub 拼版()
        Dim H_i As Integer          'H方向拼版數
        Dim W_j As Integer          'W方向拼版數
        Dim Step_W As Single = 0
        Dim Step_H As Single = 0
        ' The outer loop walks Model_W columns; column 1 sits at Step_W 0 and each later column
        ' adds one box width plus Gap_W.
        For H_i = 1 To Model_W
            If H_i = 1 And W_j = 1 Then
                Step_W = 0
            ElseIf H_i = 1 Then
                Step_W = 0
            Else
                Step_W = Step_W + SingModel_Wd + Gap_W
            End If
            ' Every duplicate is taken from the untouched original group, so Step_W and Step_H are
            ' total offsets from it, not steps from the previous copy.
            Step_H = 0
            For W_j = 1 To Model_H
                ' At column 1, row 1 no copy is made and the original group stays where it is.
                If W_j = 1 Then
                    If H_i > 1 Then
                        s1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        s1.Name = "Dstr_BoxGroup" & H_i
                        s1.Move(Step_W, Step_H)
                    End If
                Else
                    ' Example: singModel_Hd=100, Gap_H=5, UseCommon_distance=3 put row 2 at 102
                    ' and row 3 at 204.
                    Step_H = Step_H + singModel_Hd + Gap_H - UseCommon_distance
                    s1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    ' All copies in one column share the suffix H_i, so names are not unique.
                    s1.Name = "Dstr_BoxGroup" & H_i
                    ' Odd rows keep the original orientation and even rows are turned 180 degrees
                    ' before moving.
                    If W_j Mod 2 <> 1 Then
                        s1.Rotate(180)
                    End If
                    s1.Move(Step_W, Step_H)
                End If
            Next
        Next
    End Sub
    '============================================================
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub txtGrip_Size_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGrip_Size.TextChanged
        分析()
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        計算2(1)

    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        分析()
    End Sub
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        分析()
    End Sub

    Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Enter
    End Sub

    ''' <summary>
    ''' The +1 maps the list position onto the arrays; with no selection the index is -1, so the
    ''' zero entry 0 is shown.
    ''' </summary>
    Private Sub comPaperUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.Click
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub
    Private Sub comPaperUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.SelectedIndexChanged

    End Sub
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' Events raised while the form is still being set up are ignored until InitFlage is True.
        If InitFlage = False Then Exit Sub
        labModel_W.Text = Modw(ListBox1.SelectedIndex + 1)
        labModel_H.Text = ModH(ListBox1.SelectedIndex + 1)
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
        labLin.Text = Lin2(ListBox1.SelectedIndex + 1)
        labPaper.Text = Paper2(ListBox1.SelectedIndex + 1)
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    End Sub
    Private Sub txtAppraiseNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAppraiseNumber.TextChanged
        分析()
    End Sub
    Private Sub combPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.Click
        分析()
    End Sub
    Private Sub combPrintName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.LostFocus
        分析()
    End Sub
    Private Sub combPrintName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.SelectedIndexChanged
        分析()
    End Sub
    Private Sub combPrintName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.TextChanged
        分析()
    End Sub
#Region "拼版轉向"
    Public Sub 拼版轉向()
        Dim H_i As Integer          'H方向拼版數
        Dim W_j As Integer          'W方向拼版數
        Dim Step_W As Single = 0
        Dim Step_H As Single = 0
        s1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        ' The original is turned -90 degrees and shifted by half the height-width difference; for
        ' example, height 120 and width 80 give a move of (20, -20).
        s1.Rotate(-90)
        s1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For H_i = 1 To Model_H    'Model_W=5 Model_H=1
            If H_i = 1 Then
                Step_W = 0
            Else
                Step_W = Step_W + SingModel_Wd + Gap_W
            End If

            If H_i = 1 Then
                Step_H = 0
            End If
            Step_H = 0
            ' Move takes Step_H as X and Step_W as Y, so the turned box's height spaces copies
            ' across and its width spaces rows down; row 1, cell 1 is the original itself.
            For W_j = 1 To Model_W
                If H_i = 1 Then
                    If W_j = 1 Then
                    Else
                        s1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        s1.Name = "Dstr_BoxGroup" & H_i
                        Step_H = Step_H + singModel_Hd + Gap_H
                        s1.Move(Step_H, Step_W)   '移動到特定位置
                    End If
                Else
                    s1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    s1.Name = "Dstr_BoxGroup" & H_i
                    If W_j > 1 Then
                        Step_H = Step_H + singModel_Hd + Gap_H
                    End If
                    s1.Move(Step_H, Step_W)   '移動到特定位置
                End If

            Next
        Next
    End Sub
#End Region
    '============================================================
    Dim modl As Integer, Totalmod As Integer
    Dim Lin1 As Single, Paper1 As Single

    ''' <summary>
    ''' 試排 1~15 X 1~15 模 (計算B), 留下印刷機可印的紙大, 以印工+紙張+刀模費最低者為建議;
    ''' 有勾上蓋時以上蓋尺寸分析, 否則以底盒尺寸。
    ''' </summary>
    Public Sub 分析()
        ' Returns early during form setup, before InitFlage is True.
        If InitFlage = False Then Exit Sub

        Dim i, J, II, RL As Integer
        Dim Flage As Boolean = False
        Dim str As String
        Dim Lowprice As Double = 0
        Dim Price As Double
        Dim PaperW, PaperH, PrintSize As Single
        Dim Best As Integer = 0
        ' Val reads non-numeric text as 0, so the limits come from whatever digits the fields
        ' start with.
        Dim MaxWidth As Single = Val(TexPrintMaxWd.Text)
        Dim MaxHeight As Single = Val(TexPrintMaxHd.Text)
        Dim MinWidth As Single = Val(TexPrintMinWd.Text)
        Dim MinHeight As Single = Val(TexPrintMinHd.Text)
        ' RL stays 0 when RadioButton5 is checked and is 1 otherwise; it is passed to 計算B with
        ' every trial.
        If RadioButton5.Checked = False Then RL = 1
        ListBox1.Items.Clear()
        II = 0
        Totalmod = 0

        ' Each of the 15 x 15 grid counts is tried, and only those that fit the press limits get a
        ' list entry.
        For i = 1 To 15
            For J = 1 To 15
                ' PaperW, PaperH, Lin1 and Paper1 are read after this call as that trial's
                ' results, and modl is its piece count.
                modl = 計算B(i, J, PaperW, PaperH, Lin1, Paper1, RL)
                ' The limits are inclusive, so a paper exactly at the maximum or minimum is kept.
                If PaperW <= MaxWidth And PaperH <= MaxHeight And PaperW >= MinWidth And PaperH >= MinHeight Then
                    II = II + 1
                    Flage = True
                    str = PaperW & " X " & PaperH & labPrintUnit.Text & " " & modl & " " & My.Resources.模
                    ListBox1.Items.Add(str)
                    ModpW(II) = PaperW
                    ModpH(II) = PaperH
                    Modw(II) = i
                    ModH(II) = J
                    Lin2(II) = Lin1
                    Paper2(II) = Paper1

                    ' Example: Lin1=2 and Paper1=30 give a PrintSize of 1030.
                    PrintSize = Lin1 * 500 + Paper1
                    Price = 取得印工價格(PrintSize) + 取得紙張費用(PaperW, PaperH, labPrintUnit.Text, PrintSize) + modl * 100
                    ' The first candidate always sets the baseline; after that, a lower price
                    ' wins, and on an equal price the layout with fewer pieces wins.
                    If Lowprice = 0 Or Price < Lowprice Or (Price = Lowprice And modl < Totalmod) Then
                        Totalmod = modl
                        ' Setting Text selects the list item with that string, which marks the
                        ' current best in the list.
                        ListBox1.Text = str
                        Lowprice = Price
                        Best = II
                    End If
                End If
            Next
        Next

        ' If nothing fits, Best stays 0 and the labels show the zero entry, with Totalmod 0.
        labModel_W.Text = Modw(Best)
        labModel_H.Text = ModH(Best)
        labLin.Text = Lin2(Best)
        labPaper.Text = Paper2(Best)
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(Best), ModpH(Best), LabPaperWd, LabPaperHd)

        LabSuggestionMessage.Text = My.Resources.印刷紙大 & ": " & ModpW(Best) & " X " & ModpH(Best) _
                                    & " " & labPrintUnit.Text & My.Resources.模數 & ": " & Modw(Best) _
                                    & " X " & ModH(Best) & " = " & Totalmod & " " & My.Resources.模
        If Flage = False Then
            ListBox1.Items.Add(My.Resources.無符合印刷機可印尺寸)
            ListBox1.Items.Add(My.Resources.確認印刷機尺寸)
        End If
    End Sub

    Function 取得印工價格(ByVal printNumber As Double) As Double
        ' Counts below 1000 are raised to 1000; the table rate for that count is then scaled by
        ' count/1000 and by 4, so 1030 gives rate x 1.03 x 4.
        If printNumber < 1000 Then printNumber = 1000
        取得印工價格 = Val(印工TableAdapter.GetPrintNumberDoll(printNumber, printNumber).ToString()) * (printNumber / 1000) * 4
    End Function

    Private Sub 天地蓋盒frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this form shows StarUp_frm again.
        StarUp_frm.Show()
    End Sub
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Tabs 1 and 2 rerun 分析 so their figures match the current inputs; tab 2 also changes the
        ' button label to the drawing action.
        Select Case TabControl1.SelectedIndex
            Case 0
                Button1.Text = My.Resources.下一步

            Case 1
                Button1.Text = My.Resources.下一步
                分析()

            Case 2
                分析()
                Button1.Text = My.Resources.繪製稿件
        End Select
    End Sub
End Class
End Namespace

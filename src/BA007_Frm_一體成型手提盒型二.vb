' Draws a one-piece carrying box with a handle as grouped cut and fold shapes in the drawing
' document, then tiles copies of it onto one sheet. 開始繪製 drives the run. 計算A turns the millimetre
' inputs into centimetre sizes and works out the sheet size. 一體成型手提盒 builds one box from the
' shared point arrays and, through k線, adds its fold lines. 拼版 or 拼版轉向 then duplicates the group
' named Dstr_BoxGroup. The sizes 計算A stores in fields (panel sizes, row overlaps, offsets,
' TurnTo_Flage) are read by every later step, so it must run first.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Namespace DrawMarker
Public Class BA007_Frm_一體成型手提盒型二
    Inherits DrawMakerFrmBas1

    Dim Wid_size, Heig_size As Single
    ''' <summary>
    ''' Ax is filled from the Y-named values and Ay from the X-named ones, so the four side panels
    ''' run along Ax and the box height runs along Ay.
    ''' </summary>
    Dim Ax(80), Ay(80) As Single
    Dim CX(30), CY(30) As Single
    Dim Bx(30), by(30) As Single
    Dim AX1, AX2, fx2, AY1, AY2 As Single
    Dim by2, DY2 As Single
    Dim DX1, DY1 As Single
    Dim by1, bx2, cx2, cy2, dx2 As Single
    Dim CX1, CY1 As Single
    Dim fx1 As Single
    Dim hex(30), hey(30) As Single '畫手把
    Dim InsertSize, HandTonWidth As Single '轉角插入頭長度,插入頭攤開後的寬度
    Dim A_Size, Tn_Wsize As Single '插入頭長度,插入頭寬度預設
    Dim KLineX(10), KLineY(10) As Single
    Dim S_tanSize_H, S_tanSize_W As Single
    Dim movey, movex As Single
    Dim bx1, Gx1, Gy2, Gy1, Gx2 As Single
    Dim Cxa1, Cya2, Cya1, Cxa2 As Single
    Dim Axa1, AyA1 As Single
    Dim Swx As Single
    Dim Ex1, Ey1, Ex2, Ey2 As Single
    Dim Qy, Qx As Single
    Dim ArcRadiusUp As Single 'ArcRadiusUp為旋轉弧度向上
    Dim fy2 As Single
    Dim PostSideSize As Single
    Dim earsize As Single
    Dim T_SIZE, Sd_Size As Single
    Dim TonHeight As Single
    Dim J21, JL21 As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single 'x軸間距,Gap_H,y軸間距 '計算與圖部份
    Dim Gap_H As Single
    Dim AppraiseNumber As Long  '訂購數
    ''' <summary>
    ''' Set by 計算A when the tiled layout is taller than wide; 開始繪製 then tiles with 拼版轉向 instead of
    ''' 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single '單一模件寬
    Dim singModel_Hd As Single = 0 '單一模件高
    Dim UseCommon_distance, UseCommon_distance2 As Single '單一模件共用高
    Dim Paper_Gap As Single
    Dim Grip_Size As Single 'newide
    Dim Model_W As Integer, Model_H As Integer
    Dim TomSize As Single
    Dim modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim LinCount, PaperCount As Single
    Dim Lin2(230), Paper2(230) As Single

    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub
    ''' <summary>
    ''' Chooses one of four preview images from two switches: the glue side (PastLeft_Check) and the
    ''' bottom style (RadioButton5 checked or not).
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Dim temp1 As Integer
        If PastLeft_Check.Checked Then
            If RadioButton5.Checked Then
                temp1 = 0
                PictureBox1.Image = My.Resources.一體成型手提盒型二插底左糊  '左入
            Else
                temp1 = 1
                PictureBox1.Image = My.Resources.一體成型手提盒型二糊底左糊  '左入
            End If
        Else
            If RadioButton5.Checked Then
                temp1 = 2
                PictureBox1.Image = My.Resources.一體成型手提盒型二插底右糊  '右入
            Else
                temp1 = 3
                PictureBox1.Image = My.Resources.一體成型手提盒型二糊底右糊  '右入
            End If
        End If


    End Sub
    '按下”開始繪製”按鈕時會執行的程式
    Public Overrides Sub 開始繪製()
        Try

            Dim size_w, size_h As Single
            ' Depth is typed in millimetres, so 60 here is 6 cm once 計算A divides by 10; below that
            ' the run stops before the drawing document is opened.
            If Val(Me.txt_SizeDep.Text) < 60 Then
                MsgBox("寬度過小,手指無法穿過提把的孔")
                Exit Sub
            End If
            If Not OpenCorelDraw() Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), size_w, size_h, LinCount, PaperCount, True)
            SetNewPage()
            DOC1.MasterPage.SetSize(Wid_size, Heig_size)
            ' SL, SW and SH are held in centimetres, so multiplying by 10 prints millimetres in
            ' the job caption.
            Dim jobcontent1 As String = SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm" & "  " & "紙大" & ": " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text
            UsersName(0.3, -1, jobcontent1)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            一體成型手提盒()
            ' Tiling duplicates the group that 一體成型手提盒 just named Dstr_BoxGroup, so that call must
            ' come first.
            If TurnTo_Flage Then
                拼版轉向()
            Else
                拼版()
            End If
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    '
    '計算A
    '
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        S_tanSize_H = Val(TxtTonWd.Text) / 10
        S_tanSize_W = Val(TxtTonHd.Text) / 10
        ' If none of the four options is checked, A_Size keeps whatever value it had from the
        ' previous run.
        If RadioButton1.Checked Then
            A_Size = 0.1
        ElseIf RadioButton2.Checked Then
            A_Size = 0.2
        ElseIf RadioButton3.Checked Then
            A_Size = 0.3
        ElseIf RadioButton4.Checked Then
            A_Size = Val(TxtUserDefPaperDep.Text) / 10
        End If
        T_SIZE = A_Size * 2
        SH = Val(Me.txt_SizeHieght.Text) / 10
        SW = Val(Me.txt_SizeDep.Text) / 10
        SL = Val(Me.txt_SizeRL.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        Select Case bLabPrintUnit
            Case My.Resources.公分
                ' Grip_Size ends up in centimetres whatever print unit is chosen; an unmatched
                ' unit leaves the previous value in place.
                Grip_Size = Val(Me.txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = CDbl(英吋轉公分(Val(Me.txtGrip_Size.Text), 3))
            Case My.Resources.寸
                Grip_Size = CDbl(台寸轉公分(Val(Me.txtGrip_Size.Text), 3))
        End Select
        ' Assigning the Single arguments to Integer fields rounds any fractional tile count.
        Model_W = Model_W1
        Model_H = Model_H1
        Gap_W = Val(Me.txtGap_W.Text) / 10
        Gap_H = Val(Me.txtGap_H.Text) / 10
        AppraiseNumber = Val(Me.txtAppraiseNumber.Text)
        ' InsertSize is 3 cm above SL 15, 2 cm down to just over 2, and SL minus 0.2 below that.
        If SL > 15 Then
            InsertSize = 3
        ElseIf SL <= 15 And SL > 2 Then
            InsertSize = 2
        Else
            InsertSize = SL - 0.2
        End If
        ' Handle slot width: a fixed 10 cm above SL 20, a quarter of SL above 10, else a third.
        ' The default SL of 10 cm gives 3.333, and TonHeight is then 1.111.
        If SL > 20 Then
            Tn_Wsize = 10
        ElseIf SL > 10 Then
            Tn_Wsize = SL / 4
        Else
            Tn_Wsize = SL / 3
        End If
        TonHeight = Tn_Wsize / 3
        ' earsize is 0.9 of the depth, for example 7.2 for SW 8.
        earsize = SW / 2 + SW * 0.4
        ' The glue flap is 1.5 cm for depth 3 up to but not including 11, and 1 cm below 2. Every
        ' other depth, including 2 to 3 and 11 or more, gets 2 cm.
        If SW >= 3 And SW < 11 Then
            PostSideSize = 1.5
        ElseIf SW < 2 Then
            PostSideSize = 1
        Else
            PostSideSize = 2
        End If
        '1下2咬3外4內
        Dim DD2, DD4 As Single
        ' Truncated to two decimals before doubling. SW 8 gives Int(266.67)/100 = 2.66, then 5.32,
        ' which becomes TomSize.
        DD2 = Int(SW / 3 * 100) / 100 * 2 '2下轉折

        ' A quarter of the depth, capped at half the length.
        DD4 = Int(SW / 4 * 100) / 100
        If DD4 > SL / 2 Then
            DD4 = SL / 2
        End If
        J21 = Int(SW / 2 * 100) / 100
        JL21 = SW / 2 + DD4
        TomSize = DD2
        If SL > 20 Then
            Tn_Wsize = 10
        ElseIf SL > 10 Then
            Tn_Wsize = SL / 4
        Else
            Tn_Wsize = SL / 3
        End If
        ' When the length is too short for the full 10 cm opening, the width is derived from the
        ' slot width. With SL 10, SW 8 and Tn_Wsize 3.333: Sd_Size = 2.222, HandTonWidth = 10 -
        ' 1.481×2 = 7.037, capped at 10.
        If SL >= (SW + Tn_Wsize + 2) Then
            HandTonWidth = 10
        Else
            Sd_Size = ((SL - Tn_Wsize) / 2) / 3 * 2
            HandTonWidth = SL - (Sd_Size / 3 * 2) * 2
            If HandTonWidth > 10 Then
                HandTonWidth = 10
            End If
        End If
        If RadioButton5.Checked Then
            UseCommon_distance2 = (DD2 - J21)
        Else
            UseCommon_distance2 = (DD2 - J21)
        End If

        ' A_Size cancels out, leaving SW + TonHeight - earsize. The defaults give 8 + 1.111 - 7.2
        ' = 1.911. This is the overlap between a row and the 180°-turned row after it.
        UseCommon_distance = SW + (TonHeight - A_Size) - (earsize - A_Size)
        ' Two lengths plus two depths plus the glue flap: 37.5 cm for the defaults. The height
        ' adds the bottom depth, wall height, depth and tongue height, less A_Size.
        SingModel_Wd = (SL + SW) * 2 + PostSideSize '單一模件寬
        singModel_Hd = TomSize + SH + SW + TonHeight - A_Size
        Wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1) '計算出A所需的寬
        ' Joints into even rows overlap by UseCommon_distance and joints into odd rows by
        ' UseCommon_distance2. Four rows have two of the first kind and one of the second; three
        ' rows have one of each.
        If Model_H Mod 2 = 0 Then
            Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * ((Model_H - Model_H Mod 2) / 2) - UseCommon_distance2 * ((Model_H - Model_H Mod 2) / 2 - 1)
        Else
            Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * ((Model_H - Model_H Mod 2) / 2) - UseCommon_distance2 * ((Model_H - Model_H Mod 2) / 2)
        End If
        ' Width and height are swapped so the longer side is always the width; the tiling routine
        ' is chosen from this flag.
        If Heig_size > Wid_size Then
            Dim codown1 As Single
            codown1 = Heig_size
            Heig_size = Wid_size
            Wid_size = codown1
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' With the flap on the left, the first box is shifted by the flap width as well as the
        ' paper margin, so the flap stays on the page.
        If PastLeft_Check.Checked Then
            movey = -(PostSideSize + Paper_Gap)
        Else
            movey = -(Paper_Gap)
        End If

        movex = -(TomSize + Paper_Gap)
        ' Margins are added after the swap, so they apply to the final orientation: a gap on both
        ' sides of the width, and one gap plus 0.5 plus the grip allowance on the height.
        Wid_size = Wid_size + Paper_Gap * 2
        Heig_size = Heig_size + Paper_Gap + 0.5
        Heig_size = Heig_size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_size = Heig_size - 0.5
        End If

        ' Only a non-preview call reports the sheet size in the chosen print unit and computes
        ' sheet counts.
        If Not isPicture Then
            pmw = Wid_size
            pmh = Heig_size
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_size
                    pmh = Heig_size

                Case My.Resources.吋
                    pmw = CDbl(公分轉英吋(Wid_size, 3))
                    pmh = CDbl(公分轉英吋(Heig_size, 3))
                Case My.Resources.寸

                    pmw = CDbl(公分轉台寸(Wid_size, 3))
                    pmh = CDbl(公分轉台寸(Heig_size, 3))
                ' Any other unit is reported the same way as 寸.
                Case Else
                    pmw = CDbl(公分轉台寸(Wid_size, 3))
                    pmh = CDbl(公分轉台寸(Heig_size, 3))

            End Select


            Dim P As Double
            ' Sheets needed is orders divided by pieces per sheet, raised to the next whole
            ' number when any remainder is left. 1000 boxes at 6 per sheet gives 166.67, then
            ' 167.
            P = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If ((P * 10) Mod 10) <> 0 Then
                P = P - ((P * 10 Mod 10) / 10) + 1
            End If
            ' Sheets are split into full lots of 500 and a remainder. 1167 sheets gives 167 in
            ' LabPaper and 2 in labLin.
            LabPaper.Text = Int(P Mod 500)
            If P >= 500 Then
                labLin.Text = (P - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0

            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        ' Returns the number of boxes per sheet.
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Lays out a Model_W by Model_H grid. Each cell except the first is a duplicate of
    ''' Dstr_BoxGroup moved by a relative offset (X1, Y1) from the original, which stays as the
    ''' first cell.
    ''' </summary>
    Public Sub 拼版()

        Dim w, i As Integer
        Dim X1, Y1 As Single
        X1 = 0
        Y1 = 0
        For w = 1 To Model_W

            If w = 1 And i = 1 Then
                X1 = 0
            ElseIf w = 1 Then
                X1 = 0 '加入畫線距離
            Else
                X1 = X1 + SingModel_Wd + Gap_W '加入畫線距離

            End If
            Y1 = 0
            If w Mod 2 <> 0 Then
            End If
            For i = 1 To Model_H
                If i = 1 Then
                    If w > 1 Then
                        ' Copies get a column-suffixed name, so looking up the plain name
                        ' Dstr_BoxGroup keeps finding the original.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(w)
                        S1.Move(X1, Y1)
                    End If
                Else
                    If RadioButton6.Checked Then
                        If i Mod 2 = 0 Then
                            ' Each step is the box height plus the gap, less the overlap for that
                            ' joint. With the defaults, A_Size 0.1 and no gap: 39.331 - 1.911 into
                            ' row 2, then 39.331 - 1.32 into row 3.
                            Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance
                        Else
                            Y1 = Y1 + singModel_Hd + Gap_H - UseCommon_distance2
                        End If
                    Else
                        Y1 = Y1 + singModel_Hd + Gap_H - If(i Mod 2 = 0, UseCommon_distance, UseCommon_distance2)
                    End If

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & CStr(w)
                    ' Even rows are turned 180° so their ends nest into the row above, which is
                    ' what the overlaps assume.
                    If i Mod 2 <> 1 Then
                        S1.Rotate(180.0)
                    End If
                    S1.Move(X1, Y1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Used when 計算A swapped the page sides. Rows of the grid become columns along X, and the box
    ''' width steps along Y.
    ''' </summary>
    Public Sub 拼版轉向()

        Dim X1, Y1 As Single
        X1 = 0
        Y1 = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' The shift is half the height-width difference on each axis, which brings a group turned
        ' about its centre back to the starting corner.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For i = 1 To Model_H
            If i = 1 Then
                X1 = 0
            ElseIf i Mod 2 = 0 Then
                ' Same alternating overlaps as 拼版, applied along X.
                X1 = X1 + singModel_Hd - UseCommon_distance + Gap_H
            Else
                X1 = X1 + singModel_Hd + Gap_H - UseCommon_distance2
            End If
            If i = 1 Then
                Y1 = 0
            End If

            Y1 = 0
            For w = 1 To Model_W
                If i = 1 Then
                    If w <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & CStr(i)

                        Y1 = Y1 + SingModel_Wd + Gap_W
                        S1.Move(X1, Y1)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    ' Even columns are turned 180° so they nest into the previous one.
                    If i Mod 2 = 0 Then
                        S1.Rotate(180)
                    End If
                    S1.Name = "Dstr_BoxGroup" & CStr(i)

                    If w > 1 Then
                        Y1 = Y1 + SingModel_Wd + Gap_W
                    End If

                    S1.Move(X1, Y1)

                End If
            Next


        Next
    End Sub
    ''' <summary>
    ''' Builds one box. Reference values are derived from movex/movey, outline points are stored in
    ''' Ax/Ay, and cut segments are appended to crv. The cut shape, the fold shape from k線 and three
    ''' slots are then grouped as Dstr_BoxGroup.
    ''' </summary>
    Public Sub 一體成型手提盒()

        ' Subtracting the negative offsets places the box inside the paper margin and, with a left
        ' flap, beyond the flap.
        AX1 = 0 - movex '盒體寬
        AY1 = 0 - movey '盒體高
        AX2 = AX1 + SH
        AY2 = AY1 + SL
        bx1 = AX1
        by1 = AY2
        bx2 = bx1 + SH
        by2 = by1 + SW
        CX1 = bx1
        CY1 = by2
        cx2 = CX1 + SH
        cy2 = CY1 + SL
        DX1 = CX1
        DY1 = cy2
        dx2 = DX1 + SH
        DY2 = DY1 + SW '盒底寬
        fx1 = AX1 + SH
        fx2 = fx1 + SW / 2
        fy2 = Ax(1) + SL '盒底高
        Gx1 = cx2
        Gy1 = CY1
        Gx2 = cx2 + SW / 2
        Gy2 = CY1 + SL
        Cxa1 = bx2
        Cya1 = by1 + SW / 2 - 0.25
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp
        Cya2 = Cya1 + 0.5

        Ax(1) = AY1
        Ay(1) = AX1 + SH
        Ax(2) = Ax(1)
        Ay(2) = Ay(1) + SW / 2 '上蓋
        Ax(10) = Ax(1) + SL / 2 - 5
        Ay(10) = Ay(1) + SW - 0.2
        Ax(11) = Ax(10)
        Ay(11) = Ay(10) + 1
        Ax(12) = Ax(11) + 1
        Ay(12) = Ay(11) + 1
        Ax(13) = Ax(12) + 10 - 2
        Ay(13) = Ay(12)
        Ax(14) = Ax(13) + 1
        Ay(14) = Ay(13) - 1
        Ax(15) = Ax(14)
        Ay(15) = Ay(10) '把手插入
        ' Points 1, 24, 30, 45 and 52 mark the panel edges: length, depth, length, depth. Points
        ' 53 to 58 lie SH below them along the bottom.
        Ax(23) = Ax(2) + SL
        Ay(23) = Ay(2)
        Ax(24) = Ax(23)
        Ay(24) = Ay(1)
        Ax(30) = Ax(24) + SW
        Ay(30) = Ay(24)
        Ax(31) = Ax(30)
        Ay(31) = Ay(2)
        Ax(44) = Ax(31) + SL
        Ay(44) = Ay(2)
        Ax(45) = Ax(44)
        Ay(45) = Ay(30)
        Ax(52) = Ax(45) + SW
        Ay(52) = Ay(45)
        Ax(53) = Ax(52)
        Ay(53) = Ay(52) - SH '盒體
        Ax(54) = Ax(45)
        Ay(54) = Ay(45) - SH
        Ax(55) = Ax(30)
        Ay(55) = Ay(30) - SH
        Ax(56) = Ax(24)
        Ay(56) = Ay(24) - SH '中蓋
        Ax(57) = Ax(1)
        Ay(57) = Ay(1) - SH
        Ax(58) = Ax(1)
        Ay(58) = Ay(1) '開口蓋

        Ax(59) = CY1 + (SL - 10) / 2
        Ay(59) = cx2
        Ax(60) = Ax(59) + 0.5
        Ay(60) = Ay(59) + 0.5
        Ax(61) = Ax(59) + 10
        Ay(61) = Ay(60)
        Ax(62) = Ax(59) + SL / 2 + 5
        Ay(62) = Ay(59)

        ' The zero-length segment only reserves a shape; its geometry is replaced by crv at the
        ' end of this routine.
        crv = Draw.ActiveDocument.CreateCurve
        ' The side without the glue flap gets its wall edge as a cut line here. The flap side gets
        ' a fold line in k線.
        If PastRight_Check.Checked Then
            sX = Draw.ActiveLayer.CreateLineSegment(Ax(57), Ay(57), Ax(57), Ay(57)) '入口線
            LineGO1(Ax, Ay, 57, 58, 0)
        Else
            sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1)) '入口線
        End If

        LineGO1(Ax, Ay, 1, 2, 0)

        Axa1 = Ax(1)
        AyA1 = fx2 '上蓋半
        Swx = SW / 2
        一體成型手提盒上蓋型2(Ax(2), Ay(2), A_Size, 0, 1)
        ' The lid fold ends are copied right away, because the same Kline_X/Kline_Y slots are read
        ' again after Sdicdown below.
        KLineX(1) = Kline_X(1)
        KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2)
        KLineY(2) = Kline_Y(2)
        LineGO1(Ax, Ay, 23, 24, 0)
        handBoxEar(Ax(24), Ay(24), earsize, SW, A_Size)
        LineGO1(Ax, Ay, 30, 31, 0)


        Axa1 = Gy1
        AyA1 = Gx2 '上蓋半
        Swx = SW / 2
        一體成型手提盒上蓋型2(Ax(31), Ay(31), A_Size, 1, 1)
        LineGO1(Ax, Ay, 44, 45, 0)
        handBoxEar(Ax(45), Ay(45), earsize, SW, A_Size)
        If PastLeft_Check.Checked Then
            LineGO1(Ax, Ay, 52, 53, 0) '入口線
        End If


        '耳片1
        ArcRadiusUp = 1.5
        ' Half the depth divided by 6, floored at 0.5 cm, when half the depth is under 7;
        ' otherwise 1.5. SW 8 gives 0.667.
        If SW / 2 < 7 Then
            ArcRadiusUp = (SW / 2) * (1 / 6)
            If ArcRadiusUp < 0.5 Then
                ArcRadiusUp = 0.5
            End If
        End If
        Cxa1 = dx2
        Cya1 = DY1 + SW / 2 - 0.25
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp
        Cya2 = Cya1 + 0.5
        ' The glue flap sits past the last depth panel when on the right, or before the first
        ' length panel otherwise. It is drawn SH tall with 0.5 cm tapers at both ends.
        If PastRight_Check.Checked Then
            Ex1 = DY2
            Ey1 = dx2
            Ex2 = Ex1 + PostSideSize
            Ey2 = Ey1 - 0.5
        Else
            Ex1 = AY1
            Ey1 = AX2
            Ex2 = Ex1 - PostSideSize
            Ey2 = Ey1 - 0.5
        End If
        Ax(70) = Ex1
        Ay(70) = Ey1
        Ax(71) = Ex2
        Ay(71) = Ey2
        Ax(72) = Ex2
        Ay(72) = Ey2 - (SH - 1)
        Ax(73) = Ex1
        Ay(73) = DX1

        LineGO1(Ax, Ay, 70, 73, 0)
        ArcRadiusUp = 1.5
        If SW / 2 < 7 Then
            ArcRadiusUp = (SW / 2) * (1 / 6)
            If ArcRadiusUp < 0.5 Then
                ArcRadiusUp = 0.5
            End If
        End If
        ' The ear slot is T_SIZE wide and centred across the first depth panel. Coordinates are
        ' passed in swapped order to match the Ax/Ay axes.
        Cxa1 = bx2 - A_Size
        Cya1 = by1 + SW / 2 - T_SIZE / 2
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp - A_Size
        Cya2 = Cya1 + T_SIZE
        插孔(Cya1, Cxa1, A_Size * 2, Cxa2 - Cxa1, 0, "Dstr_InsterHor1")

        Cxa1 = dx2 - A_Size
        Cya1 = DY1 + SW / 2 - T_SIZE / 2
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp - A_Size
        Cya2 = Cya1 + T_SIZE
        插孔(Cya1, Cxa1, A_Size * 2, Cxa2 - Cxa1, 0, "Dstr_InsterHor2")
        Dim insertX, insertY As Single
        ' The handle slot is Tn_Wsize wide and centred on the second length panel at the top of
        ' the wall.
        insertX = Ax(30) + (SL - Tn_Wsize) / 2
        insertY = Ay(30)
        插孔(insertX, insertY, Tn_Wsize, 0.2, 1, "Dstr_InsterHor3")

        Qy = AY1
        Qx = AX1
        ' RadioButton5 picks the insert bottom. Otherwise the glued bottom is drawn, and its four
        ' fold lines are saved for k線.
        If RadioButton5.Checked Then
            Call InsertdowA(Qy, Qx, 0, SH, SW, SL, A_Size)
        Else
            Call Sdicdown(Qy, Qx, 0, SH, SW, SL, A_Size, Me)  '上蓋半

            KLineX(3) = Kline_X(1)
            KLineY(3) = Kline_Y(1)
            KLineX(4) = Kline_X(2)
            KLineY(4) = Kline_Y(2)
            KLineX(5) = Kline_X(3)
            KLineY(5) = Kline_Y(3)
            KLineX(6) = Kline_X(4)
            KLineY(6) = Kline_Y(4)
        End If


        ' The cut outline is given no fill and outline colour 0. The fold shape from k線 uses
        ' colour 1.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line" ''摺線
        k線()
        ' The five shapes are selected by name, so those names must match the ones set in this
        ' routine, k線 and 插孔.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_InsterHor1"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_InsterHor2"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_InsterHor3"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"

    End Sub

    ''' <summary>
    ''' Builds the fold lines as one curve named Dstr_Boxk_Line. It reads the Ax/Ay points and the
    ''' sizes set by 一體成型手提盒, so it must run after those are filled.
    ''' </summary>
    Public Sub k線()

        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))
        ' The lid fold on the first length panel leaves a centred HandTonWidth opening: with SL 10
        ' and 7.037, each side is 1.48 cm long.
        CX(1) = Ax(2) : CY(1) = Ay(2)
        CX(2) = CX(1) + (SL - HandTonWidth) / 2
        CY(2) = Ay(23)
        LineGO1(CX, CY, 1, 2, 1)
        CX(1) = Ax(2) + (SL - HandTonWidth) / 2 + HandTonWidth
        CY(1) = Ay(2)
        CX(2) = Ax(23)
        CY(2) = Ay(23)
        LineGO1(CX, CY, 1, 2, 1)

        CX(3) = Ax(1) : CY(3) = Ay(1)
        CX(4) = Ax(24) : CY(4) = Ay(24)
        LineGO1(CX, CY, 3, 4, 1)
        ' Ear folds are inset by A_Size from both panel edges and dropped A_Size below the top.
        CX(5) = Ax(24) + A_Size
        CY(5) = Ay(24) - A_Size
        CX(6) = Ax(30) - A_Size
        CY(6) = CY(5)
        LineGO1(CX, CY, 5, 6, 1)


        CX(7) = Ax(31) : CY(7) = Ay(31)
        CX(8) = Ax(31) + (SL - HandTonWidth) / 2
        CY(8) = Ay(44)
        LineGO1(CX, CY, 7, 8, 1)
        CX(7) = Ax(31) + (SL - HandTonWidth) / 2 + HandTonWidth
        CY(7) = Ay(31)
        CX(8) = Ax(44)
        CY(8) = Ay(44)
        LineGO1(CX, CY, 7, 8, 1)

        CX(9) = Ax(45) + A_Size
        CY(9) = Ay(45) - A_Size
        CX(10) = Ax(52) - A_Size
        CY(10) = CY(9)
        LineGO1(CX, CY, 9, 10, 1)

        ' The top fold of the second length panel leaves a gap exactly as wide as the handle slot
        ' Tn_Wsize.
        CX(19) = Ax(30)
        CY(19) = Ay(30)
        CX(20) = CX(19) + (SL - Tn_Wsize) / 2
        CY(20) = Ay(59)
        LineGO1(CX, CY, 19, 20, 1)
        CX(21) = CX(20) + Tn_Wsize
        CY(21) = Ay(45)
        CX(22) = DY1
        CY(22) = CY(21)
        LineGO1(CX, CY, 21, 22, 1)

        ' The bottom fold runs panel by panel, with A_Size breaks at the corners instead of
        ' running through them.
        CX(23) = AY1 + A_Size
        CY(23) = AX1
        CX(24) = CX(23) + SL - A_Size * 2
        CY(24) = CY(23)
        LineGO1(CX, CY, 23, 24, 1)
        CX(25) = CX(24) + A_Size
        CY(25) = CY(23)
        CX(26) = CX(25) + SW - A_Size
        CY(26) = CY(23)
        LineGO1(CX, CY, 25, 26, 1)
        CX(27) = CX(26) + A_Size
        CY(27) = CY(23)
        CX(28) = CX(27) + SL
        CY(28) = CY(23)
        LineGO1(CX, CY, 27, 28, 1)
        CX(29) = CX(28) + A_Size
        CY(29) = CY(23)
        CX(30) = CX(29) + SW - A_Size
        CY(30) = CY(23)
        LineGO1(CX, CY, 29, 30, 1)
        LineGO1(KLineX, KLineY, 1, 2, 1)
        ' The saved bottom folds are drawn only for the glued bottom.
        If RadioButton6.Checked Then
            LineGO1(KLineX, KLineY, 3, 4, 1)
            LineGO1(KLineX, KLineY, 5, 6, 1)
        End If

        ' Vertical corner folds run down the full wall height SH.
        CX(11) = Ax(24)
        CY(11) = Ay(24)
        CX(12) = Ax(56)
        CY(12) = Ay(56)
        LineGO1(CX, CY, 11, 12, 1)
        CX(13) = Ax(30)
        CY(13) = Ay(30)
        CX(14) = Ax(55)
        CY(14) = Ay(55)
        LineGO1(CX, CY, 13, 14, 1)
        CX(15) = Ax(45)
        CY(15) = Ay(45)
        CX(16) = Ax(54)
        CY(16) = Ay(54)
        LineGO1(CX, CY, 15, 16, 1)
        ' The wall edge on the glue-flap side becomes a fold here, matching the cut edge drawn on
        ' the other side.
        If PastLeft_Check.Checked Then
            CX(17) = Ax(1)
            CY(17) = Ay(1)
            CX(18) = Ax(57)
            CY(18) = Ay(57)
            LineGO1(CX, CY, 17, 18, 1)
        Else
            CX(17) = Ax(52)
            CY(17) = Ay(52)
            CX(18) = Ax(53)
            CY(18) = Ay(53)
            LineGO1(CX, CY, 17, 18, 1)

        End If

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line" ''摺線
        SetOutLineColor(1, sX)
    End Sub

    Private Sub BA007_Frm一體成型手提盒型二_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.GroupBoxEarStyle.Visible = False

        ' Defaults are in millimetres: length 100, depth 80, height 250.
        Me.txt_SizeRL.Text = 100
        Me.txt_SizeDep.Text = 80
        Me.txt_SizeHieght.Text = 250

        ' The variant from SoftTitle fixes which bottom style is checked and hides the other
        ' option.
        Select Case SoftTitle
            Case My.Resources.手提盒一體成型II插底型
                RadioButton5.Checked = True
                RadioButton5.Visible = True
                RadioButton6.Visible = False
            Case My.Resources.手提盒一體成型II糊底型
                RadioButton6.Checked = True
                RadioButton5.Visible = False
                RadioButton6.Visible = True
        End Select

        '根據軟體版本 顯示不同道具
        Select Case SoftFunction
            Case 4

            Case 3

                RadioButton6.Visible = False
            Case 2

                RadioButton6.Visible = False
            Case 1

            ' Value 0 shows an expiry message and ends the application.
            Case 0
                MsgBox("體驗版到期")
                End
        End Select
        InitFlage = True
        分析()
    End Sub

End Class
End Namespace

' Draws the die line for a one-piece carry box with a handle, with a tuck or glued bottom, and
' repeats it across a sheet. Sizes come from the form's text boxes in millimetres and are turned
' into centimetres. 開始繪製 checks the input and opens the drawing. It then runs 計算A, which fills the
' shared fields: box sizes, offsets, unit size and sheet size. Next it sizes the page and calls
' 一體成型手提盒, which builds the cut outline and calls k線 for the creases. The pieces are grouped as
' "Dstr_BoxGroup", and 拼版 or 拼版轉向 duplicates that group. Every coordinate depends on the fields
' 計算A sets, so 計算A must run before any drawing.
Namespace DrawMarker
Public Class BA006_Frm_一體成型手提盒型一

    ''' <summary>
    ''' Outline points. Ax takes values from the fields named "y" and Ay from those named "x". Ax
    ''' therefore runs along the four wall panels (long, short, long, short) and Ay runs across the
    ''' box height and flaps. Only the indices that are assigned below hold meaningful points.
    ''' </summary>
    Private Ax(70) As Single
    Private Ay(70) As Single
    ''' <summary>
    ''' Working endpoints for the crease lines in k線. They are filled and drawn in consecutive
    ''' pairs.
    ''' </summary>
    Private CX(30) As Single
    Private CY(30) As Single
    ''' <summary>
    ''' Panel corner fields. 一體成型手提盒 chains them from AX1/AY1, so each panel starts where the
    ''' previous one ends.
    ''' </summary>
    Private A_Size, AY1, AX1, DY1, AY2, by2, DY2, AX2, fx2, InsertSize, fy2, fx1 As Single
    Private CX1, CY1 As Single
    ''' <summary>
    ''' The four corners of the glue flap, drawn as one path.
    ''' </summary>
    Private hex(40), hey(40) As Single
    ''' <summary>
    ''' Sheet size in cm set by 計算A, including margins. After the swap in 計算A, wid_size is never
    ''' smaller than the unit-based height.
    ''' </summary>
    Private wid_size, heig_size As Single
    Private bx1, by1, bx2, fy1, earsize, cx2, cy2, DX1, dx2 As Single
    ''' <summary>
    ''' Holds saved copies of Kline_X/Kline_Y. Each helper call refills those shared arrays, so the
    ''' creases must be copied out before the next helper runs. Slots 1–2 come from the first handle
    ''' top, 4–7 from the tongue and 8–11 from the glued bottom.
    ''' </summary>
    Private KLineX(20), KLineY(20) As Single
    ''' <summary>
    ''' Origin offsets from 計算A. Both are zero or negative, so the drawing starts inside the paper
    ''' margin.
    ''' </summary>
    Private movey, movex As Single
    Private Gx1, Gy2, Gy1, Gx2 As Single
    Private Cxa1, Cya2, Cya1, Cxa2 As Single
    Private Axa1, AyA1, Swx As Single
    Private EARX, EArs, Eary, Ewds As Single
    Private Ex1, Ey1, Ex2, Ey2, Qy, Qx, ArcRadiusUp As Single
    ''' <summary>
    ''' Tongue sizes in cm. S_tanSize_H is read from TxtTonWd and S_tanSize_W from TxtTonHd.
    ''' </summary>
    Private PostSideSize, T_SIZE, S_tanSize_H, S_tanSize_W, TonMoveSize, Gap_W, Gap_H As Single
    Private AppraiseNumber As Long
    ''' <summary>
    ''' Set by 計算A when the unit-based sheet is taller than it is wide. 開始繪製 then uses the rotated
    ''' layout in 拼版轉向.
    ''' </summary>
    Private TurnTo_Flage As Boolean

    ''' <summary>
    ''' Size of one unit in cm. Both 拼版 routines use these values as their step distances.
    ''' </summary>
    Private SingModel_Wd As Single
    Private singModel_Hd As Single = 0
    ''' <summary>
    ''' UseCommon_distance is how far each pair of rows overlaps when every second row is turned
    ''' 180°.
    ''' </summary>
    Private UseCommon_distance, UseCommon_distance2, Paper_Gap, Grip_Size As Single
    Private Model_W, Model_H As Integer
    Private TomSize As Single ' 2005/06/08

    '=======================2005.05.19
    Private modl As Integer
    Private ModpW(230), ModpH(230) As Single
    Private Modw(230), ModH(230) As Integer
    Private Totalmod As Integer = 0
    Private TotalAre As Double = 0
    Private Lin1, Paper1 As Single
    Private Lin2(230), Paper2(230) As Single
    '=======================2005.05.19

    Private Sub BA006_Frm_一體成型手提盒型一_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These defaults (250 × 80 × 180 mm) pass the 200 mm length and 60 mm depth checks in
        ' 開始繪製.
        Me.Text = SoftTitle
        GroupBoxEarStyle.Visible = False
        '----
        txt_SizeRL.Text = 250
        txt_SizeDep.Text = 80
        txt_SizeHieght.Text = 180

        ' The window title decides the bottom type. RadioButton5 is the tuck bottom and
        ' RadioButton6 the glued bottom, and only the matching option stays visible.
        Select Case SoftTitle
            Case My.Resources.手提盒一體成型插底型
                RadioButton5.Checked = True
                RadioButton5.Visible = True
                RadioButton6.Visible = False
            Case My.Resources.手提盒一體成型糊底型
                RadioButton6.Checked = True
                RadioButton5.Visible = False
                RadioButton6.Visible = True
        End Select

        ' With SoftFunction 0 the program shows a message and ends at once. Levels 2 and 3 hide
        ' the glued-bottom option.
        Select Case SoftFunction
            Case 0
                MsgBox("體驗版到期")
                End
            Case 1
            Case 2
                RadioButton6.Visible = False
            Case 3
                RadioButton6.Visible = False
            Case 4
        End Select

        ' 計算A returns without doing anything until InitFlage is True, so this flag must be set
        ' before the calculation runs.
        InitFlage = True
        分析()
    End Sub

    ''' <summary>
    ''' Chooses one of four preview images from two choices: which side gets the glue flap and which
    ''' bottom type is selected.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Dim stype As Integer
        With Me.PictureBox1
            Select Case PastLeft_Check.Checked
                Case True
                    If RadioButton5.Checked Then '插底盒
                        stype = 0
                        .Image = My.Resources.pic_一體成型手提盒型一左糊插抵1
                    Else '糊底盒
                        stype = 1
                        .Image = My.Resources.pic_一體成型手提盒型一左糊糊底1
                    End If

                Case False
                    If RadioButton5.Checked Then '插底盒
                        stype = 2
                        .Image = My.Resources.pic_一體成型手提盒型一右糊插底1
                    Else '糊底盒
                        stype = 3
                        .Image = My.Resources.pic_一體成型手提盒型一右糊糊底1
                    End If
            End Select
        End With
    End Sub
    Public Overrides Sub 開始繪製()
        Try
            Dim pw, ph As Single
            ph = 0 : pw = 0
            ' Val reads the millimetre text. A depth of 60 mm becomes SW = 6 cm and a length of
            ' 200 mm becomes SL = 20 cm after 計算A.
            If Val(txt_SizeDep.Text) < 60 Then
                MsgBox("寬度過小,手指無法穿過提把的孔")
                Exit Sub
            End If
            If Val(txt_SizeRL.Text) < 200 Then
                MsgBox(" 手提盒長度不可小於20cm ..")
                Exit Sub
            End If

            ' Everything after this point draws into the open document, so the method stops if the
            ' document cannot be opened.
            If OpenCorelDraw() = False Then Exit Sub

            Me.WindowState = FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), ph, pw, Lin1, Paper1, True)
            ' 計算A was called with isPicture True, so it set only the shared geometry fields and
            ' left ph, pw, Lin1 and Paper1 unchanged. The page is then sized from
            ' wid_size/heig_size, which are already in cm with margins.
            Call SetNewPage()
            DOC1.MasterPage.SetSize(wid_size, heig_size)
            ' Multiplies SL/SW/SH by 10 to turn them back into millimetres for the label.
            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)

            一體成型手提盒()
            ' The rotated layout is used only when 計算A had to swap the sheet sides.
            If TurnTo_Flage = True Then 拼版轉向() Else 拼版()
            Call 全螢幕預覽()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Sub 一體成型手提盒()
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

        '=========================================================================
        AX1 = -movex
        ' AX1 = TomSize + Paper_Gap and AY1 = Paper_Gap, plus PostSideSize when the flap is glued
        ' on the left. This leaves room for the bottom flaps below the box and for a left glue
        ' flap.
        AY1 = -movey
        AX2 = AX1 + SH
        AY2 = AY1 + SL

        '==========================================================
        ' 10/10/2004  放 increase DStar 
        bx1 = AX1
        by1 = AY2
        bx2 = bx1 + SH
        by2 = by1 + SW
        '==== 盒底  =============================
        CX1 = bx1
        CY1 = by2
        cx2 = CX1 + SH
        cy2 = CY1 + SL
        '=======================================
        DX1 = CX1
        DY1 = cy2
        dx2 = DX1 + SH
        DY2 = DY1 + SW
        '==== 盒蓋  =============================
        fx1 = AX1 + SH
        fy1 = AY1
        fx2 = fx1 + SW / 2
        fy2 = fy1 + SL
        '=======================================
        Gx1 = cx2
        Gy1 = CY1
        Gx2 = cx2 + SW / 2
        Gy2 = CY1 + SL

        '============插入卡（右糊右插式)==
        Cxa1 = bx2
        Cya1 = (by1 + SW / 2 - 0.25) '圓孔中心線
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp '圓孔深
        Cya2 = (Cya1 + 0.5)
        '================================
        ' 10/10/2004  end
        '=============a1 棚子線===================================================================
        Ax(1) = fy1
        ' Panel edges along X. Using SL = 25 and SW = 8, Ax(23), Ax(30), Ax(44) and Ax(52) lie 25,
        ' 33, 58 and 66 past Ax(1).
        Ay(1) = fx1

        Ax(2) = Ax(1)
        Ay(2) = Ay(1) + SW / 2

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
        Ay(15) = Ay(10)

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
        Ay(53) = Ay(52) - SH
        Ax(54) = Ax(45)
        Ay(54) = Ay(45) - SH
        Ax(55) = Ax(30)
        Ay(55) = Ay(30) - SH
        Ax(56) = Ax(24)
        Ay(56) = Ay(24) - SH
        Ax(57) = Ax(1)
        Ay(57) = Ay(1) - SH
        Ax(58) = Ax(1)
        Ay(58) = Ay(1)
        ' Point 59 starts a span 10 wide centred on the second long panel's top fold, since CY1
        ' equals Ax(30). k線 leaves that span uncreased, and it is centred where 提把舌扣 puts the
        ' tongue.
        Ax(59) = CY1 + (SL - 10) / 2
        Ay(59) = cx2
        Ax(60) = Ax(59) + 0.5
        Ay(60) = Ay(59) + 0.5
        Ax(61) = Ax(59) + 10
        Ay(61) = Ay(60)
        Ax(62) = Ax(59) + SL / 2 + 5
        Ay(62) = Ay(59)

        '=========建立線段===============================================
        crv = Draw.ActiveDocument.CreateCurve
        ' sX starts as a zero-length segment. It is the shape that receives the finished outline
        ' curve at 351.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        ' The left wall edge is cut only when the glue flap is on the right. Otherwise k線 creases
        ' it as the flap fold.
        If PastRight_Check.Checked Then '右糊前面要用牛皮，右糊後面用第二頁
            LineGO1(Ax, Ay, 57, 58, 0)
        End If
        LineGO1(Ax, Ay, 1, 2, 0)

        '==== 建立棚子的 切邊
        Axa1 = fy1 : AyA1 = fx2
        ' Draws the first handle top on the first long panel, half the depth tall. Its crease ends
        ' are saved into KLineX 1–2 straight after the call.
        Swx = SW / 2
        Call handBoxupr(Axa1, AyA1, 1, Swx, 0, S_tanSize_W, 0)

        ' The shapes are renamed so that the lookup by the same name at 273 finds the later shape.
        ' The renaming also lets the group at 361 pick each shape by a distinct name.
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("HandInsterHoleB")
        S1.Name = "HandInsterHoleB1"
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("HandInsterHoleC")
        S1.Name = "HandInsterHoleC1"

        KLineX(1) = Kline_X(1) : KLineY(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2) : KLineY(2) = Kline_Y(2)
        LineGO1(Ax, Ay, 23, 24, 0)

        ' Ｙ１座标　　X1 座标  EAR 寬度 （=box寬/2） EAR 長度    EAR角度
        EARX = by1 : Eary = bx2
        EArs = earsize : Ewds = SW

        handBoxEar(EARX, Eary, EArs, Ewds, A_Size)
        LineGO1(Ax, Ay, 30, 31, 0)


        ' The second handle top sits on the second long panel, starting at Gy1, which equals
        ' Ax(30).
        Axa1 = Gy1 : AyA1 = Gx2
        Swx = SW / 2
        Call handBoxupr(Axa1, AyA1, 1, Swx, 1, S_tanSize_W, 0)
        LineGO1(Ax, Ay, 44, 45, 0)

        If PastLeft_Check.Checked Then
            LineGO1(Ax, Ay, 52, 53, 0)
        End If

        ' Ｙ１座标　　X1 座标  EAR 寬度 （=box寬/2） EAR 長度    EAR角度
        EARX = DY1 : Eary = dx2
        EArs = earsize : Ewds = SW
        handBoxEar(EARX, Eary, EArs, Ewds, A_Size)

        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("HandInsterHoleC")
        S1.Name = "HandInsterHoleD1"

        ' Uses a radius of 1.5 unless half the depth is under 7. In that case the radius is SW/12
        ' with a floor of 0.5: SW = 8 gives 0.667 and SW = 5 gives 0.5.
        ArcRadiusUp = 1.5
        If ((SW / 2) < 7) Then
            ArcRadiusUp = (SW / 2) * 0.16666666666666666
            If ArcRadiusUp < 0.5 Then ArcRadiusUp = 0.5
        End If
        '================================================================

        '  *********************************************
        Cxa1 = dx2
        Cya1 = (DY1 + SW / 2 - 0.25) '圓孔中心線
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp '圓孔深
        Cya2 = (Cya1 + 0.5)

        '================================================================
        If PastRight_Check.Checked Then
            ' The glue flap extends outward from the right edge (DY2, equal to Ax(52)) or the left
            ' edge (AY1). On the left it goes in the negative direction, which is why movey
            ' includes PostSideSize.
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

        ' The flap is tapered: its outer edge starts 0.5 below the top fold and ends 0.5 above the
        ' bottom fold AX1. Hence the height term SH − 1.
        hex(1) = Ex1 : hey(1) = Ey1
        hex(2) = Ex2 : hey(2) = Ey2
        hex(3) = Ex2 : hey(3) = Ey2 - (SH - 1)
        hex(4) = Ex1 : hey(4) = DX1
        LineGO1(hex, hey, 1, 4, 0)
        '*********************************************************


        ArcRadiusUp = 1.5
        If ((SW / 2) < 7) Then
            ArcRadiusUp = (SW / 2) * 0.16666666666666666
            If ArcRadiusUp < 0.5 Then ArcRadiusUp = 0.5
        End If
        '*************************
        Cxa1 = bx2 - A_Size
        ' The tuck slot is 2 × A_Size wide and centred across the short panel, starting A_Size
        ' below its top fold. For A_Size = 0.2 and SW = 8, it spans by1+3.8 to by1+4.2 and is
        ' 4.667 deep.
        Cya1 = (by1 + SW / 2 - T_SIZE / 2) '圓孔中心線
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp '圓孔深
        Cya2 = (Cya1 + T_SIZE)
        S1 = 插孔(Cya1, Cxa1, Cya2 - Cya1, Cxa2 - Cxa1, 1, "InsterHole")
        S1.Name = "InsterHole1"
        Cxa1 = dx2 - A_Size
        Cya1 = (DY1 + SW / 2 - T_SIZE / 2) '圓孔中心線
        Cxa2 = Cxa1 + SW / 2 + ArcRadiusUp '圓孔深
        Cya2 = (Cya1 + T_SIZE)
        S1 = 插孔(Cya1, Cxa1, Cya2 - Cya1, Cxa2 - Cxa1, 1, "InsterHole")
        S1.Name = "InsterHole2"

        Dim t_x, t_y As Single
        ' The tongue is centred on the second long panel's top fold. This is the same centre as
        ' the 10-wide crease gap.
        t_x = Ax(30) + SL / 2
        t_y = Ay(30)
        提把舌扣(t_x, t_y, S_tanSize_W, S_tanSize_H, 10, 2, A_Size)

        ' Saves the tongue creases before the bottom helpers overwrite Kline_X/Kline_Y.
        KLineX(4) = Kline_X(1) : KLineY(4) = Kline_Y(1)
        KLineX(5) = Kline_X(2) : KLineY(5) = Kline_Y(2)
        KLineX(6) = Kline_X(3) : KLineY(6) = Kline_Y(3)
        KLineX(7) = Kline_X(4) : KLineY(7) = Kline_Y(4)


        ' Only the glued bottom leaves creases to keep. k線 draws slots 8–11 only when RadioButton6
        ' is checked.
        Qy = AY1 : Qx = AX1
        If RadioButton5.Checked Then ' 插底盒
            InsertdowA(Qy, Qx, 0, SH, SW, SL, A_Size)
        Else
            Sdicdown(Qy, Qx, 0, SH, SW, SL, A_Size, Me)
            KLineX(8) = Kline_X(1) : KLineY(8) = Kline_Y(1)
            KLineX(9) = Kline_X(2) : KLineY(9) = Kline_Y(2)
            KLineX(10) = Kline_X(3) : KLineY(10) = Kline_Y(3)
            KLineX(11) = Kline_X(4) : KLineY(11) = Kline_Y(4)
        End If

        ' The assembled outline replaces sX's curve. Colour 0 marks it as the cut line, while k線
        ' uses colour 1 for creases.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()

        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"

        '----30/8/2006''''''''''''''''''''
        k線()
        '--23/11/2006--
        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            ' These seven names must match those given above. The grouped result "Dstr_BoxGroup"
            ' is the shape both layout routines duplicate.
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                                                .SelectableShapes("Dstr_BoxTM_Line"), _
                                                .SelectableShapes("InsterHole1"), _
                                                .SelectableShapes("InsterHole2"), _
                                                .SelectableShapes("HandInsterHoleB1"), _
                                                .SelectableShapes("HandInsterHoleC1"), _
                                                .SelectableShapes("HandInsterHoleD1"))
        End With

        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        '-------------------------------------------------------------
        With Draw.ActivePage
            .Layers(My.Resources.尺寸台紙).Activate()
        End With
        '-------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Columns step by SingModel_Wd + Gap_W. Rows step by singModel_Hd + Gap_H, less
    ''' UseCommon_distance before each even row. Each copy is duplicated from the unmoved original,
    ''' so the movewx/movewy totals are absolute offsets. Example: for Hd 33.8 and gap 0, rows 2 and
    ''' 3 sit at 32 and 65.8.
    ''' </summary>
    Sub 拼版()
        Dim j, i As Integer
        Dim movewx, movewy As Single

        movewx = 0
        movewy = 0
        For i = 1 To Model_W
            If i = 1 And j = 1 Then
                movewx = 0
            ElseIf i = 1 Then
                movewx = 0
            Else
                movewx = movewx + SingModel_Wd + Gap_W '	
            End If

            movewy = 0
            If i Mod 2 <> 0 Then


            End If
            For j = 1 To Model_H
                If j = 1 Then

                    If i > 1 Then '高度只算一個 ,所以不用拼
                        ' Row 1 of column 1 is the original group itself, so only the later
                        ' columns need a copy here.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & i
                        S1.Move(movewx, movewy)
                    End If

                Else '高度
                    If j Mod 2 = 1 Then
                        movewy = movewy + singModel_Hd + Gap_H - UseCommon_distance2
                    Else
                        movewy = movewy + singModel_Hd + Gap_H - UseCommon_distance
                    End If

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    S1.Name = "Dstr_BoxGroup" & i
                    If j Mod 2 <> 1 Then
                        ' Turning every even row 180° lets its top face the row before it, which
                        ' is what makes the 1.8 overlap possible.
                        S1.Rotate(180.0) '偶數轉 180度
                    End If


                    S1.Move(movewx, movewy)

                End If
            Next
        Next
    End Sub
    Sub 拼版轉向()
        Dim j, i As Integer
        Dim movewx, movewy As Single


        movewx = 0
        movewy = 0
        ' A centre rotation of a SingModel_Wd × singModel_Hd group moves its corner by half the
        ' size difference. This move puts the corner back at the origin.
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)

        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)


        For j = 1 To Model_H

            If j = 1 Then
                movewx = 0
            ElseIf j Mod 2 = 0 Then

                ' Here rows run along X: each even column's step is shortened by
                ' UseCommon_distance, and Gap_H is used as the X gap.
                movewx = movewx + singModel_Hd - UseCommon_distance + Gap_H '計算边距 	
            Else
                movewx = movewx + singModel_Hd + Gap_H '	
            End If

            '==========================================================================
            If j = 1 Then
                movewy = 0
            End If

            movewy = 0

            For i = 1 To Model_W

                If j = 1 Then
                    If i <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & j
                        ' Along Y, each unit after the first moves by SingModel_Wd + Gap_W.
                        movewy = movewy + SingModel_Wd + Gap_W
                        S1.Move(movewx, movewy)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    If j Mod 2 = 0 Then
                        S1.Rotate(180) '偶數轉 180度
                    End If

                    S1.Name = "Dstr_BoxGroup" & j
                    If i > 1 Then  '排列，寬度方向的間距
                        movewy = movewy + SingModel_Wd + Gap_W 	'
                    End If

                    S1.Move(movewx, movewy)
                End If
            Next
        Next
    End Sub


    '=======================================================================================
    Sub k線()
        ' A fresh curve keeps the creases as a separate shape from the cut outline.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))

        ' Draws a crease halfway up the lid (Ay(1) + SW/2) across the first long panel, and the
        ' top fold under it.
        CX(1) = Ax(2) : CY(1) = Ay(2)
        CX(2) = Ax(23) : CY(2) = Ay(23)
        LineGO1(CX, CY, 1, 2, 1)

        CX(3) = Ax(1) : CY(3) = Ay(1)
        CX(4) = Ax(24) : CY(4) = Ay(24)
        LineGO1(CX, CY, 3, 4, 1)

        ' The short-panel top folds are pulled in by A_Size at both ends and dropped by A_Size,
        ' matching the slot offset used for the tuck holes.
        CX(5) = Ax(24) + A_Size : CY(5) = Ay(24) - A_Size
        CX(6) = Ax(30) - A_Size : CY(6) = CY(5)
        LineGO1(CX, CY, 5, 6, 1)

        CX(7) = Ax(31) : CY(7) = Ay(31)
        CX(8) = Ax(44) : CY(8) = Ay(44)
        LineGO1(CX, CY, 7, 8, 1)


        CX(9) = Ax(45) + A_Size : CY(9) = Ay(45) - A_Size
        CX(10) = Ax(52) - A_Size : CY(10) = CY(9)
        LineGO1(CX, CY, 9, 10, 1)

        ''''''''''''19/1/2005
        CX(19) = Ax(30) : CY(19) = Ay(30)
        ' The second long panel's top fold is creased in two pieces, skipping the 10-wide tongue
        ' span.
        CX(20) = Ax(59) : CY(20) = Ay(59)
        LineGO1(CX, CY, 19, 20, 1)
        ''''''''''''


        CX(21) = CX(20) + 10 : CY(21) = Ay(45)
        CX(22) = DY1 : CY(22) = CY(21)
        LineGO1(CX, CY, 21, 22, 1)

        CX(23) = AY1 + A_Size : CY(23) = AX1
        ' Bottom fold at AX1, drawn as four segments with A_Size gaps. Taking Ax(1) as 0 with A =
        ' 0.2, SL = 25 and SW = 8, the segments run 0.2–24.8, 25–32.8, 33–58 and 58.2–66.
        CX(24) = CX(23) + SL - A_Size * 2 : CY(24) = CY(23)
        LineGO1(CX, CY, 23, 24, 1)
        CX(25) = CX(24) + A_Size : CY(25) = CY(23)
        CX(26) = CX(25) + SW - A_Size : CY(26) = CY(23)
        LineGO1(CX, CY, 25, 26, 1)

        CX(27) = CX(26) + A_Size : CY(27) = CY(23)
        CX(28) = CX(27) + SL : CY(28) = CY(23)
        LineGO1(CX, CY, 27, 28, 1)

        CX(29) = CX(28) + A_Size : CY(29) = CY(23)
        CX(30) = CX(29) + SW - A_Size : CY(30) = CY(23)
        LineGO1(CX, CY, 29, 30, 1)

        '-------------


        CX(11) = Ax(24) : CY(11) = Ay(24)
        ' Draws the vertical corner folds at Ax(24), Ax(30) and Ax(45), each SH long.
        CX(12) = Ax(56) : CY(12) = Ay(56)
        LineGO1(CX, CY, 11, 12, 1)
        CX(13) = Ax(30) : CY(13) = Ay(30)
        CX(14) = Ax(55) : CY(14) = Ay(55)
        LineGO1(CX, CY, 13, 14, 1)
        CX(15) = Ax(45) : CY(15) = Ay(45)
        CX(16) = Ax(54) : CY(16) = Ay(54)
        LineGO1(CX, CY, 15, 16, 1)

        'grip k 線
        LineGO1(KLineX, KLineY, 1, 2, 1)
        ' Tongue creases, from the slots saved at 334.
        LineGO1(KLineX, KLineY, 4, 5, 1)
        LineGO1(KLineX, KLineY, 6, 7, 1)

        If RadioButton6.Checked Then
            LineGO1(KLineX, KLineY, 8, 9, 1)
            LineGO1(KLineX, KLineY, 10, 11, 1)
        End If


        ' The wall edge next to the glue flap is creased. The opposite edge was already cut at 232
        ' or 265.
        If PastLeft_Check.Checked Then
            CX(17) = Ax(1) : CY(17) = Ay(1)
            CX(18) = Ax(57) : CY(18) = Ay(57)
            LineGO1(CX, CY, 17, 18, 1)
        Else
            CX(17) = Ax(52) : CY(17) = Ay(52)
            CX(18) = Ax(53) : CY(18) = Ay(53)
            LineGO1(CX, CY, 17, 18, 1)
        End If

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True

        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"

    End Sub

    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        ' 計算長度 / 寬度 / 高度 / 邊距
        Dim AppraiseNum As Double

        ' When InitFlage is False the function returns 0 and leaves every field unchanged.
        If InitFlage = False Then Exit Function

        Dim t1, t2, t3, t4 As Single
        S_tanSize_H = Val(TxtTonWd.Text) / 10
        S_tanSize_W = Val(TxtTonHd.Text) / 10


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

        '===============================================================
        ' 10/10/2004 新增
        SL = (Val(txt_SizeRL.Text)) / 10
        SW = (Val(txt_SizeDep.Text)) / 10
        SH = (Val(txt_SizeHieght.Text)) / 10
        '規格
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' Grip_Size is converted from the print unit without the divide by 10. An unknown unit
        ' keeps its previous value.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
            Case Else
        End Select

        Model_W = Model_W1
        Model_H = Model_H1
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)

        If SL > 15 Then
            InsertSize = 3
        ElseIf SL <= 15 And SL > 2 Then
            InsertSize = 2
        Else
            InsertSize = SL - 0.2
        End If
        ' earsize is 0.9 × SW, for example 7.2 when SW = 8.
        earsize = SW / 2 + (SW * 0.4)

        ' PostSideSize is 1.5 for 3 ≤ SW < 11 and 1 below 2. It is 2 otherwise (2 ≤ SW < 3 or SW ≥
        ' 11). SW = 8 gives 1.5.
        If SW >= 3 And SW < 11 Then
            PostSideSize = 1.5
        ElseIf (SW < 2) Then
            PostSideSize = 1
        Else '
            PostSideSize = 2
        End If
        ' t1 truncates SW/3 to two decimals and then doubles it. A tuck bottom takes the larger of
        ' t1 and SW/2 + t2. For SW = 8 and SL = 25: t1 = 5.32 and t4 = 6, so TomSize is 6 for a
        ' tuck bottom and 5.32 for a glued one.
        t1 = Int((SW / 3) * 100) / 100 * 2
        t2 = Int((SW / 4) * 100) / 100
        If t2 > (SL / 2) Then t2 = SL / 2
        t3 = Int((SW / 2) * 100) / 100
        t4 = (SW / 2 + t2)
        If RadioButton5.Checked Then '2005/07/11
            If t1 > t4 Then
                TomSize = t1
            Else
                TomSize = t4
            End If
        Else
            TomSize = t1
        End If


        UseCommon_distance = 1.8
        If RadioButton5.Checked Then
            UseCommon_distance2 = 0
        Else
            UseCommon_distance2 = 0
        End If

        '-------------------------------------
        SingModel_Wd = (SL + SW) * 2 + PostSideSize '10/10/2004 modify 
        ' With 250 × 80 × 180 mm and a tuck bottom, one unit is 67.5 wide and 33.8 tall. Every
        ' second row saves UseCommon_distance, so 2 × 3 units with no gaps give 135 by 99.6.
        singModel_Hd = TomSize + SH + SW + 2 - 0.2
        wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - (UseCommon_distance * ((Model_H - Model_H Mod 2) / 2)) 'modif 2005/06/08


        '把大的值給寬度wid_size,小的值給高度heig_size, heig_size ' 2005/07/08
        Dim tw As Single
        ' The longer side always becomes the width. The flag tells 開始繪製 to rotate the layout to
        ' match.
        If heig_size > wid_size Then
            tw = heig_size
            heig_size = wid_size
            wid_size = tw
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        '對換計算 - End

        If PastLeft_Check.Checked Then

            ' These offsets become the origin shift: AY1 = −movey and AX1 = −movex.
            movey = -PostSideSize - Paper_Gap '10/10/2004  modify

        Else
            movey = -Paper_Gap '10/10/2004  modify
        End If
        movex = -(TomSize + Paper_Gap) '10/10/2004  modify
        ' Margins are added after the swap, so they follow the final orientation. The width gets
        ' Paper_Gap on both sides. The height gets Paper_Gap plus 0.5 and Grip_Size, less 0.5 when
        ' ChkTonToGrp is checked.
        wid_size = wid_size + Paper_Gap * 2
        heig_size = heig_size + Paper_Gap + 0.5
        heig_size = heig_size + Grip_Size
        If ChkTonToGrp.Checked Then heig_size = heig_size - 0.5
        '!!卫生纸糊底去掉0.5底部圆孔处的布局
        If Not isPicture Then
            ' Only outside preview mode are the caller's size and paper-count values written. Any
            ' unit other than cm or inch is reported in 台寸.
            pmw = wid_size
            pmh = heig_size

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
            '==============================
            AppraiseNum = Math.Ceiling((AppraiseNumber / (Model_W * Model_H)))
            ' The sheet count is the order quantity divided by the units per sheet, rounded up. It
            ' is split into whole lots of 500 (labLin) and the rest (LabPaper). For example, 3,600
            ' boxes at 6 per sheet gives 600 sheets, so labLin is 1 and LabPaper is 100.
            If ((AppraiseNum * 10) Mod 10 = 0) = False Then
                AppraiseNum = AppraiseNum - ((AppraiseNum * 10) Mod 10) / 10 + 1
            End If
            LabPaper.Text = Int(AppraiseNum Mod 500)
            If AppraiseNum >= 500 Then
                labLin.Text = ((AppraiseNum - Val(LabPaper.Text)) / 500)
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If


        ' Returns the number of units per sheet, which is also the divisor used above.
        Return Model_W * Model_H


    End Function

End Class
End Namespace

' Draws a box die line with four raised lock tabs for one of three bottom styles, tiles copies of
' it over a sheet, and estimates the sheet size and sheet count. 計算A turns the form inputs into
' the shared geometry fields: H1 to H7, TomSize, InsertSize, the single-box footprint, the sheet
' size and TurnTo_Flage. The inputs are millimetres, divided by 10 into centimetres. Every drawing
' routine reads those fields, so 計算A must run first. 心鎖盒 fills the point table AX/AY and draws the
' cut outline into the shared curve crv through 心鎖 and the bottom-style helpers; K線 adds the
' creases, and both are grouped as Dstr_BoxGroup. 拼版 or 拼版轉向, chosen by TurnTo_Flage, then
' duplicates that group over Model_W by Model_H positions.
Namespace DrawMarker
Public Class BA021_Frm_心型鎖盒

#Region "Dim變數"
#Region "Dim DrawMaker 1.0變數"
    ''' <summary>
    ''' Point table for the box outline, filled by 心鎖盒 in centimetres with indices 0 to 35. K線 reads
    ''' the same entries, so 心鎖盒 must fill them first.
    ''' </summary>
    Dim AX(50) As Single
    Dim AY(50) As Single
    Dim InsertSize As Single  '設定糊邊大小
    Dim earsize As Single
    Dim PLY As Single
    Dim H1, H2, H3, H4, H5, H6, H7 As Single
    ''' <summary>
    ''' Crease endpoints passed to LineGO1 in pairs or runs. Slots 30 to 38 are filled by the
    ''' bottom-style branch of 心鎖盒 and read later by K線.
    ''' </summary>
    Dim KLineX(40), KLineY(40) As Single
    Dim TonMoveSize As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
#End Region

#Region "Dim DrawMarker 2.0變數"
    ''' <summary>
    ''' Set by 計算A when the layout is taller than wide. 繪製盒型 then tiles with 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single = 0
    ''' <summary>
    ''' Set to H3 in 計算A. It is subtracted from a row step wherever two rows overlap.
    ''' </summary>
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W, Model_H As Integer
    Dim TomSize As Single '兜舌的大小
    Dim MoveX As Single  '設定第一刀摸元件的高度
    Dim MoveY As Single  '設定第一刀摸元件的寬度
    Dim SideSize As Single = 1.5 '設定插底或是蓋底的邊，因為印出來會小一點
    ''' <summary>
    ''' Sheet width and height in centimetres from 計算A, swapped when the layout is turned. 繪製盒型 uses
    ''' them as the page size.
    ''' </summary>
    Dim wid_size, heig_size As Single
    Dim i41, j21, jl21, I32 As Single
#End Region

#Region "Dim DrawMarker 3.0變數"
    Dim modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim Lin1Value As Single
    Dim Paper1Value As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single
#End Region

#End Region

#Region "繪圖動作"
    ''' <summary>
    ''' A three-step wizard: clicks on the first two tabs advance the tab, relabel the button and
    ''' re-run 分析; a click on the last tab draws.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        With Me
            '------------------------------------------------------------------------------
            Select Case Me.TabControl1.SelectedIndex
                Case 0
                    Me.TabControl1.SelectedIndex = 1
                    Me.ButtonNext.Text = My.Resources.Resources.下一步
                    Call 分析()
                Case 1
                    Me.TabControl1.SelectedIndex = 2
                    Me.ButtonNext.Text = My.Resources.Resources.繪製稿件
                    Call 分析()
                Case 2
                    Call 繪製盒型()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' 計算A runs with isPicture True, so it only refreshes geometry and page size and leaves the
    ''' estimate labels alone. The page must be sized before 心鎖盒 draws, and the group 心鎖盒 creates
    ''' must exist before 拼版 or 拼版轉向 duplicates it.
    ''' </summary>
    Sub 繪製盒型()
        Try
            If OpenCorelDraw() = False Then Exit Sub
            Dim LineA, PaperA As Single
            LineA = 0 : PaperA = 0
            With Me
                Me.WindowState = FormWindowState.Minimized
                計算A(Val(Me.labModel_W.Text), Val(Me.labModel_H.Text), LineA, PaperA, Lin1Value, Paper1Value, True)
                Call SetNewPage()
                DOC1.MasterPage.SetSize(wid_size, heig_size)
                Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Activate()
                ' The caption multiplies the centimetre sizes back by 10 to show millimetres, so
                ' SW 10 prints as 100.
                UsersName(0.3, (-1), SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(Me.LabPaperWd.Text) & " X " & Val(Me.LabPaperHd.Text) & Me.comPaperUnit.Text)
                Me.WindowState = FormWindowState.Minimized
                心鎖盒()
                If Me.TurnTo_Flage = True Then
                    Call 拼版轉向()
                Else
                    Call 拼版()
                End If
                全螢幕預覽()
            End With
        Catch ex As Exception
            ' Any failure in the drawing calls ends the run with only a message box.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    Sub 心鎖盒()
        Dim d As Integer
        crv = Draw.ActiveDocument.CreateCurve
        ' The segment only supplies a shape; its curve is replaced by crv at the end of the
        ' method.
        sX = Draw.ActiveLayer.CreateLineSegment(AX(d), AY(d), AX(d), AY(d))
        ' Four panels, each SW wide, start at AX(0), AX(5), AX(10) and AX(15). Inside each panel,
        ' points at +H1 and +H1+H2 bound the raised tab; with SW 10, H1 is 5 and H2 is 3.75, so a
        ' tab spans x 5 to 8.75 of a 10-wide panel.
        AX(0) = MoveX : AY(0) = MoveY
        AX(1) = AX(0) + H1 : AY(1) = AY(0)
        AX(2) = AX(1) : AY(2) = AY(1) + H2
        AX(3) = AX(2) + H2 : AY(3) = AY(2)
        AX(4) = AX(3) : AY(4) = AY(3) - H2

        AX(5) = AX(0) + SW : AY(5) = AY(0)
        AX(6) = AX(5) + H1 : AY(6) = AY(5)
        AX(7) = AX(6) : AY(7) = AY(6) + H2
        AX(8) = AX(7) + H2 : AY(8) = AY(7)
        AX(9) = AX(8) : AY(9) = AY(8) - H2

        AX(10) = AX(5) + SW : AY(10) = AY(0)
        AX(11) = AX(10) + H1 : AY(11) = AY(10)
        AX(12) = AX(11) : AY(12) = AY(11) + H2
        AX(13) = AX(12) + H2 : AY(13) = AY(12)
        AX(14) = AX(13) : AY(14) = AY(13) - H2

        AX(15) = AX(10) + SW : AY(15) = AY(0)
        AX(16) = AX(15) + H1 : AY(16) = AY(15)
        AX(17) = AX(16) : AY(17) = AY(16) + H2
        AX(18) = AX(17) + H2 : AY(18) = AY(17)
        AX(19) = AX(18) : AY(19) = AY(18) - H2

        AX(20) = AX(15) + SW : AY(20) = AY(0)
        ' Y falls going down the box: the right edge drops H1 to the score level, then SL to the
        ' bottom corner AX(22).
        AX(21) = AX(20) : AY(21) = AY(20) - H1
        AX(22) = AX(21) : AY(22) = AY(21) - SL

        AX(23) = AX(22) - SW : AY(23) = AY(22)
        AX(24) = AX(23) - SW : AY(24) = AY(23)
        AX(25) = AX(24) - SW : AY(25) = AY(24)

        AX(26) = AX(0) : AY(26) = AY(22)

        ' Points 27 to 31 form the side flap left of AX(0), slanted in by InsertSize at both ends.
        ' MoveX leaves InsertSize of room for this flap.
        AX(27) = AX(26) - InsertSize : AY(27) = AY(22) + InsertSize
        AX(29) = AX(0) : AY(29) = AY(0) - H1
        AX(28) = AX(29) - InsertSize : AY(28) = AY(29) - InsertSize
        AX(30) = AX(29) - InsertSize : AY(30) = AY(29) + InsertSize
        AX(31) = AX(30) : AY(31) = AY(0)
        AX(32) = AX(0) : AY(32) = AY(0)

        ' Points 33 to 35 are the panel fold positions on the score level AY(29), used only by K線.
        AX(33) = AX(5) : AY(33) = AY(29)
        AX(34) = AX(10) : AY(34) = AY(29)
        AX(35) = AX(15) : AY(35) = AY(29)

        ' 心鎖 works on its own local arrays, so these calls leave the class table untouched.
        Call 心鎖(AX(0), AY(0))
        Call 心鎖(AX(5), AY(5))
        Call 心鎖(AX(10), AY(10))
        Call 心鎖(AX(15), AY(15))

        ' Cut segments go into crv through LineGO1 with final argument 0; K線 uses 1 for its
        ' creases.
        Call LineGO1(AX, AY, 20, 22, 0)
        Call LineGO1(AX, AY, 26, 32, 0)
        ' Each helper's Kline_X/Kline_Y points are copied into fixed KLineX slots that K線 draws
        ' later. RadioButton8 fills slots 30 to 35, 37 and 38; the last branch fills slots 35 to
        ' 38.
        If Me.RadioButton7.Checked = True Then
            Call InsertdowA(AX(26), AY(26), 1, SL, SH, SW, B_Size)
        ElseIf Me.RadioButton8.Checked = True Then
            Call BoxEarNew1(AX(24), AY(24), earsize, SH, A_Size, B_Size, 3, 0)
            KLineX(30) = Kline_X(1) : KLineY(30) = Kline_Y(1)
            KLineX(31) = Kline_X(2) : KLineY(31) = Kline_Y(2)
            Call UP_lid1(AX(25), AY(25), SW, SH, InsertSize, 0, 1, Kline_X, Kline_Y)
            Call LineGO1(AX, AY, 23, 24, 0)
            KLineX(32) = AX(25) : KLineY(32) = AY(25)
            KLineX(33) = AX(26) : KLineY(33) = AY(26)
            KLineX(37) = Kline_X(1) : KLineY(37) = Kline_Y(1)
            KLineX(38) = Kline_X(2) : KLineY(38) = Kline_Y(2)
            Call BoxEarNew1(AX(22), AY(22), earsize, SH, A_Size, B_Size, 2, 1)
            KLineX(34) = Kline_X(1) : KLineY(34) = Kline_Y(1)
            KLineX(35) = Kline_X(2) : KLineY(35) = Kline_Y(2)
        Else
            Call Sdicdown(AX(26), AY(26), 1, SL, SH, SW, A_Size, Me)
            KLineX(35) = Kline_X(1) : KLineY(35) = Kline_Y(1)
            KLineX(36) = Kline_X(2) : KLineY(36) = Kline_Y(2)
            KLineX(37) = Kline_X(3) : KLineY(37) = Kline_Y(3)
            KLineX(38) = Kline_X(4) : KLineY(38) = Kline_Y(4)
        End If
        ' crv now holds every cut segment. Naming the shape lets the selection below find it.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        Call SetOutLineColor(0, sX)
        Call K線()
        ' Both named shapes are grouped as Dstr_BoxGroup, the name that 拼版 and 拼版轉向 look up and
        ' duplicate.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
    End Sub

    ''' <summary>
    ''' Builds the crease lines in a fresh crv and names them Dstr_Boxk_Line for grouping. The
    ''' creases are a horizontal score at AY(29), a diagonal per panel, vertical panel folds, and
    ''' the bottom-style creases.
    ''' </summary>
    Sub K線()
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        ' Each panel gets a 45-degree crease from its corner on the score level up to its tab
        ' start. With SW 10 it runs from (0, -5) to (5, 0) relative to AX(0).
        KLineX(1) = AX(29) : KLineY(1) = AY(29)
        KLineX(2) = AX(1) : KLineY(2) = AY(1)
        Call LineGO1(KLineX, KLineY, 1, 2, 1)

        ' Pieces 3-4, 9-10, 15-16 and 13-14 together make the full horizontal score at AY(29),
        ' from AX(29) to AX(21).
        KLineX(3) = AX(29) : KLineY(3) = AY(29)
        KLineX(4) = AX(33) : KLineY(4) = AY(33)
        Call LineGO1(KLineX, KLineY, 3, 4, 1)

        KLineX(5) = AX(33) : KLineY(5) = AY(33)
        KLineX(6) = AX(6) : KLineY(6) = AY(6)
        Call LineGO1(KLineX, KLineY, 5, 6, 1)

        KLineX(7) = AX(34) : KLineY(7) = AY(34)
        KLineX(8) = AX(11) : KLineY(8) = AY(11)
        Call LineGO1(KLineX, KLineY, 7, 8, 1)

        KLineX(9) = AX(33) : KLineY(9) = AY(33)
        KLineX(10) = AX(34) : KLineY(10) = AY(34)
        Call LineGO1(KLineX, KLineY, 9, 10, 1)

        KLineX(11) = AX(35) : KLineY(11) = AY(35)
        KLineX(12) = AX(16) : KLineY(12) = AY(16)
        Call LineGO1(KLineX, KLineY, 11, 12, 1)

        KLineX(13) = AX(35) : KLineY(13) = AY(35)
        KLineX(14) = AX(21) : KLineY(14) = AY(21)
        Call LineGO1(KLineX, KLineY, 13, 14, 1)


        KLineX(15) = AX(34) : KLineY(15) = AY(34)
        KLineX(16) = AX(35) : KLineY(16) = AY(35)
        Call LineGO1(KLineX, KLineY, 15, 16, 1)

        ' Each three-point run draws a vertical panel fold from the top edge, through the score
        ' level, down to the bottom edge.
        KLineX(17) = AX(0) : KLineY(17) = AY(0)
        KLineX(18) = AX(29) : KLineY(18) = AY(29)
        KLineX(19) = AX(26) : KLineY(19) = AY(26)
        Call LineGO1(KLineX, KLineY, 17, 19, 1)

        KLineX(20) = AX(5) : KLineY(20) = AY(5)
        KLineX(21) = AX(33) : KLineY(21) = AY(33)
        KLineX(22) = AX(25) : KLineY(22) = AY(25)
        Call LineGO1(KLineX, KLineY, 20, 22, 1)

        KLineX(23) = AX(10) : KLineY(23) = AY(10)
        KLineX(24) = AX(34) : KLineY(24) = AY(34)
        KLineX(25) = AX(24) : KLineY(25) = AY(24)
        Call LineGO1(KLineX, KLineY, 23, 25, 1)

        KLineX(26) = AX(15) : KLineY(26) = AY(15)
        KLineX(27) = AX(35) : KLineY(27) = AY(35)
        KLineX(28) = AX(23) : KLineY(28) = AY(23)
        Call LineGO1(KLineX, KLineY, 26, 28, 1)
        If Me.RadioButton8.Checked = True Then
            Call LineGO1(KLineX, KLineY, 30, 31, 1)
            Call LineGO1(KLineX, KLineY, 32, 33, 1)
            Call LineGO1(KLineX, KLineY, 34, 35, 1)
            Call LineGO1(KLineX, KLineY, 37, 38, 1)
        Else
            ' For the other bottom styles, the bottom fold runs along AY(22) from AX(26) to
            ' AX(22). Slots 29 to 33 are free here because only RadioButton8 fills 30 to 33.
            KLineX(29) = AX(26) : KLineY(29) = AY(26)
            KLineX(30) = AX(25) : KLineY(30) = AY(25)
            KLineX(31) = AX(24) : KLineY(31) = AY(24)
            KLineX(32) = AX(23) : KLineY(32) = AY(22)
            KLineX(33) = AX(22) : KLineY(33) = AY(22)
            Call LineGO1(KLineX, KLineY, 29, 33, 1)
            If Me.RadioButton9.Checked = True Then
                Call LineGO1(KLineX, KLineY, 35, 36, 1)
                Call LineGO1(KLineX, KLineY, 37, 38, 1)
            End If
        End If
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        Call SetOutLineColor(1, sX)
    End Sub

    ''' <summary>
    ''' Draws one panel's top edge from (X, Y): a straight run of H1, a curve rising H2 with handles
    ''' offset H4, four arcs of radius H2/2, then a straight run from X+H1+H2 to X+SW. With SW 10
    ''' the final run is 1.25 (H5) long. The local AX/AY hide the class arrays.
    ''' </summary>
    Sub 心鎖(ByVal X As Single, ByVal Y As Single)
        Dim AX(30) As Single
        Dim AY(30) As Single
        AX(0) = X
        AY(0) = Y

        AX(1) = AX(0) + H1
        AY(1) = AY(0)

        AX(2) = AX(1)
        AY(2) = AY(1) + H2

        AX(3) = AX(2) + H2
        AY(3) = AY(2)

        ' Point 4 sits H2/2 right of point 3, at half the tab height. Point 5 returns to point 3's
        ' x on the base, because AY(4) - H2/2 equals Y.
        AX(4) = AX(3) + H2 / 2
        AY(4) = AY(1) + H2 / 2

        AX(5) = AX(4) - H2 / 2
        AY(5) = AY(4) - H2 / 2

        AX(6) = AX(1) + H1
        AY(6) = AY(5)

        Call LineGO1(AX, AY, 0, 1, 0)

        crv.CreateSubPath(AX(1), AY(1)).AppendCurveSegment2(AX(2), AY(2), AX(1) + H4, AY(1) + H4, AX(2), AY(2) - H4)
        Call LeftRadianNew(AX(2), AY(2), H2 / 2, 0, 0, 0)
        Call LeftRadianNew(AX(2) + H2 / 2, AY(2) + H2 / 2, H2 / 2, 0, 1, 0)
        Call LeftRadianNew(AX(3), AY(3), H2 / 2, 0, 1, 0)
        Call LeftRadianNew(AX(4), AY(4), H2 / 2, 0, 2, 1)

        Call LineGO1(AX, AY, 5, 6, 0)

    End Sub
    ''' <summary>
    ''' Tiles Dstr_BoxGroup in rows: ModY accumulates row offsets and ModX accumulates column
    ''' offsets. Move shifts each copy from the original's position by those totals.
    ''' </summary>
    Sub 拼版()

        Dim ModX, ModY As Single
        ModX = 0 : ModY = 0
        For i As Integer = 1 To Model_H
            ' Even rows shift right by InsertSize - H7 and are turned 180 degrees below. This
            ' matches the InsertSize - H7 that 計算A adds to wid_size when there is more than one
            ' row.
            If i Mod 2 = 0 Then
                ModX = InsertSize - H7
            Else
                ModX = 0
            End If

            ' A row step is one box height plus Gap_H, minus an overlap. Into an even row the
            ' overlap is UseCommon_distance (3.75 when SW is 10). Into an odd row it is TomSize -
            ' jl21, or InsertSize + SH - earsize for RadioButton8.
            If i > 1 Then
                If i Mod 2 = 1 Then
                    If Me.RadioButton8.Checked = True Then
                        ModY = ModY + singModel_Hd + Gap_H - ((InsertSize + SH) - earsize)
                    Else
                        ModY = ModY + singModel_Hd + Gap_H - (TomSize - jl21)
                    End If
                Else

                    ModY = ModY + singModel_Hd + Gap_H - UseCommon_distance
                End If
            End If
inSVsto:
            For j1 As Integer = 1 To Model_W
                ' Row 1, column 1 is the original group, so the first row duplicates only from
                ' column 2 on; later rows duplicate every column.
                If i = 1 Then
                    If j1 > 1 Then
                        ' Neighbouring boxes overlap by H7, so each column adds SingModel_Wd - H7
                        ' + Gap_W.
                        ModX = ModX + (SingModel_Wd - H7) + Gap_W

                        S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & j1
                        S1.Move(ModX, ModY)

                    End If
                Else
                    If j1 > 1 Then
                        ModX = ModX + (SingModel_Wd - H7) + Gap_W
                    End If
                    S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    S1.Name = "Dstr_BoxGroup" & j1
                    If i Mod 2 = 1 Then
                    Else
                        S1.Rotate(180)
                    End If
                    S1.Move(ModX, ModY)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Turns the master group a quarter turn, in a direction set by the bottom style. It then
    ''' shifts the group by half the height-width difference so it fills the swapped footprint.
    ''' After that, rows advance along X (RotY is passed first to Move) and columns advance along Y.
    ''' </summary>
    Sub 拼版轉向()
        '----------------------
        Dim j As Integer
        Dim RotY As Single '旋轉後的高度
        Dim RotX As Single
        RotY = 0 : RotX = 0
        S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        If Me.RadioButton8.Checked = True Then
            S1.Rotate(90) '預設為逆時針為正
        Else
            S1.Rotate(-90)  '預設為逆時針為負
        End If
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -((singModel_Hd - SingModel_Wd) / 2))
        '------------------------------------------------------------------------------
        '計算寬度 (Y) radious7
        For i As Integer = 1 To Model_H
            ' For RadioButton8, every row step subtracts UseCommon_distance. Otherwise only even
            ' rows subtract it; odd rows subtract TomSize - jl21 (RadioButton7) or InsertSize -
            ' H7.
            If i = 1 Then
                RotY = 0
            Else
                If Me.RadioButton8.Checked = True Then
                    RotY = RotY + singModel_Hd - UseCommon_distance + Gap_H
                Else
                    If i Mod 2 = 0 Then
                        RotY = RotY + singModel_Hd - UseCommon_distance + Gap_H
                    Else
                        If Me.RadioButton7.Checked = True Then
                            RotY = RotY + singModel_Hd + Gap_H - (TomSize - jl21)
                        Else
                            RotY = RotY + singModel_Hd + Gap_H - (InsertSize - H7)
                        End If
                    End If
                End If
            End If  '用於計算樓層寬度
            RotX = 0
            ' Even rows start at -(InsertSize - H7), except for RadioButton8, to offset the copies
            ' turned 180 degrees.
            If i Mod 2 = 0 Then
                If Me.RadioButton8.Checked = True Then
                    RotX = 0
                Else
                    RotX = -(InsertSize - H7)
                End If
            Else
                RotX = 0
            End If
            For j = 1 To Model_W
                If i = 1 Then
                    If j = 1 Then '第一個不用排會重覆
                    Else
                        S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & i
                        RotX = RotX + (SingModel_Wd - H7) + Gap_W
                        S1.Move(RotY, RotX)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    S1.Name = "Dstr_BoxGroup" & i
                    If Me.RadioButton8.Checked = True Then
                        If (i Mod 2 = 0) Then
                            S1.Rotate(180)
                        End If
                    Else
                        If (i Mod 2 = 0) Then
                            S1.Rotate(180)
                        End If
                    End If
                    If j > 1 Then
                        RotX = RotX + (SingModel_Wd - H7) + Gap_W
                    End If
                    S1.Move(RotY, RotX)
                End If
            Next
        Next

    End Sub

#Region "計算拼版"
    ''' <summary>
    ''' Returns 0 until Load sets InitFlage. Once set, it derives every shared size in centimetres,
    ''' sets the sheet size and TurnTo_Flage, and returns the boxes per sheet, Model_W * Model_H.
    ''' The ByRef outputs and the labels change only when isPicture is False.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        ' Width and height both come from txt_SizeRL, which matches Load hiding the separate
        ' height box.
        SW = (Val(txt_SizeRL.Text) / 10) '設定寬度
        SH = (Val(txt_SizeRL.Text) / 10)
        SL = Val(Me.txt_SizeDep.Text) / 10
        Paper_Gap = Val(Me.txtPaper_Gap.Text) / 10
        Select Case bLabPrintUnit
            Case My.Resources.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Model_W = Model_W1
        Model_H = Model_H1
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        ' With SW 10 these give H1 5, H2 3.75, H3 3.75, H4 0.9375, H5 1.25, H6 1.875 and H7 0.625.
        H1 = SW / 2
        H2 = H1 * 0.75
        H3 = H2
        H4 = H2 * 0.25
        H5 = H1 - H3
        H6 = H2 / 2
        H7 = H6 - H5
        PLY = 0.1
        InsertSize = 取得糊邊尺寸(SH)
        ' The ear takes a smaller fraction of SH as the box gets taller, then is capped 0.2 below
        ' SW/2. With SW equal to SH, SH 10 gives 3.5, and SH 8 gives 4.4, which is capped to 3.8.
        If SH >= 10 Then
            earsize = SH * 0.35
        ElseIf SH >= 7 And SH < 10 Then
            earsize = SH * 0.55
        ElseIf SH > 5 And SH < 7 Then
            earsize = SH * 0.7
        ElseIf SH <= 5 And SH > 2 Then
            earsize = SH * 0.7
        ElseIf SH <= 2 Then
            earsize = SH * 0.8
        End If

        If earsize >= SW / 2 Then
            earsize = SW / 2 - 0.2
        End If

        ' Each value is truncated to two decimals. SH = SW = 10 gives I32 6.66, i41 2.5, j21 5 and
        ' jl21 3.75, so RadioButton7 takes TomSize 6.66 as the larger.
        I32 = (Int((SH / 3) * 100)) / 100 * 2  '除得到三的長度除 "//"
        i41 = (Int((SW / 4) * 100)) / 100  '除得到四的長度除 "//"
        If i41 > SH / 2 Then
            i41 = SH / 2
        End If
        j21 = (Int(((SW) / 2) * 100)) / 100  '除得到二的長度除 "//"
        jl21 = i41 + (i41 / 2)
        If jl21 > j21 Then
            jl21 = j21
        End If

        ' RadioButton8 leaves TomSize as it was; none of that style's size or row-step formulas
        ' read it.
        If (Me.RadioButton7.Checked = True) Then '當為插底時
            If I32 > jl21 Then
                TomSize = I32
            Else
                TomSize = jl21
            End If
        ElseIf (Me.RadioButton8.Checked = True) Then '當為蓋底時
        Else
            TomSize = I32
        End If

        UseCommon_distance = H3
        If Me.RadioButton7.Checked = True Then '插底
            ' Width is four panels (two SW, two SH) plus the flap InsertSize and H7. Height adds
            ' TomSize, SL, two H1 tab heights and H7; with SW = SH = 10 and SL 15 it is 32.285.
            SingModel_Wd = (SW + SH) * 2 + InsertSize + H7
            singModel_Hd = TomSize + SL + H1 + H1 + H7
            If Model_H > 1 Then
                wid_size = ((SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) - (H7 * (Model_W - 1))) + (InsertSize - H7)
            Else
                wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) - (H7 * (Model_W - 1))
            End If
            If Model_H > 2 Then
                ' (Model_H - Model_H Mod 2) / 2 counts row pairs, each sharing one
                ' UseCommon_distance: 3 rows give 1 pair, 4 rows give 2.
                heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2)) - (TomSize - jl21)
            Else
                heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2))
            End If
        ElseIf Me.RadioButton9.Checked = True Then '糊底
            SingModel_Wd = (SW + SH) * 2 + InsertSize + H7
            singModel_Hd = TomSize + SL + H1 + H1 + H7
            If Model_H > 1 Then
                wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + (InsertSize - H7) - (H7 * (Model_W - 1))
            Else
                wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) - (H7 * (Model_W - 1))
            End If
            If Model_H > 2 Then
                heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2)) - (TomSize - jl21) + (InsertSize - H7)
            Else
                heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * ((Model_H - (Model_H Mod 2)) / 2))
            End If
        ElseIf Me.RadioButton8.Checked = True Then  '蓋底
            SingModel_Wd = InsertSize + (SW + SH) * 2 + H7
            singModel_Hd = InsertSize + SH + SL + SH + H7
            If Model_H > 1 Then
                wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + (InsertSize - H7) - (H7 * (Model_W - 1))
            Else
                wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) - (H7 * (Model_W - 1))
            End If
            heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (Model_H - 1))
        End If
        '計算刀模（長寬是否要轉向)
        If heig_size > wid_size Then
            ' A layout taller than wide is swapped to landscape. TurnTo_Flage then tells 繪製盒型 to
            ' use 拼版轉向.
            Dim sy As Single
            sy = heig_size
            heig_size = wid_size
            wid_size = sy
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        '    '------------------------------------------------------------------------------
        If Me.RadioButton8.Checked = True Then
            If TurnTo_Flage = True Then
                MoveY = InsertSize + SH + SL + (SH / 2) + Paper_Gap
            Else
                MoveY = InsertSize + SH + SL + (SH / 2) + Paper_Gap
            End If
        Else
            If TurnTo_Flage = True Then
                MoveY = SL + (SH * (2 / 3)) + H1 + Paper_Gap + (InsertSize - H7)
            Else
                MoveY = SL + (SH * (2 / 3)) + H1 + Paper_Gap
            End If
        End If
        If Me.RadioButton7.Checked = True Then   '兜舌在下
            ' MoveX is the same for every style, leaving InsertSize for the flap left of AX(0)
            ' plus the sheet margin.
            MoveX = InsertSize + Paper_Gap
        ElseIf Me.RadioButton8.Checked = True Then
            MoveX = InsertSize + Paper_Gap
        Else
            MoveX = InsertSize + Paper_Gap
        End If
        ' The width gets Paper_Gap on both sides. The height gets one Paper_Gap, 0.5 and the
        ' gripper allowance, less 0.5 when ChkTonToGrp is checked.
        wid_size = wid_size + (Paper_Gap * 2)
        heig_size = heig_size + Paper_Gap + 0.5
        heig_size = heig_size + Grip_Size
        If Me.ChkTonToGrp.Checked = True Then heig_size = heig_size - 0.5
        If isPicture = False Then
            pmw = wid_size
            pmh = heig_size
            ' Sizes are converted to the print unit; an unmatched unit is reported in 寸, the same
            ' as the 寸 case.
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
            Dim tv As Double = 0
            ' Sheets are boxes divided by boxes per layout, rounded up. For example, 1000 boxes on
            ' a 3 x 2 layout give 166.67, which becomes 167.
            tv = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If tv * 10 Mod 10 <> 0 Then
                tv = (tv - (((tv * 10) Mod 10) / 10)) + 1
            End If
            ' Sheets are split into full groups of 500 in labLin and the remainder in LabPaper, so
            ' 1167 sheets give 2 and 167.
            Me.LabPaper.Text = Int(tv Mod 500)
            If tv >= 500 Then
                Me.labLin.Text = (tv - Val(LabPaper.Text)) / 500
            Else
                Me.labLin.Text = 0
            End If
            LIN1 = Val(Me.labLin.Text)
            PAPER1 = Val(Me.LabPaper.Text)
        End If
        Return Model_W * Model_H
    End Function

#End Region

    ''' <summary>
    ''' Sets 100 by 150 mm defaults and hides controls this box does not use. It picks the preview
    ''' image and bottom-style radio button from SoftTitle, and sets InitFlage before 分析 because 計算A
    ''' does nothing until it is true.
    ''' </summary>
    Private Sub BA021_Frm_心型鎖盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txt_SizeRL.Text = 100
        Me.txt_SizeDep.Text = 150
        Me.Label3.Visible = False
        Me.Label6.Visible = False
        Me.txt_SizeHieght.Visible = False
        Me.GroupBox7.Visible = False
        Me.GroupBoxStyle.Visible = False
        Me.GroupBoxEarStyle.Visible = False
        Me.GroupBoxTon1.Visible = False
        Select Case SoftTitle
            Case My.Resources.Resources.心形鎖盒插底型
                PictureBox1.Image = My.Resources.Resources.心形鎖盒插底型平面圖
                Me.RadioButton7.Checked = True
            Case My.Resources.Resources.心形鎖盒糊底型
                PictureBox1.Image = My.Resources.Resources.心形鎖盒糊底型平面圖
                Me.RadioButton9.Checked = True
            Case My.Resources.Resources.心形鎖盒蓋底型
                PictureBox1.Image = My.Resources.Resources.心形鎖盒蓋底型平面圖
                Me.RadioButton8.Checked = True
        End Select
        InitFlage = True
        Call 分析()
    End Sub
End Class
End Namespace

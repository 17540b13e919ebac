' Builds the die-cut drawing of a square box with a centre fold in CorelDRAW and tiles copies of
' it across a press sheet. 計算A turns the millimetre entries into centimetre sizes, derives the
' construction lengths H1 to H8, sizes the sheet, chooses the tiling orientation and can also
' report sheet counts. 繪製盒型 runs 計算A and creates a page of that size. 方形中摺盒 and k線 then draw the
' cut outline and the fold lines from the shared AX/AY and KLineX/KLineY point arrays and group
' them as "Dstr_BoxGroup". 拼版 or 拼版轉向, chosen by TurnTo_Flage, duplicates that named group into a
' grid.
Namespace DrawMarker
Public Class BA018_Frm_方型中折盒
    ''' <summary>
    ''' Vertices of the cut outline; 方形中摺盒 fills indices 0 to 48 and k線 reuses them as fold-line
    ''' endpoints.
    ''' </summary>
    Private AX(50) As Single, AY(50) As Single
    Private InsertSize As Single, earsize As Single
    Private PLY As Single
    ''' <summary>
    ''' Construction lengths set in 計算A from SW; H4 works out to SW/3 (SW = 15 gives H1 = 21.213, H3
    ''' = 7.071, H4 = 5), and H2, four board thicknesses, sets the notch width.
    ''' </summary>
    Private H1 As Single, H2 As Single, H3 As Single, H4 As Single, H5 As Single, H6 As Single, H7 As Single, H8 As Single
    ''' <summary>
    ''' Fold-line endpoints taken in pairs (1-2, 3-4 … 25-26); k線 draws each pair as one segment,
    ''' and slots 23 to 26 are copied from the tab routine's results.
    ''' </summary>
    Private KLineX(40) As Single, KLineY(40) As Single
    Private TunkoW As Single, TunkoH As Single
    Private MoveX As Single, MoveY As Single
    Dim SideSize As Single = 1.5
    Private wid_size As Single, heig_size As Single
    Private TonMoveSize As Single
    Dim Gap_W As Single, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' True when 計算A found the sheet taller than wide and swapped its sizes; 繪製盒型 then tiles with
    ''' 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single, singModel_Hd As Single = 0
    ''' <summary>
    ''' Distance that alternate rows overlap when nested, H4 + SH + SW (25 for SW = 15, SH = 5).
    ''' </summary>
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W As Integer, Model_H As Integer
    Dim TomSize As Single
    Dim modl As Integer
    Dim ModpW(230) As Single, ModpH(230) As Single
    Dim Modw(230) As Integer, ModH(230) As Integer
    Dim Totalmod As Integer = 0, TotalAre As Double = 0
    Dim Lin1, Paper1 As Single
    Dim Lin2(230) As Single, Paper2(230) As Single

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Works as a three-step wizard: the first two clicks advance the tab and re-run 分析, and a
    ''' click on the last tab draws the box.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedIndex = 1
                ButtonNext.Text = My.Resources.下一步 'Text = "Next"
                分析()
            Case 1
                TabControl1.SelectedIndex = 2
                ButtonNext.Text = My.Resources.繪製稿件   ' Text = "ok"
                分析()
            Case 2
                繪製盒型()
        End Select
    End Sub

    ''' <summary>
    ''' The original group fills cell (1,1) and is never duplicated. Every other cell is a duplicate
    ''' of the original moved by a displacement, so ponitX/ponitY are cumulative offsets from the
    ''' original. Even rows are turned 180 degrees and shifted across by TunkoH - PLY/2 so their
    ''' tabs interlock with the row above.
    ''' </summary>
    Public Sub 拼版()
        Dim hh, jj, ww As Integer
        Dim ponitX As Single = 0, ponitY As Single = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' 計算A gives width and height the same formula, so with its values this shift is zero and
        ' only the rotation takes effect.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For hh = 1 To Model_H
            If hh = 1 And hh = 1 Then
                ponitX = 0
            ElseIf hh = 1 Then
                ponitX = 0
            Else
                ' Row spacing alternates: an even row moves UseCommon_distance closer to nest the
                ' turned box into the row above, and an odd row only the tab allowance closer.
                ' With SW = 15, SH = 5, TunkoH = 1 and zero gaps the footprint is 40.95, so row 2
                ' lies 15.95 below row 1 and row 3 another 40 below.
                If hh Mod 2 = 0 Then
                    ponitY = ponitY + singModel_Hd + Gap_H - (UseCommon_distance)
                Else
                    ponitY = ponitY + singModel_Hd + Gap_H - (TunkoH - (PLY / 2))
                End If
            End If
            If hh Mod 2 = 0 Then
                ponitX = TunkoH - (PLY / 2)
            Else
                ponitX = 0
            End If

            If hh Mod 2 <> 0 Then
            End If
            For ww = 1 To Model_W
                If ww = 1 Then
                    If hh > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & jj
                        If hh Mod 2 = 0 Then
                            S1.Rotate(180.0)
                        End If
                        S1.Move(ponitX, ponitY)
                    End If
                Else
                    ' Each further column overlaps the previous one by the tab allowance, e.g.
                    ' 40.95 - 0.95 = 40 per column with zero gap.
                    ponitX = ponitX + SingModel_Wd + Gap_W - (TunkoH - (PLY / 2))
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & jj
                    If hh Mod 2 = 0 Then
                        S1.Rotate(180.0)
                    End If
                    S1.Move(ponitX, ponitY)
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Same tiling for a turned sheet: columns form the outer loop and the duplicates are moved
    ''' with the offsets exchanged (ponitY as x, ponitX as y), matching the width/height swap made
    ''' in 計算A.
    ''' </summary>
    Public Sub 拼版轉向()
        Dim hh, ww As Integer
        Dim ponitX As Single = 0, ponitY As Single = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For ww = 1 To Model_W
            If ww = 1 Then
                ponitY = 0
                ponitX = 0
            Else
                ' Column steps alternate between subtracting the full allowance TunkoH - PLY/2 and
                ' subtracting TunkoH alone.
                If ww Mod 2 = 0 Then
                    ponitX = ponitX + SingModel_Wd + Gap_W - (TunkoH - (PLY / 2))
                Else
                    ponitX = ponitX + SingModel_Wd - TunkoH + Gap_W
                End If
            End If
            If ww Mod 2 = 0 Then
                ponitY = 0
            Else
                ponitY = 0
            End If
            For hh = 1 To Model_H
                If hh = 1 Then
                    If hh <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & hh
                        If ww <> 1 Then
                            ponitY = ponitY + singModel_Hd + Gap_H
                        End If
                        S1.Move(ponitY, ponitX)
                    ElseIf ww <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & hh
                        If hh > 1 Then
                            ponitY = ponitY + singModel_Hd + Gap_H
                        End If
                        S1.Move(ponitY, ponitX)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & hh
                    ' Down a column, even rows are turned 180 degrees and pushed across by the tab
                    ' allowance and odd rows pushed back, so rows alternate between two positions;
                    ' the spacing along the column alternates as in 拼版.
                    If hh Mod 2 = 0 Then
                        S1.Rotate(180)
                        ponitX += TunkoH - (PLY / 2)
                    Else
                        ponitX -= TunkoH - (PLY / 2)
                    End If
                    If hh Mod 2 = 0 Then
                        ponitY = ponitY + singModel_Hd - UseCommon_distance + Gap_H
                    Else
                        ponitY = ponitY + singModel_Hd + Gap_H - (TunkoH - (PLY / 2))
                    End If
                    S1.Move(ponitY, ponitX)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 計算A is called with isPicture True, so only geometry and sheet size are recomputed and the
    ''' NT1/NT2/Lin1/Paper1 outputs are left unchanged. The page is sized to wid_size by heig_size
    ''' before drawing. Any exception from these steps is shown in a message box instead of
    ''' propagating.
    ''' </summary>
    Public Sub 繪製盒型()
        Dim NT1, NT2 As Single
        Try
            If Not OpenCorelDraw() Then Return
            NT1 = 0 : NT2 = 0
            Call 計算A(Val(labModel_W.Text), Val(labModel_H.Text), NT1, NT2, Lin1, Paper1, True)
            SetNewPage()
            DOC1.MasterPage.SetSize( _
                wid_size, heig_size)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            ' Sizes are multiplied back by 10 because they are held in centimetres while the label
            ' shows millimetres.
            Call UsersName(0.3, -1, (SL * 10) & " X " & (SW * 10) & " X " & (SH * 10) & "mm  " & "紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            WindowState = FormWindowState.Minimized
            Call 方形中摺盒()
            If TurnTo_Flage Then
                Call 拼版轉向()
            Else
                Call 拼版()
            End If
            全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The vertices depend on MoveX/MoveY and the sizes set by 計算A, so 計算A must run first. Straight
    ''' runs over index ranges go through LineGO1. Diagonal transitions use AppendCurveSegment2,
    ''' which takes the end point and then two control points. The outline becomes
    ''' "Dstr_BoxTM_Line", k線 adds "Dstr_Boxk_Line", and both are grouped as "Dstr_BoxGroup" for the
    ''' tiling routines.
    ''' </summary>
    Public Sub 方形中摺盒()
        crv = Draw.ActiveDocument.CreateCurve
        ' Its coordinates are irrelevant because CopyAssign later replaces its whole curve with
        ' crv.
        sX = Draw.ActiveLayer.CreateLineSegment( _
            AX(0), AY(0), _
            AX(0), AY(0))
        AX(0) = MoveX : AY(0) = MoveY
        AX(1) = AX(0) : AY(1) = AY(0) + SH
        ' Points 2 to 5 form a small step of width H2 at distance H4 along the diagonal from point
        ' 1. With SW = 15, SH = 5 and point 1 at (0, 5), point 2 falls at (4.6, 10) and point 5 at
        ' (5, 10.4).
        AX(2) = AX(1) + H4 - H2 : AY(2) = AY(1) + H4
        AX(3) = AX(1) + H4 - (H2 / 2) : AY(3) = AY(1) + H4 - (H2 / 2)
        AX(4) = AX(1) + H4 + (H2 / 2) : AY(4) = AY(1) + H4 + (H2 / 2)
        AX(5) = AX(1) + H4 : AY(5) = AY(1) + H4 + H2
        ' Point 10 is computed before 6 to 9 because those notch points are measured back from it;
        ' likewise 21 comes before 17 to 20, 25 before 24 and 44 before 43.
        AX(10) = AX(1) + SW : AY(10) = AY(1) + SW
        AX(6) = AX(10) - H4 - H2 : AY(6) = AY(10) - H4
        AX(7) = AX(10) - H4 - (H2 / 2) : AY(7) = AY(10) - H4 - (H2 / 2)
        AX(8) = AX(10) - H4 + (H2 / 2) : AY(8) = AY(10) - H4 + (H2 / 2)
        AX(9) = AX(10) - H4 : AY(9) = AY(10) - H4 + H2
        AX(11) = AX(10) + SH : AY(11) = AY(10)
        AX(12) = AX(11) : AY(12) = AY(11) + SH
        AX(13) = AX(12) + H4 - H2 : AY(13) = AY(12) + H4
        AX(14) = AX(12) + H4 - (H2 / 2) : AY(14) = AY(12) + H4 - (H2 / 2)
        AX(15) = AX(12) + H4 + (H2 / 2) : AY(15) = AY(12) + H4 + (H2 / 2)
        AX(16) = AX(12) + H4 : AY(16) = AY(12) + H4 + H2
        AX(21) = AX(12) + SW : AY(21) = AY(12) + SW
        AX(17) = AX(21) - H4 - H2 : AY(17) = AY(21) - H4
        AX(18) = AX(21) - H4 - (H2 / 2) : AY(18) = AY(21) - H4 - (H2 / 2)
        AX(19) = AX(21) - H4 + (H2 / 2) : AY(19) = AY(21) - H4 + (H2 / 2)
        AX(20) = AX(21) - H4 : AY(20) = AY(21) - H4 + H2
        AX(22) = AX(21) + SH : AY(22) = AY(21)
        ' 23 and 24 leave a gap of TunkoW centred on the right edge for the tab drawn by 舌扣一.
        AX(23) = AX(22) : AY(23) = AY(22) - (SW - TunkoW) / 2
        AX(25) = AX(22) : AY(25) = AY(12)
        AX(24) = AX(22) : AY(24) = AY(25) + (SW - TunkoW) / 2
        AX(26) = AX(25) - SH : AY(26) = AY(25)
        AX(27) = AX(26) : AY(27) = AY(11)
        ' Points 28 to 36 are inset by the board thickness PLY to form the inner panel.
        AX(28) = AX(27) - PLY : AY(28) = AY(27) - PLY
        AX(29) = AX(28) + (SH - PLY) / 2 : AY(29) = AY(28)
        AX(30) = AX(28) + (SH - PLY) : AY(30) = AY(28) - (SH - PLY) / 2
        AX(31) = AX(30) : AY(31) = AY(30) - (SW - PLY * 2 - (SH - PLY) / 2)
        AX(32) = AX(28) : AY(32) = AY(31)

        AX(33) = AX(28) : AY(33) = AY(31)
        AX(34) = AX(33) : AY(34) = AY(33) - (SH - PLY)
        AX(35) = AX(34) - (SW - PLY - (SH - PLY) / 2) : AY(35) = AY(34)
        AX(36) = AX(35) - (SH - PLY) / 2 : AY(36) = AY(35) + (SH - PLY) / 2
        AX(37) = AX(36) : AY(37) = AY(32)
        AX(38) = AX(37) : AY(38) = AY(1)
        AX(39) = AX(10) : AY(39) = AY(38)
        AX(40) = AX(39) : AY(40) = AY(39)
        AX(41) = AX(40) : AY(41) = AY(40) - SH
        AX(42) = AX(41) - (SW - TunkoW) / 2 : AY(42) = AY(41)
        AX(44) = AX(0) : AY(44) = AY(0)
        AX(43) = AX(44) + (SW - TunkoW) / 2 : AY(43) = AY(44)
        AX(45) = AX(37) + (SW - TunkoW) / 2 : AY(45) = AY(37)
        AX(46) = AX(45) + TunkoW : AY(46) = AY(45)
        AX(47) = AX(28) : AY(47) = AY(27) - (SW - TunkoW) / 2
        AX(48) = AX(47) : AY(48) = AY(47) - TunkoW

        LineGO1(AX, AY, 0, 1, 0)

        '桌面2
        crv.CreateSubPath(AX(1), AY(1)).AppendCurveSegment2(AX(2), AY(2), _
            AX(1), AY(1) + H5, _
            AX(2) - H5, AY(2))
        LineGO1(AX, AY, 2, 5, 0)
        '桌面3
        crv.CreateSubPath(AX(5), AY(5)).AppendCurveSegment2(AX(6), AY(6), _
           AX(5) + H8, AY(5) + H7, _
           AX(6) - H7, AY(6) - H8)                          '起點5
        LineGO1(AX, AY, 6, 9, 0)
        '桌面4
        crv.CreateSubPath(AX(9), AY(9)).AppendCurveSegment2(AX(10), AY(10), _
            AX(9), AY(9) + H5, _
            AX(10) - H5, AY(10))                            '起點9
        LineGO1(AX, AY, 10, 12, 0)
        '桌面5
        crv.CreateSubPath(AX(12), AY(12)).AppendCurveSegment2(AX(13), AY(13), _
            AX(12), AY(12), _
            AX(13) - H7, AY(13) - H8)                       '起點12
        LineGO1(AX, AY, 13, 16, 0)
        '桌面6
        crv.CreateSubPath(AX(16), AY(16)).AppendCurveSegment2(AX(17), AY(17), _
            AX(16), AY(16) + H5, _
            AX(17) - H5, AY(17))                            '起點16
        LineGO1(AX, AY, 17, 20, 0)
        '桌面7
        crv.CreateSubPath(AX(20), AY(20)).AppendCurveSegment2(AX(21), AY(21), _
            AX(20) + H8, AY(20) + H7, _
            AX(21), AY(21))                                 '起點20
        LineGO1(AX, AY, 21, 23, 0)
        '舌扣一
        舌扣一(AX(23), AY(23), TunkoW, TunkoH, PLY, 2)
        ' 舌扣一 leaves the tab's fold-line ends in Kline_X/Kline_Y, and the second call overwrites
        ' them, so each result is copied into slots 23 to 26 straight away for k線 to draw.
        KLineX(23) = Kline_X(1) : KLineY(23) = Kline_Y(1)
        KLineX(24) = Kline_X(2) : KLineY(24) = Kline_Y(2)

        LineGO1(AX, AY, 24, 42, 0)
        '舌扣一1
        舌扣一(AX(43), AY(43), TunkoW, TunkoH, PLY, 0)
        KLineX(25) = Kline_X(1) : KLineY(25) = Kline_Y(1)
        KLineX(26) = Kline_X(2) : KLineY(26) = Kline_Y(2)
        LineGO1(AX, AY, 43, 44, 0)
        舌扣插孔(AX(45), AY(45), TunkoW, PLY * 2, 1)
        舌扣插孔(AX(47), AY(47), TunkoW, PLY * 2, 2)

        ' The outline must be stored in sX before k線 runs, since k線 reassigns both crv and sX.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)
        k線()

        ' Shapes are found by name, so these names must match the ones set on the two curves.
        Draw.ActiveDocument.CreateSelection( _
                Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub
    ''' <summary>
    ''' Draws the fold lines as a separate shape by pairing outline vertices in KLineX/KLineY,
    ''' passing 1 as the last LineGO1 argument and to SetOutLineColor where the cut outline uses 0.
    ''' </summary>
    Sub k線()
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment( _
            AX(0), AY(0), _
            AX(0), AY(0))
        KLineX(1) = AX(10) : KLineY(1) = AY(10)
        KLineX(2) = AX(40) : KLineY(2) = AY(40)
        LineGO1(KLineX, KLineY, 1, 2, 1)
        KLineX(3) = AX(11) : KLineY(3) = AY(11)
        KLineX(4) = AX(37) : KLineY(4) = AY(37)
        LineGO1(KLineX, KLineY, 3, 4, 1)

        KLineX(5) = AX(21) : KLineY(5) = AY(21)
        KLineX(6) = AX(26) : KLineY(6) = AY(26)
        LineGO1(KLineX, KLineY, 5, 6, 1)
        KLineX(7) = AX(28) : KLineY(7) = AY(28)
        KLineX(8) = AX(47) : KLineY(8) = AY(47)
        LineGO1(KLineX, KLineY, 7, 8, 1)
        KLineX(9) = AX(12) : KLineY(9) = AY(12)
        KLineX(10) = AX(26) : KLineY(10) = AY(26)
        LineGO1(KLineX, KLineY, 9, 10, 1)

        KLineX(11) = AX(11) : KLineY(11) = AY(11)
        KLineX(12) = AX(27) : KLineY(12) = AY(27)
        LineGO1(KLineX, KLineY, 11, 12, 1)

        KLineX(13) = AX(37) : KLineY(13) = AY(37)
        KLineX(14) = AX(45) : KLineY(14) = AY(45)
        LineGO1(KLineX, KLineY, 13, 14, 1)
        KLineX(15) = AX(1) : KLineY(15) = AY(1)
        KLineX(16) = AX(40) : KLineY(16) = AY(40)
        LineGO1(KLineX, KLineY, 15, 16, 1)
        KLineX(17) = AX(11) : KLineY(17) = AY(11)
        KLineX(18) = AX(33) : KLineY(18) = AY(33)
        LineGO1(KLineX, KLineY, 17, 18, 1)
        KLineX(19) = AX(48) : KLineY(19) = AY(48)
        KLineX(20) = AX(32) : KLineY(20) = AY(32)
        LineGO1(KLineX, KLineY, 19, 20, 1)
        KLineX(21) = AX(46) : KLineY(21) = AY(46)
        KLineX(22) = AX(33) : KLineY(22) = AY(33)
        LineGO1(KLineX, KLineY, 21, 22, 1)
        LineGO1(KLineX, KLineY, 23, 24, 1)
        LineGO1(KLineX, KLineY, 25, 26, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True
        SetOutLineColor(1, sX)
    End Sub
    ''' <summary>
    ''' Entries are divided by 10, turning millimetres into centimetres, before deriving the box
    ''' geometry and the sheet size. Returns the boxes per sheet, Model_W × Model_H, or 0 while
    ''' InitFlage is False.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, isPicture As Boolean) As Integer
        Dim hh As Single
        If InitFlage = False Then Return Nothing
        SW = (Val(txt_SizeRL.Text) / 10)
        SH = (Val(txt_SizeDep.Text) / 10)
        TunkoW = (Val(TxtTonHd.Text) / 10) : TunkoH = (Val(TxtTonWd.Text) / 10)
        Paper_Gap = (Val(txtPaper_Gap.Text) / 10) : Grip_Size = (Val(txtGrip_Size.Text) / 10)
        Gap_W = Val(txtGap_W.Text) / 10 : Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        Model_W = Model_W1
        Model_H = Model_H1
        PLY = 0.1
        H1 = Math.Sqrt((SW ^ 2 + SW ^ 2))
        H2 = PLY * 4 : H3 = H1 / 3 : H4 = Math.Sqrt((H3 ^ 2) / 2)
        H5 = (H4 / 3) * 2 : H6 = (SW - (H4 * 2))
        H7 = (H6 / 3) : H8 = (H6 / 4)

        InsertSize = 取得糊邊尺寸(SH)

        ' Ear size is a fraction of the depth SH that shrinks as the depth grows (SH = 5 gives
        ' 3.5) and is capped just below half of SW.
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

        If earsize >= SW / 2 Then earsize = SW / 2 - 0.2

        UseCommon_distance = H4 + SH + SW
        ' One footprint is two widths plus two depths plus the tab allowance; SW = 15, SH = 5,
        ' TunkoH = 1 gives 40 + 0.95 = 40.95.
        SingModel_Wd = (((SW + SH) * 2) + TunkoH - (PLY / 2))
        singModel_Hd = (((SW + SH) * 2) + TunkoH - (PLY / 2))

        ' Sheet width is W footprints plus gaps, less the tab overlap between columns; W = 3, zero
        ' gap and footprint 40.95 give 122.85 - 1.9 + 0.95 = 121.9.
        If Model_W Mod 2 = 1 Then
            wid_size = (SingModel_Wd * Model_W + (Gap_W * (Model_W - 1))) - ((TunkoH - (PLY / 2)) * (Model_W - 1)) + (TunkoH - (PLY / 2))
        ElseIf Model_H Mod 2 = 1 Then
            wid_size = ((SingModel_Wd * Model_W + (Gap_W * (Model_W - 1))) - ((TunkoH - (PLY / 2)) * ((Model_W - Model_W Mod 2) / 2)))
        Else
            wid_size = ((SingModel_Wd * Model_W + (Gap_W * (Model_W - 1))) - ((TunkoH - (PLY / 2)) * ((Model_W - Model_W Mod 2) / 2))) + (TunkoH - (PLY / 2))
        End If
        ' For every pair of rows the height loses the nesting distance plus TunkoH, and an even
        ' row count adds one allowance back; two rows of 40.95 give 81.9 - 25 - 1 + 0.95 = 56.85.
        If Model_H Mod 2 = 1 Then
            heig_size = ((singModel_Hd * Model_H + (Gap_H * (Model_H - 1))) - (UseCommon_distance * ((Model_H - Model_H Mod 2) / 2)) - (TunkoH * ((Model_H - Model_H Mod 2) / 2)))
        Else
            heig_size = ((singModel_Hd * Model_H + (Gap_H * (Model_H - 1))) - (UseCommon_distance * ((Model_H - Model_H Mod 2) / 2)) - (TunkoH * ((Model_H - Model_H Mod 2) / 2))) + (TunkoH - (PLY / 2))
        End If
        ' A sheet taller than wide is turned so the longer side becomes the width; the flag
        ' selects 拼版轉向 later, and the tab allowance is added to the new height.
        If heig_size > wid_size Then
            hh = heig_size
            heig_size = wid_size
            wid_size = hh
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        If TurnTo_Flage Then

            heig_size = heig_size + (TunkoH - (PLY / 2))
        End If
        ' Drawing starts one tab allowance plus the margin up and one margin in. Width gets the
        ' margin on both sides. Height gets it once plus 0.5 and the grip size, and ChkTonToGrp
        ' removes that 0.5 again.
        MoveY = TunkoH - (PLY / 2) + Paper_Gap
        MoveX = Paper_Gap
        wid_size = wid_size + (Paper_Gap * 2)
        heig_size = heig_size + Paper_Gap + 0.5

        heig_size = heig_size + Grip_Size

        If ChkTonToGrp.Checked Then
            heig_size = heig_size - 0.5
        End If
        If isPicture = False Then
            pmw = wid_size : pmh = heig_size
            ' pmw/pmh report the sheet size in the chosen print unit; centimetres pass through
            ' unchanged and other units go through the conversion helpers at 3 decimals.
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = (wid_size) : pmh = (heig_size)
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
            ' Any fraction of a sheet rounds up to a whole sheet, e.g. 10000 / 12 = 833.3 becomes
            ' 834 sheets.
            Dim YY As Double = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If (YY * 10) Mod 10 <> 0 Then
                YY = YY - ((YY * 10) Mod 10) / 10 + 1
            End If
            ' Sheet counts are split into whole units of 500 and a remainder, e.g. 834 sheets give
            ' 1 in labLin and 334 in LabPaper.
            LabPaper.Text = Int(YY Mod 500)
            If YY >= 500 Then
                labLin.Text = (YY - (Val(LabPaper.Text))) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        Return (Model_W * Model_H)
    End Function

    ''' <summary>
    ''' Sets defaults of 150 and 50 (15 and 5 cm once 計算A divides by 10) and hides inputs this box
    ''' shape does not use. InitFlage is raised before 分析 because 計算A does nothing until it is set.
    ''' </summary>
    Private Sub BA018_Frm_方型中折盒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_SizeRL.Text = 150
        txt_SizeDep.Text = 50
        Label3.Visible = False : Label6.Visible = False : txt_SizeHieght.Visible = False
        GroupBox7.Visible = False : GroupBoxStyle.Visible = False : GroupBoxEarStyle.Visible = False
        PictureBox1.Image = My.Resources.方形中摺盒平面圖
        InitFlage = True
        分析()
    End Sub
End Class
End Namespace

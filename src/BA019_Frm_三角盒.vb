' Lays out and draws the flat die line of a triangular-prism box in the drawing application opened
' by OpenCorelDraw, then repeats it across one sheet. 計算A turns the form inputs, entered in
' millimetres and divided by 10, into the panel, tongue and slot dimensions kept in the class
' fields, plus the page size and the sheet count. 三角盒繪製 and K線 read those fields to build the
' shapes, which are grouped as Dstr_BoxGroup, and 拼版 or 拼版轉向 then duplicate that group by name.
' 計算A must run before any drawing, and both it and 三角盒繪製 return at once until the Load handler
' sets InitFlage.
Namespace DrawMarker
Public Class BA019_Frm_三角盒
    Inherits DrawMarker.DrawMakerFrmBas1

#Region " 變數宣告 "
    ''' <summary>
    ''' Outline points of one box, indices 0 to 43 in use; AX(0) sits at (MoveX, MoveY), the left
    ''' end of the top triangle's base, and every other point is derived from it.
    ''' </summary>
    Dim AX(50), AY(50) As Single
    ''' <summary>
    ''' KLineX/kLineY hold the endpoint pairs for K線, indices 1 to 38. 計算A fixes Ply at 0.1: the
    ''' side panels are shorter than the middle one by Ply at each end, and each slot hole is Ply*2
    ''' high.
    ''' </summary>
    Dim Ply, KLineX(40), kLineY(40), D7, D13, TunkoW, TunkoH, Tmpx(10), Tmpy(10) As Single
    Dim H2, H3, H4, H5, H6, H7, D3, D4, H8, H9, H10, MoveX, MoveY, SideSize As Single
    Dim wid_size, heig_size As Single
    Dim D10, D9 As Double
    Dim dSW As Single
    Dim H11, D8, D11, D12 As Double
    Dim A1, H1, TonMoveSize As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    Dim TurnTo_Flage As Boolean
    ''' <summary>
    ''' Footprint of one box: width is three panels plus the 1.5 glue flap, height is SH plus both
    ''' triangles. UseCommon_distance is set to 0, so rows never overlap.
    ''' </summary>
    Dim SingModel_Wd, singModel_Hd, UseCommon_distance, Paper_Gap, Grip_Size As Single
    Dim Model_W, Model_H As Integer
    Dim TomSize As Single

    Dim modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim mLin1, mPaper1 As Single
    Dim Lin2(230), Paper2(230) As Single
#End Region

    ''' <summary>
    ''' Three-step tab wizard: the presses on the first two tabs advance the tab and rerun 分析, and
    ''' only the press on the last tab draws.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedIndex = 1
                ButtonNext.Text = My.Resources.下一步
                分析()
            Case 1
                TabControl1.SelectedIndex = 2
                ButtonNext.Text = My.Resources.繪製稿件
                分析()
            Case 2
                繪製盒型()
        End Select
    End Sub

    Public Sub 繪製盒型()
        Try
            ' Nothing is drawn if the drawing application cannot be opened.
            If OpenCorelDraw() = False Then Exit Sub
            Dim Gry1 As Single = 0, Gry2 As Single = 0

            Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), Gry1, Gry2, mLin1, mPaper1, True)
            SetNewPage()
            ' wid_size and heig_size were already swapped by 計算A when the layout is rotated, so
            ' the page matches whichever layout routine runs below.
            DOC1.MasterPage.SetSize(wid_size, heig_size)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            三角盒繪製()
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If
            全螢幕預覽()
        Catch ex As Exception
            ' Any failure in the drawing calls ends the run with a message box; shapes created
            ' before it are not removed here.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Traces one clockwise cut outline through AX/AY in index order, adds the tongues as four
    ''' separate shapes, then groups everything with the K線 shape.
    ''' </summary>
    Public Sub 三角盒繪製()
        Dim S As Object
        If InitFlage = False Then Exit Sub
        AX(0) = MoveX
        AY(0) = MoveY
        ' With SW = 10 and TunkoW = 2, AX(3) is the apex 5 right of and 8.66 above AX(0). AX(1)
        ' and AX(2) lie D7 = 6.5 and D8 = 8.3 along the left side, leaving a 1.8 slot.
        AX(1) = AX(0) + D9 : AY(1) = AY(0) + D10
        AX(2) = AX(0) + D12 : AY(2) = AY(0) + D11
        AX(3) = AX(0) + SW / 2 : AY(3) = AY(0) + H1
        AX(6) = AX(0) + SW : AY(6) = AY(0)
        AX(5) = AX(6) - D9 : AY(5) = AY(1)
        AX(4) = AX(6) - D12 : AY(4) = AY(2)
        crv = Draw.ActiveDocument.CreateCurve
        ' crv is recreated first so no earlier geometry carries over; the zero-length segment only
        ' provides a shape whose curve is replaced by crv once the outline is built.
        S1 = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        ' The ranges 0–1, 2–4, 5–13, 14–21, 22–24 and 25–43 leave out the gaps 1–2, 4–5, 21–22 and
        ' 24–25. Those slot openings are covered by K線 and by the rotated tongues.
        LineGO1(AX, AY, 0, 1, 0)
        LineGO1(AX, AY, 2, 4, 0)
        ' The right panel starts Ply below the middle panel's corner. Its flap corner AX(8) lies
        ' SW/2 along a 60° line: with SW = 10, H4 = 2.5 and H3 = 4.33.
        AX(7) = AX(6) : AY(7) = AY(6) - Ply
        AX(8) = AX(6) + H4 : AY(8) = AY(7) + H3
        AX(9) = AX(7) + SW / 2 : AY(9) = AY(7) + H6
        AX(10) = AX(9) + H9 : AY(10) = AY(9) + A1
        AX(12) = AX(7) + SW : AY(12) = AY(7)
        Tmpx(1) = AX(12) + H9 : Tmpy(1) = AY(12) + H8
        Tmpx(2) = H5 : Tmpy(2) = H1
        AX(11) = AX(12) - H10 : AY(11) = AY(12) + H11
        ' A height of SH − 2·Ply ends exactly at AY(19), so AX(13) and AX(14) are the same point.
        AX(13) = AX(12) : AY(13) = AY(12) - (SH - Ply * 2)
        LineGO1(AX, AY, 5, 13, 0)
        ' The bottom half mirrors the top about the middle panel, with the same x values and y
        ' measured down from AY(20) = AY(6) − SH.
        AX(20) = AX(6) : AY(20) = AY(6) - SH
        AX(19) = AX(20) : AY(19) = AY(20) + Ply
        AX(18) = AX(8) : AY(18) = AY(19) - H3
        AX(17) = AX(9) : AY(17) = AY(19) - H6
        AX(16) = AX(10) : AY(16) = AY(17) - A1
        AX(15) = AX(11) : AY(15) = AY(19) - H11
        AX(14) = AX(13) : AY(14) = AY(13)
        AX(21) = AX(5) : AY(21) = AY(20) - D10
        AX(22) = AX(4) : AY(22) = AY(20) - D11
        AX(23) = AX(3) : AY(23) = AY(20) - H1
        AX(26) = AX(0) : AY(26) = AY(0) - SH
        AX(24) = AX(2) : AY(24) = AY(22)
        AX(25) = AX(1) : AY(25) = AY(21)
        LineGO1(AX, AY, 14, 21, 0)
        LineGO1(AX, AY, 22, 24, 0)
        AX(27) = AX(26) : AY(27) = AY(26) + Ply
        AX(28) = AX(27) - H4 : AY(28) = AY(27) - H3
        AX(31) = AX(27) - SW / 2 : AY(31) = AY(27) - H6
        AX(30) = AX(31) - H9 : AY(30) = AY(31) - H8
        AX(29) = AX(28) - H9 : AY(29) = AY(28) - H8
        AX(32) = AX(27) - SW : AY(32) = AY(27)
        AX(33) = AX(26) - SW : AY(33) = AY(32)
        ' Glue flap, 1.5 wide and inset 0.5 at both ends, which is why SingModel_Wd is 3·SW + 1.5.
        AX(34) = AX(33) - 1.5 : AY(34) = AY(33) + 0.5
        AX(35) = AX(34) : AY(35) = AY(34) + SH - Ply * 2 - 1
        AX(36) = AX(35) + 1.5 : AY(36) = AY(35) + 0.5
        AX(37) = AX(36) : AY(37) = AY(7)
        AX(38) = AX(31) : AY(38) = AY(37) + H6
        AX(39) = AX(30) : AY(39) = AY(38) + H8
        AX(40) = AX(29) : AY(40) = AY(8) + H8
        ' AX(42) is the left panel's top corner, Ply below AX(0).
        AX(42) = AX(0) : AY(42) = AY(0) - Ply
        AX(41) = AX(28) : AY(41) = AY(42) + H3
        ' Index 43 repeats AX(0), so the last range closes the outline.
        AX(43) = AX(0) : AY(43) = AY(0)
        舌扣插孔(AX(37) + D13, AY(37), TunkoW, Ply * 2, 0)
        舌扣插孔(AX(12) - D13 - TunkoW, AY(7), TunkoW, Ply * 2, 0)
        舌扣插孔(AX(14) - D13 - TunkoW, AY(19), TunkoW, Ply * 2, 1)
        舌扣插孔(AX(32) + D13, AY(32), TunkoW, Ply * 2, 1)
        LineGO1(AX, AY, 25, 43, 0)
        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        ' The slot holes and the outline share crv, so together they become one shape,
        ' Dstr_BoxTM_Line, with outline colour 0.
        S1.Name = "Dstr_BoxTM_Line"
        SetOutLineColor(0, S1)
        crv = Draw.ActiveDocument.CreateCurve
        S1 = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        舌扣三(AX(1), AY(1), TunkoW, TunkoH, Ply, 1)
        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        S1.Name = "Ton1"
        ' The rotation acts on the active selection rather than on S1 itself; clearing S1.Selected
        ' afterwards keeps this tongue out of the next rotation.
        S = Draw.ActiveSelectionRange
        ' Each tongue is built level at its slot corner and then turned about that corner to lie
        ' along its triangle side: +60 and −60 for the top pair, −120 and +120 for the bottom
        ' pair.
        S.RotateEx(60, AX(1), AY(1))
        S1.Selected = False
        crv = Draw.ActiveDocument.CreateCurve
        S1 = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        舌扣三(AX(4), AY(4), TunkoW, TunkoH, Ply, 1)
        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        S1.Name = "Ton2"
        S = Draw.ActiveSelectionRange
        S.RotateEx(-60, AX(4), AY(4))
        S1.Selected = False
        crv = Draw.ActiveDocument.CreateCurve
        S1 = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        舌扣三(AX(21), AY(21), TunkoW, TunkoH, Ply, 1)
        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        S1.Name = "Ton3"
        S1.Selected = True
        S = Draw.ActiveSelectionRange
        S.RotateEx(-120, AX(21), AY(21))
        S1.Selected = False
        crv = Draw.ActiveDocument.CreateCurve
        S1 = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        舌扣三(AX(24), AY(24), TunkoW, TunkoH, Ply, 1)
        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        S1.Name = "Ton4"
        S1.Selected = True
        S = Draw.ActiveSelectionRange
        S.RotateEx(120, AX(24), AY(24))
        S1.Selected = False
        K線()
        ' The group depends on the six shapes above keeping these exact names on the 尺寸台紙 layer.
        ' The layout routines find the box only as Dstr_BoxGroup.
        Draw.ActiveDocument.CreateSelection _
        (Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), _
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Ton1"), _
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Ton2"), _
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Ton3"), _
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Ton4"))
        S1 = Draw.ActiveSelection.Group()
        S1.Name = "Dstr_BoxGroup"
        With Draw.ActivePage
            .Layers(My.Resources.尺寸台紙).Activate()
        End With
    End Sub

    ''' <summary>
    ''' Builds the second line shape from point pairs, one pair per LineGO1 call with flag 1.
    ''' Horizontal panel edges are split around each slot hole using D13 and TunkoW.
    ''' </summary>
    Public Sub K線()
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        KLineX(1) = AX(37) : kLineY(1) = AY(37)
        KLineX(2) = AX(37) + D13 : kLineY(2) = kLineY(1)
        LineGO1(KLineX, kLineY, 1, 2, 1)
        ' The span from AX(37)+D13 to AX(37)+D13+TunkoW is left open because 舌扣插孔 cuts the hole
        ' there.
        KLineX(3) = AX(37) + D13 + TunkoW : kLineY(3) = kLineY(2)
        KLineX(4) = AX(42) : kLineY(4) = kLineY(3)
        LineGO1(KLineX, kLineY, 3, 4, 1)
        KLineX(5) = AX(0) : kLineY(5) = AY(0)
        KLineX(6) = AX(6) : kLineY(6) = kLineY(5)
        LineGO1(KLineX, kLineY, 5, 6, 1)
        KLineX(7) = AX(7) : kLineY(7) = AY(7)
        KLineX(8) = AX(12) - D13 - TunkoW : kLineY(8) = kLineY(7)
        LineGO1(KLineX, kLineY, 7, 8, 1)
        KLineX(9) = AX(7) : kLineY(9) = AY(7)
        KLineX(10) = AX(7) + D7 : kLineY(10) = kLineY(9)
        KLineX(11) = AX(12) : kLineY(11) = AY(12)
        KLineX(12) = AX(12) - D13 : kLineY(12) = kLineY(9)
        LineGO1(KLineX, kLineY, 11, 12, 1)
        KLineX(13) = AX(32) : kLineY(13) = AY(32)
        KLineX(14) = AX(32) + D13 : kLineY(14) = kLineY(13)
        LineGO1(KLineX, kLineY, 13, 14, 1)
        KLineX(15) = AX(32) + D13 + TunkoW : kLineY(15) = AY(27)
        KLineX(16) = AX(27) : kLineY(16) = kLineY(15)
        LineGO1(KLineX, kLineY, 15, 16, 1)
        KLineX(17) = AX(26) : kLineY(17) = AY(26)
        KLineX(18) = AX(20) : kLineY(18) = kLineY(17)
        LineGO1(KLineX, kLineY, 17, 18, 1)
        KLineX(19) = AX(19) : kLineY(19) = AY(19)
        KLineX(20) = AX(14) - D13 - TunkoW : kLineY(20) = kLineY(19)
        LineGO1(KLineX, kLineY, 19, 20, 1)
        KLineX(21) = AX(14) : kLineY(21) = AY(14)
        KLineX(22) = AX(14) - D13 : kLineY(22) = kLineY(19)
        LineGO1(KLineX, kLineY, 21, 22, 1)
        ' Vertical lines follow: glue flap to left panel, left panel to middle, middle to right,
        ' and one through the middle of the left panel from AY(38) to AY(31).
        KLineX(23) = AX(37) : kLineY(23) = AY(37)
        KLineX(24) = AX(32) : kLineY(24) = AY(32)
        LineGO1(KLineX, kLineY, 23, 24, 1)
        KLineX(25) = AX(0) : kLineY(25) = AY(0)
        KLineX(26) = AX(26) : kLineY(26) = AY(26)
        LineGO1(KLineX, kLineY, 25, 26, 1)
        KLineX(27) = AX(7) : kLineY(27) = AY(7)
        KLineX(28) = AX(19) : kLineY(28) = AY(19)
        LineGO1(KLineX, kLineY, 27, 28, 1)
        KLineX(29) = AX(38) : kLineY(29) = AY(38)
        KLineX(30) = AX(31) : kLineY(30) = AY(31)
        LineGO1(KLineX, kLineY, 29, 30, 1)
        ' These four pairs span exactly the slot gaps left out of the cut outline.
        KLineX(31) = AX(1) : kLineY(31) = AY(1)
        KLineX(32) = AX(2) : kLineY(32) = AY(2)
        LineGO1(KLineX, kLineY, 31, 32, 1)
        KLineX(33) = AX(4) : kLineY(33) = AY(4)
        KLineX(34) = AX(5) : kLineY(34) = AY(5)
        LineGO1(KLineX, kLineY, 33, 34, 1)
        KLineX(35) = AX(21) : kLineY(35) = AY(21)
        KLineX(36) = AX(22) : kLineY(36) = AY(22)
        LineGO1(KLineX, kLineY, 35, 36, 1)
        KLineX(37) = AX(24) : kLineY(37) = AY(24)
        KLineX(38) = AX(25) : kLineY(38) = AY(25)
        LineGO1(KLineX, kLineY, 37, 38, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True
        ' Colour code 1 sets this shape apart from the outline, which was drawn with 0.
        SetOutLineColor(1, sX)
    End Sub


    '============以下拼版製作==============
    Public Sub 拼版()
        Dim J, I As Integer
        Dim gx As Single = 0, gy As Single = 0
        For J = 1 To Model_W
            If J = 1 And I = 1 Then
                gx = 0
            ElseIf J = 1 Then
                gx = 0
            Else
                gx = gx + SingModel_Wd + Gap_W
            End If
            gy = 0
            For I = 1 To Model_H
                If I = 1 Then
                    If J > 1 Then
                        ' The copy gets the column number as a suffix, so the lookup by the bare
                        ' name Dstr_BoxGroup still returns the original. The Move offsets are
                        ' measured from it.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & J
                        S1.Move(gx, gy)
                    End If
                Else
                    gy = gy + singModel_Hd + Gap_H
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    S1.Name = "Dstr_BoxGroup" & J
                    S1.Move(gx, gy)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Used when 計算A found the layout taller than wide. The box lies on its side: rows O step along
    ''' x by singModel_Hd − UseCommon_distance + Gap_H, and positions P step along y by SingModel_Wd
    ''' + Gap_W.
    ''' </summary>
    Public Sub 拼版轉向()
        Dim O, P As Integer
        Dim PX, PY As Single
        PX = 0 : PY = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' Shifts the group by half the difference of its two sizes, which returns the corner to
        ' its old place for a turn about the group's centre. With SW = 10 and SH = 20, Hd = 37.32
        ' and Wd = 31.5, giving (2.91, −2.91).
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        For O = 1 To Model_H
            If O = 1 Then
                PX = 0 : PY = 0
            Else
                PX = PX + singModel_Hd - UseCommon_distance + Gap_H
                PY = 0
            End If
            For P = 1 To Model_W
                If O = 1 Then
                    ' In the first row the original fills P = 1, so only later positions get
                    ' copies. In later rows every P gets a copy and PY restarts at 0.
                    If P <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                        S1.Name = "Dstr_BoxGroup" & O
                        PY = PY + SingModel_Wd + Gap_W
                        S1.Move(PX, PY)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate()
                    S1.Name = "Dstr_BoxGroup" & O
                    If P > 1 Then PY = PY + SingModel_Wd + Gap_W
                    S1.Move(PX, PY)
                End If
            Next P
        Next O
    End Sub

    ''' <summary>
    ''' Reads the form and derives every drawing dimension and the page size. When isPicture is
    ''' False it also sets the page size in the print unit and the sheet count labels. It returns
    ''' the number of copies per sheet.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        Dim tmpchar As Double
        Dim tmpWid As Single
        If InitFlage = False Then Exit Function
        ' The tongue width comes from TxtTonHd and the tongue height from TxtTonWd.
        SW = Val(txt_SizeRL.Text) / 10
        SH = Val(txt_SizeDep.Text) / 10
        TunkoW = Val(TxtTonHd.Text) / 10
        TunkoH = Val(TxtTonWd.Text) / 10

        ' The Single arguments go into Integer fields, so VB rounds them to the nearest whole
        ' number, with ties going to even.
        Model_W = Model_W1
        Model_H = Model_H1
        ' Val gives 0 for empty or non-numeric text.
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        Grip_Size = Val(txtGrip_Size.Text) / 10

        ' When the print unit is centimetres, inches or 寸, the millimetre grip value is replaced
        ' by the raw text read in that unit. Any other unit keeps the value divided by 10.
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
        Ply = 0.1
        A1 = 0.8
        ' Height of an equilateral triangle of side SW, which is SW·√3/2: 8.66 for SW = 10.
        H1 = Math.Sqrt(SW * SW - (SW / 2) * (SW / 2))
        H2 = SW / 2
        ' With SW = 10: H3 = 4.33, H4 = 2.5, H5 = 7.5 and H6 = 2.887. A1 = 0.8 then gives D3 =
        ' 5.13, D4 = 2.962, H9 = 0.462, H10 = 0.924 and H11 = 1.6.
        H3 = H2 * H1 / SW
        H4 = Math.Sqrt(H2 ^ 2 - H3 ^ 2)
        H5 = SW - H4
        H6 = H3 / H5 * (SW / 2)
        H7 = H3 - H6
        D3 = H3 + A1
        D4 = H4 * D3 / H3
        H8 = A1
        H9 = D4 - H4
        H10 = Math.Sqrt(H9 ^ 2 + H8 ^ 2)
        ' D7 and D8 = D7 + TunkoW − 2·Ply bound the slot along the 60° side, and D10/D9 and
        ' D11/D12 are their vertical and horizontal parts. With SW = 10 and TunkoW = 2: D7 = 6.5,
        ' D8 = 8.3, D9 = 3.25, D10 = 5.63, D13 = 1.7.
        D7 = SW / 2 + (SW / 2 - TunkoW) / 2
        D13 = SW - D7 - (TunkoW - Ply * 2)
        D10 = D7 * H1 / SW
        D9 = Math.Sqrt(D7 ^ 2 - D10 ^ 2)
        dSW = (H2 + H10) * SW / H2
        H11 = Math.Tan(60 * Math.PI / 180) * H10
        D8 = D7 + TunkoW - Ply * 2
        D11 = D8 * H1 / SW
        D12 = Math.Sqrt(D8 ^ 2 - D11 ^ 2)
        SideSize = 1.5
        UseCommon_distance = 0

        SingModel_Wd = SW * 3 + SideSize
        singModel_Hd = SH + H1 * 2

        ' Example: W = 2, H = 3 and gaps of 0.3 give 63.3 wide and 112.56 high. The height is
        ' larger, so the two are swapped and TurnTo_Flage is set.
        wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)

        If heig_size > wid_size Then
            tmpWid = heig_size
            heig_size = wid_size
            wid_size = tmpWid
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' Places AX(0) so that the glue flap's left edge and the bottom apex each sit Paper_Gap
        ' from the origin.
        MoveX = SW + SideSize + Paper_Gap
        MoveY = SH + H1 + Paper_Gap
        ' Margins are added after the swap: Paper_Gap on each side of the width, and Paper_Gap,
        ' 0.5 and Grip_Size on the height, less 0.5 when ChkTonToGrp is checked.
        wid_size += Paper_Gap * 2
        heig_size = heig_size + Paper_Gap + 0.5
        heig_size += Grip_Size
        If ChkTonToGrp.Checked = True Then heig_size -= 0.5

        If isPicture = False Then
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
                ' Any unit that is not recognised is reported in 寸.
                Case Else
                    pmw = 公分轉台寸(wid_size, 3)
                    pmh = 公分轉台寸(heig_size, 3)
            End Select
            ' Copies needed are divided by copies per sheet. Any fraction goes up to the next
            ' whole sheet: 1000 / 6 = 166.7 becomes 167.
            tmpchar = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If tmpchar * 10 Mod 10 <> 0 Then
                tmpchar = tmpchar - (tmpchar * 10 Mod 10) / 10 + 1
            End If
            ' Sheets are split into reams of 500 plus a remainder: 600 sheets give labLin 1 and
            ' LabPaper 100, while 167 sheets give 0 and 167.
            LabPaper.Text = Int(tmpchar Mod 500)
            If tmpchar >= 500 Then
                labLin.Text = (tmpchar - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Sets the default sizes, hides the height field, labels and style groups, and sets InitFlage
    ''' before 分析 runs. 計算A and 三角盒繪製 do nothing while InitFlage is False.
    ''' </summary>
    Private Sub BA019_Frm_三角盒_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txt_SizeRL.Text = 100
        txt_SizeDep.Text = 200
        TxtTonWd.Text = 15
        TxtTonHd.Text = 20
        Label2.Text = My.Resources.高度H
        Label3.Visible = False
        Label6.Visible = False
        txt_SizeHieght.Visible = False
        GroupBox7.Visible = False
        GroupBoxStyle.Visible = False
        GroupBoxEarStyle.Visible = False
        PictureBox1.Image = My.Resources.三角盒平面圖
        InitFlage = True
        分析()
    End Sub

End Class
End Namespace

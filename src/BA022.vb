' Builds the die line for a hanging box in a drawing application, then repeats it across a sheet.
' 開始繪製 calls 計算A, which reads the text boxes and radio buttons into the shared size fields and
' derives the sheet size. It then sizes the page, and 吊掛盒 draws one box. 吊掛盒 fills the Ax/Ay point
' table and the KLineX/KLineY crease pairs, draws the cut outline, lets 畫k線 add the creases, and
' groups everything as "Dstr_BoxGroup". One of four imposition routines then duplicates that group
' by name into a Model_W by Model_H grid. The order matters: each step reads fields or shapes that
' only the previous step sets.
Namespace DrawMarker
Public Class BA022_Frm_吊掛盒型二
  Dim Startindex As Boolean
  Dim InsertSize As Single
  Dim earsize As Single
  Dim TonWd, TonHe As Single
  ''' <summary>
  ''' Points of one box outline, addressed by fixed point numbers. Only some indexes are filled, and
  ''' only by 吊掛盒. 畫k線 reads the same points afterwards.
  ''' </summary>
  Dim Ax(60), Ay(60) As Single
  Dim BX(5), BY(5) As Single
  Dim CX(30), CY(30) As Single
  Dim DX(50), DY(50) As Single
  Dim Yb As Single
  Dim YC As Single
  Dim Wid_Size, Heig_Size As Single
  Dim I32 As Single
  Dim Walensize As Single
  Dim Movex, Movey As Single
  Dim Tt As Single
  Dim ky1, kx2, kx1 As Single
  Dim Kline_X1 As Single
  Dim Kline_Y1 As Single
  Dim Kline_X2 As Single
  Dim Kline_Y2 As Single
  ''' <summary>
  ''' Crease end points copied out of Kline_X/Kline_Y right after each helper call. Pairs (1,2),
  ''' (3,4), (5,6), (7,8) and (9,10) are drawn by 畫k線.
  ''' </summary>
  Dim KLineX(20) As Single
  Dim KLineY(20) As Single
  Dim TonMoveSize As Single
  Dim Gap_W, Gap_H As Single
  Dim AppraiseNumber As Int64
  ''' <summary>
  ''' Set by 計算A when the grid is taller than it is wide. It selects the rotated imposition
  ''' routines.
  ''' </summary>
  Dim TurnTo_Flage As Boolean
  Dim SingModel_Wd As Single
  Dim singModel_Hd As Single = 0
  ''' <summary>
  ''' Height saved where two neighbouring rows nest, one of them turned 180°. UseCommon_distance
  ''' applies to even rows. UseCommon_distance1 applies to the later odd rows in the RadioButton8
  ''' layouts.
  ''' </summary>
  Dim UseCommon_distance, UseCommon_distance1 As Single
  Dim Paper_Gap As Single
  Dim Grip_Size As Single
  Dim Model_W, Model_H As Integer
  Dim TomSize As Single
  Dim modl As Integer
  Dim ModpW(230), ModpH(230) As Single
  Dim Modw(230), ModH(230) As Integer
  Dim Totalmod As Integer = 0
  Dim TotalAre As Double = 0
  Dim Lin1, Paper1 As Single
  Dim Lin2(230), Paper2(230) As Single
 ''' <summary>
 ''' The preview picture depends on the paste side first and the bottom style second. If neither
 ''' paste check box is checked, or no style radio is set, the image is left as it was.
 ''' </summary>
 Public Overrides Sub ShowPicture()
    '顯示圖片
    With PictureBox1
      If PastLeft_Check.Checked Then
        If RadioButton7.Checked Then
          .Image = My.Resources.pic_吊掛盒左插底
        ElseIf RadioButton8.Checked Then
          ' With RadioButton8, TongBuckChkBox chooses between the two pictures for that style.
          If TongBuckChkBox.Checked Then
            .Image = My.Resources.pic_吊掛盒左蓋底舌扣
          Else
            .Image = My.Resources.pic_吊掛盒左雙蓋
          End If
        ElseIf RadioButton9.Checked Then
          .Image = My.Resources.pic_吊掛盒左糊底
        End If
      ElseIf PastRight_Check.Checked Then
        If RadioButton7.Checked Then
          .Image = My.Resources.pic_吊掛盒右插底
        ElseIf RadioButton8.Checked Then
          If TongBuckChkBox.Checked Then
            .Image = My.Resources.pic_吊掛盒右蓋底舌扣
          Else
            .Image = My.Resources.pic_吊掛盒右雙蓋
          End If
        ElseIf RadioButton9.Checked Then
          .Image = My.Resources.pic_吊掛盒右糊底
        End If
      End If
    End With
  End Sub
  Public Overrides Sub 開始繪製()
    Try
      ' Nothing is measured or drawn unless OpenCorelDraw returns True.
      If Not OpenCorelDraw() Then Exit Sub
      Dim PaperY, PaperX As Single
      PaperY = 0 : PaperX = 0
      WindowState = FormWindowState.Minimized
      計算A(Val(labModel_W.Text), Val(labModel_H.Text), PaperY, PaperX, Lin1, Paper1, True)
      SetNewPage()
      ' Wid_Size and Heig_Size already include the paper gap and grip, and are already swapped
      ' when TurnTo_Flage is set.
      DOC1.MasterPage.SetSize(Wid_Size, Heig_Size)
      ' The mod_DrawStar1 sizes are multiplied by 10 so the label shows millimetres.
      UsersName(0.3, -1, mod_DrawStar1.SL * 10 & " X " & mod_DrawStar1.SW * 10 & " X " & mod_DrawStar1.SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
      吊掛盒()
      If RadioButton8.Checked Then '蓋底形
        ' The rotated routines turn the base group by -90°, matching the width and height that 計算A
        ' swapped.
        If TurnTo_Flage Then
          拼版轉向雙蓋盒()
        Else
          拼版雙蓋盒()
        End If
      Else
        If TurnTo_Flage Then
          拼版轉向()
        Else
          拼版()
        End If
      End If
      全螢幕預覽()
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Turns the single box by -90°, then lays rows out along x (Ptw1) and columns along y (Pth1).
  ''' </summary>
  Sub 拼版轉向雙蓋盒()
    Dim w, modw As Integer
    Dim Ptw1, Pth1 As Single
    Pth1 = 0 : Ptw1 = 0
    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
    S1.Rotate(-90.0)
    If Model_H > 1 Then
      If PastLeft_Check.Checked Then
        ' Rotating about the centre swaps the box extents, so the move recentres it. For example,
        ' heights 30 and 20 give a move of (5, -5). With left pasting and more than one row, y
        ' gets an extra InsertSize of room for the shifted rows.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2 + InsertSize)
      Else
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
      End If
    Else
      S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
    End If
    If RadioButton7.Checked Then
    End If
    For modw = 1 To Model_H
      ' Odd rows after the first subtract UseCommon_distance1, and even rows subtract
      ' UseCommon_distance. For example, height 30, Gap_H 0.3, distances 2 and 3 put row 2 at 28.3
      ' and row 3 at 55.6.
      If modw = 1 Then Ptw1 = 0 Else Ptw1 = If(RadioButton8.Checked = False, If(modw Mod 2 = 0, Ptw1 + singModel_Hd - UseCommon_distance + Gap_H, Ptw1 + singModel_Hd + Gap_H), If(modw Mod 2 = 1, Ptw1 + singModel_Hd - UseCommon_distance1 + Gap_H, Ptw1 + singModel_Hd - UseCommon_distance + Gap_H))
      If modw = 1 Then Pth1 = 0
      ' Pth1 restarts at 0 for every row, so each column offset is measured from the first box.
      Pth1 = 0
      For w = 1 To Model_W
        If modw = 1 Then
          ' Row 1, column 1 is the original group, already placed, so it is not duplicated.
          If w = 1 Then
          Else
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
            ' Duplicates are named by row number, so every box in a row carries the same name.
            S1.Name = "Dstr_BoxGroup" & modw
            Pth1 = Pth1 + SingModel_Wd + Gap_W
            S1.Move(Ptw1, Pth1)
          End If
        Else
          S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
          S1.Name = "Dstr_BoxGroup" & modw
          If modw Mod 2 = 0 Then
            S1.Rotate(180.0)
            ' Even rows are turned 180° to nest. With left pasting, their first offset moves back
            ' by InsertSize, and because Pth1 accumulates, the whole row shifts with it.
            If PastLeft_Check.Checked And w = 1 Then Pth1 = Pth1 - InsertSize
          End If
          If w > 1 Then Pth1 = Pth1 + SingModel_Wd + Gap_W
          S1.Move(Ptw1, Pth1)
        End If

      Next
    Next
  End Sub

  ''' <summary>
  ''' Lays rows out along y (Pth1) and columns along x (Ptw1), without the base rotation.
  ''' </summary>
  Sub 拼版雙蓋盒()
    Dim w, modw As Integer
    Dim Ptw1, Pth1 As Single
    Ptw1 = 0 : Pth1 = 0
    For modw = 1 To Model_H
      ' Both of the first two branches give 0, so row 1 always starts at the top whatever w holds.
      If modw = 1 And w = 1 Then
        Pth1 = 0
      ElseIf modw = 1 Then
        Pth1 = 0
      ElseIf PastLeft_Check.Checked Then
        ' Both branches compute the same values. Even rows overlap by UseCommon_distance and odd
        ' rows by UseCommon_distance1.
        Pth1 = If(modw Mod 2 = 0, Pth1 + singModel_Hd + Gap_H - UseCommon_distance, Pth1 + singModel_Hd + Gap_H - UseCommon_distance1)
      Else
        Pth1 = If(modw Mod 2 = 0, Pth1 + singModel_Hd + Gap_H - UseCommon_distance, Pth1 + singModel_Hd + Gap_H - UseCommon_distance1)
      End If
      Ptw1 = 0
      For w = 1 To Model_W
        If w = 1 Then
          If modw > 1 Then
            If PastLeft_Check.Checked Then
              ' The shift is added once at column 1. Ptw1 accumulates across the row, so it moves
              ' every box in an even row.
              If modw Mod 2 = 0 Then Ptw1 += InsertSize
            End If
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
            S1.Name = "Dstr_BoxGroup" & modw
            If modw Mod 2 = 1 Then
            Else
              S1.Rotate(180.0)
            End If
            S1.Move(Ptw1, Pth1)
          End If
        Else
          If w Mod 2 = 0 Then
            ' Both parities advance by the same step of one box width plus Gap_W.
            Ptw1 = Ptw1 + SingModel_Wd + Gap_W
          Else
            Ptw1 = Ptw1 + SingModel_Wd + Gap_W
          End If
          S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
          S1.Name = "Dstr_BoxGroup" & modw
          If modw Mod 2 = 1 Then
          Else
            S1.Rotate(180.0)
          End If

          S1.Move(Ptw1, Pth1)
        End If
      Next
    Next
  End Sub
  ''' <summary>
  ''' Draws one unrotated box: the cut outline, then the crease lines, and groups them as
  ''' "Dstr_BoxGroup" for the imposition routines.
  ''' </summary>
  Sub 吊掛盒()
    Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

    ' Ax(1) takes Movey and Ay(1) takes Movex. This is the order in which 計算A provides the origin.
    Ax(1) = Movey
    Ay(1) = 0 + Movex
    crv = Draw.ActiveDocument.CreateCurve()

    ' The zero-length segment at the start point is only a carrier. Its curve is replaced from crv
    ' after the outline is complete.
    sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
    ' Going across, the panels are SH, SW, SH and SW wide. For example, SH 5 and SW 11 put Ax(1),
    ' Ax(7), Ax(12), Ax(18) and Ax(27) at 0, 5, 16, 21 and 32 from the origin. The body runs SL
    ' downward.
    Ax(2) = Ax(1) + A_Size
    Ay(2) = Ay(1) - Yb
    Ax(6) = Ax(1) + (SH - A_Size)
    Ay(6) = Ay(2)
    Ax(7) = Ax(1) + (SH)
    Ay(7) = Ay(1)
    Ax(8) = Ax(7)
    ' Points above the body line sit SH or 2 × SH higher, where the lid parts are drawn.
    Ay(8) = Ay(7) + SH
    Ax(9) = Ax(8)
    Ay(9) = Ay(8) + InsertSize
    Ax(11) = Ax(8) + SW
    Ay(11) = Ay(8)
    Ax(12) = Ax(7) + SW
    Ay(12) = Ay(7)
    Ax(13) = Ax(12) + B_Size
    Ay(13) = Ay(12) - Yb
    Ax(17) = Ax(12) + SH - A_Size
    Ay(17) = Ay(12) - Yb
    Ax(18) = Ax(12) + SH
    Ay(18) = Ay(12)
    Ax(20) = Ax(18)
    Ay(20) = Ay(18) + SH
    Ax(21) = Ax(20)
    Ay(21) = Ay(20) + SH
    Ax(24) = Ax(18) + SW
    Ay(24) = Ay(18) + SH * 2
    Ax(25) = Ax(18) + SW
    Ay(25) = Ay(18) + SH
    Ax(27) = Ax(18) + SW
    Ay(27) = Ay(18)
    Ax(28) = Ax(27) + InsertSize
    Ay(28) = Ay(27) - 0.5
    Ax(30) = Ax(27)
    Ay(30) = Ay(27) - SL
    Ax(31) = Ax(18)
    Ay(31) = Ay(18) - SL
    Ax(32) = Ax(12)
    Ay(32) = Ay(12) - SL
    Ax(33) = Ax(7)
    Ay(33) = Ay(7) - SL
    Ax(34) = Ax(1)
    Ay(34) = Ay(1) - SL
    Ax(35) = Ax(1)
    Ay(35) = Ay(1) - YC
    ' Only RadioButton8 has its bottom corners raised by Yb, and point 37 is also moved in by
    ' A_Size. 畫k線 and the left edge below use the same offsets.
    If RadioButton8.Checked Then
      Ax(36) = Ax(33)
      Ay(36) = Ay(33) + Yb
      Ax(37) = Ax(34) + A_Size
      Ay(37) = Ay(34) + Yb
    Else
      Ax(36) = Ax(33)
      Ay(36) = Ay(33)
      Ax(37) = Ax(34)
      Ay(37) = Ay(34)
    End If
    Ax(40) = Ax(30)
    Ay(40) = Ay(30) - SH
    Ax(41) = Ax(31)
    Ay(41) = Ay(31) - SH
    ' Kline_X/Kline_Y are read again after every helper call. Each result is copied into
    ' KLineX/KLineY before the next helper runs.
    BoxEarNew1(Ax(1), Ay(1), earsize, SH, A_Size, B_Size, 1, 1)
    HangPart(Ax(7), Ay(7), SW, SH, B_Size)
    KLineX(3) = Kline_X(1)
    KLineY(3) = Kline_Y(1)
    KLineX(4) = Kline_X(2)
    KLineY(4) = Kline_Y(2)
    KLineX(5) = Kline_X(3)
    KLineY(5) = Kline_Y(3)
    KLineX(6) = Kline_X(4)
    KLineY(6) = Kline_Y(4)
    BoxEarNew1(Ax(12), Ay(12), earsize, SH, A_Size, B_Size, 0, 1)
    ' The top lid on the panel at point 18 gets height SH - YC.
    UP_lid1(Ax(18), Ay(18), SW, SH - YC, InsertSize, 0, 0, Kline_X, Kline_Y)
    KLineX(1) = Kline_X(1)
    KLineY(1) = Kline_Y(1)
    KLineX(2) = Kline_X(2)
    KLineY(2) = Kline_Y(2)
    ' The right edge is a plain cut with left pasting. Otherwise it carries the right glue flap.
    If PastLeft_Check.Checked Then
      BX(1) = Ax(27) : BY(1) = Ay(27)
      BX(2) = Ax(30) : BY(2) = Ay(30)
      LineGO1(BX, BY, 1, 2, 0)
    Else
      PastSide(Ax(27), Ay(27), SL, InsertSize, "R")
    End If
    ' The bottom follows the style radio. Only RadioButton9 and RadioButton8 supply crease pairs
    ' from 7 onward.
    If RadioButton7.Checked Then
      InsertdowA(Ax(34), Ay(34), 1, SL, SH, SW, B_Size)
    ElseIf RadioButton9.Checked Then '糊底盒
      Sdicdown(Ax(34), Ay(34), 1, SL, SH, SW, A_Size, Me)
      KLineX(7) = Kline_X(1)
      KLineY(7) = Kline_Y(1)
      KLineX(8) = Kline_X(2)
      KLineY(8) = Kline_Y(2)
      KLineX(9) = Kline_X(3)
      KLineY(9) = Kline_Y(3)
      KLineX(10) = Kline_X(4)
      KLineY(10) = Kline_Y(4)
    ElseIf RadioButton8.Checked Then '蓋底形盒
      If TongBuckChkBox.Checked Then
        ' With the tongue buckle, the bottom edge 31 to 30 carries a tongue. Otherwise it is a
        ' straight cut.
        TonugLine(Ax(31), Ay(31), SW, TonHe, TonWd, 1, "down")
      Else
        LineGO1(Ax, Ay, 30, 31, 0)
      End If
      BoxEarNew1(Ax(31), Ay(31), earsize, SH, A_Size, B_Size, 3, 0)
      UP_lid1(Ax(32), Ay(32), SW, SH - YC, InsertSize, TonWd, 1, Kline_X, Kline_Y)
      KLineX(7) = Kline_X(1)
      KLineY(7) = Kline_Y(1)
      KLineX(8) = Kline_X(2)
      KLineY(8) = Kline_Y(2)
      BoxEarNew1(Ax(33), Ay(33), earsize, SH, A_Size, B_Size, 2, 1)
    End If
    If PastLeft_Check.Checked Then
      If RadioButton8.Checked Then
        ' The left glue flap starts Yb below the top. For RadioButton8 it is Yb shorter again,
        ' because that bottom is also raised by Yb.
        PastSide(Ax(1), Ay(1) - Yb, SL - Yb * 2, InsertSize, "L")
      Else
        PastSide(Ax(1), Ay(1) - Yb, SL - Yb, InsertSize, "L")
      End If
    Else
      ' Without left pasting, the left edge is a straight cut between the same two offset points.
      BX(3) = Ax(34) : BY(3) = If(RadioButton8.Checked, Ay(34) + Yb, Ay(34))
      BX(4) = Ax(1) : BY(4) = Ay(1) - Yb
      LineGO1(BX, BY, 3, 4, 0)
    End If
    ' The outline is named and coloured before 畫k線 is called. 畫k線 reassigns crv and sX.
    sX.Curve.CopyAssign(crv)
    sX.Fill.ApplyNoFill()
    sX.Name = "Dstr_BoxTM_Line"
    sX.Selected = True
    SetOutLineColor(0, sX)
    畫k線()

    With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
      ' Shapes are collected by name, so the group contains whatever shapes on this layer carry
      ' these names.
      Draw.ActiveDocument.CreateSelection(.SelectableShapes("Dstr_Boxk_Line"), .SelectableShapes("Dstr_BoxTM_Line"), .SelectableShapes("ButterflyHole"))
    End With
    S1 = Draw.ActiveSelection.Group()
    ' The imposition routines find the base box only through this name.
    S1.Name = "Dstr_BoxGroup"
    With Draw.ActivePage
      .Layers(My.Resources.尺寸台紙).Activate()
    End With
  End Sub
  ''' <summary>
  ''' Derives the box and sheet sizes from the form. When isPicture is False, it also writes the
  ''' sheet size in the print unit and the sheet and ream counts. It returns the number of boxes per
  ''' sheet.
  ''' </summary>
  Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
    ' Until Load sets InitFlage, this returns 0 and leaves every field unchanged.
    If InitFlage = False Then
      Exit Function
    End If
    ' Inputs are divided by 10 into the drawing unit. Their product is shown again ×10 as mm in
    ' 開始繪製.
    SH = Val(txt_SizeDep.Text) / 10
    SW = Val(txt_SizeRL.Text) / 10
    SL = Val(txt_SizeHieght.Text) / 10
    Paper_Gap = Val(txtPaper_Gap.Text) / 10
    Dim tempW, TempH, tempEar, tempTon As Single
    Dim ModlCount As Integer
    ' For any other unit, Grip_Size keeps its previous value.
    Select Case bLabPrintUnit
      Case My.Resources.公分 '公分
        Grip_Size = Val(txtGrip_Size.Text)
      Case My.Resources.吋 '吋
        Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
      Case My.Resources.寸
        Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
    End Select
    Model_W = Model_W1 : Model_H = Model_H1
    Gap_W = Val(txtGap_W.Text) / 10
    Gap_H = Val(txtGap_H.Text) / 10
    AppraiseNumber = Val(txtAppraiseNumber.Text)
    If TongBuckChkBox.Checked Then
      ' TonWd is read from TxtTonHd and TonHe from TxtTonWd, as written.
      TonWd = Val(TxtTonHd.Text) / 10
      TonHe = Val(TxtTonWd.Text) / 10
    Else
      TonWd = 0
      TonHe = 0
    End If
    ' Two thirds of SH, truncated to hundredths before doubling. For example, SH 5 gives 1.66 × 2
    ' = 3.32.
    I32 = Int(SH / 3 * 100) / 100 * 2
    ' tempW is a quarter of SW, capped at SH / 2. tempEar is 1.5 × tempW, capped at SW / 2. For
    ' example, SW 11 and SH 5 give tempW 2.5 and tempEar 3.75, so RadioButton7 takes TomSize 3.75.
    tempW = Int(SW / 4 * 100) / 100
    If tempW > SH / 2 Then tempW = SH / 2
    TempH = Int((SW / 2) * 100) / 100 ' 50%
    tempEar = tempW + tempW / 2
    If tempEar > TempH Then tempEar = TempH
    If RadioButton7.Checked Then
      If I32 > tempEar Then
        TomSize = I32
      Else
        TomSize = tempEar
      End If
    ElseIf RadioButton8.Checked Then
    Else
      TomSize = I32
    End If
    ' Board thickness presets. RadioButton4 overwrites its preset with TxtUserDefPaperDep / 10,
    ' and Yb is half of that. For example, 4 gives 0.4 and Yb 0.2.
    If RadioButton1.Checked Then
      A_Size = 0
      B_Size = 0.1
      Yb = 0
      YC = 0.1
    ElseIf RadioButton2.Checked Then
      A_Size = 0.2
      B_Size = 0.15
      Yb = A_Size / 2
      YC = 0.2
    ElseIf RadioButton3.Checked Then
      A_Size = 0.3
      B_Size = 0.2
      Yb = A_Size / 2
      YC = 0.3
    ElseIf RadioButton4.Checked Then
      A_Size = 0.2
      B_Size = 0.2
      Yb = A_Size / 2
      YC = 0.2
      A_Size = Val(TxtUserDefPaperDep.Text) / 10
      B_Size = Val(TxtUserDefPaperDep.Text) / 10
      Yb = Val(TxtUserDefPaperDep.Text) / 10 / 2
      YC = Val(TxtUserDefPaperDep.Text) / 10
    End If
    InsertSize = 取得糊邊尺寸(SH)
    ' The bands cover every SH value. For example, SH 5 falls in the third-from-last band, so
    ' earsize is 3.5. The cap below only applies when that reaches SW / 2.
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
    UseCommon_distance = (SH + 1) - InsertSize
    If RadioButton7.Checked Then
      ' The width covers two SH panels, two SW panels and the glue flap. The height of 2 × SH + 1
      ' + SL + TomSize gives 29.75 for SH 5, SL 15 and TomSize 3.75.
      SingModel_Wd = (SW + SH) * 2 + InsertSize - Walensize
      singModel_Hd = SH * 2 + 1 + SL + TomSize
      UseCommon_distance = (SH + 1) - InsertSize
      UseCommon_distance1 = (SH + 1) - InsertSize
      If Model_H = 1 Then
        Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
      Else
        If PastLeft_Check.Checked Then
          If Model_H > 1 Then
            ' With left pasting and several rows, alternate rows shift by InsertSize, so the sheet
            ' is that much wider.
            Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + InsertSize
          Else
            Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
          End If
        Else
          If Model_H > 1 Then
            Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
          Else
            Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + InsertSize
          End If
        End If
      End If
      ' Every second row is turned 180° and nests into the row before it, saving
      ' UseCommon_distance per pair. For example, 3 rows of 29.75 give 3 × 29.75 + 2 × Gap_H - 1 ×
      ' UseCommon_distance.
      Heig_Size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (((Model_H) - (Model_H Mod 2)) / 2))
    ElseIf RadioButton8.Checked Then
      SingModel_Wd = (SW + SH) * 2 + InsertSize - Walensize
      ' The RadioButton8 height covers the glue depth, the shortened lid, the body, two SH panels
      ' and 1.
      singModel_Hd = InsertSize + (SH - YC) + SL + SH + SH + 1
      UseCommon_distance = (SH + 1) - InsertSize
      If TongBuckChkBox.Checked Then
        If TonHe > earsize Then
          tempTon = TonHe
        Else
          tempTon = earsize
        End If
        ' The odd-row overlap is limited by the taller of the tongue and the ear.
        UseCommon_distance1 = SH + InsertSize - tempTon
      ElseIf PastLeft_Check.Checked And Model_H > 1 Then
        UseCommon_distance1 = SH + InsertSize - earsize
      Else
        UseCommon_distance1 = SH + InsertSize - earsize
      End If
      If PastLeft_Check.Checked And Model_H > 1 Then
        Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + InsertSize
      Else
        Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
      End If
      ' ModlCount counts the odd-row overlaps after row 2. For example, 3 or 4 rows give 1, and 5
      ' or 6 rows give 2.
      If Model_H <= 2 Then ModlCount = 0 : GoTo abc
      If Model_H Mod 2 = 1 Then
        ModlCount = (Model_H - (Model_H Mod 2)) / 2
      Else
        ModlCount = (Model_H - 2) / 2
      End If
abc:
      ' For example, 4 rows come to 4 × height + 3 × Gap_H - 2 × UseCommon_distance - 1 ×
      ' UseCommon_distance1.
      Heig_Size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (((Model_H) - (Model_H Mod 2)) / 2)) - UseCommon_distance1 * ModlCount
    Else
      SingModel_Wd = (SW + SH) * 2 + InsertSize - Walensize
      singModel_Hd = SH * 2 + 1 + SL + TomSize
      '單支
      If PastLeft_Check.Checked Then
        If Model_H > 1 Then
          Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + InsertSize
        Else
          Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
        End If
      Else
        If Model_H > 1 Then
          Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
        Else
          Wid_Size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
        End If
      End If
      Heig_Size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (((Model_H) - (Model_H Mod 2)) / 2))
      UseCommon_distance = (SH + 1) - InsertSize
      UseCommon_distance1 = (SH + 1) - InsertSize
    End If
    ' A sheet taller than it is wide is swapped so the page is always landscape. The flag tells
    ' 開始繪製 to rotate the boxes.
    If Heig_Size > Wid_Size Then
      Dim SiZE As Single
      SiZE = Heig_Size
      Heig_Size = Wid_Size
      Wid_Size = SiZE
      TurnTo_Flage = True
    Else
      TurnTo_Flage = False
    End If
    If PastLeft_Check.Checked Then
      ' Left pasting needs InsertSize of room left of Ax(1).
      Movey = InsertSize + Paper_Gap
    Else
      Movey = 0 + Paper_Gap
    End If
    If RadioButton6.Checked Then
      Movex = (Heig_Size / 2) + ((SH * 2) + InsertSize)

    ElseIf RadioButton8.Checked Then
      ' The origin is set high enough that the parts below Ay(1) (SL plus the bottom depth) stay
      ' above the paper gap.
      Movex = SL + (SH - YC) + InsertSize + Paper_Gap
    Else
      Movex = SL + TomSize + Paper_Gap
    End If
    ' The paper gap is added on both sides of the width, but only once to the height, plus 0.5 and
    ' the grip. ChkTonToGrp takes the 0.5 back.
    Wid_Size = Wid_Size + Paper_Gap * 2
    Heig_Size = Heig_Size + Paper_Gap + 0.5
    '夾頭尺寸
    Heig_Size = Heig_Size + Grip_Size
    If ChkTonToGrp.Checked Then
      Heig_Size = Heig_Size - 0.5
    End If
    If isPicture = False Then
      pmw = Wid_Size
      pmh = Heig_Size
      ' Any unit other than 公分 or 吋 is converted with the 寸 routine.
      Select Case bLabPrintUnit
        Case My.Resources.公分
          pmw = Wid_Size
          pmh = Heig_Size
        Case My.Resources.吋
          pmw = 公分轉英吋(Wid_Size, 3)
          pmh = 公分轉英吋(Heig_Size, 3)
        Case My.Resources.寸
          pmw = 公分轉台寸(Wid_Size, 3)
          pmh = 公分轉台寸(Heig_Size, 3)
        Case Else
          pmw = 公分轉台寸(Wid_Size, 3)
          pmh = 公分轉台寸(Heig_Size, 3)
      End Select
      Dim hotLin1 As Double
      ' Math.Ceiling gives whole sheets. The division uses the boxes per sheet.
      hotLin1 = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
      If hotLin1 * 10 Mod 10 <> 0 Then
        ' Any fraction rounds up to the next whole sheet. For example, 1000 boxes at 3 up give
        ' 333.3, which becomes 334.
        hotLin1 = ((hotLin1) - (((hotLin1) * 10) Mod 10) / 10) + 1
      End If
      ' Sheets are split into reams of 500 and a remainder. For example, 1234 sheets show 2 and
      ' 234.
      LabPaper.Text = Int(hotLin1 Mod 500)
      If hotLin1 >= 500 Then
        labLin.Text = (hotLin1 - Val(LabPaper.Text)) / 500
      Else
        labLin.Text = 0
      End If
      ' The ByRef outputs take the values read back from the labels.
      LIN1 = Val(labLin.Text) : PAPER1 = Val(LabPaper.Text)
    End If
    Return Model_W * Model_H
  End Function
  ''' <summary>
  ''' Draws every crease as one second curve named "Dstr_Boxk_Line" with outline colour 1. It needs
  ''' the Ax/Ay points and the KLineX/KLineY pairs that 吊掛盒 has just set.
  ''' </summary>
  Sub 畫k線()
    ' Horizontal crease across the first SH panel at Ay(2), stopping B_Size short of point 7.
    CX(1) = Ax(2)
    CY(1) = Ay(2)
    CX(2) = Ax(7) - B_Size
    CY(2) = CY(1)
    crv = Draw.ActiveDocument.CreateCurve()
    sX = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))
    LineGO1(CX, CY, 1, 2, 1)
    CX(3) = Ax(18)
    CY(3) = Ay(18)
    CX(4) = Ax(27)
    CY(4) = Ay(27)
    LineGO1(CX, CY, 3, 4, 1)
    CX(5) = Ax(11) + B_Size
    CY(5) = Ay(13)
    CX(6) = Ax(17)
    CY(6) = CY(5)
    LineGO1(CX, CY, 5, 6, 1)
    ' Matching the outline, RadioButton8 bottom creases sit Yb higher and are inset by A_Size or
    ' B_Size.
    If RadioButton8.Checked Then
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
    If RadioButton8.Checked Then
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
    ' Only the styles other than RadioButton8 crease the bottom edge 30 to 31. RadioButton8 cuts
    ' it in 吊掛盒.
    If RadioButton8.Checked = False Then
      CX(11) = Ax(32)
      CY(11) = Ay(32)
      CX(12) = Ax(33)
      CY(12) = CY(11)
    Else
      CX(11) = Ax(32) - A_Size
      CY(11) = Ay(32)
      CX(12) = Ax(33) + A_Size
      CY(12) = CY(11)
    End If
    LineGO1(CX, CY, 11, 12, 1)
    If RadioButton8.Checked = False Then
      CX(23) = Ax(30)
      CY(23) = Ay(30)
      CX(24) = Ax(31)
      CY(24) = Ay(31)
      LineGO1(CX, CY, 23, 24, 1)
    End If
    ' Only the pairs that 吊掛盒 filled for the current style are drawn. RadioButton8 filled only 7
    ' and 8.
    LineGO1(KLineX, KLineY, 1, 2, 1)
    LineGO1(KLineX, KLineY, 3, 4, 1)
    LineGO1(KLineX, KLineY, 5, 6, 1)
    If RadioButton9.Checked Then
      LineGO1(KLineX, KLineY, 7, 8, 1)
      LineGO1(KLineX, KLineY, 9, 10, 1)
    ElseIf RadioButton8.Checked Then
      LineGO1(KLineX, KLineY, 7, 8, 1)
    End If
    ' The vertical folds between the panels run from the top line down to the body bottom.
    CX(13) = Ax(7)
    CY(13) = Ay(7)
    CX(14) = Ax(33)
    CY(14) = Ay(33)
    LineGO1(CX, CY, 13, 14, 1)
    CX(15) = Ax(12)
    CY(15) = Ay(12)
    CX(16) = Ax(32)
    CY(16) = Ay(32)
    LineGO1(CX, CY, 15, 16, 1)
    CX(17) = Ax(18)
    CY(17) = Ay(18)
    CX(18) = Ax(31)
    CY(18) = Ay(31)
    LineGO1(CX, CY, 17, 18, 1)
    ' The glue fold lies on whichever side carries the glue flap.
    If PastLeft_Check.Checked Then
      CX(19) = Ax(1)
      CY(19) = Ay(1) - Yb
      CX(20) = Ax(34)
      CY(20) = Ay(34) + Yb
    Else
      CX(19) = Ax(27)
      CY(19) = Ay(27)
      CX(20) = Ax(30)
      CY(20) = Ay(30)
    End If
    LineGO1(CX, CY, 19, 20, 1)
    sX.Curve.CopyAssign(crv)
    sX.Fill.ApplyNoFill()
    sX.Name = "Dstr_Boxk_Line"
    SetOutLineColor(1, sX)
  End Sub
  ''' <summary>
  ''' Lays columns out along x (Ptw1) and, within each column, rows along y (Pth1). Even rows are
  ''' turned 180° to nest.
  ''' </summary>
  Sub 拼版()
    Dim w, modw As Integer
    Dim Ptw1, Pth1 As Single
    Ptw1 = 0 : Pth1 = 0
    For w = 1 To Model_W
      If w = 1 Then
        If modw = 1 Then
          Ptw1 = 0
        Else
          Ptw1 = 0
        End If
      ElseIf PastLeft_Check.Checked Then
        Ptw1 = If(w Mod 2 = 0, Ptw1 + SingModel_Wd + Gap_W, Ptw1 + SingModel_Wd + Gap_W)
      Else
        Ptw1 = Ptw1 + SingModel_Wd + Gap_W
      End If
      Pth1 = 0
      If w Mod 2 = 0 Then
        If RadioButton7.Checked Then
        End If
      End If
      For modw = 1 To Model_H
        If modw = 1 Then
          If w > 1 Then
            ' With left pasting, each row alternately adds and removes InsertSize. After an even
            ' number of rows, the column ends InsertSize to the right, so the next column start is
            ' pulled back by that amount.
            If PastLeft_Check.Checked Then
              If RadioButton8.Checked Then
              ElseIf Model_H Mod 2 = 0 Then
                Ptw1 -= InsertSize
              End If
            End If
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
            S1.Name = "Dstr_BoxGroup" & w
            S1.Move(Ptw1, Pth1)
          End If
        Else
          ' Even rows overlap the row above by UseCommon_distance. Odd rows follow at full height
          ' plus Gap_H. For example, height 29.75 and Gap_H 0.3 put row 3 at 29.75 + 0.3 -
          ' UseCommon_distance + 30.05.
          If RadioButton9.Checked Or RadioButton7.Checked Then
            If modw Mod 2 = 0 Then
              Pth1 = Pth1 + singModel_Hd + Gap_H - UseCommon_distance
              If PastLeft_Check.Checked Then Ptw1 += InsertSize
            Else
              Pth1 = Pth1 + singModel_Hd + Gap_H
              If PastLeft_Check.Checked Then Ptw1 -= InsertSize
            End If
          Else
            If PastLeft_Check.Checked Then
              If modw Mod 2 = 1 Then
                Ptw1 -= InsertSize
              Else
                Ptw1 += InsertSize
              End If
            End If
            If modw Mod 2 = 0 Then
              Pth1 = Pth1 + singModel_Hd + Gap_H - UseCommon_distance
            Else

              Pth1 = Pth1 + singModel_Hd + Gap_H - UseCommon_distance1
            End If
          End If
          S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
          S1.Name = "Dstr_BoxGroup" & w
          If modw Mod 2 <> 1 Then
            S1.Rotate(180.0)
          End If
          S1.Move(Ptw1, Pth1)
        End If
      Next
    Next
  End Sub
  ''' <summary>
  ''' This is the same rotated layout as 拼版轉向雙蓋盒. With RadioButton8 off, odd rows after the first
  ''' advance by the full height plus Gap_H, with no overlap.
  ''' </summary>
  Sub 拼版轉向()
    Dim w, modw As Integer
    Dim Ptw1, Pth1 As Single
    Pth1 = 0 : Ptw1 = 0
    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
    S1.Rotate(-90.0)
    If Model_H > 1 Then
      If PastLeft_Check.Checked Then
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2 + InsertSize)
      Else
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
      End If
    Else
      S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
    End If
    If RadioButton7.Checked Then
    End If
    For modw = 1 To Model_H
      If modw = 1 Then
        Ptw1 = 0
      ElseIf RadioButton8.Checked = False Then
        Ptw1 = If(modw Mod 2 = 0, Ptw1 + singModel_Hd - UseCommon_distance + Gap_H, Ptw1 + singModel_Hd + Gap_H)
      Else
        Ptw1 = If(modw Mod 2 = 1, Ptw1 + singModel_Hd - UseCommon_distance1 + Gap_H, Ptw1 + singModel_Hd - UseCommon_distance + Gap_H)
      End If
      If modw = 1 Then
        Pth1 = 0
      End If
      Pth1 = 0
      For w = 1 To Model_W
        If modw = 1 Then
          If w = 1 Then
          Else
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
            S1.Name = "Dstr_BoxGroup" & modw
            Pth1 = Pth1 + SingModel_Wd + Gap_W
            S1.Move(Ptw1, Pth1)
          End If
        Else
          S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
          S1.Name = "Dstr_BoxGroup" & modw
          If modw Mod 2 = 0 Then
            S1.Rotate(180.0)
            If PastLeft_Check.Checked And w = 1 Then Pth1 = Pth1 - InsertSize
          End If
          If w > 1 Then Pth1 = Pth1 + SingModel_Wd + Gap_W
          S1.Move(Ptw1, Pth1)
        End If

      Next
    Next
  End Sub

  ''' <summary>
  ''' Sets default sizes of 110, 50 and 150 (read as mm). Shows only the style radio that matches
  ''' SoftTitle, and applies the SoftFunction limits.
  ''' </summary>
  Private Sub BA022_Frm_吊掛盒型二_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    InitFlage = False
    txt_SizeRL.Text = 110
    txt_SizeDep.Text = 50
    txt_SizeHieght.Text = 150
    GroupBoxEarStyle.Visible = False
    ChkMale_Female.Visible = False
    CheckBoxChangeSide.Visible = False
    Startindex = True
    Me.Text = SoftTitle
    Select Case SoftTitle
      Case My.Resources.吊掛盒型二插底型
        RadioButton7.Checked = True
        RadioButton7.Visible = True
        RadioButton8.Visible = False
        RadioButton9.Visible = False
        GroupBoxTon1.Visible = False
      Case My.Resources.吊掛盒型二糊底型
        RadioButton9.Checked = True
        RadioButton7.Visible = False
        RadioButton8.Visible = False
        RadioButton9.Visible = True
        GroupBoxTon1.Visible = False
      Case My.Resources.吊掛盒型二雙蓋型
        RadioButton8.Checked = True
        RadioButton7.Visible = False
        RadioButton8.Visible = True
        RadioButton9.Visible = False
        GroupBoxTon1.Visible = True

    End Select
    Select Case SoftFunction
      Case 4
      Case 3
        Me.RadioButton8.Visible = False
        Me.RadioButton9.Visible = False
      Case 2
        RadioButton6.Visible = False
      Case 1
      Case 0
        ' End stops the whole application once the message is closed.
        MsgBox("體驗版到期") : End
    End Select
    ShowPicture()
    ' InitFlage is set only here, so any call to 計算A during the assignments above returns early.
    InitFlage = True
    分析()

  End Sub
End Class
End Namespace

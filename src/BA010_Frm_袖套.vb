' Lays out a sleeve-style box: it sizes one flat piece and the printed sheet from the length,
' depth and height boxes, draws that piece, then repeats it over a grid of Model_W by Model_H
' copies. 計算A has to run before any drawing, because it sets SL, SW, SH, InsertSize, movex, movey,
' the sheet size and TurnTo_Flage, and the drawing routines read all of these. 開始繪製 calls
' Sleevebox1, which draws the outline and calls K線 for the crease lines, then groups both as
' "Dstr_BoxGroup". 拼版 or 拼版轉向 then copies that group by its name.
Namespace DrawMarker
Public Class BA010_Frm_袖套
    ''' <summary>
    ''' Ax/Ay hold the piece's corners: indices 1–5 run left to right along the top edge and 8–12
    ''' run right to left along the bottom edge.
    ''' </summary>
    Dim Ax(50), Ay(50) As Single
    Dim InsertSize As Single
    Dim DX(50), DY(50) As Single
    ''' <summary>
    ''' CX/CY hold crease-line endpoints in consecutive pairs (1–2, 3–4, and so on), filled by K線.
    ''' </summary>
    Dim CX(40), CY(40) As Single
    Dim Wid_size, Heig_Size As Single
    ''' <summary>
    ''' BX/BY hold the two ends of the inner fold line on the edge away from the glue flap.
    ''' </summary>
    Dim BX(5), BY(5) As Single
    Dim SH1, SH2 As Single
    Dim A_Size, B_Size As Single
    Dim SR1 As Single
    Dim Walensize As Single
    ''' <summary>
    ''' 計算A sets these; Sleevebox1 uses -movey as the first corner's x and movex as its y.
    ''' </summary>
    Dim movey, movex As Single
    Dim TonMoveSize As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' True when the grid is taller than it is wide; the sheet size is then swapped and 開始繪製 uses
    ''' the rotated layout.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single
    Dim singModel_Hd As Single = 0
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    ''' <summary>
    ''' Pieces across and down the sheet; 計算A copies them from its first two arguments.
    ''' </summary>
    Dim Model_W, Model_H As Integer '一模幾片
    '拼版參數
    Dim s2 As Object
    Dim modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim m_Lin1, m_Paper1 As Single
    Dim Lin2(230), Paper2(230) As Single
    ''' <summary>
    ''' Loads default sizes in mm (200 x 100 x 50), which 計算A divides by 10. When SoftFunction is 0
    ''' it shows a message and ends the program.
    ''' </summary>
    Private Sub BA010_Frm_袖套_Load1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        txt_SizeRL.Text = 200
        txt_SizeDep.Text = 100
        txt_SizeHieght.Text = 50
        Me.GroupBoxStyle.Visible = False
        Me.GroupBoxTon1.Visible = False
        Me.GroupBoxEarStyle.Visible = False
        '試用版到期
        Select Case SoftFunction
            Case 4   '標準版
            Case 3   '專業版
            Case 2   '開發測試版
            Case 1   '試用版
            Case 0   '體驗版到期
                MsgBox("體驗版到期")
                End
        End Select

        ' 計算A returns at once while InitFlage is False, so calls made before this point compute
        ' nothing.
        InitFlage = True

        分析()
    End Sub
    ''' <summary>
    ''' Shows the preview image that matches the chosen glue side; psn is set here but only used
    ''' locally.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Dim psn As Integer
        If Me.PastLeft_Check.Checked = True Then
            psn = 1
            PictureBox1.Image = My.Resources.PIC_袖套左糊
        Else
            psn = 0
            PictureBox1.Image = My.Resources.PIC_袖套右糊
        End If
    End Sub
    Public Overrides Sub 開始繪製()
        Dim pmw, pmh As Single
        Try
            If OpenCorelDraw() = False Then Exit Sub
            pmw = 0
            pmh = 0
            Me.WindowState = FormWindowState.Minimized

            計算A(Val(labModel_W.Text), Val(labModel_H.Text), pmw, pmh, m_Lin1, m_Paper1, True)
            SetNewPage()
            DOC1.MasterPage.SetSize(Wid_size, Heig_Size)
            '水平首行
            Call UsersName(0, -(Heig_Size / 2 - 0.5), SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm")

            ' Has to come before the layout step, because both layout routines copy the
            ' "Dstr_BoxGroup" shape that this creates.
            Call Sleevebox1() '一片圖型

            If TurnTo_Flage = True Then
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
    ''' The top edge goes from Ax(1) through panels of width SW, SH, SW, SH, so with SW=10 and SH=5
    ''' it is 30 long. The bottom points sit SL below the top ones.
    ''' </summary>
    Sub Sleevebox1()

        Ax(1) = -movey
        Ay(1) = 0 + movex

        Ax(2) = Ax(1) + SW
        Ay(2) = Ay(1)

        Ax(3) = Ax(2) + SH
        Ay(3) = Ay(2)

        Ax(4) = Ax(3) + SW
        Ay(4) = Ay(3)

        Ax(5) = Ax(4) + SH
        Ay(5) = Ay(4)

        Ax(8) = Ax(5)
        Ay(8) = Ay(5) - SL

        Ax(9) = Ax(4)
        Ay(9) = Ay(4) - SL

        Ax(10) = Ax(3)
        Ay(10) = Ay(3) - SL

        Ax(11) = Ax(2)
        Ay(11) = Ay(2) - SL

        Ax(12) = Ax(1)
        Ay(12) = Ay(1) - SL

        ' The inner fold line is placed on the edge opposite the glue flap: the left edge (Ax(1)
        ' to Ax(12)) for right gluing, otherwise the right edge (Ax(8) to Ax(5)).
        If PastRight_Check.Checked = True Then
            BX(0) = Ax(1)
            BY(0) = Ay(1)
            BX(1) = Ax(12)
            BY(1) = Ay(12)
        Else
            BX(0) = Ax(8)
            BY(0) = Ay(8)
            BX(1) = Ax(5)
            BY(1) = Ay(5)
        End If

        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate

        crv = Draw.ActiveDocument.CreateCurve
        ' sX starts as a zero-length segment at the first corner and takes crv's geometry at the
        ' end.
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        If PastRight_Check.Checked = True Then

            LineGO1(Ax, Ay, 1, 5, 0)
            ' The flap is attached at the top-right corner for right gluing; the else branch
            ' passes the top-left corner with "L".
            PastSide(Ax(5), Ay(5), SL, InsertSize, "R")

            LineGO1(Ax, Ay, 8, 12, 0) '置內部空內型
            LineGO1(BX, BY, 0, 1, 0) '內部折合線
        Else

            LineGO1(Ax, Ay, 1, 5, 0)
            LineGO1(BX, BY, 0, 1, 0) '內部折合線
            LineGO1(Ax, Ay, 8, 12, 0) '置內部空內型

            PastSide(Ax(1), Ay(1), SL, InsertSize, "L")
        End If

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True

        ' Colour index 0 is used here, while K線 uses 1, which keeps the outline and the crease
        ' lines apart.
        SetOutLineColor(0, sX)
        K線()
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group()
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
    End Sub
    ''' <summary>
    ''' Draws the vertical crease lines at the three inner panel boundaries, plus one at the outer
    ''' edge that BX/BY do not cover: the left edge for left gluing, the right edge for right
    ''' gluing.
    ''' </summary>
    Sub K線()
        If PastRight_Check.Checked = False Then
            CX(1) = Ax(1)
            CY(1) = Ay(1)
            CX(2) = Ax(12)
            CY(2) = Ay(12)
            crv = Draw.ActiveDocument.CreateCurve
            sX = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))
            LineGO1(CX, CY, 1, 2, 1)
        Else
            crv = Draw.ActiveDocument.CreateCurve
            sX = Draw.ActiveLayer.CreateLineSegment(CX(3), CY(3), CX(3), CY(3))
        End If

        CX(3) = Ax(2)
        CY(3) = Ay(2)
        CX(4) = Ax(11)
        CY(4) = Ay(11)
        LineGO1(CX, CY, 3, 4, 1)

        CX(5) = Ax(3)
        CY(5) = Ay(3)
        CX(6) = Ax(10)
        CY(6) = Ay(10)
        LineGO1(CX, CY, 5, 6, 1)

        CX(7) = Ax(4)
        CY(7) = Ay(4)
        CX(8) = Ax(9)
        CY(8) = Ay(9)
        LineGO1(CX, CY, 7, 8, 1)

        If PastRight_Check.Checked = True Then
            CX(9) = Ax(5)
            CY(9) = Ay(5)
            CX(10) = Ax(8)
            CY(10) = Ay(8)
            LineGO1(CX, CY, 9, 10, 1)
        End If
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)
    End Sub
    ''' <summary>
    ''' Column A moves by SingModel_Wd - UseCommon_distance + Gap_W, and row n1 moves by
    ''' singModel_Hd + Gap_H. The original group stays in cell (1,1) and every other cell gets a
    ''' copy moved by these running offsets, so a 2 x 3 grid makes 5 copies.
    ''' </summary>
    Sub 拼版()

        Dim n1 As Integer
        Dim movexx, moveyy As Single
        moveyy = 0
        movexx = 0
        For A = 1 To Model_W
            ' Both of the first two branches put column 1 at offset 0.
            If A = 1 And n1 = 1 Then
                movexx = 0
            ElseIf A = 1 Then
                movexx = 0
            Else
                movexx = movexx + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            moveyy = 0
            For n1 = 1 To Model_H
                If n1 = 1 Then
                    If A > 1 Then
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        s2.Name = "Dstr_BoxGroup" & A
                        s2.Move(movexx, moveyy)
                    End If
                Else
                    moveyy = moveyy + singModel_Hd + Gap_H
                    s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    s2.Name = "Dstr_BoxGroup" & A
                    s2.Move(movexx, moveyy)
                End If
            Next n1
        Next A

    End Sub
    ''' <summary>
    ''' Used when the sheet was swapped to landscape. Each piece is turned 90 degrees, and columns
    ''' alternate between two orientations that differ by 180 degrees.
    ''' </summary>
    Sub 拼版轉向()

        Dim n1 As Integer
        Dim A As Integer
        Dim movexx, moveyy As Single


        moveyy = 0
        movexx = 0

        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        s2.Rotate(90.0)
        ' Shifts by half the difference between the piece's height and width; with width 33 and
        ' height 20 this is -6.5 in x and 6.5 in y.
        s2.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        ' This 180-degree copy is the template for even-numbered columns; odd columns copy the
        ' original.
        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate '新增旋轉物件
        s2.Name = "Dstr_BoxGroupB"
        s2.Rotate(180) '將新增物件旋轉180度
        For A = 1 To Model_W
            If A = 1 Then
                movexx = 0
            Else
                movexx = movexx + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            If n1 = 1 Then
                moveyy = 0
            End If
            moveyy = 0
            For n1 = 1 To Model_H
                If n1 = 1 Then
                    If A > 1 Then
                        If A Mod 2 = 0 Then
                            s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Duplicate '新增旋轉物件
                        Else
                            s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate '新增旋轉物件
                        End If
                        s2.Name = "Dstr_BoxGroup" & n1
                        If n1 = 1 Then
                            moveyy = 0
                        Else
                            moveyy = moveyy + singModel_Hd + Gap_H
                        End If
                        ' The axes are swapped here: the row offset moves along x and the column
                        ' offset along y, which matches the swapped sheet size.
                        s2.Move(moveyy, movexx)
                    End If
                Else
                    If A Mod 2 = 0 Then
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Duplicate '新增旋轉物件
                    Else
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate '新增旋轉物件
                    End If
                    s2.Name = "Dstr_BoxGroup" & n1
                    moveyy = moveyy + singModel_Hd + Gap_H
                    s2.Move(moveyy, movexx)
                End If
            Next n1
        Next A
        ' After the loop A equals Model_W + 1, so the B template is removed whenever at least one
        ' column was laid out, and only its copies remain.
        If A > 1 Then
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Delete
        End If
    End Sub
    '以厚度 寬度 長度 用量 計算控制 totale 和 模一張 totaleT一單張 Totaleall一頁幾張
    '以2個原始值,排抑製配模式 ,計算完給pmw ,pmh,用量Totaleall一頁幾張)
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        ' Converts the mm text to cm. All later sizes are in cm until the output conversion.
        SL = Val(txt_SizeRL.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeHieght.Text) / 10
        Paper_Gap = Val(txtPaper_Gap.Text) / 10 '捶邊
        ' Grip_Size is converted to cm from the print unit; if the unit matches no case, the old
        ' value is kept.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Model_W = Model_W1
        Model_H = Model_H1
        Gap_W = (Val(txtGap_W.Text)) / 10
        Gap_H = (Val(txtGap_H.Text)) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)

        SH1 = SH - 0.2          '置內形 上邊緣(內容 0.1mm)
        SR1 = Int(SH / 5 * 100) / 100             '輔助線間距離
        ' Half of SH is truncated to two decimals before it is added. SH2 is then capped, e.g.
        ' SH=5 and SW=10 give 7.5, which is capped to 4.9.
        SH2 = SH + Int(SH / 2 * 100) / 100     '捶邊量
        If SH2 > SW / 2 Then SH2 = SW / 2 - 0.1
        A_Size = 0
        B_Size = 0.1

        ' Flap width depends on the height band: 3 from 15 up, 2 above 5, 1.5 from 3 to 5, 1 from
        ' 2 to under 3, and half of SH below that (SH=1.2 gives 0.6).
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

        ' Four panels plus the flap: SW=10, SH=5 and InsertSize=1.5 give 31.5, less Walensize.
        SingModel_Wd = (SH + SW) * 2 + InsertSize - Walensize
        singModel_Hd = SL

        ' Copies are separated by gaps, e.g. 2 x 3 pieces of 31.5 x 20 with gaps of 0.3 give 63.3
        ' x 60.6.
        Wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        Heig_Size = SL * Model_H + Gap_H * (Model_H - 1)

        ' Left gluing leaves InsertSize + Paper_Gap to the left of the first corner, so there is
        ' room for the flap drawn there. The top edge sits at SL + Paper_Gap, so the bottom edge
        ' lands at Paper_Gap.
        If PastRight_Check.Checked = True Then
            movey = -1 - Paper_Gap
        Else
            movey = -InsertSize - Paper_Gap
        End If
        movex = SL + Paper_Gap

        If Heig_Size > Wid_size Then
            Dim bp_nu As Single
            bp_nu = Heig_Size
            Heig_Size = Wid_size
            Wid_size = bp_nu
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' Adds the margin on both sides of the width. The height gets the margin once, plus 0.5
        ' and the grip; the 0.5 is taken back off when ChkTonToGrp is ticked.
        Wid_size = Wid_size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap + 0.5
        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_Size -= 0.5
        End If
        If isPicture = False Then
            pmw = Wid_size
            pmh = Heig_Size
            ' Converts the sheet size to the print unit; any unknown unit is treated the same as
            ' 寸.
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_size
                    pmh = Heig_Size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_size, 3)
                    pmh = 公分轉英吋(Heig_Size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
                Case Else
                    pmw = 公分轉台寸(Wid_size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
            End Select
            Dim m_temper As Double
            ' Sheets needed = AppraiseNumber divided by pieces per sheet, rounded up.
            m_temper = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If m_temper * 10 Mod 10 <> 0 Then
                m_temper = (m_temper - ((m_temper * 10) Mod 10) / 10) + 1
            End If
            ' Splits the sheets into reams of 500 plus a remainder, e.g. 1234 sheets give 234 in
            ' LabPaper and 2 in labLin.
            LabPaper.Text = Int(m_temper Mod 500)
            If m_temper >= 500 Then
                labLin.Text = (m_temper - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            ' The ByRef outputs are read back from the labels just filled.
            LIN1 = (Val(labLin.Text))
            PAPER1 = (Val(LabPaper.Text))
        End If
        ' Returns the number of pieces per sheet.
        Return Model_W * Model_H
    End Function
End Class
End Namespace

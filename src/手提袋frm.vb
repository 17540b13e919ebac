Namespace DrawMarker
''' <summary>
''' 手提袋: die-line of a paper shopping bag from length SL, depth SW and height SH. From the left:
''' glue flap, front (SL), side gusset (SW), back (SL), side gusset (SW); the top turn-over (反摺)
''' runs above all four panels and the bottom flaps (底摺, 3/4 of SW) below them.
''' </summary>
Public Class 手提袋frm
    ''' <summary>
    ''' Ax(0) to Ax(4) hold the panel edges set in 手提袋; there, indices 5 to 9 of Ax and Ay are
    ''' reused as the points of the outer cut path.
    ''' </summary>
    Dim Ax(10), Ay(10) As Single
    Dim CX(1), CY(1) As Single
    Dim InsertSize As Single   '糊邊
    Dim 反摺, 底摺 As Single
    Dim Wid_Size, Heig_Size As Single
    Dim Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' 計算A sets this when the layout is taller than it is wide; 拼版 reads it to rotate the bag and
    ''' place the copies.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd, singModel_Hd As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W, Model_H As Integer '一模幾片
    Dim m_Lin1, m_Paper1 As Single
    Dim s2 As Object

    Private Sub 手提袋frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_SizeRL.Text = 200
        txt_SizeDep.Text = 80
        txt_SizeHieght.Text = 250
        txt_Size2Side.Text = 30
        txt_Size2Side.Visible = True
        Label38.Text = "反摺"
        Label38.Visible = True
        Label35.Visible = True
        GroupBoxStyle.Visible = False
        GroupBoxTon1.Visible = False
        GroupBoxEarStyle.Visible = False
        GroupBox7.Visible = False   '紙厚不用
        If SoftFunction = 0 Then '體驗版到期
            MsgBox("體驗版到期")
            End
        End If
        ' 計算A returns at once while InitFlage is False, so the flag is set before 分析 runs.
        InitFlage = True
        分析()
    End Sub

    Private Sub txt_Size2Side_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Size2Side.TextChanged
        分析()
    End Sub

    Public Overrides Sub ShowPicture()
        PictureBox1.Image = My.Resources.手提袋立體圖1
    End Sub

    Public Overrides Sub 開始繪製()
        Dim pmw, pmh As Single
        Try
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), pmw, pmh, m_Lin1, m_Paper1, True)
            ' A glue flap wider than half the gusset runs over the gusset's centre crease.
            If InsertSize > SW / 2 Then MsgBox(My.Resources.糊邊注意)
            If OpenCorelDraw() = False Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            SetNewPage()
            DOC1.MasterPage.SetSize(Wid_Size, Heig_Size)
            ' Sizes are in cm, so multiplying by 10 prints mm: SL 20, SW 8 and SH 25 give "200 X
            ' 80 X 250mm".
            Call UsersName(0, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm")
            Call 手提袋()
            Call 拼版()
            全螢幕預覽()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies one segment into CX and CY and draws it as points 0 to 1 with line kind k.
    ''' </summary>
    Private Sub 線(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal k As Integer)
        CX(0) = x1 : CY(0) = y1 : CX(1) = x2 : CY(1) = y2
        LineGO1(CX, CY, 0, 1, k)
    End Sub

    Sub 手提袋()
        Dim i As Integer
        Dim yE, yB, y0, yT As Single
        ' x of the panel edges: Ax(0) glue fold, Ax(1) front|gusset, Ax(2) gusset|back,
        ' Ax(3) back|gusset, Ax(4) outer edge. y from the bottom edge up to the top edge.
        Ax(0) = Paper_Gap + InsertSize
        ' With SL 20 and SW 8, the edges fall at Ax(0) + 20, + 28, + 48 and + 56. With SH 25 and
        ' 反摺 3, yB = yE + 6, y0 = yE + 31 and yT = yE + 34.
        Ax(1) = Ax(0) + SL
        Ax(2) = Ax(1) + SW
        Ax(3) = Ax(2) + SL
        Ax(4) = Ax(3) + SW
        yE = Paper_Gap
        yB = yE + 底摺
        y0 = yB + SH
        yT = y0 + 反摺

        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        '刀線: 糊邊, 外框, 底摺的切口
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(0), yT, Ax(0), yT)
        PastSide(Ax(0), yT, yT - yB, InsertSize, "L")
        ' Points 5 to 9 run from the glue fold at yB down to the bottom, across to Ax(4), up to
        ' the top and back to Ax(0). The glue fold between yB and yT is drawn by the crease pass.
        Ax(5) = Ax(0) : Ay(5) = yB
        Ax(6) = Ax(0) : Ay(6) = yE
        Ax(7) = Ax(4) : Ay(7) = yE
        Ax(8) = Ax(4) : Ay(8) = yT
        Ax(9) = Ax(0) : Ay(9) = yT
        LineGO1(Ax, Ay, 5, 9, 0)
        ' Short cuts at Ax(1) to Ax(3), from the bottom edge up to yB, separate the four bottom
        ' flaps.
        For i = 1 To 3
            線(Ax(i), yE, Ax(i), yB, 0)
        Next
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        SetOutLineColor(0, sX)

        '壓線: 面與側的摺線, 側的中線與底部斜線, 反摺線, 底摺線
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(0), yT, Ax(0), yT)
        ' Folds at the glue edge and the three inner panel edges run from the top down to yB;
        ' Ax(4) is the outer cut edge and gets none.
        For i = 0 To 3
            線(Ax(i), yT, Ax(i), yB, 1)
        Next
        ' i = 1 and 3 are the two gussets. Each gets a centre crease down to yB + SW/2 and a V
        ' from both gusset edges at yB up to that point; with SW 8 the tip of the V is 4 above yB.
        For i = 1 To 3 Step 2
            線(Ax(i) + SW / 2, yT, Ax(i) + SW / 2, yB + SW / 2, 1)
            線(Ax(i), yB, Ax(i) + SW / 2, yB + SW / 2, 1)
            線(Ax(i) + SW / 2, yB + SW / 2, Ax(i + 1), yB, 1)
        Next
        線(Ax(0), y0, Ax(4), y0, 1)
        線(Ax(0), yB, Ax(4), yB, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

        ' The cut shape and the crease shape are grouped under one name that 拼版 looks up, so 手提袋
        ' must run before 拼版.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group()
        S1.Name = "Dstr_BoxGroup"
    End Sub

    Sub 拼版()
        Dim a, n As Integer
        Dim dx, dy As Single
        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        ' A turned sheet gets the bag turned by 90 degrees, its corner put back at the paper gap.
        If TurnTo_Flage = True Then
            s2.Rotate(90.0)
            s2.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)
        End If
        For a = 1 To Model_W
            For n = 1 To Model_H
                ' Position (1, 1) is the original group; every other position is a duplicate,
                ' offset from it by whole steps of model size plus gap.
                If a > 1 Or n > 1 Then
                    dx = (a - 1) * (SingModel_Wd + Gap_W)
                    dy = (n - 1) * (singModel_Hd + Gap_H)
                    s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    ' Copies are renamed so that the lookup above keeps finding the original. The
                    ' name carries only the column number a.
                    s2.Name = "Dstr_BoxGroup" & a
                    ' On a turned sheet the bag is rotated, so the column step goes up and the row
                    ' step goes across.
                    If TurnTo_Flage = True Then s2.Move(dy, dx) Else s2.Move(dx, dy)
                End If
            Next n
        Next a
    End Sub

    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        ' Inputs are in mm; all layout math is in cm.
        SL = Val(txt_SizeRL.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeHieght.Text) / 10
        反摺 = Val(txt_Size2Side.Text) / 10
        底摺 = SW * 3 / 4
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' Grip_Size is typed in the print unit and converted to cm with 3 decimals, so 1 inch
        ' becomes 2.54. A unit that matches no case leaves the last value.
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
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        InsertSize = 取得糊邊尺寸(SW)

        ' Across are four panels plus the glue flap; up are the turn-over, the height and the
        ' bottom flaps. The defaults give 56 + InsertSize by 34.
        SingModel_Wd = (SL + SW) * 2 + InsertSize
        singModel_Hd = 反摺 + SH + 底摺
        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1)
        ' A layout taller than it is wide is swapped so the sheet is wider than tall, and
        ' TurnTo_Flage tells 拼版 to rotate.
        If Heig_Size > Wid_Size Then
            Dim bp_nu As Single = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = bp_nu
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        Wid_Size = Wid_Size + Paper_Gap * 2
        ' The width adds the paper gap on both sides; the height adds it once, plus 0.5 and the
        ' grip.
        Heig_Size = Heig_Size + Paper_Gap + 0.5 + Grip_Size
        If isPicture = False Then
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_Size
                    pmh = Heig_Size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_Size, 3)
                    pmh = 公分轉英吋(Heig_Size, 3)
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
            End Select
            ' Sheets needed, rounded up, split into 500-sheet lots (labLin) and the rest (LabPaper).
            Dim m_temper As Double
            ' For 1250 bags at 2 per sheet this gives 625 sheets: LabPaper 125 and labLin 1.
            m_temper = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If m_temper * 10 Mod 10 <> 0 Then
                m_temper = (m_temper - ((m_temper * 10) Mod 10) / 10) + 1
            End If
            LabPaper.Text = Int(m_temper Mod 500)
            If m_temper >= 500 Then
                labLin.Text = (m_temper - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        Return Model_W * Model_H
    End Function
End Class
End Namespace

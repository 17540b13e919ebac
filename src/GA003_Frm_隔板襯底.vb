' Draws a flat outline in CorelDRAW through the Draw automation object, sized from outer and inner
' width, depth and height typed in millimetres. 計算A turns the text boxes into centimetre geometry
' and the page size. 開始繪製 validates the input, calls 計算A, and creates a document of that size. It
' then has 格板襯底 build and group one unit, and has 拼版 or 拼版轉向 duplicate that group into a Model_W
' by Model_H grid. All of these steps share the class fields, so 計算A must run before any drawing.
Namespace DrawMarker
Public Class GA003_Frm_隔板襯底
    Inherits DrawMakerFrmBas1
    Dim lr1 As Object
    Dim X As Single  '中心位置
    Dim Y As Single
    Dim BX(20) As Single '背景矩型格線
    Dim BY(20) As Single
    ''' <summary>
    ''' Outline vertices use indices 1 to 29. Vertex 29 repeats vertex 1, so the path closes.
    ''' </summary>
    Dim Ax(30) As Single '主線
    Dim Ay(30) As Single
    ''' <summary>
    ''' Because C is computed as SH minus A, C always ends up equal to sh1.
    ''' </summary>
    Dim A As Single   'SH(高度)-SR(外高度)
    Dim B As Single
    Dim SH As Single  '插入高度
    Dim sh1 As Single
    Dim C As Single
    Dim SL As Single   '深度
    Dim SL1 As Single
    Dim B_Size As Single  'SL-SL1
    Dim Sw As Single
    Dim Wid_size As Single
    Dim Heig_size As Single
    Dim Movey As Single
    Dim Movex As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single '左右間隔
    Dim Gap_H As Single '上下間隔
    Dim AppraiseNumber As Long  '計算拼版
    ''' <summary>
    ''' Set by 計算A when the grid is taller than it is wide. The page dimensions were then swapped,
    ''' and 拼版轉向 is used instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd As Single  '單體寬度
    Dim singModel_Hd As Single  '單體高度
    ''' <summary>
    ''' 計算A sets this to 0, so the per-row overlap it subtracts has no effect at present.
    ''' </summary>
    Dim UseCommon_distance As Single  '利用共穿壓線

    Dim Paper_Gap As Single '紙張間隔
    Dim Grip_Size As Single  '紙牙距離

    Dim Model_W As Integer  '拼圖長寬
    Dim Model_H As Integer  '拼圖長寬
    Dim TomSize As Single

    Dim modl As Integer 'hot 多尺寸
    Dim ModpW(230) As Single
    Dim ModpH(230) As Single
    Dim Modw(230) As Integer
    Dim ModH(230) As Integer

    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0

    Dim Lin1 As Single
    Dim Paper1 As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single
    ''' <summary>
    ''' Sizes arrive in mm and are divided by 10, because the document works in centimetres. Any
    ''' exception is shown in a message box instead of propagating.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Try
            SH = Val(txt_SizeHieght.Text) / 10
            sh1 = Val(TextBoxSR.Text) / 10
            ' Each inner size must be at least 10 mm smaller than its outer size. For example, a
            ' height of 80 with an inner height of 75 gives 0.5 and is rejected.
            If SH - sh1 < 1 Then : MsgBox(My.Resources.裡面的高度) : Return : End If
            SL1 = Val(TextBoxSL.Text) / 10
            SL = Val(txt_SizeDep.Text) / 10 '深度
            If SL - SL1 < 1 Then : MsgBox(My.Resources.裡面的深度) : Return : End If
            If ((Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 10 < 1) Then : MsgBox(My.Resources.裡面的寬度) : Return : End If
            If OpenCorelDraw() = False Then Exit Sub

            Dim TotalX As Single = 0
            Dim totalH As Single = 0
            WindowState = System.Windows.Forms.FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), TotalX, totalH, Lin1, Paper1, True)

            Draw.Unit = cdrCentimeter
            Dim MyDoc As Object = Draw.CreateDocument
            MyDoc.Unit = cdrCentimeter
            MyDoc.MasterPage.SetSize(Wid_size, Heig_size)
            lr1 = MyDoc.Pages(1).CreateLayer(My.Resources.尺寸台紙)

            mainModule.UsersName(0.3, -1, (SL * 10) & " X " & (Sw * 10) & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            格板襯底()
            If TurnTo_Flage = True Then '轉向拼版
                拼版轉向()
            Else
                拼版()
            End If
            全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
#Region "格板襯底"
    ''' <summary>
    ''' The outline walks outward from Ax(1). With the form defaults (SH 8, sh1 6, A 2, B 1, C 6, Sw
    ''' 30, SL1 20, B_Size 2), the leftmost point Ax(6) lies at X minus Movex. The rightmost point
    ''' Ax(22) lies 60 cm further right, which matches SingModel_Wd. The top lies 38 cm above Ay(1),
    ''' which matches singModel_Hd.
    ''' </summary>
    Public Sub 格板襯底()
        ' Ax(1) sits 2*SH minus B to the right of the left edge, because A plus C equals SH. Ay(1)
        ' works out to Y minus Paper_Gap, since Movey includes A.
        Ax(1) = X - Movex + SH + A + C - B
        Ay(1) = Y - Movey + A
        Ax(2) = Ax(1)
        Ay(2) = Ay(1) + A
        Ax(3) = Ax(2) + B
        Ay(3) = Ay(2)
        Ax(4) = Ax(3) - C
        Ay(4) = Ay(3)
        Ax(5) = Ax(4) - A
        Ay(5) = Ay(4)
        Ax(6) = Ax(5) - SH
        Ay(6) = Ay(5)
        Ax(7) = Ax(6)
        Ay(7) = Ay(6) + SL1
        Ax(8) = Ax(7) + SH
        Ay(8) = Ay(7)
        Ax(9) = Ax(8) + A
        Ay(9) = Ay(8)
        Ax(10) = Ax(9) + C
        Ay(10) = Ay(9)
        Ax(11) = Ax(10) - B  '11
        Ay(11) = Ay(10)

        Ax(12) = Ax(11)
        Ay(12) = Ay(11) + sh1
        Ax(13) = Ax(12)
        Ay(13) = Ay(12) + B_Size
        Ax(14) = Ax(13)
        Ay(14) = Ay(13) + SH
        Ax(15) = Ax(14) + Sw
        Ay(15) = Ay(14)
        Ax(16) = Ax(15)
        Ay(16) = Ay(15) - SH
        Ax(17) = Ax(16)
        Ay(17) = Ay(16) - B_Size
        Ax(18) = Ax(17)
        Ay(18) = Ay(17) - sh1
        Ax(19) = Ax(18) - B  '19
        Ay(19) = Ay(18)

        ' From vertex 19 the right-hand flap mirrors the left one, ending at Ay(2) before dropping
        ' A to return to the start.
        Ax(20) = Ax(19) + sh1
        Ay(20) = Ay(19)
        Ax(21) = Ax(20) + A
        Ay(21) = Ay(20)
        Ax(22) = Ax(21) + SH
        Ay(22) = Ay(21)
        Ax(23) = Ax(22)
        Ay(23) = Ay(22) - SL1
        Ax(24) = Ax(23) - SH
        Ay(24) = Ay(23)
        Ax(25) = Ax(24) - A
        Ay(25) = Ay(24)
        Ax(26) = Ax(25) - sh1
        Ay(26) = Ay(25)
        Ax(27) = Ax(26) + B
        Ay(27) = Ay(26)
        Ax(28) = Ax(27)
        Ay(28) = Ay(27) - A
        Ax(29) = Ax(1)
        Ay(29) = Ay(1)  '(開始點)
        ' LineGO1 works on the fresh curve crv. The zero-length segment sX then takes crv's
        ' geometry through CopyAssign, so crv must be recreated before each new shape.
        crv = Draw.ActiveDocument.CreateCurve

        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        LineGO1(Ax, Ay, 1, 29, 0)
        sX.Curve.CopyAssign(crv)    '工作曲線給圖控
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        ' The outline uses outline colour index 0 and the inner segments use index 1, which keeps
        ' the two shapes distinguishable.
        Call SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"


        BX(1) = Ax(8)  '8
        BY(1) = Ay(8)
        BX(2) = Ax(5)  '5
        BY(2) = Ay(5)
        BX(3) = Ax(9)  '9
        BY(3) = Ay(9)
        BX(4) = Ax(4)  '4
        BY(4) = Ay(4)

        crv = Draw.ActiveDocument.CreateCurve

        ' Each BX/BY pair copies two outline vertices, so every inner segment runs straight
        ' between existing corners of the outline.
        sX = Draw.ActiveLayer.CreateLineSegment(BX(1), BY(1), BX(1), BY(1))
        LineGO1(BX, BY, 1, 2, 1)
        LineGO1(BX, BY, 3, 4, 1)

        '--長---
        BX(5) = Ax(10) '10
        BY(5) = Ay(10)
        BX(6) = Ax(3)  '3
        BY(6) = Ay(3)
        BX(7) = Ax(19) '19
        BY(7) = Ay(19)
        BX(8) = Ax(26) '26
        BY(8) = Ay(26)
        LineGO1(BX, BY, 5, 6, 1)
        LineGO1(BX, BY, 7, 8, 1)
        '---------

        BX(9) = Ax(20)
        BY(9) = Ay(20)
        BX(10) = Ax(25)
        BY(10) = Ay(25)
        BX(11) = Ax(21)
        BY(11) = Ay(21)
        BX(12) = Ax(24)
        BY(12) = Ay(24)
        LineGO1(BX, BY, 9, 10, 1)
        LineGO1(BX, BY, 11, 12, 1)

        '----
        BX(13) = Ax(3) '3
        BY(13) = Ay(3)
        BX(14) = Ax(26) '26
        BY(14) = Ay(26)
        BX(15) = Ax(10) '10
        BY(15) = Ay(10)
        BX(16) = Ax(19) '19
        BY(16) = Ay(19)
        LineGO1(BX, BY, 13, 14, 1)
        LineGO1(BX, BY, 15, 16, 1)

        '----
        BX(17) = Ax(12)
        BY(17) = Ay(12)
        BX(18) = Ax(17)
        BY(18) = Ay(17)
        BX(19) = Ax(13)
        BY(19) = Ay(13)
        BX(20) = Ax(16)
        BY(20) = Ay(16)
        LineGO1(BX, BY, 17, 18, 1)
        LineGO1(BX, BY, 19, 20, 1)
        '-----------------------
        sX.Curve.CopyAssign(crv)    '工作曲線給圖控
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        Call SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"

        '---------------------
        '所有物件群組
        '---------------------
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                   Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))

        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"

    End Sub
#End Region

#Region "拼版"
    ''' <summary>
    ''' Every copy is duplicated from the original group and moved by an offset relative to it. Row
    ''' 1, column 1 is the original itself, so only rows after the first duplicate column 1.
    ''' </summary>
    Public Sub 拼版()
        Dim i, k As Integer
        Dim Move_X As Single = 0   '中心位置
        Dim Move_Y As Single = 0

        For i = 1 To Model_H
            If k = 1 And i = 1 Then
                Move_X = 0
            ElseIf i = 1 Then
                Move_X = 0
            Else
                ' Each new row shifts up by one unit height plus Gap_H. With the defaults and
                ' Gap_H 0.5, row 3 sits 77 cm above row 1.
                Move_Y = Move_Y + singModel_Hd + Gap_H - UseCommon_distance
                Move_X = 0
            End If

            For k = 1 To Model_W
                If i = 1 Then
                    If k > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & k
                        ' With the defaults and Gap_W 0.5, column 3 is moved 121 cm right (2 ×
                        ' 60.5).
                        Move_X = Move_X + SingModel_Wd + Gap_W
                        S1.Move(Move_X, Move_Y)
                    End If
                Else
                    If k > 1 Then
                        Move_X = Move_X + SingModel_Wd + Gap_W
                    End If
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & k
                    S1.Move(Move_X, Move_Y)
                End If
            Next k
        Next i
    End Sub
#End Region

#Region "拼版轉向"
    ''' <summary>
    ''' Rows of the unrotated layout become columns here. X advances by the unit height plus Gap_H,
    ''' and Y advances by the unit width plus Gap_W, matching the page dimensions that 計算A swapped.
    ''' </summary>
    Public Sub 拼版轉向()
        Dim i, k As Integer
        Dim Move_X As Single = 0   '中心位置
        Dim Move_Y As Single = 0

        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        ' With the defaults the offset is (-11, 11): half the difference between the 38 cm height
        ' and the 60 cm width. This compensates for the quarter turn.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)

        For i = 1 To Model_H
            If i = 1 Then
                Move_X = 0
            Else
                Move_X = Move_X + singModel_Hd + Gap_H - UseCommon_distance
            End If
            If i Mod 2 = 0 Then
                Move_Y = 0
            Else
                Move_Y = 0
            End If
            For k = 1 To Model_W
                If i = 1 Then
                    If k > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & i
                        If i Mod 2 = 0 Then
                            ' Only even-numbered i can reach this, and this branch is only entered
                            ' when i is 1, so the 180-degree turn here never runs.
                            S1.Rotate(180)
                            Move_Y = Move_Y + singModel_Hd + Gap_W - UseCommon_distance
                        Else
                            If k Mod 2 = 0 Then
                                Move_Y = Move_Y + SingModel_Wd + Gap_W
                            Else
                                Move_Y = Move_Y + SingModel_Wd + Gap_W
                            End If
                        End If
                        S1.Move(Move_X, Move_Y)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & i
                    If i Mod 2 = 0 Then
                        ' Every second column of units is turned 180 degrees relative to its
                        ' neighbours.
                        S1.Rotate(180.0)
                    End If
                    If k > 1 Then
                        Move_Y = Move_Y + SingModel_Wd + Gap_W
                    End If
                    S1.Move(Move_X, Move_Y)
                End If
            Next k
        Next i
    End Sub
#End Region
    '----------計算A-----------
    Public Overrides Function 計算A(Model_W1 As Single, Model_H1 As Single _
                                      , ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single _
                                      , ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        SH = Val(txt_SizeHieght.Text) / 10
        sh1 = Val(TextBoxSR.Text) / 10
        SL1 = Val(TextBoxSL.Text) / 10
        SL = Val(txt_SizeDep.Text) / 10 '深度
        Sw = Val(txt_SizeRL.Text) / 10
        A = (Val(txt_SizeHieght.Text) - Val(TextBoxSR.Text)) / 10  'SH - SR
        B = ((Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 2) / 10
        C = (Val(txt_SizeHieght.Text) / 10) - A
        X = 0
        Y = 0
        B_Size = (Val(txt_SizeDep.Text) - Val(TextBoxSL.Text)) / 10
        Model_W = CInt(Model_W1)
        Model_H = CInt(Model_H1)
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' Unlike the other inputs, Grip_Size is not divided by 10. It is read in the print unit
        ' and converted to centimetres, and it keeps its previous value if the unit matches none
        ' of the three cases.
        Select Case bLabPrintUnit  '公式    '離紙張邊緣再留 Grip_Size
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
        ' Defaults: 30 + (8 + 2 + 6 - 1) × 2 = 60 cm.
        SingModel_Wd = Sw + ((SH + A + C - B) * 2) '單體寬度
        ' Defaults: 20 + 2 + 2 + 8 + 6 = 38 cm.
        singModel_Hd = SL1 + A + B_Size + SH + sh1  '單體高度
        UseCommon_distance = 0 '壓線距離  mark打開
        Wid_size = (SingModel_Wd * Model_W) + (Gap_W * (Model_W - 1))
        Heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (Model_H - 1))

        ' A 1 × 2 grid of defaults measures 60 wide by 76 plus Gap_H high. The values are swapped,
        ' so the page is always at least as wide as it is tall.
        If Heig_size > Wid_size Then
            Dim totalSize As Single = Heig_size  '互調
            Heig_size = Wid_size
            Wid_size = totalSize
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        ' Paper_Gap is added on both sides horizontally but only once vertically. The grip margin
        ' is added to the height as well.
        Movex = Paper_Gap
        Movey = A + Paper_Gap
        Wid_size = Wid_size + (Paper_Gap * 2)
        Heig_size = Heig_size + (Paper_Gap)
        Heig_size = Heig_size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            '-------microperforation--------
            Heig_size = Heig_size - 0.5
        End If

        ' Only when isPicture is False are the page size and sheet counts pushed back to the
        ' caller and the form labels.
        If isPicture = False Then
            pmw = Wid_size : pmh = Heig_size
            '計算份數
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_size : pmh = Heig_size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_size, 3) : pmh = 公分轉英吋(Heig_size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_size, 3) : pmh = 公分轉台寸(Heig_size, 3)
                ' Any unit other than centimetres or inches is reported in 寸.
                Case Else
                    pmw = 公分轉台寸(Wid_size, 3) : pmh = 公分轉台寸(Heig_size, 3)
            End Select


            Dim Dividend As Double  '被除數
            Dividend = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            ' Dividend is the sheets needed, rounded up. Example: 1234 pieces on a 2 x 2 layout
            ' give 308.5, which becomes 309.
            If Dividend * 10 Mod 10 <> 0 Then Dividend = Dividend - ((Dividend * 10) Mod 10) / 10 + 1
            ' The sheet count is split into whole groups of 500 and a remainder. For example, 1300
            ' sheets give LabPaper 300 and labLin 2, while 309 sheets give 309 and 0.
            LabPaper.Text = Int(Dividend Mod 500)
            If Dividend >= 500 Then
                labLin.Text = (Dividend - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        ' The computed count holds only if Model_W and Model_H are the values passed in, after
        ' CInt rounding.
        Return Model_W * Model_H
    End Function
    '-----記錄
    Private Sub GA003_Frm_隔板襯底_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' InitFlage stays False while the defaults are written, so 計算A ignores them until setup
        ' ends. The defaults are outer 300 × 220 × 80 mm and inner 280 × 200 × 60 mm.
        InitFlage = False
        GroupBox6.Width = 200
        txt_SizeRL.Text = 300
        txt_SizeDep.Text = 220
        txt_SizeHieght.Text = 80

        TextBoxSW.Text = 280
        TextBoxSL.Text = 200
        TextBoxSR.Text = 60

        GroupBox7.Visible = False

        GroupBoxStyle.Visible = False '隱藏式樣
        GroupBoxEarStyle.Visible = False
        Chk_AutoWindSize.Visible = False
        GroupBoxTon1.Visible = False

        GroupBox6.Height = 205 '成品
        GroupBox6.Text = My.Resources.成品尺寸
        GroupWinSize.Text = My.Resources.內容尺寸

        With Label17
            .Text = My.Resources.左右
        End With
        With Label16
            .Text = My.Resources.深度
        End With
        With Label15
            .Text = My.Resources.高度
        End With


        With GroupWinSize
            .Left = 237
            .Top = GroupBox6.Top
            .Width = 222
            .Height = 118
            .Visible = True
        End With
        With Label51
            .Left = 23 : .Visible = True
            .Top = 12 + 7
            .Text = My.Resources.左右
        End With
        With Label50
            .Left = 23
            .Top = 12 + 31 + 10
            .Enabled = True
            .Text = My.Resources.深度
        End With
        With Label49
            .Left = 23
            .Enabled = True
            .Top = 12 + 62 + 9
            .Text = My.Resources.高度
        End With
        With TextBoxSW
            .Left = 77
            .Top = 12 + 1 + 3
            .Enabled = True
        End With
        With TextBoxSL
            .Left = 77
            .Top = 12 + 31 + 7
            .Enabled = True
        End With
        With TextBoxSR
            .Left = 77
            .Top = 12 + 62 + 6
            .Enabled = True
        End With

        With Label48
            .Top = 12 + 7
            .Left = 142
        End With
        With Label47
            .Top = 12 + 31 + 10
            .Left = 142
        End With
        With Label46
            .Top = 12 + 62 + 6
            .Left = 142
        End With
        InitFlage = True
        分析()
    End Sub
End Class
End Namespace

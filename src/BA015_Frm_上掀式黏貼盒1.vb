' Draws one flat box layout in the active drawing document and then repeats it across a sheet. 計算A
' reads the millimetre fields, converts them to centimetres, and fills shared fields: box size,
' sheet size, start offsets, row overlap and the turn flag. With isPicture False it also fills the
' sheet-count labels. 開始繪製 calls 計算A first and sizes the page. It then calls 上掀式黏貼盒 to draw one
' box as a group named Dstr_BoxGroup. Finally 拼版 or 拼版轉向 copies that group by name, so the drawing
' step must run before the layout step.
Imports DrawMarker.mod_Module1
Imports DrawMarker.mainModule
Imports DrawMarker.mod_單位轉換
Imports DrawMarker.mod_DrawStar1
Namespace DrawMarker
Public Class BA015_Frm_上掀式黏貼盒1


#Region "變數"
    '------------底蓋---------------------------------------------------------------
    Dim BX(30), BY(30), Ax(30), Ay(30) As Single
    '--------------------邊蓋----------------------------------------------
    Dim CX(50), CY(50) As Single
    Private Prof_Height As Single     '高
    Private Prof_Width As Single      '正面寬
    Private Prof_Dh As Single         '側面寬
    Private Prof_Eh As Single         '上邊深
    Private Prof_Fh As Single         '上邊內折
    Private Prof_Gh As Single         '左右兩邊折入長度
    Private wid_size As Single
    Private heig_size As Single
    ''' <summary>
    ''' Slots 1 to 16 keep the four points left by each of the four tongue helper calls; K線 draws
    ''' them as eight segments.
    ''' </summary>
    Private KLineX(20), KLiney(20) As Single
    Private Right_ax(6), Right_aY(6) As Single
    Private Hx(5), Hy(5) As Single
    Private LeftDown_ax(6), LeftDown_ay(6) As Single
    Private Tongue_height, Tongue_width, Tongue_arc As Single
    ''' <summary>
    ''' Both offsets are set in 計算A and applied only to outline point 1. Every later point is
    ''' chained from it.
    ''' </summary>
    Private movey As Single '要移動的高度
    Private movex As Single '要移動的寬度
    Private prof_hh As Single
    Private TonMoveSize As Single
    Private Gap_W As Single
    Private Gap_H As Single
    Private AppraiseNumber As Long
    Private TurnTo_Flage As Boolean
    '單一模型寬
    Private SingModel_Wd As Single
    Private singModel_Hd As Single = 0
    '上下模共用長度
    Private UseCommon_distance As Single
    Private Paper_Gap As Single '紙張運送縫
    Private Grip_Size As Single '咬牙

    Private Model_W As Integer '模的長度
    Private Model_H As Integer '模的寬度

    Dim s2 As Object
    Private modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Private Totalmod As Integer = 0
    Private TotalAre As Double = 0



    Dim Lin1 As Single
    Dim Paper1 As Single
    Dim Lin2(230), Paper2(230) As Single
#End Region
    Public Overrides Sub 開始繪製()
        Dim PW, PH As Single
        Try
            ' 計算A exits at once while InitFlage is False, so the flag must be set before the call.
            InitFlage = True
            If OpenCorelDraw() = False Then Exit Sub
            PW = 0
            PH = 0
            Me.WindowState = FormWindowState.Minimized

            '試排
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), PW, PH, Lin1, Paper1, True)

            '新增一頁文件
            SetNewPage()

            ' wid_size and heig_size already include margins and grip, and they were swapped if
            ' the layout is turned. The page therefore matches the orientation that the chosen
            ' layout method produces.
            DOC1.MasterPage.SetSize(wid_size, heig_size)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

            ' The fields hold centimetres, so multiplying by 10 shows the entered millimetres
            ' again.
            UsersName(0.3, 0.3, Prof_Height * 10 & " X " & Prof_Width * 10 & " X " & Prof_Dh * 10 & "mm") '放使用者名稱

            '----------------------------------------
            '繪圖
            上掀式黏貼盒()

            ' TurnTo_Flage comes from 計算A's comparison of sheet height against sheet width.
            If TurnTo_Flage Then
                拼版轉向()
            Else
                拼版()
            End If


            全螢幕預覽()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#Region "計算單元A  定單長寬 pmw pmh4"
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        ' '//////初值設定
        '-----------------------------------------------------------------
        If InitFlage = False Then '如果 尚未初始化 就結束
            Exit Function
        End If
        ' The text fields are millimetres; dividing by 10 gives the centimetres used by all later
        ' geometry. Because Prof_Fh equals Prof_Eh, outline points 4 and 5 coincide.
        Prof_Height = Val(Me.txt_SizeRL.Text) / 10
        Prof_Width = Val(Me.txt_SizeDep.Text) / 10
        Prof_Dh = Val(Me.txt_SizeHieght.Text) / 10
        Prof_Eh = Val(Me.txt_Size2Side.Text) / 10
        Prof_Fh = Prof_Eh
        Paper_Gap = Val(Me.txtPaper_Gap.Text) / 10
        '加上咬牙
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select
        Gap_W = Val(Me.txtGap_W.Text) / 10
        Gap_H = Val(Me.txtGap_H.Text) / 10

        AppraiseNumber = Val(txtAppraiseNumber.Text)


        Model_W = Model_W1
        Model_H = Model_H1

        Prof_Gh = 2


        Tongue_height = Val(Me.TxtTonWd.Text) / 10
        Tongue_width = Val(Me.TxtTonHd.Text) / 10
        Tongue_arc = 1

        ' Bevel depth is one seventh of the side width, for example 5 cm gives about 0.714 cm.
        prof_hh = (Prof_Dh / 7)
        ' Using the load defaults of 200, 140, 50 and 30 mm: SingModel_Wd = (5+14)*2+2 = 40 and
        ' singModel_Hd = (5+3)*2+20 = 36.
        SingModel_Wd = (Prof_Dh + Prof_Width) * 2 + Prof_Gh
        singModel_Hd = (Prof_Dh + Prof_Eh) * 2 + Prof_Height

        Dim WW As Single

        ' Adjacent rows share this height. With a tongue height of 1 cm and the defaults, it is
        ' 5+3-1 = 7.
        UseCommon_distance = Prof_Dh + Prof_Eh - Tongue_height

        '設定紙張大小
        If Model_H > 1 Then '如果超過一排
            wid_size = SingModel_Wd * Model_W + (Prof_Dh - Prof_Gh) + Gap_W * (Model_W - 1)

        Else
            wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)

        End If

        heig_size = singModel_Hd * Model_H - (UseCommon_distance * (Model_H - 1)) + Gap_H * (Model_H - 1)

        ' The long side is kept as the width. When the height is larger, the two are swapped and
        ' TurnTo_Flage selects the rotated layout.
        If heig_size > wid_size Then
            WW = heig_size
            heig_size = wid_size
            wid_size = WW
            TurnTo_Flage = True

        Else
            TurnTo_Flage = False

        End If

        ' Start offset for point 1. The even-row shift is added here only for an unturned layout
        ' with more than one row.
        If Model_H > 1 Then
            If TurnTo_Flage = True Then
                movey = -Prof_Gh - Paper_Gap
            Else
                movey = -(Prof_Gh + Paper_Gap) - (Prof_Dh - Prof_Gh)

            End If
        Else '只有一排
            movey = -Prof_Gh - Paper_Gap
        End If

        If TurnTo_Flage Then
            ' A turned layout adds the even-row shift to this offset instead, because rows then
            ' run along the other axis.
            movex = Prof_Dh + Prof_Eh + Prof_Height + Paper_Gap + (Prof_Dh - Prof_Gh)
        Else
            movex = Prof_Dh + Prof_Eh + Prof_Height + Paper_Gap
        End If

        B_Size = 0.2

        ' Paper_Gap is added on both sides of the width. The height gets one gap, 0.5 cm and the
        ' grip; the checkbox removes that 0.5 cm.
        wid_size = wid_size + Paper_Gap * 2
        heig_size = heig_size + Paper_Gap + 0.5
        heig_size = heig_size + Grip_Size
        If Me.ChkTonToGrp.Checked Then
            heig_size = heig_size - 0.5
        End If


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
                Case Else
                    pmw = 公分轉台寸(wid_size, 3)
                    pmh = 公分轉台寸(heig_size, 3)
            End Select
            Dim X As Double
            ' Sheets = boxes / boxes per sheet, and any fraction rounds up to the next whole sheet.
            ' For example, 1000 boxes at 6 per sheet gives 166.7, which becomes 167.
            X = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))

            If (X * 10) Mod 10 <> 0 Then

                X = X - ((X * 10) Mod 10) / 10 + 1

            End If

            ' The sheet count is split into a remainder below 500 and a count of full 500s. For
            ' example, X = 1167 gives 167 and 2.
            LabPaper.Text = Int(X Mod 500)
            If X >= 500 Then

                labLin.Text = (X - Val(LabPaper.Text)) / 500
            Else

                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)

        End If
        計算A = (Model_W * Model_H)

    End Function


#End Region

#Region "拼版"
    ''' <summary>
    ''' Places copies of Dstr_BoxGroup row by row. Each copy is moved from the original's position
    ''' by the running offsets SW and SH.
    ''' </summary>
    Public Sub 拼版()

        Dim i, modl, k As Integer

        Dim SW, SH As Single
        SW = 0 '設定原點
        SH = 0
        For i = 1 To Model_H '總共有幾排

            If i = 1 Then
                SH = 0
            Else
                ' Row pitch subtracts the shared height. With the defaults and no gap it is 36-7 =
                ' 29.
                SH = SH + singModel_Hd + Gap_H - UseCommon_distance
            End If

            SW = 0
            ' Even rows are turned 180 degrees and start Prof_Dh - Prof_Gh to the left, for
            ' example 3 cm with the defaults.
            If i Mod 2 = 0 Then
                SW = -(Prof_Dh - Prof_Gh)
            End If
            For k = 1 To Model_W '總共有幾個模
                If k = 1 Then
                    ' The first box of row 1 is the original group itself, which stays in place,
                    ' so no copy is made for it.
                    If i <> 1 Then
                        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        s2.Name = "Dstr_BoxGroup" & modl
                        If i Mod 2 = 0 Then
                            s2.Rotate(180)
                        End If
                        s2.Move(SW, SH)


                    End If
                Else

                    ' Each further column moves by one box width plus Gap_W.
                    SW = SW + (SingModel_Wd) + Gap_W
                    s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    s2.Name = "Dstr_BoxGroup" & modl
                    If i Mod 2 = 0 Then
                        s2.Rotate(180)
                    End If
                    s2.Move(SW, SH)

                End If


            Next
        Next
    End Sub

    ''' <summary>
    ''' Same grid as 拼版, but the original box is first turned 90 degrees and the two offsets are
    ''' passed swapped, so the rows advance along x.
    ''' </summary>
    Public Sub 拼版轉向()
        Dim i, modl, k As Integer

        Dim SW, SH As Single
        SW = 0 '設定原點
        SH = 0

        s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        s2.Rotate(90)

        ' Rotation keeps the centre, so this shift realigns the corner. With the defaults,
        ' (36-40)/2 = -2, giving Move(-2, 2).
        s2.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)

        SH = 0
        For i = 1 To Model_H '總共有幾排

            If i > 1 Then
                SH = SH + singModel_Hd + Gap_H - UseCommon_distance
            Else
                SH = 0
            End If
            SW = 0
            For k = 1 To Model_W '總共有幾個模
                If k = 1 Then
                    If i Mod 2 = 0 Then
                        SW -= Prof_Dh - Prof_Gh
                    End If
                    If i <> 1 Then
                    s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    s2.Name = "Dstr_BoxGroup" & modl
                    If i Mod 2 = 0 Then
                        s2.Rotate(180)
                    End If
                    ' SH goes to x and SW goes to y, which matches the 90-degree turn of the
                    ' original.
                    s2.Move(SH, SW)
                    End If


                Else

                    SW = SW + (SingModel_Wd) + Gap_W
                    s2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    s2.Name = "Dstr_BoxGroup" & modl
                    If i Mod 2 = 0 Then
                        s2.Rotate(180)
                    End If
                    s2.Move(SH, SW)

                End If


            Next
        Next
    End Sub

#End Region
#Region "繪圖"
    ''' <summary>
    ''' Builds one box: an outline path and a separate set of line segments. The two are grouped as
    ''' Dstr_BoxGroup for the layout methods.
    ''' </summary>
    Public Sub 上掀式黏貼盒()
        ' The horizontal start uses movey and the vertical start uses movex, exactly as the fields
        ' are named.
        Ay(1) = 0 + movex
        Ax(1) = 0 - movey
        Ay(2) = Ay(1)
        Ax(2) = Ax(1) + Prof_Width
        Ay(3) = Ay(2) + (Prof_Dh - prof_hh)
        Ax(3) = Ax(2) + prof_hh
        Ay(4) = Ay(2) + Prof_Dh
        Ax(4) = Ax(2) + Prof_Dh
        Ay(5) = Ay(4) + Prof_Eh - Prof_Fh
        Ax(5) = Ax(4)

        Ay(6) = Ay(5) + Prof_Fh
        Ax(6) = Ax(5) + Prof_Fh
        Ax(7) = Ax(6) + Prof_Width - Prof_Fh * 2
        Ay(7) = Ay(6)
        Ax(8) = Ax(7) + Prof_Fh
        Ay(8) = Ay(7) - Prof_Fh
        Ax(9) = Ax(4) + Prof_Width
        Ay(9) = Ay(4)
        Ax(10) = Ax(9) + (Prof_Dh - prof_hh)
        Ay(10) = Ay(9) + -prof_hh
        Ax(11) = Ax(9) + Prof_Dh
        Ay(11) = Ay(9) - Prof_Dh
        Ax(12) = Ax(11)
        Ay(12) = Ay(11) - Prof_Height
        Ax(13) = Ax(12) - prof_hh
        Ay(13) = Ay(12) - (Prof_Dh - prof_hh)
        Ax(14) = Ax(12) - Prof_Dh
        Ay(14) = Ay(12) - Prof_Dh
        Ax(15) = Ax(14)
        Ay(15) = Ay(14) - (Prof_Eh - Prof_Fh)
        Ax(16) = Ax(15) - Prof_Fh
        Ay(16) = Ay(15) - Prof_Fh
        Ax(17) = Ax(16) - (Prof_Width - Prof_Fh * 2)
        Ay(17) = Ay(16)
        Ax(18) = Ax(17) - Prof_Fh
        Ay(18) = Ay(17) + Prof_Fh
        Ax(19) = Ax(18)

        Ay(19) = Ay(18) + (Prof_Eh - Prof_Fh)
        Ax(20) = Ax(19) - (Prof_Dh - prof_hh)
        Ay(20) = Ay(19) + prof_hh
        Ax(21) = Ax(19) - Prof_Dh
        Ay(21) = Ay(19) + Prof_Dh
        Ax(22) = Ax(21) - Prof_Width
        Ay(22) = Ay(21)
        Ax(23) = Ax(22) - Prof_Gh
        Ay(23) = Ay(22) + Prof_Gh / 2
        Ax(24) = Ax(23)
        Ay(24) = Ay(23) + (Prof_Height - (Prof_Gh / 2) * 2)

        Ax(25) = Ax(24) + Prof_Gh
        Ay(25) = Ay(24) + Prof_Gh / 2
        ' Hx/Hy are the corners of a Prof_Width by Prof_Height rectangle. Only corner 0 is read
        ' later, as BX(9) and BY(9).
        Hx(0) = Ax(2) + Prof_Dh
        Hy(0) = Ay(2)
        Hx(1) = Hx(0) + Prof_Width
        Hy(1) = Hy(0)
        Hx(2) = Hx(1)
        Hy(2) = Hy(1) + Prof_Height
        Hx(3) = Hx(0)
        Hy(3) = Hy(0) + Prof_Height

        ' crv starts empty and is copied into sX after all the helper calls below. sX begins as a
        ' zero-length segment at point 1.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))

        TonugLine1(Ax(1), Ay(1), Prof_Width, Tongue_height, Tongue_width, Tongue_arc, "up")
        ' The values are copied right away because the later tongue calls read Kline_X and Kline_Y
        ' from the same four slots.
        KLineX(1) = Kline_X(1)
        KLiney(1) = Kline_Y(1)
        KLineX(2) = Kline_X(2)
        KLiney(2) = Kline_Y(2)
        KLineX(3) = Kline_X(3)
        KLiney(3) = Kline_Y(3)
        KLineX(4) = Kline_X(4)
        KLiney(4) = Kline_Y(4)

        ' Straight runs use consecutive Ax/Ay indices. The corners at 5, 7, 14 and 17 go to
        ' LeftRadianNew instead, with indices 0 to 3.
        LineGO1(Ax, Ay, 2, 5, 0)

        LeftRadianNew(Ax(5), Ay(5), Val(Prof_Fh), 0, 0, 1)
        LineGO1(Ax, Ay, 6, 7, 0)
        LeftRadianNew(Ax(7), Ay(7), Val(Prof_Fh), 0, 1, 1)
        LineGO1(Ax, Ay, 8, 14, 0)
        LeftRadianNew(Ax(14), Ay(14), Val(Prof_Fh), 0, 2, 1)
        LineGO1(Ax, Ay, 16, 17, 0)
        LeftRadianNew(Ax(17), Ay(17), Val(Prof_Fh), 0, 3, 1)
        LineGO1(Ax, Ay, 18, 21, 0)
        TonugLine1(Ax(22), Ay(22), Prof_Width, Tongue_height, Tongue_width, Tongue_arc, "down")
        KLineX(5) = Kline_X(1)
        KLiney(5) = Kline_Y(1)
        KLineX(6) = Kline_X(2)
        KLiney(6) = Kline_Y(2)
        KLineX(7) = Kline_X(3)
        KLiney(7) = Kline_Y(3)
        KLineX(8) = Kline_X(4)
        KLiney(8) = Kline_Y(4)
        LineGO1(Ax, Ay, 22, 25, 0)
        ' Endpoints are stored in pairs (0,1), (2,3) and so on, and K線 draws each pair as one
        ' segment.
        BX(0) = Ax(1)
        BY(0) = Ay(1)
        BX(1) = BX(0)
        BY(1) = BY(0) - Prof_Height
        BX(2) = Ax(2)
        BY(2) = Ay(2)
        BX(3) = BX(2)
        BY(3) = BY(2) - Prof_Height
        BX(4) = Ax(4)
        BY(4) = Ay(4)
        BX(5) = Ax(19)
        BY(5) = Ay(19)
        BX(6) = Ax(9)
        BY(6) = Ay(9)
        BX(7) = Ax(14)
        BY(7) = Ay(14)
        BX(8) = Ax(2)
        BY(8) = Ay(2)
        BX(9) = Hx(0)
        BY(9) = Hy(0)
        BX(10) = BX(9)
        BY(10) = BY(9)
        BX(11) = Ax(11)
        BY(11) = Ay(11)
        BX(12) = Ax(21)
        BY(12) = Ay(21)
        BX(13) = Ax(12)
        BY(13) = Ay(12)
        BX(14) = Ax(12)
        BY(14) = Ay(12)
        BX(15) = Ax(12)
        BY(15) = Ay(12)
        BX(16) = Ax(15)
        BY(16) = Ay(15)
        BX(17) = Ax(15)
        BY(17) = Ay(15)
        BX(18) = Ax(3)
        BY(18) = Ay(3)
        BX(19) = Ax(2) + Prof_Dh
        BY(19) = Ay(2)
        BX(20) = Ax(10)
        BY(20) = Ay(10)
        BX(21) = Ax(11) - Prof_Dh
        BY(21) = Ay(11)
        BX(22) = Ax(13)
        BY(22) = Ay(13)
        BX(23) = Ax(12) - Prof_Dh
        BY(23) = Ay(12)
        BX(24) = Ax(20)
        BY(24) = Ay(20)
        BX(25) = Ax(21) + Prof_Dh
        BY(25) = Ay(21)

        ToungLineHolu1(Ax(4), Ay(4), Prof_Width, Tongue_width, "up")
        KLineX(9) = Kline_X(1)
        KLiney(9) = Kline_Y(1)
        KLineX(10) = Kline_X(2)
        KLiney(10) = Kline_Y(2)
        KLineX(11) = Kline_X(3)
        KLiney(11) = Kline_Y(3)
        KLineX(12) = Kline_X(4)
        KLiney(12) = Kline_Y(4)
        ToungLineHolu1(Ax(14), Ay(14), Prof_Width, Tongue_width, "down")
        KLineX(13) = Kline_X(1)
        KLiney(13) = Kline_Y(1)
        KLineX(14) = Kline_X(2)
        KLiney(14) = Kline_Y(2)
        KLineX(15) = Kline_X(3)
        KLiney(15) = Kline_Y(3)
        KLineX(16) = Kline_X(4)
        KLiney(16) = Kline_Y(4)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        K線()
        ' Both named shapes must exist on the layer. The group name is the one 拼版 and 拼版轉向 look
        ' up.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub

    ''' <summary>
    ''' Draws the segments from BX/BY and KLineX/KLiney into one path named Dstr_Boxk_Line. It uses
    ''' outline colour argument 1, while the outline path uses 0.
    ''' </summary>
    Public Sub K線()
        Dim i, k As Integer
        Dim X(2) As Single
        Dim Y(2) As Single
        i = 0
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(BX(0), BY(0), BX(0), BY(0))
        ' k runs 0, 2, …, 24, giving 13 segments, each copied into X(1..2) and Y(1..2).
        For k = 0 To 25 Step 2
            i = i + 1
            X(1) = BX(k)
            Y(1) = BY(k)
            X(2) = BX(k + 1)
            Y(2) = BY(k + 1)

            LineGO1(X, Y, 1, 2, 1)
        Next

        ' Each tongue call supplied four points, drawn here as two segments.
        LineGO1(KLineX, KLiney, 1, 2, 1)
        LineGO1(KLineX, KLiney, 3, 4, 1)
        LineGO1(KLineX, KLiney, 5, 6, 1)
        LineGO1(KLineX, KLiney, 7, 8, 1)
        LineGO1(KLineX, KLiney, 9, 10, 1)
        LineGO1(KLineX, KLiney, 11, 12, 1)
        LineGO1(KLineX, KLiney, 13, 14, 1)
        LineGO1(KLineX, KLiney, 15, 16, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

    End Sub

#End Region

    Private Sub BA015_Frm_上掀式黏貼盒1_Load1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The defaults are in millimetres and give the 20 by 14 by 5 cm example used in 計算A.
        Me.txt_SizeRL.Text = 200
        Me.txt_SizeDep.Text = 140
        Me.txt_SizeHieght.Text = 50
        Me.txt_Size2Side.Text = 30
        Me.GroupBoxStyle.Visible = False
        Me.GroupBoxEarStyle.Visible = False
        Me.PictureBox1.Image = My.Resources.PIC_上掀式黏貼盒
        '設定為已經初始化.之後  再改變控制項 都會自動重新計算
        InitFlage = True
        分析()
    End Sub
End Class
End Namespace

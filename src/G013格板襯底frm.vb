' Works out and draws a flat cut outline with fold lines, tiled in a grid on a printing sheet. 分析
' tries every grid from 1×1 to 15×15 through 計算A and lists each grid whose sheet fits between the
' printer's minimum and maximum sizes. It preselects the cheapest by print, paper and per-model
' cost, writing that grid into labModel_W and labModel_H. 開始繪製 later reads those labels back
' through 計算, sizes a new drawing page, draws one piece with 格板襯底, and copies it with 拼版 or 拼版轉向.
' Lengths are typed in millimetres and divided by 10, so all drawing is in centimetres.
Namespace DrawMarker
Public Class G013格板襯底frm
    Dim lr1  '圖層入口
    Dim X, Y As Single
    ''' <summary>
    ''' Ax/Ay hold the 29 outline points of one piece and BX/BY the 20 fold-line endpoints, both
    ''' used from index 1.
    ''' </summary>
    Dim BX(20), BY(20), Ax(30), Ay(30) As Single
    Dim A, B, SH, sh1, C, SL, SL1, B_Size, Sw, Wid_size, Heig_size As Single
    Dim Movey, Movex As Single
    Dim TonMoveSize As Single
    Dim Gap_W As Single
    Dim Gap_H As Single
    Dim AppraiseNumber As Long
    ''' <summary>
    ''' False until the form's tables and unit are loaded; 計算, 計算A, 分析 and ListBox1_Click return at
    ''' once while it is False, so TextChanged events raised during loading run no analysis.
    ''' </summary>
    Dim InitFlage As Boolean
    ''' <summary>
    ''' Set by 計算 when the grid is taller than wide; 開始繪製 then tiles with 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    Dim SingModel_Wd, singModel_Hd As Single
    ''' <summary>
    ''' Both 計算 and 計算A set this to 0, so the shared-edge subtraction in the height and row-step
    ''' formulas removes nothing.
    ''' </summary>
    Dim UseCommon_distance As Single
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim Model_W, Model_H As Integer
    Dim TomSize As Single
    Dim modl As Integer
    ''' <summary>
    ''' Candidate grids found by 分析, stored from index 1 in the same order as the ListBox1 rows, so
    ''' row SelectedIndex maps to slot SelectedIndex + 1; 225 grids at most fit the 230 slots.
    ''' </summary>
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim Lin1, Paper1 As Single
    Dim Lin2(230), Paper2(230) As Single
    Private Sub 格板襯底frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.印工TableAdapter.Fill(Me.DrawMakerDataSet.印工)
        InitFlage = False
     
        comPaperUnit.Text = My.Settings.UnitSet
      

        '設定印製紙張單位

        Me.印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)


        Me.TitlePictureBox.Image = StarUp_frm.TitlePicture.Image


        ' Enabled only after both table fills so the following 分析 sees a complete form.
        InitFlage = True


        分析()

    End Sub

    Private Sub 格板襯底frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
     
        ' The paper unit persists in settings and is restored into comPaperUnit on the next load.
        My.Settings.UnitSet = comPaperUnit.Text

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        '回到啟始畫面
        StarUp_frm.Show()

    End Sub

    Private Sub 格板襯底frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button steps through the tabs and reruns 分析 so the next tab shows a fresh
        ' suggestion; on the last tab it draws instead.
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedIndex = 1
                Button1.Text = My.Resources.下一步
                分析()
            Case 1
                TabControl1.SelectedIndex = 2
                Button1.Text = My.Resources.繪製稿件
                分析()
            Case 2
                開始繪製()
        End Select


    End Sub
    Public Sub 開始繪製()
        Dim MasterPage As Object '母頁
        Try

            '開啟CorelDraw 
            If OpenCorelDraw() = False Then
                Exit Sub
            End If


            ' The window stays minimized after a successful drawing; it is restored only when the
            ' size check below fails.
            Me.WindowState = FormWindowState.Minimized

            計算()
            ' Repeats the inner-size checks from 計算, because 計算 only shows a message and returns
            ' and cannot stop this method itself.
            If SH - sh1 < 1 Or SL - SL1 < 1 Or (Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 10 < 1 Then
                Me.WindowState = FormWindowState.Normal
                Exit Sub
            End If
            Draw.Unit = cdrCentimeter

            MasterPage = Draw.CreateDocument  '建立新檔
            MasterPage.Unit = cdrCentimeter

            ' The page takes the sheet size from 計算, already swapped for a turned grid and
            ' including paper gap and grip.
            MasterPage.MasterPage.SetSize(Wid_size, Heig_size)

            lr1 = MasterPage.Pages(1).CreateLayer(My.Resources.尺寸台紙)            '建立圖層名稱

            ' Writes the outer sizes back in millimetres and the sheet size in the chosen paper
            ' unit as a text label at (0.3, -1).
            UsersName(0.3, -1, (SL * 10) & " X " & (Sw * 10) & " X " & (SH * 10) & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & (comPaperUnit.Text))

            格板襯底()

            ' 拼版轉向 expects the single piece from 格板襯底 unrotated and turns it itself, so the
            ' drawing order here matters.
            If TurnTo_Flage = True Then
                拼版轉向()

            Else
                拼版()
            End If


            全螢幕預覽()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Reads the sizes and the grid currently shown in labModel_W and labModel_H, and sets every
    ''' field that 格板襯底, 拼版 and 拼版轉向 use; it must run before them.
    ''' </summary>
    Public Sub 計算()
        If InitFlage = False Then
            Exit Sub
        End If
        ' Each inner size must be at least 1 cm (10 mm) smaller than its outer size, or a message
        ' is shown and the remaining fields keep their earlier values.
        SH = Val(txt_SizeHieght.Text) / 10
        sh1 = Val(TextBoxSR.Text) / 10
        If SH - sh1 < 1 Then
            MsgBox(My.Resources.裡面的高度)
            Exit Sub
        End If
        SL1 = Val(TextBoxSL.Text) / 10
        SL = Val(txt_SizeDep.Text) / 10
        If SL - SL1 < 1 Then
            MsgBox(My.Resources.裡面的深度)
            Exit Sub
        End If
        If ((Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 10) < 1 Then
            MsgBox(My.Resources.裡面的寬度)
            Exit Sub
        End If
        Sw = Val(txt_SizeRL.Text) / 10
        ' A is the height difference and C works out to TextBoxSR / 10, so A + C equals SH.
        A = (Val(txt_SizeHieght.Text) - Val(TextBoxSR.Text)) / 10
        B = (Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 2 / 10
        C = (Val(txt_SizeHieght.Text) / 10) - A
        X = 0
        Y = 0
        B_Size = (Val(txt_SizeDep.Text) - Val(TextBoxSL.Text)) / 10
        Model_H = Val(labModel_H.Text)
        Model_W = Val(labModel_W.Text)
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                ' The grip margin is entered in the printer's unit and converted to centimetres;
                ' an unmatched unit leaves Grip_Size at its previous value.
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)


        End Select

        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        ' One model's width, as 格板襯底 draws it. For example, Sw = 20, SH = 5, A = 2, C = 3 and
        ' B = 1 give 20 + 2 × (5 + 2 + 3 - 1) = 38 cm.
        SingModel_Wd = Sw + (SH + A + C - B) * 2
        ' For example, SL1 = 3, A = 2, B_Size = 10, SH = 5 and sh1 = 3 give a piece height of 23
        ' cm.
        singModel_Hd = SL1 + A + B_Size + SH + sh1
        UseCommon_distance = 0

        ' For example, two pieces 38 cm wide with a 0.5 cm gap give 76.5 cm; three rows of 23 cm
        ' with 0.5 cm gaps give 70 cm, so the grid is not turned.
        Wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - (UseCommon_distance * (Model_H - 1))
        ' The longer side always becomes the sheet width.
        If Heig_size > Wid_size Then
            Dim SplitSize As Single
            SplitSize = Heig_size
            Heig_size = Wid_size
            Wid_size = SplitSize
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' Movey shifts the outline so that its lowest point lands at minus the paper gap.
        Movex = Paper_Gap
        Movey = A + Paper_Gap
        ' The paper gap is added on both sides of the width but only once to the height, and the
        ' height also gets the grip margin.
        Wid_size = Wid_size + Paper_Gap * 2
        Heig_size = Heig_size + Paper_Gap
        Heig_size = Heig_size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_size = Heig_size - 0.5
        End If

    End Sub

    ''' <summary>
    ''' Same sizing as 計算, but for the grid passed in; the parameters hide the fields of the same
    ''' name, and the labModel labels are not read. It returns the sheet size in the printer unit
    ''' through pmw and pmh, sets labLin and labPaper, and returns the model count, or 0 when it
    ''' exits early, which is what stops 分析's loops.
    ''' </summary>
    Public Function 計算A(ByVal Model_W As Single, ByVal Model_H As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single) As Integer
        If InitFlage = False Then
            Exit Function
        End If

        SH = Val(txt_SizeHieght.Text) / 10
        sh1 = Val(TextBoxSR.Text) / 10
        If SH - sh1 < 1 Then

            MsgBox(My.Resources.裡面的高度)
            Exit Function
        End If
        SL1 = Val(TextBoxSL.Text) / 10
        SL = Val(txt_SizeDep.Text) / 10
        If SL - SL1 < 1 Then

            MsgBox(My.Resources.裡面的深度)
            Exit Function
        End If
        If ((Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 10) < 1 Then

            MsgBox(My.Resources.裡面的寬度)
            Exit Function
        End If
        Sw = Val(txt_SizeRL.Text) / 10
        A = (Val(txt_SizeHieght.Text) - Val(TextBoxSR.Text)) / 10
        B = (Val(txt_SizeRL.Text) - Val(TextBoxSW.Text)) / 2 / 10

        C = (Val(txt_SizeHieght.Text) / 10) - A
        X = 0
        Y = 0
        B_Size = (Val(txt_SizeDep.Text) - Val(TextBoxSL.Text)) / 10

        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        Select Case labPrintUnit.Text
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
        SingModel_Wd = Sw + (SH + A + C - B) * 2
        singModel_Hd = SL1 + A + B_Size + SH + sh1
        UseCommon_distance = 0
        ' These fields are overwritten on every call, so after 分析 they hold the last grid tried
        ' and not the chosen one.
        Wid_size = SingModel_Wd * (Model_W) + Gap_W * ((Model_W) - 1)
        Heig_size = singModel_Hd * (Model_H) + Gap_H * ((Model_H) - 1) - (UseCommon_distance * ((Model_H) - 1))
        If Heig_size > Wid_size Then
            Dim SplitSize As Single
            SplitSize = Heig_size
            Heig_size = Wid_size
            Wid_size = SplitSize
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        Movex = Paper_Gap
        Movey = A + Paper_Gap
        Wid_size = Wid_size + Paper_Gap * 2
        Heig_size = Heig_size + Paper_Gap
        Heig_size = Heig_size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_size = Heig_size - 0.5
        End If

        '回傳所回用紙張(Heig_size[單位為公分])
        pmw = Wid_size
        pmh = Heig_size
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                pmw = Wid_size
                pmh = Heig_size
            ' 公分 keeps centimetres; 吋, 寸 and any other unit text are converted, the last two to 寸.
            Case My.Resources.吋 '1吋=2.54公分
                pmw = 公分轉英吋(Wid_size, 3)
                pmh = 公分轉英吋(Heig_size, 3)
            Case My.Resources.寸 '「寸」為台灣傳統印刷單位，一般都換算作「3.03公分」，意指，印刷機台的咬口與咬口的距離，3.03公分正好一個寸 
                pmw = 公分轉台寸(Wid_size, 3)
                pmh = 公分轉台寸(Heig_size, 3)
            Case Else
                pmw = 公分轉台寸(Wid_size, 3)
                pmh = 公分轉台寸(Heig_size, 3)
        End Select

        Dim aLin As Double
        ' Copies per sheet are rounded up to a whole sheet. For example, 1000 / 3 = 333.3 becomes
        ' 334.
        aLin = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
        If aLin * 10 Mod 10 <> 0 Then
            aLin = aLin - (((aLin) * 10) Mod 10) / 10 + 1
        End If
        ' The sheet count is split into lots of 500 plus a remainder. For example, 1234 sheets
        ' give labPaper 234 and labLin (1234 - 234) / 500 = 2.
        labPaper.Text = Int(aLin Mod 500)

        If aLin >= 500 Then
            labLin.Text = (aLin - Val(labPaper.Text)) / 500
        Else
            labLin.Text = 0

        End If
        LIN1 = Val(labLin.Text)
        PAPER1 = Val(labPaper.Text)
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Draws one piece at the page origin as two curves, the cut outline and the fold lines, and
    ''' groups them as "Dstr_BoxGroup", the name 拼版 and 拼版轉向 look up to copy it. Tracing the points,
    ''' the outline spans from Ax(6) to Ax(22) = Sw + 2 × (SH + A + C - B) across and from Ay(1) to
    ''' Ay(14) = A + SL1 + sh1 + B_Size + SH up, exactly SingModel_Wd by singModel_Hd.
    ''' </summary>
    Public Sub 格板襯底()


        Ax(1) = X - Movex + SH + A + C - B : Ay(1) = Y - Movey + A
        Ax(2) = Ax(1) : Ay(2) = Ay(1) + A
        Ax(3) = Ax(2) + B : Ay(3) = Ay(2)
        Ax(4) = Ax(3) - C : Ay(4) = Ay(3)
        Ax(5) = Ax(4) - A : Ay(5) = Ay(4)
        Ax(6) = Ax(5) - SH : Ay(6) = Ay(5)
        Ax(7) = Ax(6) : Ay(7) = Ay(6) + SL1
        Ax(8) = Ax(7) + SH : Ay(8) = Ay(7)
        Ax(9) = Ax(8) + A : Ay(9) = Ay(8)
        Ax(10) = Ax(9) + C : Ay(10) = Ay(9)
        Ax(11) = Ax(10) - B : Ay(11) = Ay(10)
        Ax(12) = Ax(11) : Ay(12) = Ay(11) + sh1
        Ax(13) = Ax(12) : Ay(13) = Ay(12) + B_Size
        Ax(14) = Ax(13) : Ay(14) = Ay(13) + SH
        Ax(15) = Ax(14) + Sw : Ay(15) = Ay(14)
        Ax(16) = Ax(15) : Ay(16) = Ay(15) - SH
        Ax(17) = Ax(16) : Ay(17) = Ay(16) - B_Size
        Ax(18) = Ax(17) : Ay(18) = Ay(17) - sh1
        Ax(19) = Ax(18) - B : Ay(19) = Ay(18)
        Ax(20) = Ax(19) + sh1 : Ay(20) = Ay(19)
        Ax(21) = Ax(20) + A : Ay(21) = Ay(20)
        Ax(22) = Ax(21) + SH : Ay(22) = Ay(21)
        Ax(23) = Ax(22) : Ay(23) = Ay(22) - SL1
        Ax(24) = Ax(23) - SH : Ay(24) = Ay(23)
        Ax(25) = Ax(24) - A : Ay(25) = Ay(24)
        Ax(26) = Ax(25) - sh1 : Ay(26) = Ay(25)
        Ax(27) = Ax(26) + B : Ay(27) = Ay(26)
        Ax(28) = Ax(27) : Ay(28) = Ay(27) - A
        '最後一筆
        Ax(29) = Ax(1) : Ay(29) = Ay(1)

        crv = Draw.ActiveDocument.CreateCurve()
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(1), Ax(1), Ay(1))
        Call LineGO1(Ax, Ay, 1, 29, 0)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        Call SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"


        ' Each consecutive pair of BX/BY points (1-2, 3-4 and so on) is one fold line between two
        ' existing outline corners.
        BX(1) = Ax(8) : BY(1) = Ay(8)
        BX(2) = Ax(5) : BY(2) = Ay(5)
        BX(3) = Ax(9) : BY(3) = Ay(9)
        BX(4) = Ax(4) : BY(4) = Ay(4)

        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(BX(1), BY(1), BX(1), BY(1))
        Call LineGO1(BX, BY, 1, 2, 1)
        Call LineGO1(BX, BY, 3, 4, 1)
        BX(5) = Ax(10) : BY(5) = Ay(10)
        BX(6) = Ax(3) : BY(6) = Ay(3)
        BX(7) = Ax(19) : BY(7) = Ay(19)
        BX(8) = Ax(26) : BY(8) = Ay(26)

        Call LineGO1(BX, BY, 5, 6, 1)
        Call LineGO1(BX, BY, 7, 8, 1)
        BX(9) = Ax(20) : BY(9) = Ay(20)
        BX(10) = Ax(25) : BY(10) = Ay(25)
        BX(11) = Ax(21) : BY(11) = Ay(21)
        BX(12) = Ax(24) : BY(12) = Ay(24)
        Call LineGO1(BX, BY, 9, 10, 1)
        Call LineGO1(BX, BY, 11, 12, 1)


        BX(13) = Ax(3) : BY(13) = Ay(3)
        BX(14) = Ax(26) : BY(14) = Ay(26)
        BX(15) = Ax(10) : BY(15) = Ay(10)
        BX(16) = Ax(19) : BY(16) = Ay(19)
        Call LineGO1(BX, BY, 13, 14, 1)
        Call LineGO1(BX, BY, 15, 16, 1)
        BX(17) = Ax(12) : BY(17) = Ay(12)
        BX(18) = Ax(17) : BY(18) = Ay(17)
        BX(19) = Ax(13) : BY(19) = Ay(13)
        BX(20) = Ax(16) : BY(20) = Ay(16)
        Call LineGO1(BX, BY, 17, 18, 1)
        Call LineGO1(BX, BY, 19, 20, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        Call SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"

        ' Selects both curves by name on the layer and groups them.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
    End Sub

    ''' <summary>
    ''' Places the grid row by row. Each copy duplicates the group at the origin, and Move is given
    ''' the total offset from there: X steps by SingModel_Wd + Gap_W, Y by singModel_Hd + Gap_H.
    ''' </summary>
    Public Sub 拼版()
        Dim N, K As Integer
        Dim ysize, XSize As Single
        XSize = 0
        ysize = 0

        For N = 1 To Model_H
            If K = 1 And N = 1 Then
                XSize = 0                '切邊修邊
            ElseIf N = 1 Then
                XSize = 0         '切邊修邊
            Else
                ysize = ysize + singModel_Hd + Gap_H - UseCommon_distance     '換行 Y軸座標
                XSize = 0         '換行 X軸座標
            End If



            For K = 1 To Model_W
                ' The first cell of the first row is the original group, so that row duplicates
                ' only from K = 2; later rows duplicate every cell.
                If N = 1 Then
                    If K > 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & K
                        XSize = XSize + SingModel_Wd + Gap_W
                        S1.Move(XSize, ysize)
                    End If

                Else
                    If K > 1 Then
                        XSize = XSize + SingModel_Wd + Gap_W
                    End If

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & K

                    S1.Move(XSize, ysize) 'Y軸座標


                End If


            Next
        Next
    End Sub

    ''' <summary>
    ''' Used for a grid taller than wide, so the page is turned. The piece is rotated -90 degrees
    ''' and shifted by half the difference of its height and width, then copies are moved with the
    ''' offsets swapped: rows advance along X by singModel_Hd + Gap_H and columns along Y by
    ''' SingModel_Wd + Gap_W.
    ''' </summary>
    Public Sub 拼版轉向()

        Dim N, K As Integer
        Dim ysize, XSize As Single

        XSize = 0
        ysize = 0

        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S1.Rotate(-90.0)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -((singModel_Hd - SingModel_Wd) / 2))

        For N = 1 To Model_H




            If N = 1 Then
                ysize = 0         '切邊修邊
            Else
                ysize = ysize + singModel_Hd + Gap_H - UseCommon_distance  '換行 Y軸座標

            End If
            If N Mod 2 = 0 Then                       '換行 X軸座標
                XSize = 0
            Else
                XSize = 0
            End If

            For K = 1 To Model_W
                If N = 1 Then
                    If K <> 1 Then

                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S1.Name = "Dstr_BoxGroup" & N


                        If N Mod 2 = 0 Then

                            S1.Rotate(180)

                            XSize = XSize + singModel_Hd + Gap_W - UseCommon_distance
                        Else
                            If K Mod 2 = 0 Then
                                XSize = XSize + SingModel_Wd + Gap_W
                            Else
                                XSize = XSize + SingModel_Wd + Gap_W
                            End If

                        End If

                        S1.Move(ysize, XSize)
                    End If
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & N
                    ' Pieces in even rows are turned a further 180 degrees.
                    If N Mod 2 = 0 Then

                        S1.Rotate(180.0)

                    End If


                    If K > 1 Then
                        XSize = XSize + SingModel_Wd + Gap_W

                    End If

                    S1.Move(ysize, XSize) 'Y軸座標

                End If

            Next
        Next
    End Sub


    ''' <summary>
    ''' Runs on almost every input change. For each grid it calls 計算A and keeps it only when the
    ''' sheet lies within the printer's maximum and minimum. Cost is print work plus paper plus 100
    ''' per model; the lowest cost wins, and on a tie the grid with fewer models wins.
    ''' </summary>
    Public Sub 分析()
        If InitFlage = False Then
            Exit Sub
        End If

        Dim I, Z As Integer
        Dim asa As Boolean = False
        Dim L As Integer  '圖片張數
        Dim A1 As String : Dim TA1 As Double = 0
        Dim Pw_size, Ph_size As Single

        Dim Wd_size As Single
        Dim Hd_size As Single
        Dim AreBlack As Double
        Dim UsePaperAre As Double
        Wd_size = Val(TexPrintMaxWd.Text)

        Hd_size = Val(TexPrintMaxHd.Text)
        Dim Mw_size, Mh_size As Single
        Mw_size = Val(TexPrintMinWd.Text)

        Mh_size = Val(TexPrintMinHd.Text)
        Dim size As Integer

        ListBox1.Items.Clear()

        '計算每一個最大紙面積
        I = 0
        modl = 0

        Totalmod = 0
        ' The inner loop stops when 計算A returns 0, and the outer loop then stops too.
        For Z = 1 To 15
            For L = 1 To 15

                modl = 計算A(Z, L, Pw_size, Ph_size, Lin1, Paper1)
                If modl = 0 Then Exit For
                If Pw_size <= Wd_size And Ph_size <= Hd_size And Pw_size >= Mw_size And Ph_size >= Mh_size Then
                    '紙張邊緣
                    I = I + 1
                    asa = True
                    A1 = Pw_size & " X " & Ph_size & labPrintUnit.Text & " " & modl & " " & My.Resources.模
                    ListBox1.Items.Add(A1)

                    ModpW(I) = Pw_size
                    ModpH(I) = Ph_size
                    Modw(I) = Z
                    ModH(I) = L
                    Lin2(I) = Lin1
                    Paper2(I) = Paper1
                    ' Sheets are rebuilt from the 500-sheet lots and the remainder that 計算A
                    ' produced.
                    UsePaperAre = (Lin1 * 500) + Paper1

                    Dim dblDoll, dblPDoll, dblTDoll As Double
                    dblDoll = 取得印工價格(UsePaperAre)
                    dblPDoll = mod_GetDoll.取得紙張費用(Pw_size, Ph_size, labPrintUnit.Text, UsePaperAre)
                    dblTDoll = modl * 100
                    AreBlack = dblDoll + dblPDoll + dblTDoll

                    ' A TA1 of 0 marks that no candidate has been kept yet.
                    If TA1 = 0 Then
                        Totalmod = modl
                        ListBox1.Text = A1
                        TA1 = AreBlack
                        size = I
                    ElseIf AreBlack = TA1 Then
                        If modl < Totalmod Then
                            Totalmod = modl
                            ListBox1.Text = A1
                            TA1 = AreBlack
                            size = I
                        End If

                    ElseIf AreBlack < TA1 Then

                        Totalmod = modl

                        ListBox1.Text = A1
                        size = I
                        TA1 = AreBlack


                    End If

                End If
            Next
            If modl = 0 Then Exit For
        Next

        ' The chosen candidate's grid goes into labModel_W and labModel_H, which 計算 reads when
        ' drawing; without any candidate, size stays 0.
        labModel_W.Text = Modw(size)
        labModel_H.Text = ModH(size)
        labLin.Text = Lin2(size)
        labPaper.Text = Paper2(size)

        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(size), ModpH(size), LabPaperWd, LabPaperHd)

        LabSuggestionMessage.Text = My.Resources.印刷紙大 & ": " & ModpW(size) & " X " & ModpH(size) & " " & labPrintUnit.Text & My.Resources.模數 & ": " & Modw(size) & " X " & ModH(size) & " = " & Totalmod & " " & My.Resources.模

        ' No grid fitted the printer, so the list gets two hint rows instead of candidates.
        If asa = False Then
            ListBox1.Items.Add(My.Resources.無符合印刷機可印尺寸)
            ListBox1.Items.Add(My.Resources.確認印刷機尺寸)
        End If

    End Sub

    ''' <summary>
    ''' Prices print work for a sheet count, with a floor of 1000 sheets. The table rate, looked up
    ''' with the count as both arguments, is applied per thousand and multiplied by 4. For example,
    ''' 1500 sheets at a rate of 200 give 200 × 1.5 × 4 = 1200.
    ''' </summary>
    Public Function 取得印工價格(ByVal printNumber As Double) As Double
        If printNumber < 1000 Then
            printNumber = 1000
        End If
        Dim PrintDoll As Nullable(Of Decimal)
        PrintDoll = 印工TableAdapter.GetPrintNumberDoll(printNumber, printNumber)
        Return Val(PrintDoll.ToString) * (printNumber / 1000) * 4
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        ' 多語系程式--- Begin
        If LanguageID <> "" Then
            ' The UI culture is set before InitializeComponent so the form loads its localized
            ' resources.
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(LanguageID)
        End If
        ' 多語系程式--- End
        InitializeComponent()


    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SizeRL.TextChanged
        

    End Sub

    Private Sub txtGrip_Size_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaper_Gap.TextChanged, txtGap_W.TextChanged, txtGrip_Size.TextChanged, txtGap_H.TextChanged
        分析()
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTonToGrp.CheckedChanged
        分析()
    End Sub



    ''' <summary>
    ''' Every size box reruns 分析, so the list and the suggestion follow each edit.
    ''' </summary>
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSR.TextChanged, txt_SizeDep.TextChanged, txt_SizeRL.TextChanged, txt_SizeHieght.TextChanged, TextBoxSW.TextChanged, TextBoxSL.TextChanged
        分析()
    End Sub

    Private Sub G013格板襯底frm_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
    
    End Sub

 
    ''' <summary>
    ''' Shows the selected candidate's sheet size again in the newly chosen paper unit.
    ''' </summary>
    Private Sub comPaperUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.Click
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    Private Sub comPaperUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.SelectedIndexChanged
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub
    ''' <summary>
    ''' Picking a row makes that grid the one 計算 will draw and shows its sheet size and counts.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        If InitFlage = False Then
            Exit Sub
        End If
        labModel_W.Text = Modw(ListBox1.SelectedIndex + 1)
        labModel_H.Text = ModH(ListBox1.SelectedIndex + 1)
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
        labLin.Text = Lin2(ListBox1.SelectedIndex + 1)
        labPaper.Text = Paper2(ListBox1.SelectedIndex + 1)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
    Private Sub txtAppraiseNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAppraiseNumber.TextChanged

        分析()
    End Sub


    Private Sub combPrintName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPrintName.Click

        分析()
    End Sub

    Private Sub combPrintName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPrintName.LostFocus

        分析()
    End Sub

    Private Sub combPrintName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.SelectedIndexChanged

        分析()
    End Sub

    Private Sub combPrintName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.TextChanged

        分析()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        分析()
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click

        ' Only the button text follows the tab here; 分析 is not rerun.
        Select Case TabControl1.SelectedIndex
            Case 0
                Button1.Text = My.Resources.下一步
            Case 1
                Button1.Text = My.Resources.下一步
            Case 2
                Button1.Text = My.Resources.繪製稿件
        End Select

    End Sub

    Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub
End Class
End Namespace

' Builds a flat layout drawing in CorelDRAW, through the late-bound Draw object, from sizes typed
' into this form. Button1 checks that the drawing session opens, then calls SetNewPage(0) to
' create a centimetre document with four named layers. It then passes the sizes to HeavenEarthBox,
' which sets the page size and computes a table of outline points. From those points it draws the
' outline and fold lines, plus an outer contour, corner marks, dimension lines and guidelines when
' their check boxes are ticked. The document is held in doc1, so SetNewPage(0) must run before
' HeavenEarthBox or SetNewPage(1); CheckBox8 inserts a gap between the two panels.
Namespace DrawMarker
Public Class 卷宗夾摺邊型frm

    ''' <summary>
    ''' doc1 is set only by SetNewPage(0) and read by SetNewPage(1). lr1 is overwritten by each
    ''' CreateLayer call, so it ends up holding the last layer created.
    ''' </summary>
    Dim lr1, doc1 As Object
    '紙張的寬度
    Dim wid_size As Single
    '紙張的高度
    Dim heig_size As Single
    ''' <summary>
    ''' The cases are tested against SoftFunction. Values 4 and 1 leave every option available, and
    ''' value 0 shows a message box and then ends the whole application with End.
    ''' </summary>
    Private Sub 卷宗夾摺邊型frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        Select Case SoftFunction
            Case 4

            ' The boxes are unchecked as well as hidden because HeavenEarthBox reads only Checked.
            ' A box hidden but left checked in the designer would still be drawn.
            Case 3
                CheckBox3.Visible = False
                CheckBox4.Visible = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False
            Case 2
                CheckBox1.Visible = False
                CheckBox3.Visible = False
                CheckBox4.Visible = False
                CheckBox1.Checked = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False
            Case 1

            Case 0
                MsgBox("體驗版到期")
                End
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Returns without drawing when OpenCorelDraw reports failure, so Draw is never used
        ' unopened.
        If OpenCorelDraw() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        If CheckBox6.Checked = True Then
            SetNewPage(0)
            ' Each text box value is divided by 10 before use in the centimetre-unit document. The
            ' arguments run TextBox2 as SL, TextBox1 as SW and TextBox3 as SH. The H argument of 0
            ' keeps the size layer visible.
            HeavenEarthBox(Val(TextBox2.Text) / 10, Val(TextBox1.Text) / 10, Val(TextBox3.Text) / 10, 0)
        End If

        全螢幕預覽()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' With RL 0 it makes a new document and the four layers that later code activates by name.
    ''' With RL 1 it only appends a page to doc1, so a prior call with 0 is required.
    ''' </summary>
    Sub SetNewPage(ByVal RL As Integer)
        Select Case RL
            Case 0

                ' The application unit is set before CreateDocument, and the document unit right
                ' after it, so every later coordinate is in centimetres.
                Draw.Unit = cdrCentimeter
                doc1 = Draw.CreateDocument
                doc1.Unit = cdrCentimeter
                lr1 = doc1.Pages(1).CreateLayer(My.Resources.製稿圖層)
                lr1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
                lr1 = doc1.Pages(1).CreateLayer(My.Resources.裁切線)
                lr1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸標示)

            Case 1
                doc1.AddPages(1)
        End Select
    End Sub
    ''' <summary>
    ''' Fills HX/HY with indices ordered so that indices 1 to 25 trace the outline in drawing order,
    ''' which is why some points are assigned out of sequence. The page is sized so that, with no
    ''' gap, a 1 cm margin surrounds the shape. Example with SL=30, SW=20, SH=10 and CheckBox8 off:
    ''' ukbtn is 2 and the page is 46 by 42. HX(1) is 3 and HY(1) is 41. The bottom edge HY(21) is
    ''' 1, the left tab HX(22) is 1, and the right tab HX(8) is 45.
    ''' </summary>
    Sub HeavenEarthBox(ByVal SL As Single, ByVal SW As Single, ByVal SH As Single, ByVal H As Integer)
        '第一步先定義出所有的座標點
        '坐標點
        Dim HX(88), HY(88) As Single
        '坐標點紀錄
        Dim sHX(40), sHY(40) As Single
        Dim Slx(50), Sly(50) As Single
        '鈕扣半徑
        Dim uRBtn As Single
        Dim ukbtn, awa1 As Single
        '間隙初期寬度
        Dim openA As Single = Int(SH / 5 * 100) / 100
        Dim rbtn, GAP1 As Single
        Dim rrr, rrr1 As Single
        Dim pageW, pageH As Single
        rrr = 0.1
        rrr1 = 1.5
        '判斷是否有間隙
        If CheckBox8.Checked Then
            rbtn = Val(TextBox4.Text) / 10
        Else
            rbtn = 0
        End If
        ' GAP1 is computed even when the gap is off (0 - 0.1 = -0.1), but it is read only in the
        ' CheckBox8 branches. It is clamped below SW/2. For example, rbtn 0.8 gives GAP1 0.7.
        GAP1 = rbtn - rrr
        If GAP1 > (SW / 2) Then
            GAP1 = SW / 2 - 0.1
        End If
        If CheckBox8.Checked = False Then
            uRBtn = 0
        Else
            ' uRBtn is half the gap, capped at 0.5; 0.8 gives 0.4 and 1.2 gives 0.5.
            If rbtn >= 1 Then
                uRBtn = 0.5
            Else
                uRBtn = rbtn / 2
            End If
        End If

        '第一步,計算鈕扣大小
        If SH >= 15 Then
            ukbtn = 3
        ElseIf SH < 15 And SH > 5 Then
            ukbtn = 2
        ElseIf SH <= 5 And SH >= 3 Then
            ukbtn = 1.5
        ElseIf SH < 3 And SH >= 2 Then
            ukbtn = 1
        Else
            ukbtn = SH / 2
        End If
        '計算完成
        '第二步檢查頁面設置
        wid_size = (SW + ukbtn + rbtn) * 2 + 2
        heig_size = SH + SL + rbtn + 2
        ' pageW and pageH are offsets for point 1, not page sizes. With them, point 1 sits ukbtn+1
        ' from the left edge and 1 below the top.
        pageW = heig_size - 1
        pageH = -1 - ukbtn
        doc1.MasterPage.SetSize(wid_size, heig_size)
        '第一步先定義出所有的座標點
        '第零匡
        HX(1) = 0 - pageH
        HY(1) = 0 + pageW

        '定義第一匡4個點
        '該匡右側第一點
        HX(2) = HX(1) + SW
        HY(2) = HY(1)

        '該匡右側第二點
        If CheckBox8.Checked = False Then
            HX(3) = HX(2)
            HY(3) = HY(2)
        Else
            HX(3) = HX(2) + rbtn
            HY(3) = HY(2)
        End If


        '該匡左側第一點
        HX(4) = HX(3) + SW
        HY(4) = HY(3)
        '摺痕
        HX(5) = HX(4)
        HY(5) = HY(4) - SL
        If CheckBox8.Checked = False Then
            HX(6) = HX(5)
            HY(6) = HY(5)
            HX(7) = HX(5)
            HY(7) = HY(5)
        Else
            HX(6) = HX(5)
            HY(6) = HY(5) - GAP1
            HX(7) = HX(6) + GAP1
            HY(7) = HY(6)
        End If
        '完成第一匡定義

        '定義第二匡8個點
        '第一個鈕扣
        HX(8) = HX(7) + ukbtn
        HY(8) = HY(7) - 0.5

        '第二個鈕扣
        HX(9) = HX(7) + ukbtn
        HY(9) = HY(7) - (SH - 0.5)
        '第三點
        HX(10) = HX(7)
        HY(10) = HY(7) - SH
        '第四點
        HX(11) = HX(6)
        HY(11) = HY(6) - SH
        '完成第二匡定義

        '第三匡6個點
        '第三匡的起始點3號點的坐標
        HX(16) = HX(3)
        HY(16) = HY(3) - SL
        '若間距不為零
        HX(15) = HX(3) + rrr
        HY(15) = HY(3) - SL
        If CheckBox8.Checked = False Then
            HX(14) = HX(15)
            HY(14) = HY(15)
        Else
            HX(14) = HX(15)
            HY(14) = HY(15) - GAP1
        End If
        '第三匡第一個折角點的座標
        HX(12) = HX(14) + rrr1
        HY(12) = HY(14) - SH

        '第三匡第二個折角點的座標
        HX(13) = HX(14)
        HY(13) = HY(14) - (SH - rrr1)
        '完成第三匡定義

        '定義第四匡3個點
        '第四匡起始點2號點的坐標
        HX(17) = HX(2)
        HY(17) = HY(2) - SL

        '第四匡第一個折角點的座標
        HX(18) = HX(17) - rrr
        HY(18) = HY(17)
        HX(19) = HX(18)
        HY(19) = HY(18) - (SH - rrr1)

        '第四匡第二個折角點的座標
        HX(20) = HX(18) - rrr1
        HY(20) = HY(18) - SH
        '完成第四匡的定義

        '定義狀紙大匡4個點

        HX(21) = HX(1)
        HY(21) = HY(1) - (SL + SH)
        HX(22) = HX(21) - ukbtn
        HY(22) = HY(21) + 0.5

        ' Points 21 to 24 form the left tab, which is 0.5 shorter at each end than the SL fold.
        ' Point 25 repeats point 1 so the path closes.
        HX(24) = HX(1)
        HY(24) = HY(1) - SL
        HX(23) = HX(24) - ukbtn
        HY(23) = HY(24) - 0.5

        HX(25) = HX(1)
        HY(25) = HY(1)


        '完成大匡的定義


        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
        ' A fresh crv is made here. After the drawing calls, its path is copied into sX with
        ' CopyAssign, and sX is named so that the grouping step below can find it.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(HX(1), HY(1), HX(1), HY(1))
        LineGO1(HX, HY, 1, 12, 0)
        LeftRadianaaa(HX(12), HY(12), rrr1, 0, 3, 0)
        LineGO1(HX, HY, 13, 19, 0)
        LeftRadianaaa(HX(19), HY(19), rrr1, 0, 2, 0)
        LineGO1(HX, HY, 20, 25, 0)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        '轉折線
        sHX(1) = HX(2)
        sHY(1) = HY(2)
        sHX(2) = HX(17)
        sHY(2) = HY(17)
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(sHX(1), sHY(1), sHX(1), sHY(1))
        LineGO1(sHX, sHY, 1, 2, 1)
        sHX(3) = HX(3)
        sHY(3) = HY(3)
        sHX(4) = HX(16)
        sHY(4) = HY(16)
        LineGO1(sHX, sHY, 3, 4, 1)
        sHX(5) = HX(24)
        sHY(5) = HY(24)
        sHX(6) = HX(21)
        sHY(6) = HY(21)
        LineGO1(sHX, sHY, 5, 6, 1)
        sHX(7) = HX(6)
        sHY(7) = HY(6)
        sHX(8) = HX(11)
        sHY(8) = HY(11)
        LineGO1(sHX, sHY, 7, 8, 1)
        sHX(9) = HX(7)
        sHY(9) = HY(7)
        sHX(10) = HX(10)
        sHY(10) = HY(10)
        LineGO1(sHX, sHY, 9, 10, 1)
        sHX(11) = HX(24)
        sHY(11) = HY(24)
        sHX(12) = HX(18)
        sHY(12) = HY(18)
        LineGO1(sHX, sHY, 11, 12, 1)
        sHX(13) = HX(15)
        sHY(13) = HY(15)
        sHX(14) = HX(5)
        sHY(14) = HY(5)
        LineGO1(sHX, sHY, 13, 14, 1)
        sHX(15) = HX(14)
        sHY(15) = HY(14)
        sHX(16) = HX(6)
        sHY(16) = HY(6)
        LineGO1(sHX, sHY, 15, 16, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"

        ' First groups the two named shapes, then selects everything on the active layer and
        ' groups that again into sg2.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes.All, Draw.ActiveLayer.Shapes.All)
        Dim SH1 As Object
        SH1 = CreateObject("CorelDRAW.ShapeRange")
        SH1 = Draw.ActiveSelectionRange
        Dim sg2 As Object
        sg2 = SH1.Group

        '若是有籌碼匡,要把尺寸線與台紙層鎖定隱藏
        If H > 0 Then
            With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
                .Activate()

                .Editable = False
                .Printable = False
                .Visible = False
            End With

        End If

        If CheckBox3.Checked = True Then

            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
            ' Moves the size layer above the artwork layer on the master page before the contours
            ' are drawn on the artwork layer.
            Draw.ActiveDocument.MasterPage.Layers(My.Resources.尺寸台紙).MoveAbove(Draw.ActiveDocument.MasterPage.Layers(My.Resources.製稿圖層))
            Draw.ActivePage.Layers(My.Resources.製稿圖層).Activate


            '起始點1號點
            Slx(1) = HX(1) - 0.5
            Sly(1) = HY(1) + 0.5
            '5號點
            Slx(2) = HX(2)
            Sly(2) = HY(2) + 0.5
            'V8點
            Slx(3) = HX(17)
            Sly(3) = HY(17)
            '21點
            Slx(4) = HX(24) - 0.5
            Sly(4) = HY(24)

            Slx(5) = HX(1) - 0.5
            Sly(5) = HY(1) + 0.5
            ' The trailing numbers vary per call (0/10 pairs), and these same values must be kept
            ' when adding contours.
            LineGOB(Slx, Sly, 1, 5, 0, 10, 0, 0)

            '3號點
            '折距邊1
            If CheckBox8.Checked Then
                Slx(6) = HX(2)
                Sly(6) = HY(2) + 0.5
                Slx(7) = HX(3)
                Sly(7) = HY(3) + 0.5
                Slx(8) = HX(16)
                Sly(8) = HY(16)
                Slx(9) = HX(17)
                Sly(9) = HY(17)
                Slx(10) = HX(2)
                Sly(10) = HY(2) + 0.5

                LineGOB(Slx, Sly, 6, 10, 10, 0, 0, 0)
            End If
            Slx(11) = HX(3)
            Sly(11) = HY(3) + 0.5
            '4號點

            Slx(12) = HX(4) + 0.5
            Sly(12) = HY(4) + 0.5
            '5號點

            Slx(13) = HX(5) + 0.5
            Sly(13) = HY(5)
            'V8點

            Slx(14) = HX(16)
            Sly(14) = HY(16)
            Slx(15) = HX(3)
            Sly(15) = HY(3) + 0.5
            LineGOB(Slx, Sly, 11, 15, 0, 10, 0, 0)
            '19號點
            Slx(16) = HX(24)
            Sly(16) = HY(24)
            Slx(17) = HX(17) + uRBtn
            Sly(17) = HY(17)
            '13號點
            Slx(18) = HX(20) + rrr1 + rrr + uRBtn
            Sly(18) = HY(20) - 0.5
            '14號點
            Slx(19) = HX(21) - 0.5
            Sly(19) = HY(21) - 0.5
            '21點
            Slx(20) = HX(24) - 0.5
            Sly(20) = HY(24)
            '3號線
            Slx(21) = HX(24)
            Sly(21) = HY(24)
            LineGOB(Slx, Sly, 16, 21, 10, 0, 10, 0)
            Slx(22) = HX(12) - rrr1 - uRBtn - rrr
            Sly(22) = HY(17)
            Slx(23) = HX(7) + 0.5
            Sly(23) = HY(5)

            '23號點

            Slx(24) = HX(10) + 0.5
            Sly(24) = HY(10) - 0.5
            '25號點
            Slx(25) = HX(12) - rrr1 - uRBtn - rrr
            Sly(25) = HY(12) - 0.5
            Slx(26) = Slx(22)
            Sly(26) = Sly(22)
            LineGOB(Slx, Sly, 22, 26, 10, 0, 10, 0)

        End If


        If CheckBox1.Checked = True Then

            ' Corner marks go on the cut layer at outline corners and fold positions. The third
            ' argument differs between the top row, bottom row, right tab and left tab.
            Draw.ActivePage.Layers(My.Resources.裁切線).Activate

            crv = Draw.ActiveDocument.CreateCurve
            sX = Draw.ActiveLayer.CreateLineSegment(HX(1), HY(1), HX(1), HY(1))


            DrawLineArta1(HX(1), HY(1), 3)
            DrawLineArta1(HX(2), HY(1), 3)

            DrawLineArta1(HX(3), HY(1), 3)

            DrawLineArta1(HX(4), HY(1), 3)
            DrawLineArta1(HX(24), HY(21), 0)
            DrawLineArta1(HX(17), HY(21), 0)
            DrawLineArta1(HX(16), HY(10), 0)
            DrawLineArta1(HX(5), HY(10), 0)
            DrawLineArta1(HX(8), HY(4), 2)
            DrawLineArta1(HX(8), HY(5), 2)
            DrawLineArta1(HX(8), HY(6), 2)
            DrawLineArta1(HX(8), HY(11), 2)
            '紙的邊
            DrawLineArta1(HX(22), HY(1), 1)
            DrawLineArta1(HX(22), HY(24), 1)
            DrawLineArta1(HX(22), HY(21), 1)

            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.裁切線).Shapes.All, Draw.ActiveLayer.Shapes.All)
            If H > 0 Then
                Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.裁切線).Shapes.All, Draw.ActiveLayer.Shapes.All)
            End If
            sX.Curve.CopyAssign(crv)
            sX.Fill.ApplyNoFill()
            SetOutLineColor(0, sX)
            sX.Name = "Dstr_Box_Cut_Line"
        End If

        If CheckBox4.Checked = True Then
            Draw.ActivePage.Layers(My.Resources.尺寸標示).Activate
            ' awa1 and uRBtn are reused here as half the page height and width. From this point
            ' on, uRBtn no longer holds the gap value. With a 46 cm page, uRBtn becomes 23 and
            ' -uRBtn+2 is -21.
            awa1 = heig_size / 2
            uRBtn = wid_size / 2
            Dim a1, a2, a3 As Single
            a1 = HX(1)
            a2 = HY(1)
            a3 = HX(2)
            SizelineW1(a1, a2, a3, awa1 + 2, 0)

            a1 = HX(3)
            a2 = HY(3)
            a3 = HX(4)
            SizelineW1(a1, a2, a3, awa1 + 2, 0)
            a1 = HX(7)
            a2 = HY(7)
            a3 = HX(8)
            ' Measures the right tab width from point 7 to point 8.
            SizelineW1(a1, a2, a3, awa1 + 2, a3 - uRBtn + 2)
            a1 = HX(1)
            a2 = HY(1)
            a3 = HY(24)
            ' SizelineH1 takes the y start first, then x, then the y end. These two calls measure
            ' the SL and SH heights on the left side.
            SizelineH1(a2, a1, a3, -uRBtn + 2, 0, 0)
            a1 = HX(24)
            a2 = HY(24)
            a3 = HY(21)
            SizelineH1(a2, a1, a3, -uRBtn + 2, 0, 0)
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸標示).Shapes.All, Draw.ActiveLayer.Shapes.All)
            If H > 0 Then
                Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes.All, Draw.ActiveLayer.Shapes.All)
            End If
        End If


        If CheckBox2.Checked = True And Draw.ActiveDocument.Pages.Count = 1 Then
            '参考线锁定
            '第一匡
            GuideLine(HX(1) - 0.5, 1)

            GuideLine(HX(1), 1)
            GuideLine(HX(2), 1)
            GuideLine(HX(3), 1)
            GuideLine(HX(4), 1)
            GuideLine(HX(4) + 0.5, 1)

            '第二匡
            GuideLine(HY(1) + 0.5, 0)

            GuideLine(HY(1), 0)
            GuideLine(HY(24), 0)
            GuideLine(HY(21), 0)
            GuideLine(HY(21) - 0.5, 0)


        End If


    End Sub
    Private Sub 卷宗夾摺邊型frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        '***************************************
        '表單關閉時的事件
        '***************************************
        StarUp_frm.Show()
    End Sub
    Private Sub 卷宗夾摺邊型frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '***************************************
        '表單關閉後的事件
        '***************************************
    End Sub
    ''' <summary>
    ''' Shows PictureBox2 when the gap is on and PictureBox1 otherwise, so exactly one preview is
    ''' visible.
    ''' </summary>
    Sub ShowPicture()
        Dim PB1(1) As PictureBox
        PB1(0) = PictureBox1
        PB1(1) = PictureBox2
        Dim J As Integer

        If CheckBox8.Checked = False Then
            J = 0
        Else
            J = 1
        End If
        For i = 0 To 1
            If i = J Then
                PB1(i).Visible = True
            Else
                PB1(i).Visible = False
            End If
        Next
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ShowPicture()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so that localized form resources load for
    ''' LanguageID. An empty LanguageID keeps the thread's current culture.
    ''' </summary>
    Public Sub New()
        If LanguageID <> "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(LanguageID)
        End If
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

    End Sub
End Class
End Namespace

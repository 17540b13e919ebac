' Calculates the sizes of a left-right bracket box and its fixing board, draws them on a drawing
' document, and repeats them across the sheet. The wizard handler moves the tab control forward.
' On the last tab it runs the drawing routine, which first calls the size calculation to fill
' shared form fields: dimensions in centimetres, page size and an orientation flag. The drawing
' and tiling routines then read those fields. 計算A repeats the same calculation for a given grid
' and also returns the page size in the print unit and a sheet count split into 500-sheet bundles.
Namespace DrawMarker
Partial Public Class G003_左右_支架型三frm : Inherits DrawMakerfrmBase
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' labModel_H and labModel_W hold the row and column counts as text; 計算 reads them with Val,
    ''' while 計算A takes the counts as arguments instead.
    ''' </summary>
    Friend WithEvents labModel_H As System.Windows.Forms.Label
    Friend WithEvents labModel_W As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents 印工BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 印工TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter

    ''' <summary>
    ''' Each click moves the wizard one tab forward and re-runs the analysis, and only the third tab
    ''' actually draws; the button caption changes to name the next action.
    ''' </summary>
    Public Overrides Sub Go開始繪製()
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedIndex = 1
                Button1.Text = My.Resources.下一步
                Call 分析()
            Case 1
                TabControl1.SelectedIndex = 2
                Button1.Text = My.Resources.繪製稿件
                Call 分析()
            Case 2
                Call 繪製盒型()
        End Select
    End Sub
    ''' <summary>
    ''' Draws one box and its fixing board, groups them, tiles the group over the page and previews
    ''' it; any exception is shown in a message box rather than passed on.
    ''' </summary>
    Sub 繪製盒型()
        Dim ShapeRange4 As Object
        Dim oRange As Object
        Try
            If OpenCorelDraw() = False Then Exit Sub

            WindowState = FormWindowState.Minimized

            '新增文件
            Call 計算()
            ' 計算 has already shown the slot-width warning and stopped before sizing the page, so
            ' the window is restored and nothing is drawn. Example: width 50 mm with outer part 35
            ' mm gives 5.0 - 3.5 = 1.5 cm, which is below 2.
            If SW - swa < 2 Then
                WindowState = FormWindowState.Normal
                Exit Sub
            End If
            Call SetNewPage()
            Draw.Unit = cdrCentimeter
            oRange = Draw.activedocument
            ' The page takes the size from 計算, which is already swapped for orientation and
            ' includes the margins and grip.
            oRange.MasterPage.SetSize(Wid_Size, Heig_Size)
            Dim Trim_D As Single, Bleed_D As Single
            Trim_D = 0.3  '出血
            Bleed_D = -1 ' 去邊
            '上標題

            UsersName(Trim_D, Bleed_D, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)

            Call 左右支架型三()
            Call 固定板()

            '產生盒子群組與固定板群組
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoardGroup0"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoardGroup1"))
            ' The two groups are picked by name from the size layer, so the two drawing calls
            ' above must leave groups with exactly those names; the combined group is the one
            ' shape that tiling duplicates.
            ShapeRange4 = Draw.ActiveSelection.Group
            ShapeRange4.Name = "Dstr_BoxGroup"
            ' TurnTo_Flage comes from 計算; it is set when the grid is taller than wide and the page
            ' sizes were swapped, so the rotated tiling is used.
            If TurnTo_Flage = True Then
                Call 拼版轉向()
            Else
                Call 拼版()
            End If
            Call 全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Converts the millimetre inputs to centimetres and derives the part sizes, the single-box
    ''' footprint and the page size into shared fields; it does nothing until InitFlage is set.
    ''' </summary>
    Sub 計算()
        If InitFlage = False Then Exit Sub
        swa = Val(TextBox1.Text) / 10      '外部1
        sla = Val(TextBox2.Text) / 10      '外部2
        sHa = Val(TextBox3.Text) / 10
        SW = Val(TextBox5.Text) / 10    '寬度
        SL = Val(TextBox6.Text) / 10    '深度
        SH = Val(TextBox7.Text) / 10     '高度
        Model_H = Val(labModel_H.Text)      '上下幾開
        Model_W = Val(labModel_W.Text)     '左右幾開

        Paper_Gap = Val(txtPaper_Gap.Text) / 10        '四邊留白
        ' Grip is entered in the print unit, not in millimetres, so it is converted to centimetres
        ' by unit; an unmatched unit leaves Grip_Size at its previous value.
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text) '咬紙度
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select


        Gap_W = Val(txtGap_W.Text) / 10       '格挌之間空位寬度
        Gap_H = Val(txtGap_H.Text) / 10       '格挌之間空位長度
        AppraiseNumber = Val(txtAppraiseNumber.Text) '定印數
        ' Only the width check stops the calculation; the height and depth checks just warn and
        ' carry on with the values as entered.
        If SW - swa < 2 Then
            MsgBox(My.Resources.凹槽寬度)
            Exit Sub
        End If
        If SH - sHa < 1 Then
            MsgBox(My.Resources.凹槽高度)
        End If
        If SL - sla < 0.5 Then
            MsgBox(My.Resources.凹槽深度)
        End If
        ' If no option is checked, A_Size keeps whatever value it had before.
        If RadioButton1.Checked = True Then
            A_Size = 0.1    '折疊位開度
        ElseIf RadioButton2.Checked = True Then
            A_Size = 0.2    '折疊位開度
        ElseIf RadioButton3.Checked = True Then
            A_Size = 0.3    '折疊位開度
        ElseIf RadioButton4.Checked = True Then
            A_Size = Val(TextBox4.Text) / 10    '折疊位開度
        End If
        ' Example: with A_Size 0.2 cm, H2 = 0.5 and H8 = 0.4; with SW 10 and swa 5, H4 = 2.5 and
        ' R3 is about 0.83.
        H2 = A_Size * 2.5 '中折側標
        H4 = (SW - swa) / 2 '側面高度
        h5 = sHa    '正面高度
        H8 = A_Size * 2   '底折高度
        R1 = sHa / 20    '圓形
        R2 = A_Size * 2 * 1.5 '底折內圓1.5
        h1 = SL
        h3 = sla
        H9 = swa / 3
        R3 = H4 / 3


        ' Example: swa 5, sla 2, sHa 4, SL 3 and A_Size 0.2 give max(5, 4 + 4 + 1 - 0.4) = 8.6,
        ' plus 2 × 3, so 14.6 cm.
        SingModel_Wd = Math.Max(swa, h3 * 2 + sHa + H2 * 2 - R1 * 2) + h1 + h1    '單支盒子寬度: 固定板與主片較寬者
        ' Same example: 10 + 4 + 2.5 + 2.5 = 19 cm.
        singModel_Hd = SW + (sHa + H4 + H4) '單支盒子高度
        UseCommon_distance = 0 '共邊距離

        '----------上下-左右-頁邊距-前後高-底圖(圖)------------
        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        ' Gaps fall only between boxes, so there is one fewer gap than boxes; UseCommon_distance
        ' is zero, so no shared edge is subtracted. Example: a 2 × 2 grid of 14.6 × 19 boxes with
        ' 0.5 gaps gives 29.7 wide and 38.5 high.
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)

        ' The page is kept wider than tall: with the numbers above, 38.5 > 29.7, so the sizes swap
        ' and the flag tells 繪製盒型 to tile rotated.
        If Heig_Size > Wid_Size Then


            Dim FFMM As Single
            FFMM = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = FFMM
            TurnTo_Flage = True


        Else
            TurnTo_Flage = False
        End If

        ' MoveX and MoveY are set here as offsets from the paper margin; this routine does not use
        ' them itself.
        MoveX = Paper_Gap
        MoveY = -R1 + SW + Paper_Gap
        ' Margins are added after the swap, so they follow the final page orientation: the width
        ' gets Paper_Gap on both sides, while the height gets one Paper_Gap plus the grip.
        Wid_Size = Wid_Size + Paper_Gap * 2  '計算格式化
        Heig_Size = Heig_Size + Paper_Gap '計算格式化
        Heig_Size = Heig_Size + Grip_Size '計算格式化
        If CheckBox9.Checked = True Then
            Heig_Size = Heig_Size - 0.5
        End If
    End Sub
    ''' <summary>
    ''' Repeats 計算 for the given column and row counts, which hide the fields so the labels are not
    ''' read. It returns the page size in the print unit, the leftover sheets and the 500-sheet
    ''' bundles through the ByRef arguments, and the boxes per sheet as its result. If InitFlage is
    ''' false or the width check fails, it returns 0 and leaves the ByRef arguments untouched.
    ''' </summary>
    Function 計算A(ByVal Model_W As Single, ByVal Model_H As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single) As Integer
        If InitFlage = False Then Exit Function
        swa = Val(TextBox1.Text) / 10       '外部1
        sla = Val(TextBox2.Text) / 10       '外部2
        sHa = Val(TextBox3.Text) / 10
        SW = Val(TextBox5.Text) / 10    '寬度
        SL = Val(TextBox6.Text) / 10    '深度
        SH = Val(TextBox7.Text) / 10     '高度


        Paper_Gap = Val(txtPaper_Gap.Text) / 10        '四邊留白
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text) '咬紙度
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select


        Gap_W = Val(txtGap_W.Text) / 10       '格挌之間空位寬度
        Gap_H = Val(txtGap_H.Text) / 10       '格挌之間空位長度
        AppraiseNumber = Val(txtAppraiseNumber.Text) '定印數
        If SW - swa < 2 Then
            MsgBox(My.Resources.凹槽寬度)
            Exit Function
        End If
        If SH - sHa < 1 Then
            MsgBox(My.Resources.凹槽高度)
        End If
        If SL - sla < 0.5 Then
            MsgBox(My.Resources.凹槽深度)
        End If
        If RadioButton1.Checked = True Then
            A_Size = 0.1    '折疊位開度
        ElseIf RadioButton2.Checked = True Then
            A_Size = 0.2    '折疊位開度
        ElseIf RadioButton3.Checked = True Then
            A_Size = 0.3    '折疊位開度
        ElseIf RadioButton4.Checked = True Then
            A_Size = Val(TextBox4.Text) / 10    '折疊位開度
        End If
        H2 = A_Size * 2.5 '中折側標
        H4 = (SW - swa) / 2 '側面高度
        h5 = sHa    '正面高度
        H8 = A_Size * 2   '底折高度
        R1 = sHa / 20    '圓形
        R2 = A_Size * 2 * 1.5 '底折內圓1.5
        h1 = SL
        h3 = sla
        H9 = swa / 3
        R3 = H4 / 3


        SingModel_Wd = Math.Max(swa, h3 * 2 + sHa + H2 * 2 - R1 * 2) + h1 + h1    '單支盒子寬度: 固定板與主片較寬者
        singModel_Hd = SW + (sHa + H4 + H4) '單支盒子高度
        UseCommon_distance = 0 '共邊距離

        '----------上下-左右-頁邊距-前後高-底圖(圖)------------
        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)
        If Heig_Size > Wid_Size Then


            Dim FFMM As Single
            FFMM = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = FFMM
            TurnTo_Flage = True


        Else
            TurnTo_Flage = False
        End If

        MoveX = Paper_Gap
        MoveY = -R1 + SW + Paper_Gap
        Wid_Size = Wid_Size + Paper_Gap * 2  '計算格式化
        Heig_Size = Heig_Size + Paper_Gap '計算格式化
        Heig_Size = Heig_Size + Grip_Size '計算格式化
        If CheckBox9.Checked = True Then
            Heig_Size = Heig_Size - 0.5
        End If
        pmw = Wid_Size
        pmh = Heig_Size
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                pmw = Wid_Size
                pmh = Heig_Size
            Case My.Resources.吋
                pmw = 公分轉英吋(Wid_Size, 3)
                pmh = 公分轉英吋(Heig_Size, 3)
            Case My.Resources.寸
                pmw = 公分轉台寸(Wid_Size, 3)
                pmh = 公分轉台寸(Heig_Size, 3)
            ' Any unit that is not matched falls back to the 寸 conversion, unlike Grip_Size above,
            ' which stays unchanged.
            Case Else
                pmw = 公分轉台寸(Wid_Size, 3)
                pmh = 公分轉台寸(Heig_Size, 3)
        End Select

        '---------計算印數
        Dim DblpaperNum1 As Double
        ' The sheets needed are rounded up to a whole sheet. For example, 166.7 becomes 167.
        DblpaperNum1 = Math.Ceiling((AppraiseNumber) / (Model_W * Model_H))
        If DblpaperNum1 * 10 Mod 10 <> 0 Then
            DblpaperNum1 = DblpaperNum1 - ((DblpaperNum1 * 10 Mod 10) / 10) + 1
        End If
        ' Sheets are split into 500-sheet bundles and a remainder. Example: 1167 sheets give 167
        ' in labPaper and (1167 - 167) / 500 = 2 in labLin.
        labPaper.Text = Int(DblpaperNum1 Mod 500)
        If DblpaperNum1 >= 500 Then
            labLin.Text = (DblpaperNum1 - Val(labPaper.Text)) / 500
        Else
            labLin.Text = 0
        End If
        ' The outputs are read back from the labels, so they carry the values as shown on the
        ' form.
        LIN1 = Val(labLin.Text)
        PAPER1 = Val(labPaper.Text)
        計算A = Model_W * Model_H
    End Function
    ''' <summary>
    ''' Tiles Dstr_BoxGroup over a Model_W by Model_H grid. Move takes offsets from the original
    ''' group, so NowX and NowY hold the running distance from it: one box width plus Gap_W per
    ''' column, and singModel_Hd plus Gap_H per row.
    ''' </summary>
    Sub 拼版()
        Dim X, Y As Integer
        Dim NowX As Single       '設定新的起始點定位
        Dim NowY As Single       '設定新的起始點定位
        Dim ShapeRange1 As Object
        NowX = 0
        NowY = 0
        For Y = 1 To Model_H
            If X = 1 And Y = 1 Then
                NowX = 0
            ElseIf Y = 1 Then
                NowX = 0
            Else
                NowY = NowY + singModel_Hd + Gap_H - UseCommon_distance
                NowX = 0
            End If
            ' In the first row the original group fills column 1, so duplicates start at column 2;
            ' in later rows every column, including the first, is a new duplicate.
            For X = 1 To Model_W
                If Y = 1 Then
                    If X > 1 Then
                        ShapeRange1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        ShapeRange1.Name = "Dstr_BoxGroup" & X
                        NowX = NowX + SingModel_Wd + Gap_W
                        ShapeRange1.Move(NowX, NowY)
                    End If
                Else
                    If X > 1 Then NowX = NowX + SingModel_Wd + Gap_W
                    ShapeRange1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    ' Names carry only the column number, so each row reuses the same set of
                    ' names.
                    ShapeRange1.Name = "Dstr_BoxGroup" & X

                    ShapeRange1.Move(NowX, NowY)
                End If
            Next
        Next
    End Sub


End Class
End Namespace

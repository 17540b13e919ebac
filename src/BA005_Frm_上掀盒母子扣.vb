' Works out the sizes of a flat box outline from mm text boxes and draws it in the host drawing
' application, either as one piece or repeated across a sheet. Load fills default sizes, sets
' InitFlage and runs 分析. 開始繪製 steps through the tabs and calls 繪製稿件 on the last one. 繪製稿件 checks
' the input and runs 計算A, which fills the shared size fields. It then draws one box with
' RaiseUpBox上掀式, which uses 左右摺邊 and K線 and groups everything as "Dstr_BoxGroup". Finally 拼版 or
' 拼版轉向 duplicates that group across the page.
Imports DrawMarker.mainModule
Namespace DrawMarker
''' <summary>
''' The methods talk through the form-level fields below rather than through parameters. 計算A must
''' run before any drawing method, because those methods read SL, SW, SH, Ply, SideSize, movex,
''' movey and the model counts that 計算A sets.
''' </summary>
Class BA005_Frm_上掀盒母子扣




        '     1:      2:        3:        4:        5:      6:
        '        17                                    45   
        '    16   18 10          25    39   38    46    03
        '     15     / \         24    40    37     47      
        '    014     \ /          23    41     36     48
        '       13            22         42          49         55    
        '       12      21  29     27  33       31 43   50     58       54    61 
        '           11 20    28 30 26   34 32 44   51 57 56 59           60 
        '           10 19          37   35         52                53
        '            9  18       36      38      53 
    Private AHx(80) As Single, AHy(80) As Single
    ''' <summary>
    ''' Amount in cm taken off the inner flap lengths, so a flap that folds inside comes out
    ''' slightly shorter than the wall it lies against.
    ''' </summary>
    Private Const InsideAbate As Single = 0.25
    Dim wid_size As Single, SideSize As Single, heig_size As Single


    ''' <summary>
    ''' Twelve points (0 to 11) of one side-flap outline, rebuilt on each call to 左右摺邊.
    ''' </summary>
    Dim LxS(15) As Single, LyS(15) As Single
    ''' <summary>
    ''' TunkoW and TunkoH are read from the same tongue text boxes as TonW and TonH. TunkoH feeds
    ''' the sheet height and the vertical start offset.
    ''' </summary>
    Dim TunkoW As Single, TunkoH As Single, Tunkodh As Single, Tunkor As Single
    Dim Ply As Single, Smallpiz As Single, Dezx As Single, SmallEarLeng As Single
    Dim SH2 As Single, UpCover As Single, UpSize_SW As Single, InsertPcsLeng As Single
    Dim EX(50) As Single, EY(50) As Single, movex As Single, movey As Single
    ''' <summary>
    ''' TonMoveSize is not read by the methods here. Lx and Ly slots 6 to 11 are written by 左右摺邊.
    ''' </summary>
    Dim Lx(50) As Single, Ly(50) As Single, TonMoveSize As Single
    ''' <summary>
    ''' Pairs of line endpoints for K線. Slots 1 to 8 and 47 to 54 are filled in RaiseUpBox上掀式 from
    ''' the part helpers' Kline_X/Kline_Y. The other slots are filled inside K線 itself.
    ''' </summary>
    Dim Klinex(80) As Single, kliney(80) As Single
    Dim TonW As Single, TonH As Single, TonDW As Single, TonDH As Single
    Dim S2
    ''' <summary>
    ''' Lower-left positions of the two insert holes, which sit on the left and right sides of the
    ''' SW band.
    ''' </summary>
    Private IstalLocateX(2) As Single, IstalLocateY(2) As Single, ShA As Single
    Private PageNumber As Single
    Private BoxSizeText As String
    Private Gap_W As Single, Gap_H As Single
    Private AppraiseNumber As Long
    Private modl As Integer
    Private ModpW(230) As Single, ModpH(230) As Single
    Private Modw(230) As Integer, ModH(230) As Integer
    Private Totalmod As Integer = 0
    Private TotalAre As Double = 0
    Private LinCount As Single, PaperCount As Single
    Private Lin2(230) As Single, Paper2(230) As Single
    ''' <summary>
    ''' Sets default sizes in mm (240 × 150 × 45, fold 5, tongue 20/60) and arranges the tongue and
    ''' style group boxes. The order of the last three calls matters. 計算A returns at once while
    ''' InitFlage is False, so InitFlage is set only after every control is filled and the preview
    ''' is chosen, and only then does 分析 compute.
    ''' </summary>
    Private Sub BA005_Frm_上掀盒母子扣_Load1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        GroupBox6.Height = 138
        GroupBox7.Height = 135
        txt_SizeRL.Text = 240
        txt_SizeDep.Text = 150
        txt_SizeHieght.Text = 45
        txt_Size2Side.Text = 5
        TxtTonWd.Text = 20
        TxtTonHd.Text = 60

        txt_Size2Side.Visible = True
        GroupBoxEarStyle.Visible = False
        GroupBoxStyle.Visible = False
        Label38.Visible = True
        Label35.Visible = True
        With GroupBoxTon1
            .Text = My.Resources.子舌扣
            .Top = 150
            .Width = 306
        End With
        TongBuckChkBox.Visible = False
        With GroupBoxton
            .Top = 198
            .Visible = True
            .Left = GroupBoxTon1.Left
        End With
        Label8.Left = 15
        TxtTonWd.Left = 50
        TxtTonWd.Enabled = True
        Label10.Left = 116
        Label9.Left = 166
        TxtTonHd.Left = 207
        TxtTonHd.Enabled = True

        GroupBoxStyle.Visible = True
        Label11.Left = 273
        With GroupBoxStyle
            .Left = 329
            .Top = 153
            .Width = 125
            .Height = 88
            .Text = My.Resources.樣式
        End With
        With Me.PastLeft_Check
            .Left = 8
            .Top = 23
            .Text = My.Resources.單舌扣
        End With
        With Me.PastRight_Check
            .Text = My.Resources.雙舌扣
            .Left = 8
            .Top = 45
        End With
        ' The window title decides the starting style. RadioButton8 goes with the 平面型 title and
        ' RadioButton5 with the 標準型 title, and this choice drives most branches in 計算A and
        ' RaiseUpBox上掀式.
        Select Case SoftTitle
            Case My.Resources.上掀盒母子扣平面型
                RadioButton8.Checked = True
            Case My.Resources.上掀盒母子扣標準型
                RadioButton5.Checked = True
        End Select
        ShowPicture()
        InitFlage = True
        分析()
    End Sub
    ''' <summary>
    ''' Picks one of four preview images from two choices: style (RadioButton5 or not) and single or
    ''' double tongue (PastLeft_Check).
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Try
            With PictureBox1
                If RadioButton5.Checked Then
                    If PastLeft_Check.Checked Then
                        .Image = My.Resources.上掀盒母子扣標準型單舌扣平面圖
                    Else
                        .Image = My.Resources.上掀盒母子扣標準型雙舌扣平面圖
                    End If
                Else
                    If PastLeft_Check.Checked Then
                        .Image = My.Resources.上掀盒母子扣平面型單舌扣平面圖
                    Else
                        .Image = My.Resources.上掀盒母子扣平面型雙舌扣平面圖
                    End If
                End If
            End With
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Acts as a wizard. Each press moves one tab forward and recalculates with 分析. On the last tab
    ''' a press draws instead of moving on.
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
                繪製稿件()
        End Select
    End Sub
    ''' <summary>
    ''' Draws one full job: validate, compute sizes, set the page, write the size text, draw one
    ''' box, lay out copies, then preview. Any exception is shown in a message box and stops the
    ''' rest.
    ''' </summary>
    Sub 繪製稿件()
        Dim mx As Single, my1 As Single
        Try
            my1 = 0
            mx = 0
            If OpenCorelDraw() = False Then Exit Sub
            ' Val returns 0 for text that is not a number, so empty or non-numeric fields also
            ' fail here.
            If Val(txt_SizeRL.Text) < 40 Or Val(txt_SizeDep.Text) < 40 Or Val(txt_SizeHieght.Text) < 20 Then
                Beep()
                MsgBox(My.Resources.長寬的尺寸不可小於40mm高度不可小於20mm) : Exit Sub
            End If
            ' The side fold in mm must be at least twice the paper thickness plus 1. Example:
            ' paper 0.5 mm needs a fold of at least 2 mm.
            If Val(txt_Size2Side.Text) < Val(TxtUserDefPaperDep.Text) * 2 + 1 Then
                MsgBox(My.Resources.摺邊至少要有紙厚的2倍以上) : Exit Sub
            End If
            Me.WindowState = FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), my1, mx, LinCount, PaperCount, True)
            SetNewPage()
            ' wid_size and heig_size have already been swapped by 計算A if the layout is taller than
            ' it is wide, so the page always comes out landscape or square.
            DOC1.MasterPage.SetSize(wid_size, heig_size)  '繪製長寬 對寫入文字有影響
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            '開始繪製紙張資料文字
            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            Call RaiseUpBox上掀式()
            ' TurnTo_Flage is set by the 計算A call just above, so the layout routine always matches
            ' the page orientation set on the previous line.
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If
            全螢幕預覽()
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try
    End Sub
    Private TurnTo_Flage As Boolean
    ''' <summary>
    ''' SingModel_Wd and singModel_Hd are the width and height in cm of one box. UseCommon_distance
    ''' is how far two neighbouring columns overlap.
    ''' </summary>
    Private SingModel_Wd As Single, singModel_Hd As Single = 0, UseCommon_distance As Single, Paper_Gap As Single
    Private Grip_Size As Single, Model_W As Integer, Model_H As Integer
    ''' <summary>
    ''' Converts the text boxes to cm (mm / 10) in shared fields and derives one box's footprint. It
    ''' then derives the page size for Model_W × Model_H copies, plus the start offset of the first
    ''' box. With isPicture False it instead returns the page size in the print unit and the sheet
    ''' count through the ByRef arguments. It returns the number of boxes per sheet.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then Exit Function
        SL = Val(txt_SizeRL.Text) / 10
        SW = Val(txt_SizeDep.Text) / 10
        SH = Val(txt_SizeHieght.Text) / 10
        Ply = Val(TxtUserDefPaperDep.Text) / 10
        ' The tongue sizes are crossed over: TonW comes from the height box and TonH from the
        ' width box. TunkoW and TunkoH below follow the same pattern.
        TonW = Val(TxtTonHd.Text) / 10
        TonH = Val(TxtTonWd.Text) / 10
        TonDW = Val(TxtTonHd2.Text) / 10
        TonDH = Val(TxtTonWd2.Text) / 10
        Model_W = Model_W1
        Model_H = Model_H1
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        ' The grip margin is typed in the print unit and stored in cm. No conversion is needed for
        ' 公分, and an unmatched unit leaves Grip_Size at its previous value.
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
        ' In the 平面型 style the height loses one paper thickness before anything else is derived,
        ' so every later SH-based value uses the reduced height.
        If RadioButton8.Checked = True Then SH = SH - Ply
        Smallpiz = SH / 5
        Dezx = SH * 0.2
        SideSize = Val(txt_Size2Side.Text) / 10
        SH2 = SH - Ply * 2
        ' The small ear is 1.5 times the inner height. It is capped when two ears would not fit
        ' across SW. Example: SH 4.5 and Ply 0.05 give SH2 4.4 and an ear of 6.6. With SW 12,
        ' which is less than 13.2, the ear becomes 12 / 2 − 0.5 = 5.5.
        SmallEarLeng = SH2 + SH2 / 2
        If SW < SmallEarLeng * 2 Then SmallEarLeng = SW / 2 - 0.5
        If RadioButton8.Checked = True And Model_H > 1 Then
            SmallEarLeng = SH + SideSize
            ShA = SH - Ply
        Else
            ShA = SH
        End If
        Dezx = SH * 0.2
        ' Insert hole length by depth: SW from 5 up to 8 gives 3 cm, SW from 4 up to 5 gives 2 cm,
        ' and any other SW, including 8 or more, gives 5 cm.
        If SW < 8 And SW >= 5 Then
            InsertPcsLeng = 3
        ElseIf SW < 5 And SW >= 4 Then
            InsertPcsLeng = 2
        Else
            InsertPcsLeng = 5
        End If
        UpCover = Ply
        TunkoW = Val(TxtTonHd.Text) / 10
        TunkoH = Val(TxtTonWd.Text) / 10

        If RadioButton8.Checked Then
            ' Overlap between neighbouring columns, which lets the side flaps of adjacent copies
            ' share space. Example (標準型, SH 4.5, SideSize 0.5, Ply 0.05): 4.5 + 4.25 + 0.1 + 0.5 +
            ' 0.15 − 4.45 = 5.05.
            UseCommon_distance = SH + SideSize + (SH - InsideAbate) + Ply * 2
        Else
            UseCommon_distance = SH + (SH - InsideAbate) + Ply * 2 + SideSize + Ply * 3 - (SH - Ply)
        End If
        ' One box's width is the base length SL plus, on each side, the height, the inner flap and
        ' the fold. With the same example: (4.5 + 4.35 + 0.5) × 2 + 24 = 42.7.
        SingModel_Wd = (SH + (SH + Ply * 2 - InsideAbate) + SideSize) * 2 + SL
        If PastRight_Check.Checked = True Then
            ' One box's height stacks the height and depth bands plus the tongue. Example (標準型,
            ' single tongue, SW 15, TunkoH 2): 4.45 + 15 + 4.5 + 15.05 + 4.5 + 1.95 = 45.45.
            singModel_Hd = SH - Ply + SW + SH + (SW + Ply) + SH - Ply + (TunkoH - Ply)
        Else
            If RadioButton8.Checked Then
                singModel_Hd = SH + SW + SH + SW + SH + TunkoH + Ply
            Else
                singModel_Hd = SH - Ply + SW + SH + (SW + Ply) + SH + (TunkoH - Ply)
            End If
        End If
        If RadioButton8.Checked Then
            ' Copies in a row overlap by UseCommon_distance. Example: two columns of 42.7 with an
            ' overlap of 5.05 and Gap_W 0 give 80.35. The 平面型 height also gets TonDH − Ply added
            ' once for the whole sheet.
            wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1) - UseCommon_distance * (Model_W - 1)
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) + (TonDH - Ply)
        Else
            wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1) - UseCommon_distance * (Model_W - 1)
            heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1)
        End If
        ' If the layout is taller than it is wide, width and height swap and TurnTo_Flage sends
        ' drawing to 拼版轉向. Example: a single 42.7 × 45.45 box is swapped to 45.45 × 42.7.
        If heig_size > wid_size Then
            Dim ss As Single
            ss = heig_size : heig_size = wid_size : wid_size = ss
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        ' movex and movey place the first box's base point far enough right and up to leave room
        ' for the side flaps drawn to its left and for the tongue below it, plus Paper_Gap. A
        ' turned 平面型 layout adds TonDH − Ply to movex.
        If RadioButton8.Checked Then
            movey = TunkoH - Ply + Paper_Gap
            If TurnTo_Flage = True Then
                movex = SH + Ply * 2 - InsideAbate + SideSize + SH + Ply + Paper_Gap + (TonDH - Ply)
            Else
                movex = SH + Ply * 2 - InsideAbate + SideSize + SH + Ply + Paper_Gap
            End If
        Else
            movey = TunkoH - Ply + Paper_Gap
            movex = SH + Ply * 2 - InsideAbate + SideSize + SH + Ply + Paper_Gap
        End If


        ' Adds the paper margin on both sides of the width. The height gets one margin plus 0.5 cm
        ' and the grip. The 0.5 cm comes back off when ChkTonToGrp is checked.
        wid_size = wid_size + Paper_Gap * 2 : heig_size = heig_size + Paper_Gap + 0.5
        heig_size = heig_size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            heig_size = heig_size - 0.5
        End If

        If isPicture = False Then  '如果是查詢數量，則傳回，不寫入計算
            ' The Select below sets pmw and pmh again in every branch. An unmatched unit falls
            ' back to the 寸 conversion.
            pmw = wid_size : pmh = heig_size
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = wid_size : pmh = heig_size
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
            Dim Tm As Double
            ' Sheets needed are raised to a whole sheet. Example: 1000 boxes at 3 per sheet gives
            ' 333.3, then 334.
            Tm = Math.Ceiling((AppraiseNumber / CDbl(Model_W * Model_H)))
            If (Tm * 10) Mod 10 <> 0 Then Tm = Tm - ((Tm * 10) Mod 10) / 10 + 1
            ' Sheets are split into whole batches of 500 and a remainder. Example: 1234 sheets
            ' give 234 in LabPaper and (1234 − 234) / 500 = 2 in labLin.
            LabPaper.Text = Int(Tm Mod 500)
            If Tm >= 500 Then
                labLin.Text = (Tm - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        Return Model_W * Model_H
    End Function
    ''' <summary>
    ''' Draws the inner lines of one box between the corner points that RaiseUpBox上掀式 left in
    ''' AHx/AHy and Klinex. It builds them as a second shape, "Dstr_Boxk_Line", with outline style
    ''' 1. It must run after the outline's crv has been copied into its shape, because it starts a
    ''' new crv.
    ''' </summary>
    Sub K線()

        ' crv collects every segment that LineGO1 adds. sX starts as a zero-length line whose
        ' curve is replaced by crv at the end.
        crv = Draw.ActiveDocument.CreateCurve
        With Draw.ActiveLayer
            sX = .CreateLineSegment(AHx(4), AHy(4), AHx(4), AHy(4))
        End With
        Klinex(11) = AHx(4) : kliney(11) = AHy(4)
        Klinex(12) = AHx(59) : kliney(12) = AHy(59)
        ' Each LineGO1 call with the last argument 1 joins one pair of Klinex/kliney slots. These
        ' three join the band edges across the whole width of the box.
        LineGO1(Klinex, kliney, 11, 12, 1)

        Klinex(13) = AHx(9) : kliney(13) = AHy(9)
        Klinex(14) = AHx(54) : kliney(14) = AHy(9)
        LineGO1(Klinex, kliney, 13, 14, 1)
        Klinex(15) = AHx(15) : kliney(15) = AHy(15)
        Klinex(16) = AHx(48) : kliney(16) = AHy(48)
        LineGO1(Klinex, kliney, 15, 16, 1)
        ' Pairs 1–2 to 7–8 were copied from the lock and tongue helpers in RaiseUpBox上掀式.
        LineGO1(Klinex, kliney, 1, 2, 1)
        LineGO1(Klinex, kliney, 3, 4, 1)
        LineGO1(Klinex, kliney, 5, 6, 1)
        LineGO1(Klinex, kliney, 7, 8, 1)
        If PastRight_Check.Checked = False Then
            Klinex(17) = AHx(26) : kliney(17) = AHy(26)
            Klinex(18) = AHx(26) + (SL - TonDW) / 2 : kliney(18) = AHy(37)
            LineGO1(Klinex, kliney, 17, 18, 1)
            Klinex(45) = AHx(37) - (SL - TonDW) / 2 : kliney(45) = AHy(26)
            Klinex(46) = AHx(37) : kliney(46) = AHy(37)
            LineGO1(Klinex, kliney, 45, 46, 1)
        Else
            LineGO1(Klinex, kliney, 49, 50, 1)
            LineGO1(Klinex, kliney, 47, 48, 1)
            LineGO1(Klinex, kliney, 51, 52, 1)
            LineGO1(Klinex, kliney, 53, 54, 1)
            Dim easp As Single
            ' With two tongues, SL splits into three equal gaps around the two tongue widths.
            ' Example: (24 − 2 × 6) / 3 = 4, so the pattern is 4, 6, 4, 6, 4. The middle line
            ' starts one tongue width past the first gap.
            easp = (SL - TonDW * 2) / 3
            Klinex(17) = AHx(26) : kliney(17) = AHy(26)
            Klinex(18) = AHx(26) + easp : kliney(18) = AHy(37)
            LineGO1(Klinex, kliney, 17, 18, 1)
            Klinex(45) = AHx(37) - easp : kliney(45) = AHy(26)
            Klinex(46) = AHx(37) : kliney(46) = AHy(37)
            LineGO1(Klinex, kliney, 45, 46, 1)
            '
            Klinex(55) = Klinex(18) + TonDW : kliney(55) = AHy(26)
            Klinex(56) = Klinex(55) + easp : kliney(56) = AHy(37)
            LineGO1(Klinex, kliney, 55, 56, 1)
        End If


        Klinex(9) = AHx(26) : kliney(9) = AHy(26)
        Klinex(10) = AHx(15) : kliney(10) = AHy(15)
        LineGO1(Klinex, kliney, 9, 10, 1)

        With Me
            Klinex(19) = AHx(25) : kliney(19) = AHy(25)
            Klinex(20) = AHx(16) : kliney(20) = AHy(16)
            LineGO1(Klinex, kliney, 19, 20, 1)

            Klinex(21) = AHx(24) : kliney(21) = AHy(24)
            Klinex(22) = AHx(17) : kliney(22) = AHy(17)
            LineGO1(Klinex, kliney, 21, 22, 1)

            Klinex(23) = AHx(37) : kliney(23) = AHy(37)
            Klinex(24) = AHx(48) : kliney(24) = AHy(48)
            LineGO1(Klinex, kliney, 23, 24, 1)

            Klinex(25) = AHx(38) : kliney(25) = AHy(38)
            Klinex(26) = AHx(47) : kliney(26) = AHy(47)
            LineGO1(Klinex, kliney, 25, 26, 1)

            Klinex(27) = AHx(39) : kliney(27) = AHy(39)
            Klinex(28) = AHx(46) : kliney(28) = AHy(46)
            LineGO1(Klinex, kliney, 27, 28, 1)

            Klinex(29) = AHx(31) : kliney(29) = AHy(31)
            Klinex(30) = AHx(27) : kliney(30) = AHy(27)
            LineGO1(Klinex, kliney, 29, 30, 1)

            Klinex(31) = AHx(32) : kliney(31) = AHy(32)
            Klinex(32) = AHx(36) : kliney(32) = AHy(36)
            LineGO1(Klinex, kliney, 31, 32, 1)

            Klinex(33) = AHx(14) : kliney(33) = AHy(14)
            Klinex(34) = AHx(10) : kliney(34) = AHy(10)
            LineGO1(Klinex, kliney, 33, 34, 1)

            Klinex(35) = AHx(49) : kliney(35) = AHy(49)
            Klinex(36) = AHx(53) : kliney(36) = AHy(53)
            LineGO1(Klinex, kliney, 35, 36, 1)

            Klinex(37) = AHx(9) : kliney(37) = AHy(9)
            Klinex(38) = AHx(4) : kliney(38) = AHy(4)
            ' In the 平面型 style the vertical edges between points 9–4 and 54–59 are not added here.
            ' RaiseUpBox上掀式 already draws them as part of the outline in that style.
            If RadioButton8.Checked = True Then

            Else
                LineGO1(Klinex, kliney, 37, 38, 1)
            End If

            Klinex(39) = AHx(54) : kliney(39) = AHy(54)
            Klinex(40) = AHx(59) : kliney(40) = AHy(59)
            If RadioButton8.Checked = True Then

            Else
                LineGO1(Klinex, kliney, 39, 40, 1)
            End If

            Klinex(41) = AHx(3) : kliney(41) = AHy(3)
            Klinex(42) = AHx(0) : kliney(42) = AHy(0)
            LineGO1(Klinex, kliney, 41, 42, 1)

            Klinex(43) = AHx(60) : kliney(43) = AHy(60)
            Klinex(44) = AHx(63) : kliney(44) = AHy(63)
            LineGO1(Klinex, kliney, 43, 44, 1)
        End With
        ' Hands the collected path to sX, with no fill and outline style 1. The name is what
        ' RaiseUpBox上掀式 looks up when grouping.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line"

    End Sub
    ''' <summary>
    ''' Repeats "Dstr_BoxGroup" over Model_W columns and Model_H rows using relative moves from the
    ''' original. Column 1, row 1 is the original itself. Each next column steps by SingModel_Wd −
    ''' UseCommon_distance + Gap_W, which is 37.65 with the example sizes. Each row steps by
    ''' singModel_Hd + Gap_H.
    ''' </summary>
    Sub 拼版()
        Dim Wn As Integer, Hn As Integer
        Dim mx As Single = 0, my1 As Single = 0
        For Wn = 1 To Model_W
            If (Wn = 1) And (Hn = 1) Then
                mx = 0
            ElseIf Wn = 1 Then
                mx = 0
            Else
                mx = mx + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            my1 = 0
            ' Even columns are rotated by 180°, so neighbouring columns face opposite ways and
            ' their shared flaps fit together. In the 平面型 style those columns also start TunkoH −
            ' Ply higher.
            If Wn Mod 2 = 0 Then
                If RadioButton8.Checked = True Then my1 = my1 + TunkoH - Ply
            End If
            For Hn = 1 To Model_H
                If Hn = 1 Then
                    If Wn <= 1 Then
                    Else  '拷貝單面到下一頁

                        S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        S2.Name = "Dstr_BoxGroup" & Wn
                        If Wn Mod 2 <> 1 Then S2.Rotate(180)

                        S2.Move(mx, my1)
                    End If
                Else
                    my1 = my1 + singModel_Hd + Gap_H
                    S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S2.Name = "Dstr_BoxGroup" & Wn
                    If Wn Mod 2 <> 1 Then S2.Rotate(180)
                    S2.Move(mx, my1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same layout with the page turned. Rows and columns swap, so Move takes (my1, mx), while each
    ''' gap stays with the box side it was sized with in 計算A.
    ''' </summary>
    Sub 拼版轉向()
        Dim Wn As Integer, Hn As Integer
        Dim mx As Single = 0, my1 As Single = 0
        ' The original group is turned 90° about its centre. It is then moved by half the
        ' width/height difference so that its lower-left corner comes back to where it was.
        S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        S2.Rotate(90)
        S2.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)


        ' A 180° turned copy, "Dstr_BoxGroupB", serves as the template for even columns. It is
        ' never placed itself and is deleted at the end. In the 平面型 style it first shifts by TonDH
        ' − Ply to match the extra sheet height.
        S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate

        S2.Name = "Dstr_BoxGroupB"
        S2.Rotate(180)
        If RadioButton8.Checked = True Then

            S2.Move(-(TonDH - Ply), 0)
        End If
        For Wn = 1 To Model_W
            If Wn = 1 Then
                mx = 0
            Else
                mx = mx + SingModel_Wd - UseCommon_distance + Gap_W
            End If
            If Hn = 1 Then my1 = 0
            my1 = 0
            For Hn = 1 To Model_H
                If Hn = 1 Then
                    If Wn <> 1 Then
                        If Wn Mod 2 = 0 Then
                            S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Duplicate
                        Else
                            S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        End If
                        S2.Name = "Dstr_BoxGroup" & Hn
                        ' Inside the Hn = 1 branch my1 is always reset to 0, so the first copy in
                        ' each column stays on the first row.
                        If Hn = 1 Then my1 = 0 Else my1 = my1 + singModel_Hd + Gap_H
                        S2.Move(my1, mx)
                    End If
                Else
                    If Wn Mod 2 = 0 Then
                        S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Duplicate
                    Else
                        S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    End If
                    S2.Name = "Dstr_BoxGroup" & Hn
                    my1 = my1 + singModel_Hd + Gap_H
                    S2.Move(my1, mx)

                End If
            Next
        Next
        If Wn > 1 Then Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroupB").Delete()
    End Sub


    ''' <summary>
    ''' Builds the outline of one flat box as points in AHx/AHy, starting from (movex, movey). It
    ''' calls the part helpers (零件, mod_DrawStar1) for locks, ears and tongues, and 左右摺邊 for the
    ''' side flaps, all adding to crv. It copies the helpers' Kline_X/Kline_Y results into Klinex,
    ''' saves the outline, draws the inner lines with K線, and groups every named piece into
    ''' "Dstr_BoxGroup" for the layout routines.
    ''' </summary>
    Sub RaiseUpBox上掀式()
        Dim earSH As Single
        AHx(0) = movex
        AHy(0) = movey
        AHx(3) = AHx(0)
        ' Point 3 ends the first band 3 × Ply short of its full height SH. Point 4 below marks the
        ' full height.
        AHy(3) = AHy(0) + mod_DrawStar1.SH - Ply * 3

        ' Point 60 is the right end of the first band, SL − 2 × Ply from point 0.
        AHx(60) = AHx(0) + mod_DrawStar1.SL - Ply * 2
        BoxSizeText = mod_DrawStar1.SL & " X " & mod_DrawStar1.SW & " X " & mod_DrawStar1.SH & "mm"
        crv = Draw.ActiveDocument.CreateCurve
        AHy(1) = -0.5 + mod_DrawStar1.SH + 0.5 - Ply * 3
        AHy(4) = AHy(0) + mod_DrawStar1.SH
        ' In the 平面型 style the band corners stick out one Ply past the first band. Otherwise they
        ' are set in by SideSize + 0.1 − Ply.
        If RadioButton8.Checked = True Then
            AHx(4) = AHx(0) - Ply
            AHx(59) = AHx(60) + Ply
            AHy(59) = AHy(0) + mod_DrawStar1.SH
        Else
            AHx(4) = AHx(0) + (SideSize + 0.1 - Ply)
            AHx(59) = AHx(60) - (SideSize + 0.1 - Ply)
            AHy(59) = AHy(0) + mod_DrawStar1.SH
        End If

        AHy(60) = AHy(3)

        With Draw.ActiveLayer
            sX = .CreateLineSegment(AHx(0), AHy(0), AHx(0), AHy(0))
        End With
        ' A single lock is drawn straight from point 0. A double lock is placed after gaps of
        ' easp, with short Ply steps (points 64–73) joining the lock pieces along the bottom edge.
        If PastRight_Check.Checked = False Then
            零件.母子扣(AHx(0), AHy(0), mod_DrawStar1.SL - Ply * 2, mod_DrawStar1.SH, Ply, TonW, TonH, TonDW, TonDH, 1)

            ' Each lock piece is renamed at once so that the final selection can find it by a
            ' unique name.
            S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("MotherInserBox")
            S2.Name = "MotherInserBox0"
            ' Kline_X/Kline_Y hold the helper's line endpoints. They are copied into their own
            ' Klinex slots right after each helper call, before the next call.
            Klinex(1) = Kline_X(1) : kliney(1) = Kline_Y(1)
            Klinex(2) = Kline_X(2) : kliney(2) = Kline_Y(2)
            Klinex(3) = Kline_X(3) : kliney(3) = Kline_Y(3)
            Klinex(4) = Kline_X(4) : kliney(4) = Kline_Y(4)
        Else

            Dim easp As Single
            easp = (SL - TonDW * 2) / 3
            AHx(64) = AHx(0) : AHy(64) = AHy(0)
            AHx(65) = AHx(64) + easp - Ply : AHy(65) = AHy(64)
            AHx(66) = AHx(65) + Ply : AHy(66) = AHy(65) + Ply
            LineGO1(AHx, AHy, 64, 66, 0)

            零件.雙母子扣(AHx(0) + easp, AHy(0) + Ply, mod_DrawStar1.SL - Ply * 2, mod_DrawStar1.SH, Ply, TonW, TonH, TonDW, TonDH, 1)
            S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("MotherInserBox")
            S2.Name = "MotherInserBox1"
            Klinex(1) = Kline_X(1) : kliney(1) = Kline_Y(1)
            Klinex(2) = Kline_X(2) : kliney(2) = Kline_Y(2)
            Klinex(3) = Kline_X(3) : kliney(3) = Kline_Y(3)
            Klinex(4) = Kline_X(4) : kliney(4) = Kline_Y(4)
            AHx(67) = AHx(66) + TonDW : AHy(67) = AHy(66)
            AHx(68) = AHx(67) + Ply : AHy(68) = AHy(67) - Ply
            AHx(69) = AHx(68) + easp - Ply * 2 : AHy(69) = AHy(68)
            AHx(70) = AHx(69) + Ply : AHy(70) = AHy(69) + Ply
            LineGO1(AHx, AHy, 67, 70, 0)
            零件.雙母子扣(AHx(0) + easp * 2 + TonDW, AHy(0) + Ply, mod_DrawStar1.SL - Ply * 2, mod_DrawStar1.SH, Ply, TonW, TonH, TonDW, TonDH, 1)
            S2 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("MotherInserBox")
            S2.Name = "MotherInserBox2"
            Klinex(49) = Kline_X(1) : kliney(49) = Kline_Y(1)
            Klinex(50) = Kline_X(2) : kliney(50) = Kline_Y(2)
            Klinex(47) = Kline_X(3) : kliney(47) = Kline_Y(3)
            Klinex(48) = Kline_X(4) : kliney(48) = Kline_Y(4)
            AHx(71) = AHx(70) + TonDW : AHy(71) = AHy(70)
            AHx(72) = AHx(71) + Ply : AHy(72) = AHy(71) - Ply
            AHx(73) = AHx(72) + easp - Ply * 2 : AHy(73) = AHy(72)
            LineGO1(AHx, AHy, 71, 73, 0)
        End If

        mod_DrawStar1.UpEar(AHx(0), AHy(0), 0, Ply, Smallpiz)

        LineGO1(AHx, AHy, 3, 4, 0)
        AHx(54) = AHx(59)
        If RadioButton5.Checked = True Or RadioButton8.Checked = True Then
            ' Both style buttons take this branch, which gives point 9 a height of SW + Ply above
            ' point 4.
            AHy(9) = AHy(4) + mod_DrawStar1.SW + Ply
        Else
            AHy(9) = AHy(4) + mod_DrawStar1.SW - Ply
        End If
        AHx(9) = AHx(4)
        ' The 平面型 style draws a straight edge up to point 9 and starts the next band half a fold
        ' to the right. The other style adds the ear from RightEar and starts half a fold to the
        ' left.
        If RadioButton8.Checked = True Then
            AHx(5) = AHx(9) : AHy(5) = AHy(9)
            LineGO1(AHx, AHy, 4, 5, 0)
            AHx(10) = AHx(9) + SideSize / 2
            AHy(10) = AHy(9) + Ply
        Else
            mod_DrawStar1.RightEar(AHx(4), AHy(9), 1, Dezx, UpCover, Ply)
            AHx(10) = AHx(9) - SideSize / 2
            AHy(10) = AHy(9) + Ply

        End If

        If RadioButton8.Checked = True Then
        End If
        AHy(16) = AHy(4)

        LineGO1(AHx, AHy, 9, 10, 0)
        ' The ears next to the 平面型 edges are one Ply taller, matching the extra Ply at points 4
        ' and 59.
        If RadioButton8.Checked = True Then
            earSH = SH + Ply
        Else
            earSH = SH
        End If

        mod_DrawStar1.FourSmallEar(AHx(10), AHy(10), 3, Ply, earSH, RadioButton8.Checked, SmallEarLeng)

        ' Points 13 to 18 and 22 to 25 step outward from the band edges by SH, SideSize and SH −
        ' InsideAbate. These are the widths that 計算A adds up in SingModel_Wd.
        AHx(14) = AHx(10) : AHy(14) = AHy(9) + mod_DrawStar1.SH - Ply
        AHx(13) = AHx(14) - mod_DrawStar1.SH - InsideAbate
        AHy(13) = AHy(14) - InsideAbate
        If RadioButton8.Checked = True Then
            AHx(15) = AHx(9)
        Else
            AHx(15) = AHx(9) - (SideSize + 0.1)
        End If
        AHy(15) = AHy(14) + Ply
        AHx(16) = AHx(15) - mod_DrawStar1.SH
        AHy(16) = AHy(15)
        AHx(17) = AHx(16) - SideSize
        AHy(17) = AHy(16) + Ply + 0.1
        AHx(18) = AHx(17) - (mod_DrawStar1.SH - InsideAbate)
        AHy(18) = AHy(17)
        LineGO1(AHx, AHy, 14, 15, 0)
        AHx(26) = AHx(15)
        ' The SW band runs from point 15 up to point 26. The side flaps and insert holes are
        ' placed along this band.
        AHy(26) = AHy(15) + mod_DrawStar1.SW
        AHx(37) = AHx(26) + mod_DrawStar1.SL
        AHx(36) = AHx(37) - (SideSize / 2 + 0.1)
        AHx(25) = AHx(26) - mod_DrawStar1.SH
        AHy(25) = AHy(26)
        AHx(24) = AHx(25) - SideSize
        AHy(24) = AHy(25) - (Ply + 0.1)
        AHx(23) = AHx(25) - mod_DrawStar1.SH - InsideAbate
        AHy(23) = AHy(24)
        AHy(22) = AHy(24)

        AHx(27) = AHx(14) : AHx(31) = AHx(27)
        AHy(27) = AHy(26) + Ply : AHy(31) = AHy(26) + mod_DrawStar1.SH - Ply
        AHx(32) = AHx(36)
        AHy(32) = AHy(31) : AHy(36) = AHy(27)

        AHy(37) = AHy(26)
        AHx(38) = AHx(37) + mod_DrawStar1.SH
        AHy(38) = AHy(37)
        AHx(39) = AHx(38) + SideSize
        AHy(39) = AHy(38) - (Ply + 0.1)
        AHx(40) = AHx(39) + mod_DrawStar1.SH - InsideAbate
        AHy(40) = AHy(39)
        AHx(48) = AHx(37) : AHy(48) = AHy(15)
        AHx(47) = AHx(48) + mod_DrawStar1.SH : AHy(47) = AHy(48)
        AHx(46) = AHx(47) + SideSize
        AHy(46) = AHy(47) + (Ply + 0.1)
        AHx(45) = AHx(46) + (mod_DrawStar1.SH - InsideAbate)
        AHy(45) = AHy(46)
        AHx(49) = AHx(36)
        AHy(49) = AHy(14)
        AHx(53) = AHx(49) : AHy(53) = AHy(10)
        AHy(54) = AHy(9)
        '左right邊90度
        左右摺邊(AHx(26), AHy(15), SideSize, Ply, 0, InsideAbate)
        LineGO1(AHx, AHy, 26, 27, 0)

        ' The ears at points 31 and 32 use the full SH, not earSH.
        mod_DrawStar1.FourSmallEar(AHx(31), AHy(31), 1, Ply, SH, RadioButton8.Checked, SmallEarLeng)
        LineGO1(AHx, AHy, 31, 32, 0)
        mod_DrawStar1.FourSmallEar(AHx(32), AHy(32), 0, Ply, SH, RadioButton8.Checked, SmallEarLeng)
        LineGO1(AHx, AHy, 36, 37, 0)
        '左right邊90度
        左右摺邊(AHx(37), AHy(37), SideSize, Ply, 1, InsideAbate)
        LineGO1(AHx, AHy, 48, 49, 0)
        If RadioButton8.Checked = True Then
            earSH = SH + Ply
        Else
            earSH = SH
        End If
        mod_DrawStar1.FourSmallEar(AHx(53), AHy(53), 2, Ply, earSH, RadioButton8.Checked, SmallEarLeng)
        LineGO1(AHx, AHy, 53, 54, 0)
        If RadioButton8.Checked = True Then
            AHx(55) = AHx(59) : AHy(55) = AHy(59)
            LineGO1(AHx, AHy, 54, 55, 0)
        Else
            ' The right-hand counterpart of the RightEar call on the left, with side flag 0.
            mod_DrawStar1.RightEar(AHx(54), AHy(54), 0, Dezx, UpCover, Ply)
        End If
        AHx(63) = AHx(60) : AHy(63) = AHy(0)
        mod_DrawStar1.UpEar(AHx(63), AHy(63), 1, Ply, Smallpiz)
        LineGO1(AHx, AHy, 59, 60, 0)
        ' Both insert holes are centred on the SW band at the same height. Example: SW 15 and
        ' InsertPcsLeng 5 start each hole 5 above point 15.
        IstalLocateX(0) = AHx(26) : IstalLocateY(0) = AHy(15) + (mod_DrawStar1.SW - InsertPcsLeng) / 2
        S2 = 插孔(IstalLocateX(0), IstalLocateY(0), SideSize, InsertPcsLeng, 0, "InsterHole")
        S2.Name = "InsterBox1"
        IstalLocateX(1) = AHx(37) - SideSize : IstalLocateY(1) = AHy(37) - (mod_DrawStar1.SW + InsertPcsLeng) / 2
        S2 = 插孔(IstalLocateX(1), IstalLocateY(1), SideSize, InsertPcsLeng, 0, "InsterHole")
        S2.Name = "InsterBox2"
        ' Tongues follow the same spacing as the locks: one at SL / 2, or two at easp and 2 × easp
        ' + TonDW from the left edge. Their Kline endpoints go into slots 5–8 and 51–54.
        If PastRight_Check.Checked = False Then
            零件.提把舌扣(AHx(26) + mod_DrawStar1.SL / 2, AHy(26), TonW, TonH, TonDW, TonDH, Ply)
            Klinex(5) = Kline_X(1) : kliney(5) = Kline_Y(1)
            Klinex(6) = Kline_X(2) : kliney(6) = Kline_Y(2)
            Klinex(7) = Kline_X(3) : kliney(7) = Kline_Y(3)
            Klinex(8) = Kline_X(4) : kliney(8) = Kline_Y(4)
        Else
            Dim easp As Single
            easp = (SL - TonDW * 2) / 3

            零件.提把舌扣(AHx(26) + TonDW / 2 + easp, AHy(26), TonW, TonH, TonDW, TonDH, Ply)
            Klinex(5) = Kline_X(1) : kliney(5) = Kline_Y(1)
            Klinex(6) = Kline_X(2) : kliney(6) = Kline_Y(2)
            Klinex(7) = Kline_X(3) : kliney(7) = Kline_Y(3)
            Klinex(8) = Kline_X(4) : kliney(8) = Kline_Y(4)
            零件.提把舌扣(AHx(26) + TonDW / 2 + easp * 2 + TonDW, AHy(26), TonW, TonH, TonDW, TonDH, Ply)

            Klinex(51) = Kline_X(1) : kliney(51) = Kline_Y(1)
            Klinex(52) = Kline_X(2) : kliney(52) = Kline_Y(2)
            Klinex(53) = Kline_X(3) : kliney(53) = Kline_Y(3)
            Klinex(54) = Kline_X(4) : kliney(54) = Kline_Y(4)

        End If
        ' The outline must be copied into its shape before K線 runs, because K線 starts a new crv.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        K線()
        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            ' The names selected must match the pieces drawn above. The double-lock names are used
            ' whenever PastLeft_Check is unchecked.
            If PastLeft_Check.Checked = False Then
                Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), .SelectableShapes("Dstr_BoxTM_Line"), .SelectableShapes("InsterBox1"), .SelectableShapes("InsterBox2"), .SelectableShapes("MotherInserBox1"), .SelectableShapes("MotherInserBox2"))
            Else
                Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), .SelectableShapes("Dstr_BoxTM_Line"), .SelectableShapes("MotherInserBox0"), .SelectableShapes("InsterBox1"), .SelectableShapes("InsterBox2"))
            End If
        End With

        ' The grouped box is named "Dstr_BoxGroup". 拼版 and 拼版轉向 look it up by that name to
        ' duplicate it.
        S2 = Draw.ActiveSelection.Group
        S2.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub
    ''' <summary>
    ''' Draws one side flap with a centred notch as a 12-point path. RorL 0 goes left and up from
    ''' (X, Y). Any other value mirrors it, going right and down. The end point always lands exactly
    ''' SW from Y.
    ''' </summary>
    Sub 左右摺邊(ByVal X As Single, ByVal Y As Single, ByVal SideSize As Single, ByVal PaperDepth As Single, ByVal RorL As Integer, ByVal InsideAbate As Single)
        Dim ppep As Single, Sa As Single
        Dim xp As Single, smallw As Single, X1 As Single
        Sa = mod_DrawStar1.SH : ppep = Sa - InsideAbate : xp = PaperDepth + 0.1
        smallw = InsertPcsLeng
        ' The straight run on each side of the notch. Example: SW 15, Ply 0.05 (xp 0.15),
        ' InsertPcsLeng 5 give (15 − 0.3 − 5) / 2 = 4.85. With the 0.1 steps and the 4.8 notch,
        ' the path adds up to 0.15 + 4.85 + 0.1 + 4.8 + 0.1 + 4.85 + 0.15 = 15.
        X1 = ((mod_DrawStar1.SW - xp * 2 - smallw) / 2)
        If RorL = 0 Then
            LxS(0) = X : LyS(0) = Y  '0
            LxS(1) = LxS(0) - Sa : LyS(1) = Y ' 1


            Lx(8) = LxS(1) : Ly(8) = LyS(1)
            LxS(2) = LxS(1) - SideSize : LyS(2) = LyS(1) + xp '2
            Lx(6) = LxS(2) : Ly(6) = LyS(2)

            LxS(3) = LxS(2) - ppep : LyS(3) = LyS(2) '3

            LxS(4) = LxS(3) : LyS(4) = LyS(3) + (mod_DrawStar1.SW - xp * 2 - smallw) / 2  '4

            ' The notch is two paper thicknesses deep and InsertPcsLeng − 0.2 long. It is centred
            ' on SW, like the insert holes.
            LxS(5) = LxS(4) - (PaperDepth * 2) : LyS(5) = LyS(4) + 0.1 '5

            LxS(6) = LxS(5) : LyS(6) = LyS(5) + (smallw - 0.2) '6
            LxS(7) = LxS(6) + PaperDepth * 2 : LyS(7) = LyS(6) + 0.1 '7

            LxS(8) = LxS(7) : LyS(8) = LyS(7) + (mod_DrawStar1.SW - xp * 2 - smallw) / 2  '8

            LxS(9) = LxS(8) + ppep : LyS(9) = LyS(8) '9
            Lx(7) = LxS(9) : Ly(7) = LyS(9)

            LxS(10) = LxS(9) + SideSize : LyS(10) = LyS(9) + xp '10
            Lx(9) = LxS(10) : Ly(9) = LyS(10)

            LxS(11) = LxS(10) + Sa : LyS(11) = Y + mod_DrawStar1.SW '11
            LineGO1(LxS, LyS, 0, 11, 0)
        Else
            LxS(0) = X : LyS(0) = Y  '0
            LxS(1) = LxS(0) + Sa : LyS(1) = Y ' 1
            LxS(2) = LxS(1) + SideSize : LyS(2) = LyS(1) - xp
            Lx(10) = LxS(2) : Ly(10) = LyS(2)
            LxS(3) = LxS(2) + ppep : LyS(3) = LyS(2) '3

            LxS(4) = LxS(3) : LyS(4) = LyS(3) - (mod_DrawStar1.SW - xp * 2 - smallw) / 2  '4

            LxS(5) = LxS(4) + (PaperDepth * 2) : LyS(5) = LyS(4) - 0.1 '5

            LxS(6) = LxS(5) : LyS(6) = LyS(5) - (smallw - 0.2) '6
            LxS(7) = LxS(6) - PaperDepth * 2 : LyS(7) = LyS(6) - 0.1 '7

            LxS(8) = LxS(7) : LyS(8) = LyS(7) - (mod_DrawStar1.SW - xp * 2 - smallw) / 2  '8

            LxS(9) = LxS(8) - ppep : LyS(9) = LyS(8) '9
            Lx(11) = LxS(9) : Ly(11) = LyS(9)

            LxS(10) = LxS(9) - SideSize : LyS(10) = LyS(9) - xp '10

            LxS(11) = LxS(10) - Sa : LyS(11) = Y - mod_DrawStar1.SW '11
            LineGO1(LxS, LyS, 0, 11, 0)
        End If
    End Sub

End Class
End Namespace

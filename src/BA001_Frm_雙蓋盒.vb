' Builds the flat cutting and folding layout for a box with a lid at each end, draws it in the
' drawing document held by Draw, and repeats it across a printing sheet. 計算A reads the sizes,
' gaps, board thickness, glue flap and tongue options from the form. It converts millimetre text
' to centimetres, derives the footprint of one piece, the sheet size and the sheet count, and
' keeps them in shared fields. 開始繪製 runs 計算A, sizes the page and draws one piece with
' TwoLidBOX雙蓋盒. For the swapped-side option it also draws a mirrored piece with 雙插盒換邊, then tiles
' the sheet with 拼版, or with 拼版轉向 when the sheet came out taller than wide. The point arrays are
' written by the outline routines and read by the crease routines K_Line and K_Line1, so an
' outline must always be built before its crease routine runs.
Imports System.Globalization
Imports System.Threading
Imports System.Threading.Thread
Imports DrawMarker.mod_單位轉換
Imports System.Math


Namespace DrawMarker
''' <summary>
''' Box layout form. Fields it uses but does not declare here, such as SL, SW, SH, A_Size, B_Size,
''' crv, sX, S1, Kline_X and Kline_Y, are shared with the drawing helpers it calls, so the order of
''' helper calls decides what those fields hold.
''' </summary>
Public Class BA001_Frm_雙蓋盒
    Inherits DrawMarker.DrawMakerFrmBas1
    ''' <summary>
    ''' Set by 計算A when the raw layout is taller than wide and the two sizes were swapped. 開始繪製 uses
    ''' it to pick 拼版轉向 instead of 拼版.
    ''' </summary>
    Dim TurnTo_Flage As Boolean

    Dim Pg As Object
    Dim Layer As Object
    Dim collPages As Object
    Dim col As Object
    Dim lr1 As Object
    ''' <summary>
    ''' Final sheet width and height in centimetres, including margins and grip, after any swap.
    ''' 開始繪製 passes them to SetSize.
    ''' </summary>
    Dim Wid_Size As Single
    Dim Heig_size As Single
    Dim InsertSize As Single      '糊邊尺寸
    Dim EarSize As Single         '耳朵尺寸
    Dim TonWD, TonHe As Single   '舌扣耳朵尺寸
    ''' <summary>
    ''' Outline corner points, indexed by fixed positions around the piece; only some indices are
    ''' ever set. BX/BY is a two-point scratch pair used to pass a single edge to LineGO1.
    ''' </summary>
    Dim Ax(50), Ay(50), BX(5), BY(5) As Single
    ''' <summary>
    ''' Crease points, rebuilt on each call to K_Line or K_Line1.
    ''' </summary>
    Dim CX(30), CY(30), DX(50), DY(50) As Single
    ''' <summary>
    ''' Half the board-thickness clearance, used to pull the glue-side edge ends inward.
    ''' </summary>
    Dim Yb As Single              'Yb=mod_DrawStar1.A_Size/2
    Dim Startindex As Boolean     '起始排列
    ''' <summary>
    ''' Fold-line endpoints copied out of Kline_X/Kline_Y right after each helper call, before the
    ''' next call overwrites them. Slots 0-7 hold ear folds, slots 11-18 hold lid folds and slots
    ''' 20-27 hold tongue folds.
    ''' </summary>
    Dim KLineX(30) As Single
    Dim KLINEY(30) As Single
    Dim Gap_W As Single           '橫向間隙
    Dim Gap_H As Single           '直向間隙
    Dim Model_W As Integer        '模數(橫向)
    Dim Model_H As Integer        '模數(直式)
    Dim Paper_Gap As Single       '紙張間隙
    Dim Grip_Size As Single       '穿咬空間位置
    Dim MoveX As Single           '移動X座標
    Dim MoveY As Single           '移動Y座標
    Dim AppraiseNumber As Long     '目標計算鑑定數量
    Dim CoveMoveSize As Single    '盒蓋移動尺寸
    Dim TonMoveSize As Single     '舌扣移動尺寸
    ''' <summary>
    ''' Vertical overlap between neighbouring rows, subtracted from the row pitch and from the sheet
    ''' height.
    ''' </summary>
    Dim UseCommon_distance As Single
    ''' <summary>
    ''' Horizontal offset given to even rows and added once to the sheet width. It is zero in the
    ''' swapped-side mode and when RadioButton5 is checked.
    ''' </summary>
    Dim UseCommon_distanceX As Single
    ''' <summary>
    ''' Height of one flat piece: the body length plus a lid and tuck flap at each end.
    ''' </summary>
    Dim singModel_Hd As Single    '單身模數直高
    ''' <summary>
    ''' Width of one flat piece: two side panels, two end panels and the glue flap.
    ''' </summary>
    Dim singModel_Wd As Single    '單身模數直寬
    Dim PrintWdSize As Single     '印刷寬尺寸
    Dim PrintHdSize As Single     '印刷直尺寸


    Dim modl As Integer
    Dim ModpW(230) As Single
    Dim ModpH(230) As Single
    Dim Modw(230) As Integer
    Dim ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim Lin1 As Single
    Dim Paper1 As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' The UI culture is set before InitializeComponent so that resources loaded there use that
        ' language. An empty LanguageID leaves the thread culture unchanged.
        If LanguageID <> "" Then Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

#End Region

    ''' <summary>
    ''' Lays out the option boxes and picks the default lid orientation from SoftTitle. It then
    ''' stops the program for an expired edition and, only after that, enables calculation and runs
    ''' 分析.
    ''' </summary>
    Private Sub BA001_Frm_雙蓋盒_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GroupBoxEarStyle.Left = 15
        GroupBoxEarStyle.Top = 133
        GroupBox6.Height = 119

        ' Only the title matching 雙蓋盒1 starts with RadioButton6 checked and offers the
        ' swapped-side checkbox. Every other title hides that checkbox and clears it, so 拼版 never
        ' reaches the 雙插盒換邊 path for them.
        Select Case SoftTitle
            Case My.Resources.雙蓋盒1
                RadioButton6.Checked = True
                CheckBoxChangeSide.Visible = True
                CheckBoxChangeSide.Checked = True

            Case Else
                RadioButton5.Checked = True
                CheckBoxChangeSide.Visible = False
                CheckBoxChangeSide.Checked = False
        End Select


        ' Only the expired edition acts: it shows a message, and End closes the whole application.
        ' All other editions fall through with no effect.
        Select Case SoftFunction
            Case SoftFunction.ClassicEdition
            Case SoftFunction.ProfessionalEdition
            Case SoftFunction.LassSophisticatedEdition
            Case SoftFunction.WhoeEdition
            Case SoftFunction.WhoeEditionExpiredDate
                MsgBox("體驗版到期")
                End

        End Select
        ' 計算A returns at once while InitFlage is False, so any call made before this line, while
        ' the radio buttons above were being set, computes nothing.
        InitFlage = True

        分析()
    End Sub

    ''' <summary>
    ''' Picks the preview image from three switches: glue side, lid orientation (RadioButton5 or
    ''' not) and tongue. If neither glue-side box is checked, the current image stays.
    ''' </summary>
    Public Overrides Sub ShowPicture()
        Dim kindof As Integer = 0

        If PastLeft_Check.Checked Then
            If RadioButton5.Checked Then
                If TongBuckChkBox.Checked Then
                    kindof = 4
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子不同邊左糊加舌扣平面圖
                Else
                    kindof = 1
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子不同邊左糊不加舌扣平面圖
                End If
            Else
                If TongBuckChkBox.Checked Then
                    kindof = 2
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子同邊左糊加舌扣平面圖
                Else
                    kindof = 3
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子同邊左糊不加舌扣平面圖
                End If
            End If
        ElseIf PastRight_Check.Checked Then
            If RadioButton5.Checked Then
                If TongBuckChkBox.Checked Then
                    kindof = 0
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子不同邊右糊舌扣平面圖
                Else
                    kindof = 5
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子不同邊右糊無舌扣平面圖
                End If
            Else
                If TongBuckChkBox.Checked Then
                    kindof = 6
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子同邊右糊舌扣平面圖
                Else
                    kindof = 7
                    PictureBox1.Image = My.Resources.雙蓋盒蓋子同邊右糊無舌扣平面圖
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Loads every input into shared fields, derives the piece and sheet sizes, and returns the
    ''' copies per sheet, Model_W * Model_H. With isPicture False it also writes the sheet size in
    ''' the chosen print unit to pmw/pmh and the sheet count to LIN1/PAPER1. 開始繪製 passes True only
    ''' to refresh the fields before drawing. When InitFlage is False it returns 0 and leaves every
    ''' field unchanged.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        If InitFlage = False Then
            Exit Function
        End If

        ' The text boxes hold millimetres, and dividing by 10 gives the centimetres all geometry
        ' uses, so "120" becomes 12. Val turns non-numeric text into 0.
        SL = Val(txt_SizeHieght.Text) / 10
        SW = Val(txt_SizeRL.Text) / 10
        SH = Val(txt_SizeDep.Text) / 10
        Gap_W = Val(txtGap_W.Text) / 10
        Gap_H = Val(txtGap_H.Text) / 10
        Model_W = Model_W1
        Model_H = Model_H1
        Paper_Gap = Val(txtPaper_Gap.Text) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)

        ' With the tongue off, both tongue sizes are zero, so the tongue terms in the overlap and
        ' crease formulas below drop out.
        If TongBuckChkBox.Checked Then
            TonWD = Val(TxtTonHd.Text) / 10   'Tongwidth
            TonHe = Val(TxtTonWd.Text) / 10   'Tonheight
        Else
            TonWD = 0
            TonHe = 0
        End If

        ' Board-thickness clearances in centimetres, used as insets at panel corners. If no button
        ' is checked, A_Size and B_Size keep their previous values.
        If RadioButton1.Checked = True Then
            A_Size = 0
            B_Size = 0.1
        ElseIf RadioButton2.Checked = True Then
            A_Size = 0.15  '取得糊邊尺寸(Sh)
            B_Size = 0.15
        ElseIf RadioButton3.Checked = True Then
            A_Size = 0.2  '取得糊邊尺寸(Sh)
            B_Size = 0.2
        ElseIf RadioButton4.Checked = True Then
            A_Size = Val(TxtUserDefPaperDep.Text) / 10  '取得糊邊尺寸(Sh)
            B_Size = Val(TxtUserDefPaperDep.Text) / 10
        End If

        ' Yb must be refreshed after A_Size changes, because the outline and crease routines read
        ' it directly.
        Yb = A_Size / 2

        ' The tuck and glue flap width is derived from depth by 取得糊邊尺寸.
        InsertSize = 取得糊邊尺寸(SH)
        ' Unlike the other inputs, the grip is entered in the print unit and converted to
        ' centimetres. For an unmatched unit, Grip_Size keeps its previous value.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)  '穿咬空間位置
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)  '穿咬空間位置
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)  '穿咬空間位置
        End Select
        ' Example with a flap of 1.0: a grip of 1.5 becomes 1.5 - (1.0 - 0.5) = 1.0. A grip of 0.5
        ' instead takes the else branch and becomes 1.0 - 0.5 + 0.3 = 0.8.
        If ChkTonToGrp.Checked Then
            If Grip_Size - InsertSize > 0 Then
                Grip_Size = Grip_Size - (InsertSize - 0.5)
            Else
                Grip_Size = InsertSize - Grip_Size + 0.3
            End If

        End If

        ' Ear length scales down as depth grows. SH 12 gives 4.2, SH 8 gives 4.0, SH 6 gives 4.2
        ' and SH 2 gives 1.6. The branches together cover every value, so EarSize is always
        ' assigned.
        If SH >= 10 Then
            EarSize = SH * 0.35
        ElseIf (SH >= 7) And (SH < 10) Then
            EarSize = SH * 0.5
        ElseIf (SH > 5) And (SH < 7) Then
            EarSize = SH * 0.7
        ElseIf (SH <= 5) And (SH > 2) Then
            EarSize = SH * 0.7
        ElseIf (SH <= 2) Then
            EarSize = SH * 0.8
        End If

        ' The ear must stay under half a side-panel width. With SW 6 and an ear of 4.0, it is cut
        ' to 3 - 0.2 = 2.8.
        If EarSize >= SW / 2 Then
            EarSize = (SW / 2) - 0.2
        End If

        '如果開啟接舌扣且過舌扣一半時顯示男女舌扣，則耳朵尺寸為 (箱深+糊口)/2
        If (ChkMale_Female.Checked) AndAlso (EarSize > ((SH + InsertSize) / 2)) Then
            EarSize = (SH + InsertSize) / 2
        End If

        If RadioButton6.Checked = True Then
            If CheckBoxChangeSide.Checked = True Then
                CoveMoveSize = 0
            Else
                If PastLeft_Check.Checked Then
                    CoveMoveSize = SH + InsertSize
                Else
                    CoveMoveSize = SH - InsertSize
                End If
            End If
        Else
            CoveMoveSize = 0
        End If
        If TongBuckChkBox.Checked = True Then
            TonMoveSize = Val(TxtTonWd.Text) / 10
        Else
            TonMoveSize = 0
        End If


        ' Example with SL 12, SW 6, SH 4 and a flap of 1: one piece is (4+6)*2+1 = 21 wide and
        ' (4+1)*2+12 = 22 tall.
        singModel_Wd = ((SH + SW) * 2) + InsertSize
        singModel_Hd = ((SH + InsertSize) * 2) + SL

        ' The tongue sticks out past the lid edge, so its height, less half the clearance, reduces
        ' how far rows can overlap. With SH 4, flap 1, TonHe 1.5 and A_Size 0.2, mTonHe is 1.4 and
        ' the overlap is 5 - 1.4 = 3.6.
        Dim mTonHe As Single
        If TonHe > 0 Then
            mTonHe = TonHe - A_Size / 2
        Else
            mTonHe = 0
        End If
        UseCommon_distance = SH + InsertSize - mTonHe


        ' Even rows shift sideways only in the layout where RadioButton5 is off and the sides are
        ' not swapped. The shift is depth plus flap for a left glue flap, and depth alone for a
        ' right one.
        If CheckBoxChangeSide.Checked = True Then
            UseCommon_distanceX = 0
        Else
            If PastLeft_Check.Checked Then
                If RadioButton5.Checked Then
                    UseCommon_distanceX = 0
                Else
                    UseCommon_distanceX = SH + InsertSize
                End If
            Else
                If RadioButton5.Checked Then
                    UseCommon_distanceX = 0
                Else
                    UseCommon_distanceX = SH
                End If
            End If
        End If
        ' Continuing the example with 3 across, 2 down and gaps of 0.3: width is 21*3 + 0.3*2 + 0
        ' = 63.6, and height is 22*2 + 0.3 - 3.6 = 40.7. Model_W and Model_H are taken as at least
        ' 1.
        Wid_Size = (singModel_Wd * Model_W) + (Gap_W * (Model_W - 1)) + UseCommon_distanceX
        Heig_size = (singModel_Hd * Model_H) + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (Model_H - 1))

        ' The page is kept wider than tall. When the raw height is larger, the sizes are swapped
        ' and the pieces are later laid out rotated by 90 degrees.
        If Heig_size > Wid_Size Then
            Dim T_Swap1 As Single
            T_Swap1 = Heig_size
            Heig_size = Wid_Size   '//Width Height Swap
            Wid_Size = T_Swap1
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If

        ' The negated MoveX and MoveY become the first piece's origin. The paper gap is the
        ' margin, and a left glue flap needs an extra flap width of room on that side.
        MoveX = -((SH + InsertSize)) - Paper_Gap
        If PastLeft_Check.Checked Then
            MoveY = -InsertSize - Paper_Gap
        Else
            MoveY = -Paper_Gap
        End If

        ' The paper gap is added on both sides across but only once down, because the grip space
        ' takes the other end.
        Wid_Size = Wid_Size + (Paper_Gap * 2)
        Heig_size = Heig_size + Paper_Gap '避免與固定長度相加後過長在一行顯示
        Heig_size = Heig_size + Grip_Size

        ' With the tongue-to-grip option, 0.5 cm comes off the sheet height, the same 0.5 that
        ' appears in the grip adjustment above.
        If ChkTonToGrp.Checked Then
            Heig_size = Heig_size - 0.5
        End If

        If isPicture = False Then
            pmw = Wid_Size
            pmh = Heig_size
            ' pmw and pmh are first set in centimetres, then overwritten in the print unit. An
            ' unknown unit is converted like 寸.
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_Size
                    pmh = Heig_size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_Size, 3)
                    pmh = 公分轉英吋(Heig_size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_size, 3)
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_size, 3)
            End Select

            Dim AA1 As Double
            ' Sheets needed are the target quantity divided by the copies per sheet, rounded up to
            ' a whole sheet if any remainder is left. For example 1000 / 6 gives 166.67, then 167.
            ' Model_W and Model_H must both be at least 1 here.
            AA1 = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))

            If (AA1 * 10) Mod 10 <> 0 Then
                AA1 = (AA1 - ((AA1 * 10) Mod 10) / 10) + 1
            End If
            ' The whole-sheet count is split into blocks of 500 and a remainder. For 1167 sheets,
            ' LabPaper shows 167 and labLin shows (1167 - 167) / 500 = 2.
            LabPaper.Text = Int(AA1 Mod 500)

            If AA1 >= 500 Then
                labLin.Text = (AA1 - Val(LabPaper.Text)) / 500
            Else
                labLin.Text = 0
            End If

            ' Both outputs are read back from the labels just filled, so they match what is
            ' displayed.
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)

        End If

        ' Copies per sheet, returned even when isPicture is True.
        Return Model_W * Model_H

    End Function


    ''' <summary>
    ''' Drawing sequence: open the drawing application, recompute, size the page, draw one piece,
    ''' tile it, then preview. Ttt and aaa only absorb the size outputs that 計算A leaves untouched
    ''' when isPicture is True.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Dim Ttt As Single = 0
        Dim aaa As Single = 0

        Try
            Cursor = Cursors.WaitCursor

            ' If the drawing application cannot be opened, nothing is drawn and the cursor is
            ' restored.
            If Not OpenCorelDraw() Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The next call recomputes from the module counts shown in labModel_W/labModel_H, with
            ' isPicture True, so the sheet labels are not rewritten.
            WindowState = FormWindowState.Minimized

            計算A(Val(labModel_W.Text), Val(labModel_H.Text), Ttt, aaa, Lin1, Paper1, True)

            SetNewPage()

            ' Wid_Size and Heig_size are only correct after the 計算A call above.
            DOC1.MasterPage.SetSize(Wid_Size, Heig_size)
            ' New shapes go to the active layer, and the grouping and tiling steps look shapes up
            ' by name on this layer, so it must be active first.
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

            ' The caption turns the centimetre sizes back into millimetres by multiplying by 10,
            ' then appends the paper size from the labels.
            Call UsersName(0.3, -1, mod_DrawStar1.SL * 10 & " X " & mod_DrawStar1.SW * 10 & " X " & mod_DrawStar1.SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)

            ' Must run before either tiling routine, which duplicates the group named
            ' Dstr_BoxGroup that it creates.
            TwoLidBOX雙蓋盒()

            ' TurnTo_Flage was set by the 計算A call above.
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If

            Cursor = Cursors.Default

            全螢幕預覽()

        Catch ex As Exception
            ' Any failure in the sequence restores the cursor and shows the exception message.
            Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the outline corner points, then walks around the piece clockwise from the top-left.
    ''' Ear, lid, tongue, glue-flap and straight-edge helpers each add their part of the cut path,
    ''' with fold endpoints copied into KLineX after each call. The finished path becomes shape
    ''' Dstr_BoxTM_Line, K_Line adds crease shape Dstr_Boxk_Line, and the two are grouped as
    ''' Dstr_BoxGroup.
    ''' </summary>
    Sub TwoLidBOX雙蓋盒()

        ' The origin takes its x from MoveY and its y from MoveX. With a 0.5 gap, a right glue
        ' flap, SH 4, flap 1 and SL 12, Ax(1) is 0.5 and Ay(1) is 5.5 + 12 = 17.5. That is the top
        ' of the body, leaving SH plus flap of room below its bottom edge at 5.5.
        Ax(1) = -MoveY
        Ay(1) = (-MoveX + SL)

        ' Points 1 to 7 span the first end panel, SH wide. The B_Size and A_Size insets mark where
        ' the ear starts and stops short of the folds.
        Ax(2) = Ax(1) + B_Size
        Ay(2) = Ay(1)

        Ax(6) = Ax(1) + (SH - A_Size)
        Ay(6) = Ay(1)

        Ax(7) = Ax(1) + SH
        Ay(7) = Ay(1)

        ' Points 8 to 13 outline the top lid over the first side panel: SH high, with a tuck flap
        ' one flap width higher that is narrowed by half a flap at each end.
        Ax(8) = Ax(7)
        Ay(8) = Ay(7) + SH

        Ax(10) = Ax(8) + (InsertSize / 2)
        Ay(10) = Ay(8) + InsertSize

        Ax(11) = Ax(8) + (SW - (InsertSize / 2))
        Ay(11) = Ay(8) + InsertSize

        Ax(13) = Ax(8) + SW
        Ay(13) = Ay(8)

        ' Points 14 to 20 span the second end panel, with the clearances reversed: A_Size at its
        ' start and B_Size at its end.
        Ax(14) = Ax(7) + SW
        Ay(14) = Ay(7)

        Ax(15) = Ax(14) + A_Size
        Ay(15) = Ay(14)

        Ax(19) = Ax(14) + (SH - B_Size)
        Ay(19) = Ay(14)

        Ax(20) = Ax(14) + SH
        Ay(20) = Ay(14)

        ' Continuing the example, Ax(21) is 0.5 + 4 + 6 + 4 + 6 = 20.5 and the glue flap reaches
        ' 21.5. That matches the piece width of 21.
        Ax(21) = Ax(20) + SW
        Ay(21) = Ay(20)

        ' The right glue flap is inset 0.5 from the top and bottom of the body.
        Ax(22) = Ax(21) + InsertSize
        Ay(22) = Ay(21) - 0.5

        Ax(23) = Ax(22)
        Ay(23) = Ay(21) - (SL - 0.5)

        ' From point 24 the path runs back leftward along the bottom edge, SL below the top.
        ' Points 25 to 30 mirror the lid shape downward under the second side panel.
        Ax(24) = Ax(21)
        Ay(24) = Ay(21) - SL

        Ax(25) = Ax(24)
        Ay(25) = Ay(24) - SH

        Ax(27) = Ax(25) - (InsertSize / 2)
        Ay(27) = Ay(25) - InsertSize

        Ax(28) = Ax(27) - (SW - (InsertSize / 2))
        Ay(28) = Ay(27)

        Ax(30) = Ax(25) - (SW)
        Ay(30) = Ay(25)

        ' Points 31 to 43 mirror the top edge's panels and clearances along the bottom. Point 37
        ' lines up with point 14 and point 38 with point 7.
        Ax(31) = Ax(24) - (SW)
        Ay(31) = Ay(24)

        Ax(32) = Ax(24) - SW - A_Size
        Ay(32) = Ay(24)

        Ax(36) = Ax(31) - (SH - B_Size)
        Ay(36) = Ay(31)

        Ax(37) = Ax(31) - SH
        Ay(37) = Ay(36)

        Ax(38) = Ax(37) - SW
        Ay(38) = Ay(37)

        Ax(39) = Ax(38) - B_Size
        Ay(39) = Ay(38)

        Ax(43) = Ax(38) - (SH - A_Size)
        Ay(43) = Ay(38)

        ' Ax(44) works out to Ax(1). Points 44 and 45 close the left edge, each pulled in by Yb
        ' from the bottom and top.
        Ax(44) = Ax(38) - SH
        Ay(44) = Ay(38) + Yb

        Ax(45) = Ax(1)
        Ay(45) = Ay(1) - Yb

        ' All outline helpers append to crv. sX starts as a zero-length segment and receives the
        ' finished curve at the end.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(2), Ax(1), Ay(2))
        ' Each ear is drawn by the style chosen in EarRadioButton1. The two trailing numbers
        ' differ for each corner and are passed through unchanged.
        If EarRadioButton1.Checked = True Then
            BoxEarNew1(Ax(1), Ay(2), EarSize, SH, A_Size, B_Size, 0, 1)
        Else
            BoxEarNew2(Ax(1), Ay(2), EarSize, SH, A_Size, B_Size, 0, 1)
        End If

        ' Kline_X/Kline_Y are overwritten by the next helper call, so the ear fold ends are saved
        ' to slots 0 and 1 now.
        KLineX(0) = Kline_X(1)
        KLINEY(0) = Kline_Y(1)
        KLineX(1) = Kline_X(2)
        KLINEY(1) = Kline_Y(2)

        ' Top lid on the first side panel. With a tongue it leaves four fold points in slots
        ' 11-14; without one, two points in slots 11-12.
        UP_lid1(Ax(7), Ay(7), SW, SH, InsertSize, TonWD, 0, Kline_X, Kline_Y)

        If TongBuckChkBox.Checked Then
            KLineX(11) = Kline_X(1)
            KLINEY(11) = Kline_Y(1)
            KLineX(12) = Kline_X(2)
            KLINEY(12) = Kline_Y(2)

            KLineX(13) = Kline_X(3)
            KLINEY(13) = Kline_Y(3)
            KLineX(14) = Kline_X(4)
            KLINEY(14) = Kline_Y(4)
        Else
            KLineX(11) = Kline_X(1)
            KLINEY(11) = Kline_Y(1)
            KLineX(12) = Kline_X(2)
            KLINEY(12) = Kline_Y(2)
        End If
        If EarRadioButton1.Checked = True Then
            BoxEarNew1(Ax(14), Ay(14), EarSize, SH, A_Size, B_Size, 1, 0)
        Else
            BoxEarNew2(Ax(14), Ay(14), EarSize, SH, A_Size, B_Size, 1, 0)
        End If

        KLineX(2) = Kline_X(1)
        KLINEY(2) = Kline_Y(1)
        KLineX(3) = Kline_X(2)
        KLINEY(3) = Kline_Y(2)

        ' The top edge of the second side panel gets either a tongue or a plain cut line.
        If TongBuckChkBox.Checked = True Then
            TonugLine1(Ax(20), Ay(20), SW, TonHe, TonWD, 1, "up")
            KLineX(20) = Kline_X(1)
            KLINEY(20) = Kline_Y(1)
            KLineX(21) = Kline_X(2)
            KLINEY(21) = Kline_Y(2)
            KLineX(22) = Kline_X(3)
            KLINEY(22) = Kline_Y(3)
            KLineX(23) = Kline_X(4)
            KLINEY(23) = Kline_Y(4)
        Else
            LineGO1(Ax, Ay, 20, 21, 0)
        End If


        ' A left glue flap makes this right edge a plain cut from point 21 to 24. A right glue
        ' flap draws the flap here instead.
        If PastLeft_Check.Checked = True Then
            BX(1) = Ax(21)
            BY(1) = Ay(21)

            BX(2) = Ax(24)
            BY(2) = Ay(24)
            LineGO1(BX, BY, 1, 2, 0)
        Else
            PastSideNew(Ax(21), Ay(21), SL, InsertSize, "R")
        End If

        ' With RadioButton6, the bottom lid goes under the first side panel (points 37-38), the
        ' same panel as the top lid, and the tongue or plain edge goes under the second side.
        ' Otherwise the bottom lid hangs under the second side panel at point 24. K_Line picks its
        ' bottom hinge with the same test, so the two must be changed together.
        If RadioButton6.Checked = True Then
            BX(1) = Ax(24)
            BY(1) = Ay(24)

            BX(2) = Ax(31)
            BY(2) = Ay(31)
            If TongBuckChkBox.Checked = True Then
                TonugLine1(BX(2), BY(2), SW, TonHe, TonWD, 1, "down")
                KLineX(24) = Kline_X(1)
                KLINEY(24) = Kline_Y(1)
                KLineX(25) = Kline_X(2)
                KLINEY(25) = Kline_Y(2)
                KLineX(26) = Kline_X(3)
                KLINEY(26) = Kline_Y(3)
                KLineX(27) = Kline_X(4)
                KLINEY(27) = Kline_Y(4)
            Else
                LineGO1(BX, BY, 1, 2, 0)
            End If
            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 3, 0)
            Else
                BoxEarNew2(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 3, 0)
            End If

            KLineX(4) = Kline_X(1)
            KLINEY(4) = Kline_Y(1)
            KLineX(5) = Kline_X(2)
            KLINEY(5) = Kline_Y(2)

            UP_lid1(Ax(37), Ay(37), SW, SH, InsertSize, TonWD, 1, Kline_X, Kline_Y)
            If TongBuckChkBox.Checked Then
                KLineX(15) = Kline_X(1)
                KLINEY(15) = Kline_Y(1)
                KLineX(16) = Kline_X(2)
                KLINEY(16) = Kline_Y(2)
                KLineX(17) = Kline_X(3)
                KLINEY(17) = Kline_Y(3)
                KLineX(18) = Kline_X(4)
                KLINEY(18) = Kline_Y(4)
            Else
                KLineX(13) = Kline_X(1)
                KLINEY(13) = Kline_Y(1)
                KLineX(14) = Kline_X(2)
                KLINEY(14) = Kline_Y(2)
            End If

            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 2, 1)
            Else
                BoxEarNew2(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 2, 1)
            End If

            KLineX(6) = Kline_X(1)
            KLINEY(6) = Kline_Y(1)
            KLineX(7) = Kline_X(2)
            KLINEY(7) = Kline_Y(2)
        Else
            ' Opposite-panel arrangement: the bottom lid starts at point 24, and the first side
            ' panel's bottom edge, from 37 to 38, carries the tongue or plain cut.
            UP_lid1(Ax(24), Ay(24), SW, SH, InsertSize, TonWD, 1, Kline_X, Kline_Y)
            If TongBuckChkBox.Checked Then
                KLineX(15) = Kline_X(1)
                KLINEY(15) = Kline_Y(1)
                KLineX(16) = Kline_X(2)
                KLINEY(16) = Kline_Y(2)
                KLineX(17) = Kline_X(3)
                KLINEY(17) = Kline_Y(3)
                KLineX(18) = Kline_X(4)
                KLINEY(18) = Kline_Y(4)
            Else
                KLineX(13) = Kline_X(1)
                KLINEY(13) = Kline_Y(1)
                KLineX(14) = Kline_X(2)
                KLINEY(14) = Kline_Y(2)
            End If
            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 2, 0)
            Else
                BoxEarNew2(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 2, 0)
            End If
            KLineX(4) = Kline_X(1)
            KLINEY(4) = Kline_Y(1)
            KLineX(5) = Kline_X(2)
            KLINEY(5) = Kline_Y(2)

            If TongBuckChkBox.Checked = True Then
                TonugLine1(Ax(38), Ay(38), SW, TonHe, TonWD, 1, "down")
                KLineX(24) = Kline_X(1)
                KLINEY(24) = Kline_Y(1)
                KLineX(25) = Kline_X(2)
                KLINEY(25) = Kline_Y(2)
                KLineX(26) = Kline_X(3)
                KLINEY(26) = Kline_Y(3)
                KLineX(27) = Kline_X(4)
                KLINEY(27) = Kline_Y(4)
            Else
                LineGO1(Ax, Ay, 37, 38, 0)
            End If
            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 3, 1)
            Else
                BoxEarNew2(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 3, 0)
            End If
            KLineX(6) = Kline_X(1)
            KLINEY(6) = Kline_Y(1)
            KLineX(7) = Kline_X(2)
            KLINEY(7) = Kline_Y(2)
        End If

        ' A left glue flap spans the body height less Yb at each end. Otherwise the left edge is a
        ' plain cut from point 44 to 45.
        If PastLeft_Check.Checked = True Then
            PastSideNew(Ax(1), Ay(1) - Yb, SL - (Yb * 2), InsertSize, "L")
        Else
            LineGO1(Ax, Ay, 44, 45, 0)
        End If

        ' The curve collected by every helper above is copied into sX, unfilled and named. The
        ' name must match the selection built two lines later.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)
        ' K_Line reads Ax/Ay, KLineX and CX as set above, so it has to run after the outline is
        ' complete.
        K_Line()
        ' The cut and crease shapes are found by name on the layer and grouped. 拼版 and 拼版轉向 find
        ' this group through the name Dstr_BoxGroup.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))

        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

    End Sub

    ''' <summary>
    ''' Variant outline for the swapped-side layout, grouped as Dstr_BoxGroup2 and used for even
    ''' rows. Along the top, the tongue now sits on the first side panel and the lid on the second.
    ''' The ear codes at the two top corners are exchanged, and K_Line1 supplies the matching
    ''' creases. The point table repeats TwoLidBOX雙蓋盒's table, so this routine works even if the
    ''' other has not run.
    ''' </summary>
    Sub 雙插盒換邊()
        ' Local two-point pair for the plain top edge of the first side panel, used when there is
        ' no tongue.
        Dim LidX(20) As Single
        Dim LidY(20) As Single

        Ax(1) = -MoveY
        Ay(1) = (-MoveX + SL)

        Ax(2) = Ax(1) + B_Size
        Ay(2) = Ay(1)

        Ax(6) = Ax(1) + (SH - A_Size)
        Ay(6) = Ay(1)

        Ax(7) = Ax(1) + SH
        Ay(7) = Ay(1)

        Ax(8) = Ax(7)
        Ay(8) = Ay(7) + SH

        Ax(10) = Ax(8) + (InsertSize / 2)
        Ay(10) = Ay(8) + InsertSize

        Ax(11) = Ax(8) + (SW - (InsertSize / 2))
        Ay(11) = Ay(8) + InsertSize

        Ax(13) = Ax(8) + SW
        Ay(13) = Ay(8)

        Ax(14) = Ax(7) + SW
        Ay(14) = Ay(7)

        Ax(15) = Ax(14) + A_Size
        Ay(15) = Ay(14)

        Ax(19) = Ax(14) + (SH - B_Size)
        Ay(19) = Ay(14)

        Ax(20) = Ax(14) + SH
        Ay(20) = Ay(14)

        Ax(21) = Ax(20) + SW
        Ay(21) = Ay(20)

        Ax(22) = Ax(21) + InsertSize
        Ay(22) = Ay(21) - 0.5

        Ax(23) = Ax(22)
        Ay(23) = Ay(21) - (SL - 0.5)

        Ax(24) = Ax(21)
        Ay(24) = Ay(21) - SL

        Ax(25) = Ax(24)
        Ay(25) = Ay(24) - SH

        Ax(27) = Ax(25) - (InsertSize / 2)
        Ay(27) = Ay(25) - InsertSize

        Ax(28) = Ax(27) - (SW - (InsertSize / 2))
        Ay(28) = Ay(27)

        Ax(30) = Ax(25) - (SW)
        Ay(30) = Ay(25)

        Ax(31) = Ax(24) - (SW)
        Ay(31) = Ay(24)

        Ax(32) = Ax(24) - SW - A_Size
        Ay(32) = Ay(24)


        Ax(36) = Ax(31) - (SH - B_Size)
        Ay(36) = Ay(31)

        Ax(37) = Ax(31) - SH
        Ay(37) = Ay(36)

        Ax(38) = Ax(37) - SW
        Ay(38) = Ay(37)

        Ax(39) = Ax(38) - B_Size
        Ay(39) = Ay(38)

        Ax(43) = Ax(38) - (SH - A_Size)
        Ay(43) = Ay(38)

        Ax(44) = Ax(38) - SH
        Ay(44) = Ay(38) + Yb

        Ax(45) = Ax(1)
        Ay(45) = Ay(1) - Yb

        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Ax(1), Ay(2), Ax(1), Ay(2))

        If EarRadioButton1.Checked = True Then
            BoxEarNew1(Ax(1), Ay(2), EarSize, SH, A_Size, B_Size, 1, 0)
        Else
            BoxEarNew2(Ax(1), Ay(2), EarSize, SH, A_Size, B_Size, 1, 0)
        End If

        KLineX(0) = Kline_X(1)
        KLINEY(0) = Kline_Y(1)
        KLineX(1) = Kline_X(2)
        KLINEY(1) = Kline_Y(2)


        If TongBuckChkBox.Checked Then
            TonugLine1(Ax(7), Ay(7), SW, TonHe, TonWD, 1, "up") '取得上耳朵線段
            KLineX(20) = Kline_X(1)
            KLINEY(20) = Kline_Y(1)
            KLineX(21) = Kline_X(2)
            KLINEY(21) = Kline_Y(2)
            KLineX(22) = Kline_X(3)
            KLINEY(22) = Kline_Y(3)
            KLineX(23) = Kline_X(4)
            KLINEY(23) = Kline_Y(4)
        Else
            LidX(1) = Ax(7)
            LidY(1) = Ay(7)

            LidX(2) = Ax(14)
            LidY(2) = Ay(7)
            LineGO1(LidX, LidY, 1, 2, 0)

        End If

        If EarRadioButton1.Checked = True Then
            BoxEarNew1(Ax(14), Ay(14), EarSize, SH, A_Size, B_Size, 0, 1)
        Else
            BoxEarNew2(Ax(14), Ay(14), EarSize, SH, A_Size, B_Size, 0, 1)
        End If

        '=====circle=====
        KLineX(2) = Kline_X(1)
        KLINEY(2) = Kline_Y(1)
        KLineX(3) = Kline_X(2)
        KLINEY(3) = Kline_Y(2)


        ' The top lid now hangs over the second side panel at point 20, and its fold points go to
        ' the same slots 11-14 that K_Line1 reads.
        UP_lid1(Ax(20), Ay(20), SW, SH, InsertSize, TonWD, 0, Kline_X, Kline_Y)
        If TongBuckChkBox.Checked Then
            KLineX(11) = Kline_X(1)
            KLINEY(11) = Kline_Y(1)
            KLineX(12) = Kline_X(2)
            KLINEY(12) = Kline_Y(2)

            KLineX(13) = Kline_X(3)
            KLINEY(13) = Kline_Y(3)
            KLineX(14) = Kline_X(4)
            KLINEY(14) = Kline_Y(4)
        Else
            KLineX(11) = Kline_X(1)
            KLINEY(11) = Kline_Y(1)
            KLineX(12) = Kline_X(2)
            KLINEY(12) = Kline_Y(2)
        End If

        If PastLeft_Check.Checked = True Then
            BX(1) = Ax(21)
            BY(1) = Ay(21)

            BX(2) = Ax(24)
            BY(2) = Ay(24)
            LineGO1(BX, BY, 1, 2, 0)
        Else
            PastSideNew(Ax(21), Ay(21), SL, InsertSize, "R")
        End If

        ' The test is the reverse of TwoLidBOX雙蓋盒's. With RadioButton6 checked, the bottom lid
        ' goes under the second side panel at point 24, keeping it on the same panel as this
        ' variant's top lid.
        If RadioButton6.Checked = False Then
            BX(1) = Ax(24)
            BY(1) = Ay(24)

            BX(2) = Ax(31)
            BY(2) = Ay(31)
            If TongBuckChkBox.Checked = True Then
                TonugLine1(BX(2), BY(2), SW, TonHe, TonWD, 1, "down")
                KLineX(24) = Kline_X(1)
                KLINEY(24) = Kline_Y(1)
                KLineX(25) = Kline_X(2)
                KLINEY(25) = Kline_Y(2)
                KLineX(26) = Kline_X(3)
                KLINEY(26) = Kline_Y(3)
                KLineX(27) = Kline_X(4)
                KLINEY(27) = Kline_Y(4)
            Else
                LineGO1(BX, BY, 1, 2, 0)
            End If

            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 3, 0)
            Else
                BoxEarNew2(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 3, 0)
            End If

            '=====circle=====
            KLineX(4) = Kline_X(1)
            KLINEY(4) = Kline_Y(1)
            KLineX(5) = Kline_X(2)
            KLINEY(5) = Kline_Y(2)


            UP_lid1(Ax(37), Ay(37), SW, SH, InsertSize, TonWD, 1, Kline_X, Kline_Y)
            If TongBuckChkBox.Checked Then
                KLineX(15) = Kline_X(1)
                KLINEY(15) = Kline_Y(1)
                KLineX(16) = Kline_X(2)
                KLINEY(16) = Kline_Y(2)
                KLineX(17) = Kline_X(3)
                KLINEY(17) = Kline_Y(3)
                KLineX(18) = Kline_X(4)
                KLINEY(18) = Kline_Y(4)
            Else
                KLineX(13) = Kline_X(1)
                KLINEY(13) = Kline_Y(1)
                KLineX(14) = Kline_X(2)
                KLINEY(14) = Kline_Y(2)
            End If

            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 2, 1)
            Else
                BoxEarNew2(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 2, 1)
            End If
            KLineX(6) = Kline_X(1)
            KLINEY(6) = Kline_Y(1)
            KLineX(7) = Kline_X(2)
            KLINEY(7) = Kline_Y(2)
        Else
            UP_lid1(Ax(24), Ay(24), SW, SH, InsertSize, TonWD, 1, Kline_X, Kline_Y)
            If TongBuckChkBox.Checked Then
                KLineX(15) = Kline_X(1)
                KLINEY(15) = Kline_Y(1)
                KLineX(16) = Kline_X(2)
                KLINEY(16) = Kline_Y(2)
                KLineX(17) = Kline_X(3)
                KLINEY(17) = Kline_Y(3)
                KLineX(18) = Kline_X(4)
                KLINEY(18) = Kline_Y(4)
            Else
                KLineX(13) = Kline_X(1)
                KLINEY(13) = Kline_Y(1)
                KLineX(14) = Kline_X(2)
                KLINEY(14) = Kline_Y(2)
            End If


            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 2, 0)
            Else
                BoxEarNew2(Ax(31), Ay(31), EarSize, SH, A_Size, B_Size, 2, 0)
            End If

            '=====circle=====
            KLineX(4) = Kline_X(1)
            KLINEY(4) = Kline_Y(1)
            KLineX(5) = Kline_X(2)
            KLINEY(5) = Kline_Y(2)

            If TongBuckChkBox.Checked = True Then
                TonugLine1(Ax(38), Ay(38), SW, TonHe, TonWD, 1, "down")
                KLineX(24) = Kline_X(1)
                KLINEY(24) = Kline_Y(1)
                KLineX(25) = Kline_X(2)
                KLINEY(25) = Kline_Y(2)
                KLineX(26) = Kline_X(3)
                KLINEY(26) = Kline_Y(3)
                KLineX(27) = Kline_X(4)
                KLINEY(27) = Kline_Y(4)
            Else
                LineGO1(Ax, Ay, 37, 38, 0)
            End If

            If EarRadioButton1.Checked = True Then
                BoxEarNew1(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 3, 1)
            Else
                BoxEarNew2(Ax(38), Ay(38), EarSize, SH, A_Size, B_Size, 3, 0)
            End If
            KLineX(6) = Kline_X(1)
            KLINEY(6) = Kline_Y(1)
            KLineX(7) = Kline_X(2)
            KLINEY(7) = Kline_Y(2)
        End If

        ' The left edge is finished exactly as in TwoLidBOX雙蓋盒.
        If PastLeft_Check.Checked = True Then
            PastSideNew(Ax(1), (Ay(1) - Yb), SL - (Yb * 2), InsertSize, "L")
        Else
            LineGO1(Ax, Ay, 44, 45, 0)
        End If

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()

        ' A distinct name, so the selection below picks this piece's shapes and not those of
        ' Dstr_BoxGroup.
        sX.Name = "Dstr_Box2TM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)

        K_Line1()

        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            Draw.ActiveDocument.CreateSelection(.SelectableShapes("Dstr_Box2k_Line"), .SelectableShapes("Dstr_Box2TM_Line"))
        End With

        ' Grouped as Dstr_BoxGroup2, which 拼版 and 拼版轉向 duplicate for even rows and delete when
        ' done.
        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_BoxGroup2"
        Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    End Sub


    ''' <summary>
    ''' Tiles the sheet without rotation. The original group stays as row 1, column 1, and every
    ''' other cell is a duplicate moved by (Z1, Z2) from it. Z1 restarts each row and grows by piece
    ''' width plus gap. Z2 grows per row by piece height plus gap, less the row overlap: 22 + 0.3 -
    ''' 3.6 = 18.7 in the earlier example.
    ''' </summary>
    Sub 拼版()
        Dim i As Integer
        Dim ModCol As Integer
        Dim Z1, Z2 As Single
        Z1 = 0
        Z2 = 0

        ' In swapped-side mode, odd rows copy Dstr_BoxGroup and even rows copy Dstr_BoxGroup2,
        ' starting UseCommon_distanceX to the right.
        If CheckBoxChangeSide.Checked Then
            雙插盒換邊()
            For i = 1 To Model_H
                If (ModCol = 1 And i = 1) Then
                    Z1 = 0
                Else
                    If i = 1 Then
                        Z1 = 0
                    Else
                        Z2 = Z2 + singModel_Hd + Gap_H - UseCommon_distance

                        If i Mod 2 = 0 Then
                            Z1 = UseCommon_distanceX
                        Else
                            Z1 = 0
                        End If
                    End If
                End If

                For ModCol = 1 To Model_W

                    If i = 1 Then
                        If ModCol > 1 Then
                            ' In row 1 the original already fills column 1, so duplicates start at
                            ' column 2.
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                            mod_Module1.S1.Name = "Dstr_BoxGroup" & i & "-" & ModCol
                            If i Mod 2 = 0 Then
                                mod_Module1.S1.Rotate(180.0)
                            End If

                            Z1 = Z1 + singModel_Wd + Gap_W
                            mod_Module1.S1.Move(Z1, Z2)
                        End If
                    Else
                        If ModCol > 1 Then
                            Z1 = Z1 + singModel_Wd + Gap_W
                        End If
                        If i Mod 2 = 0 Then
                            ' From row 2 on, column 1 is a duplicate too, because only row 1
                            ' reuses the original.
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Duplicate
                        Else
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        End If

                        mod_Module1.S1.Name = "Dstr_BoxGroup" & i & "-" & ModCol

                        mod_Module1.S1.Move(Z1, Z2)
                    End If
                Next ModCol
            Next i

            ' Every cell already has its own copy, so the Dstr_BoxGroup2 template is removed.
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Delete()
        Else
            For i = 1 To Model_H
                If (ModCol = 1 And i = 1) Then
                    Z1 = 0
                Else
                    If i = 1 Then
                        Z1 = 0
                    Else
                        ' Even rows get a sideways start offset, except with RadioButton5 and a
                        ' left glue flap, where they start at 0.
                        Z2 = Z2 + singModel_Hd + Gap_H - UseCommon_distance

                        If i Mod 2 = 0 Then
                            If RadioButton5.Checked Then
                                If PastLeft_Check.Checked Then
                                    Z1 = 0
                                Else
                                    Z1 = UseCommon_distanceX
                                End If
                            Else
                                Z1 = UseCommon_distanceX
                            End If
                        Else
                            Z1 = 0
                        End If
                    End If
                End If

                For ModCol = 1 To Model_W

                    If i = 1 Then
                        If ModCol > 1 Then
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                            mod_Module1.S1.Name = "Dstr_BoxGroup" & ModCol

                            If i Mod 2 = 0 Then
                                mod_Module1.S1.Rotate(180.0)
                            End If


                            Z1 = Z1 + singModel_Wd + Gap_W
                            mod_Module1.S1.Move(Z1, Z2)
                        End If
                    Else
                        If ModCol > 1 Then
                            Z1 = Z1 + singModel_Wd + Gap_W
                        End If
                        mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        mod_Module1.S1.Name = "Dstr_BoxGroup" & ModCol
                        ' Even rows are turned 180 degrees unless RadioButton5 is checked.
                        If i Mod 2 = 0 Then
                            If RadioButton5.Checked Then

                            Else
                                mod_Module1.S1.Rotate(180.0)
                            End If
                        End If

                        mod_Module1.S1.Move(Z1, Z2)

                    End If
                Next ModCol
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Same tiling for a sheet whose width and height were swapped. The original piece is turned 90
    ''' degrees and shifted by half the height-width difference, 0.5 and -0.5 for a 22 by 21 piece.
    ''' After that, rows advance along x (Z1) and columns along y (Z2).
    ''' </summary>
    Sub 拼版轉向()
        Dim i, ModCol As Integer
        Dim Z1, Z2 As Single
        Z1 = 0
        Z2 = 0

        mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        mod_Module1.S1.Rotate(90.0)
        mod_Module1.S1.Move((singModel_Hd - singModel_Wd) / 2, -(singModel_Hd - singModel_Wd) / 2)

        ' The swapped-side variant is drawn only now, then rotated and shifted the same way as the
        ' first piece, so that both templates share one orientation.
        If CheckBoxChangeSide.Checked Then
            雙插盒換邊()
            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2")
            mod_Module1.S1.Rotate(90.0)
            mod_Module1.S1.Move((singModel_Hd - singModel_Wd) / 2, -(singModel_Hd - singModel_Wd) / 2)

            For i = 1 To Model_H
                If i = 1 Then
                    Z1 = 0
                Else
                    ' The row pitch is the same as in 拼版, but applied on the x axis.
                    Z1 = Z1 + singModel_Hd + Gap_H - UseCommon_distance
                End If

                ' Z2 restarts each row: at UseCommon_distanceX for even rows and at 0 for odd
                ' rows.
                If i Mod 2 = 0 Then
                    Z2 = UseCommon_distanceX
                Else
                    Z2 = 0
                End If

                For ModCol = 1 To Model_W
                    If i = 1 Then
                        If ModCol <> 1 Then
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                            mod_Module1.S1.Name = "Dstr_BoxGroup" & i
                            '---------------------------------
                            If i Mod 2 = 0 Then
                                mod_Module1.S1.Rotate(180)
                                Z2 = Z2 + singModel_Hd + Gap_W - UseCommon_distance
                            Else
                                If ModCol Mod 2 = 0 Then
                                    Z2 = Z2 + singModel_Wd + Gap_W

                                Else
                                    Z2 = Z2 + singModel_Wd + Gap_W
                                End If
                            End If
                            '---------------------------------
                            mod_Module1.S1.Move(Z1, Z2)
                        End If
                    Else
                        If i Mod 2 = 0 Then
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Duplicate
                        Else
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                        End If


                        mod_Module1.S1.Name = "Dstr_BoxGroup" & i & "-" & ModCol

                        ' Each column after the first moves up by piece width plus gap.
                        If ModCol > 1 Then
                            Z2 = Z2 + singModel_Wd + Gap_W
                        End If
                        mod_Module1.S1.Move(Z1, Z2)

                    End If
                Next ModCol
            Next i

            ' The Dstr_BoxGroup2 template is removed once every cell has its own copy.
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup2").Delete()
        Else
            For i = 1 To Model_H
                If i = 1 Then
                    Z1 = 0
                Else
                    Z1 = Z1 + singModel_Hd + Gap_H - UseCommon_distance
                End If

                ' For a right glue flap with RadioButton5 off, even rows start one flap width
                ' less. With SH 4 and a flap of 1, that gives 4 - 1 = 3.
                If i Mod 2 = 0 Then
                    If PastLeft_Check.Checked Then
                        Z2 = UseCommon_distanceX
                    ElseIf RadioButton5.Checked Then
                        Z2 = UseCommon_distanceX
                    Else
                        Z2 = UseCommon_distanceX - InsertSize
                    End If
                Else
                    Z2 = 0
                End If

                For ModCol = 1 To Model_W
                    If i = 1 Then
                        If ModCol <> 1 Then
                            mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                            mod_Module1.S1.Name = "Dstr_BoxGroup" & i
                            '---------------------------------
                            If i Mod 2 = 0 Then
                                mod_Module1.S1.Rotate(180)
                                Z2 = Z2 + singModel_Hd + Gap_W - UseCommon_distance
                            Else
                                If ModCol Mod 2 = 0 Then
                                    Z2 = Z2 + singModel_Wd + Gap_W

                                Else
                                    Z2 = Z2 + singModel_Wd + Gap_W
                                End If
                            End If
                            '---------------------------------
                            mod_Module1.S1.Move(Z1, Z2)
                        End If
                    Else
                        mod_Module1.S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate


                        mod_Module1.S1.Name = "Dstr_BoxGroup" & i

                        ' As in 拼版, even rows are turned 180 degrees unless RadioButton5 is
                        ' checked.
                        If i Mod 2 = 0 Then
                            If RadioButton5.Checked Then

                            Else
                                mod_Module1.S1.Rotate(180.0)
                            End If

                        End If
                        If ModCol > 1 Then
                            Z2 = Z2 + singModel_Wd + Gap_W
                        End If
                        mod_Module1.S1.Move(Z1, Z2)

                    End If
                Next ModCol
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Crease set for the 雙插盒換邊 piece, named Dstr_Box2k_Line. It matches K_Line except that the top
    ''' lid hinge runs from point 20 to 21 and the bottom hinge test is reversed. Both follow where
    ''' 雙插盒換邊 placed its lids.
    ''' </summary>
    Public Sub K_Line1()

        CX(1) = Ax(2)
        CY(1) = Ay(2) - Yb

        CX(2) = Ax(6)
        CY(2) = CY(1)

        ' The top lid now sits on the second side panel, so its hinge runs from point 20 to 21.
        CX(3) = Ax(20)
        CY(3) = Ay(20)

        CX(4) = Ax(21)
        CY(4) = Ay(21)

        CX(5) = Ax(15)
        CY(5) = Ay(15) - Yb

        CX(6) = Ax(19)
        CY(6) = CY(5)

        CX(7) = Ax(43)
        CY(7) = Ay(43) + Yb

        CX(8) = Ax(39)
        CY(8) = CY(7)

        ' The reverse of K_Line's test, matching the bottom lid placement in 雙插盒換邊.
        If RadioButton6.Checked = False Then
            CX(9) = Ax(38)
            CY(9) = Ay(38)

            CX(10) = Ax(37)
            CY(10) = Ay(37)

        Else
            CX(9) = Ax(31)
            CY(9) = Ay(31)

            CX(10) = Ax(24)
            CY(10) = Ay(24)
        End If

        ' Points 13-18 are the three vertical folds between panels. Point 38 lies under point 7,
        ' point 37 under point 14, and point 31 under point 20.
        CX(11) = Ax(36)
        CY(11) = Ay(32) + Yb

        CX(12) = Ax(32)
        CY(12) = CY(11)

        CX(13) = Ax(7)
        CY(13) = Ay(7)

        CX(14) = Ax(38)
        CY(14) = Ay(38)

        CX(15) = Ax(14)
        CY(15) = Ay(14)

        CX(16) = Ax(37)
        CY(16) = Ay(37)

        CX(17) = Ax(20)
        CY(17) = Ay(20)

        CX(18) = Ax(31)
        CY(18) = Ay(31)

        '=================
        CX(19) = Ax(7) + 0.8
        CY(19) = Ay(7) + (SH - B_Size)

        CX(20) = CX(19) + SW - 1.6
        CY(20) = CY(19)

        If RadioButton5.Checked = False Then
            CX(21) = Ax(24) - SW + 0.8
        Else
            CX(21) = Ax(38) + 0.8
        End If
        CY(21) = Ay(24) - (SH - B_Size)
        CX(22) = CX(21) + SW - 1.6
        CY(22) = CY(21)

        CX(23) = CX(19)
        CY(23) = CY(19)

        CX(24) = CX(23) + (SW - 1.6 - TonWD) / 2
        CY(24) = CY(23)

        CX(25) = CX(24) + TonWD
        CY(25) = CY(23)

        CX(26) = CX(25) + (SW - 1.6 - TonWD) / 2
        CY(26) = CY(25)

        CX(27) = CX(21)
        CY(27) = CY(21)

        CX(28) = CX(27) + (SW - 1.6 - TonWD) / 2
        CY(28) = CY(27)

        CX(29) = CX(28) + TonWD
        CY(29) = CY(28)

        CX(30) = CX(29) + (SW - 1.6 - TonWD) / 2
        CY(30) = CY(29)

        '=========================
        crv = Draw.ActiveDocument.CreateCurve
        ' The crease path reuses crv: S1 starts as a zero-length segment and receives the curve at
        ' the end. It is a different shape from the cut path already stored in sX.
        S1 = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))

        ' These calls pass 1 as the last LineGO1 argument, as every crease call here does, while
        ' the outline routines pass 0.
        LineGO1(CX, CY, 3, 4, 1)
        LineGO1(CX, CY, 9, 10, 1)
        LineGO1(KLineX, KLINEY, 2, 3, 1)
        LineGO1(KLineX, KLINEY, 4, 5, 1)
        LineGO1(KLineX, KLINEY, 6, 7, 1)
        ' Ear folds come from KLineX slots 0-7, filled by the outline routine just before.
        LineGO1(KLineX, KLINEY, 0, 1, 1)

        ' With a tongue, both lids and both tongues have two fold segments each. Without one,
        ' slots 11-12 and 13-14 hold the top and bottom lid hinges.
        If TongBuckChkBox.Checked Then
            LineGO1(KLineX, KLINEY, 11, 12, 1)
            LineGO1(KLineX, KLINEY, 13, 14, 1)
            LineGO1(KLineX, KLINEY, 15, 16, 1)
            LineGO1(KLineX, KLINEY, 17, 18, 1)

            LineGO1(KLineX, KLINEY, 20, 21, 1)
            LineGO1(KLineX, KLINEY, 22, 23, 1)

            LineGO1(KLineX, KLINEY, 24, 25, 1)
            LineGO1(KLineX, KLINEY, 26, 27, 1)

        Else
            LineGO1(KLineX, KLINEY, 13, 14, 1)
            LineGO1(KLineX, KLINEY, 11, 12, 1)
        End If
        ' With a left glue flap, the body's left edge, from point 44 to 45, is where that flap
        ' bends, so it is also drawn as a crease.
        If PastLeft_Check.Checked Then
            LineGO1(Ax, Ay, 44, 45, 1)
        End If
        LineGO1(CX, CY, 13, 14, 1)
        LineGO1(CX, CY, 15, 16, 1)
        LineGO1(CX, CY, 17, 18, 1)


        ' With a right glue flap, its fold runs along point 21 to 24, pulled in by Yb at both
        ' ends. CX 19 and 20 are reused for that segment.
        If PastLeft_Check.Checked Then
            CX(19) = Ax(1)
            CY(19) = Ay(1) - Yb
            CX(20) = Ax(44)
            CY(20) = Ay(44)
        Else
            CX(19) = Ax(21)
            CY(19) = Ay(21) - Yb

            CX(20) = Ax(24)
            CY(20) = Ay(24) + Yb
            LineGO1(CX, CY, 19, 20, 1)
        End If

        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        ' This name must match the selection in 雙插盒換邊.
        S1.Name = "Dstr_Box2k_Line"
        S1.Selected = True
        ' Colour code 1 marks creases; the cut outline uses 0.
        SetOutLineColor(1, S1)

    End Sub

    ''' <summary>
    ''' Crease set for the main piece, drawn as one curve named Dstr_Boxk_Line, which TwoLidBOX雙蓋盒
    ''' groups with the cut outline. It covers the hinges of the top and bottom lids, the three
    ''' folds between panels, the ear and tongue folds saved in KLineX, and the glue-flap fold on
    ''' whichever side the flap is.
    ''' </summary>
    Sub K_Line()
        CX(1) = Ax(2)
        CY(1) = Ay(2) - Yb

        CX(2) = Ax(6)
        CY(2) = CY(1)

        ' The top lid sits on the first side panel, so its hinge runs from point 7 to 14.
        CX(3) = Ax(7)
        CY(3) = Ay(7)

        CX(4) = Ax(14)
        CY(4) = Ay(14)

        CX(5) = Ax(15)
        CY(5) = Ay(15) - Yb

        CX(6) = Ax(19)
        CY(6) = CY(5)

        CX(7) = Ax(43)
        CY(7) = Ay(43) + Yb

        CX(8) = Ax(39)
        CY(8) = CY(7)

        ' Must stay in step with TwoLidBOX雙蓋盒. With RadioButton6, the bottom lid is under the
        ' first side panel (point 38 to 37); otherwise it is under the second (point 31 to 24).
        If RadioButton6.Checked = True Then
            CX(9) = Ax(38)
            CY(9) = Ay(38)

            CX(10) = Ax(37)
            CY(10) = Ay(37)

        Else
            CX(9) = Ax(31)
            CY(9) = Ay(31)

            CX(10) = Ax(24)
            CY(10) = Ay(24)
        End If

        ' Points 13-18 give the vertical folds between panels, each running from the top edge down
        ' to the bottom.
        CX(11) = Ax(36)
        CY(11) = Ay(32) + Yb

        CX(12) = Ax(32)
        CY(12) = CY(11)

        CX(13) = Ax(7)
        CY(13) = Ay(7)

        CX(14) = Ax(38)
        CY(14) = Ay(38)

        CX(15) = Ax(14)
        CY(15) = Ay(14)

        CX(16) = Ax(37)
        CY(16) = Ay(37)

        CX(17) = Ax(20)
        CY(17) = Ay(20)

        CX(18) = Ax(31)
        CY(18) = Ay(31)

        '=================
        CX(19) = Ax(7) + 0.8   'Dpoint
        CY(19) = Ay(7) + (SH - B_Size)

        CX(20) = CX(19) + SW - 1.6   'Dpoint
        CY(20) = CY(19)

        If RadioButton5.Checked = True Then
            CX(21) = Ax(24) - SW + 0.8    'Dpoint
        Else
            CX(21) = Ax(38) + 0.8     'Dpoint
        End If
        CY(21) = Ay(24) - (SH - B_Size)

        CX(22) = CX(21) + SW - 1.6 'Dpoint
        CY(22) = CY(21)

        CX(23) = CX(19)
        CY(23) = CY(19)

        CX(24) = CX(23) + (SW - 1.6 - TonWD) / 2
        CY(24) = CY(23)

        CX(25) = CX(24) + TonWD
        CY(25) = CY(23)

        CX(26) = CX(25) + (SW - 1.6 - TonWD) / 2
        CY(26) = CY(25)

        CX(27) = CX(21)
        CY(27) = CY(21)

        CX(28) = CX(27) + (SW - 1.6 - TonWD) / 2
        CY(28) = CY(27)

        CX(29) = CX(28) + TonWD
        CY(29) = CY(28)

        CX(30) = CX(29) + (SW - 1.6 - TonWD) / 2
        CY(30) = CY(29)

        '=========================
        crv = Draw.ActiveDocument.CreateCurve
        S1 = Draw.ActiveLayer.CreateLineSegment(CX(1), CY(1), CX(1), CY(1))

        LineGO1(CX, CY, 3, 4, 1)
        LineGO1(CX, CY, 9, 10, 1)

        ' KLineX slots 0-7 hold the four ear folds copied by TwoLidBOX雙蓋盒.
        LineGO1(KLineX, KLINEY, 0, 1, 1)
        LineGO1(KLineX, KLINEY, 2, 3, 1)
        LineGO1(KLineX, KLINEY, 4, 5, 1)
        LineGO1(KLineX, KLINEY, 6, 7, 1)      '給耳朵畫對折線的

        If TongBuckChkBox.Checked Then
            LineGO1(KLineX, KLINEY, 11, 12, 1)
            LineGO1(KLineX, KLINEY, 13, 14, 1)
            LineGO1(KLineX, KLINEY, 15, 16, 1)
            LineGO1(KLineX, KLINEY, 17, 18, 1)

            LineGO1(KLineX, KLINEY, 20, 21, 1)
            LineGO1(KLineX, KLINEY, 22, 23, 1)

            LineGO1(KLineX, KLINEY, 24, 25, 1)
            LineGO1(KLineX, KLINEY, 26, 27, 1)

        Else
            LineGO1(KLineX, KLINEY, 13, 14, 1)
            LineGO1(KLineX, KLINEY, 11, 12, 1)
        End If

        If PastLeft_Check.Checked Then
            LineGO1(Ax, Ay, 44, 45, 1)
        End If
        LineGO1(CX, CY, 13, 14, 1)    'SH <TON
        LineGO1(CX, CY, 15, 16, 1)
        LineGO1(CX, CY, 17, 18, 1)

        ' A left glue flap's fold was already drawn from point 44 to 45. A right flap's fold runs
        ' along point 21 to 24, inset by Yb at both ends.
        If PastLeft_Check.Checked = True Then
            CX(19) = Ax(1)
            CY(19) = Ay(1) - Yb

            CX(20) = Ax(44)
            CY(20) = Ay(44)
        Else
            CX(19) = Ax(21)
            CY(19) = Ay(21) - Yb

            CX(20) = Ax(24)
            CY(20) = Ay(24) + Yb
            LineGO1(CX, CY, 19, 20, 1)
        End If

        S1.Curve.CopyAssign(crv)
        S1.Fill.ApplyNoFill()
        ' TwoLidBOX雙蓋盒 selects this shape by this exact name when building Dstr_BoxGroup.
        S1.Name = "Dstr_Boxk_Line"
        S1.Selected = True
        SetOutLineColor(1, S1)
    End Sub


End Class
End Namespace

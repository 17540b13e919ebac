' Computes the overall size of a grid of flat box blanks and how many sheets an order needs, and
' draws the outlines of box panels and tabs as point lists. 計算B reads dimensions and options from
' the form's text boxes, radio buttons and check boxes into shared fields such as PaperSize,
' PaperSizeA, InsertSize, Movex, Movey and TurnTo_Flage. UpCaas, UpcaasHEM, MinFunction and
' MFunction each fill local point arrays, pass index ranges to LineGO1, use LeftRadianaaa for
' rounded corners, and record key points in the shared Kline_X/Kline_Y arrays. The drawing
' routines read PaperSize and PaperSizeA, so 計算B must have run with InitFlage set before they are
' called.
Imports System.Math
Namespace DrawMarker
Partial Public Class B016天地蓋盒frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While False, 計算B returns 0 at once and leaves its ByRef outputs and the shared fields
    ''' unchanged.
    ''' </summary>
    Dim InitFlage As Boolean

    ''' <summary>
    ''' 計算B sets this to True when the grid came out taller than wide and the two totals were
    ''' swapped.
    ''' </summary>
    Dim TurnTo_Flage As Boolean
    ''' <summary>
    ''' Footprint of one unfolded blank across and down, computed by 計算B as (SH + SH1 + InsertSize)
    ''' * 2 plus SW or SL.
    ''' </summary>
    Dim SingModel_Wd, singModel_Hd As Single
    ''' <summary>
    ''' Overlap subtracted at each row boundary in the height total; 計算B sets it to 0 before use, so
    ''' no overlap is subtracted.
    ''' </summary>
    Dim UseCommon_distance As Single

    ''' <summary>
    ''' Margin added on both sides of the width and once to the height; it also shifts Movex and
    ''' Movey.
    ''' </summary>
    Dim Paper_Gap As Single
    ''' <summary>
    ''' Extra height added to the layout, held in the base unit after conversion from the unit shown
    ''' by labPrintUnit.
    ''' </summary>
    Dim Grip_Size As Single
    ''' <summary>
    ''' Inside 計算B the parameters with these names shadow these fields, so that function neither
    ''' reads nor writes them.
    ''' </summary>
    Dim Model_W, Model_H As Integer

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPaper_Gap As System.Windows.Forms.TextBox
    Friend WithEvents txtGap_W As System.Windows.Forms.TextBox
    Friend WithEvents txtGap_H As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its text selects the unit used to read txtGrip_Size and to report pmw and pmh.
    ''' </summary>
    Private WithEvents labPrintUnit As System.Windows.Forms.Label
    Friend WithEvents txtGrip_Size As System.Windows.Forms.TextBox
    Friend WithEvents txtAppraiseNumber As System.Windows.Forms.TextBox
    ''' <summary>
    ''' labLin and labPaper hold the split sheet count written by 計算B, which then reads its ByRef
    ''' results back from their text.
    ''' </summary>
    Friend WithEvents labLin As System.Windows.Forms.Label
    Friend WithEvents labPaper As System.Windows.Forms.Label


    '************************ 天蓋盒計算
    Public Function 計算B(ByVal Model_W As Single, ByVal Model_H As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal RL As Integer) As Integer

        ' Reads one blank's dimensions (TextBox1-3 when RL is 0, otherwise TextBox4-6) and the
        ' gap, margin and paper options, and sets the shared sizing fields. It returns Model_W *
        ' Model_H pieces per layout, with pmw and pmh as the layout size and LIN1 and PAPER1 as
        ' the sheet count split into multiples of 500 and a remainder.
        If InitFlage = 0 Then Exit Function
        If RL = 0 Then
            ' Every text box value except txtGrip_Size and txtAppraiseNumber is divided by 10 into
            ' the base unit used throughout; Val gives 0 for empty or non-numeric text.
            SL = (Val(TextBox1.Text)) / 10
            SW = (Val(TextBox2.Text)) / 10

            SH = (Val(TextBox3.Text)) / 10

        Else
            SL = (Val(TextBox4.Text)) / 10
            SW = (Val(TextBox5.Text)) / 10

            SH = (Val(TextBox6.Text)) / 10


        End If

        Paper_Gap = (Val(txtPaper_Gap.Text)) / 10
        Dim Tmp As Single
        ' If the label matches none of the three unit resources, Grip_Size keeps the value it held
        ' from an earlier call.
        Select Case labPrintUnit.Text

            Case My.Resources.公分

                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋

                Grip_Size = CSng(mod_單位轉換.英吋轉公分(Val(txtGrip_Size.Text), 3))

            Case My.Resources.寸

                Grip_Size = CSng(mod_單位轉換.台寸轉公分(Val(txtGrip_Size.Text), 3))

        End Select
        Gap_W = (Val(txtGap_W.Text)) / 10
        Gap_H = (Val(txtGap_H.Text)) / 10
        AppraiseNumber = Val(txtAppraiseNumber.Text)
        ' If no radio button is checked, PaperSize and PaperSizeA keep their earlier values;
        ' RadioButton1 is the only choice that makes them differ (0.1 versus 0).
        If RadioButton1.Checked = True Then
            PaperSize = 0.1
            PaperSizeA = 0
        ElseIf RadioButton2.Checked = True Then
            PaperSize = 0.15
            PaperSizeA = 0.15
        ElseIf RadioButton3.Checked = True Then
            PaperSize = 0.25
            PaperSizeA = 0.25
        ElseIf RadioButton4.Checked = True Then
            PaperSize = (Val(TextBox8.Text)) / 10
            PaperSizeA = PaperSize
        End If

        ' SH1 is the depth less twice PaperSize: SH 4 with PaperSize 0.15 gives 3.7.
        SH1 = SH - PaperSize * 2

        ' TextBox7 is compared before the division by 10, so the check box only takes effect when
        ' the entered value exceeds 5; IstCarSize then becomes PaperSize * 2.5 instead of TextBox7
        ' / 10.
        If CheckBox6.Checked = True And Val(TextBox7.Text) > 5 Then
            IstCarSize = PaperSize * 2.5
        Else
            IstCarSize = (Val(TextBox7.Text)) / 10
        End If

        ' Int(x * 100) / 100 truncates to two decimals: SH 3.33 gives 0.666, then 0.66.
        SR1 = Int(SH / 5 * 100) / 100

        ' SH2 is SH plus half of SH, capped just below half of SW: SH 4 and SW 10 give 6, which
        ' exceeds 5, so SH2 becomes 5 - 0.15 = 4.85 with PaperSize 0.15.
        SH2 = SH + Int(SH / 2 * 100) / 100
        If SH2 > SW / 2 Then SH2 = SW / 2 - PaperSize

        A_Size = 0
        B_Size = PaperSize
        ' InsertSize steps with SH: 3 from 15 up, 2 above 5, 1.5 from 3 to 5, 1 from 2 up to 3,
        ' and SH / 2 below 2, so 0 when SH is 0.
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
        UseCommon_distance = 0
        ' Worked example: SH 4 gives InsertSize 1.5, and with SH1 3.7, SW 10 and SL 12 a blank
        ' spans (4 + 3.7 + 1.5) * 2 + 10 = 28.4 across and 30.4 down.
        SingModel_Wd = (SH + SH1 + InsertSize) * 2 + SW
        singModel_Hd = (SH + SH1 + InsertSize) * 2 + SL
        ' Across the width pieces are spaced by Gap_W, down the height by Gap_H; n pieces take n -
        ' 1 gaps.
        Wid_size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        ' With UseCommon_distance 0 the last term drops out; three rows of the blank above with
        ' Gap_H 0.5 give 30.4 * 3 + 1 = 92.2.
        Heig_size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)
        ' The swap keeps Wid_size as the longer side, so the margins added below go twice on the
        ' long side and once, with the grip, on the short side.
        If Heig_size > Wid_size Then
            Tmp = Heig_size
            Heig_size = Wid_size
            Wid_size = Tmp
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If


        ' Movex and Movey are offsets derived from the same blank dimensions and margin, left in
        ' shared fields for the drawing code.
        Movex = SL + (SH + SH1 + InsertSize) + Paper_Gap
        Movey = -InsertSize + B_Size - Paper_Gap

        Wid_size = Wid_size + Paper_Gap * 2
        ' The height takes one Paper_Gap, a fixed 0.5 and Grip_Size; ticking CheckBox9 removes
        ' that 0.5 again.
        Heig_size = Heig_size + Paper_Gap + 0.5
        Heig_size = Heig_size + Grip_Size
        If CheckBox9.Checked = True Then Heig_size = Heig_size - 0.5

        pmw = Wid_size
        pmh = Heig_size
        ' pmw and pmh start as the base-unit sizes and are replaced by the converted values; a
        ' label matching no resource takes Case Else, which uses the same helper as the third
        ' case.
        Select Case labPrintUnit.Text

            Case My.Resources.公分
                pmw = Wid_size
                pmh = Heig_size
            Case My.Resources.吋
                pmw = CSng(mod_單位轉換.公分轉英吋(Wid_size, 3))
                pmh = CSng(mod_單位轉換.公分轉英吋(Heig_size, 3))

            Case My.Resources.寸
                pmw = CSng(mod_單位轉換.公分轉台寸(Wid_size, 3))
                pmh = CSng(mod_單位轉換.公分轉台寸(Heig_size, 3))
            Case Else
                pmw = CSng(mod_單位轉換.公分轉台寸(Wid_size, 3))
                pmh = CSng(mod_單位轉換.公分轉台寸(Heig_size, 3))


        End Select

        Dim Value As Double

        ' AppraiseNumber is the piece count from txtAppraiseNumber, taken as entered without the
        ' division by 10.
        Value = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
        ' Any fraction lifts the count to the next whole sheet: 1000 pieces at 6 per sheet gives
        ' 166.7, then 167.
        If Value * 10 Mod 10 Then Value = Value - (Value * 10 Mod 10) / 10 + 1

        ' The sheet count splits into a remainder below 500 and whole multiples of 500: 1234 gives
        ' labPaper 234 and labLin 2, and anything below 500 gives labLin 0.
        labPaper.Text = Int(Value Mod 500)
        If Value >= 500 Then
            labLin.Text = (Value - Val(labPaper.Text)) / 500
        Else
            labLin.Text = 0
        End If

        ' The ByRef results are read back from the label text, so they carry exactly what the
        ' labels display.
        LIN1 = Val(labLin.Text)
        PAPER1 = Val(labPaper.Text)
        計算B = Model_W * Model_H

    End Function
    '************************ 上下介刂分蓋盒
    Public Sub UpCaas(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal H As Single, ByVal B_Size As Single, ByVal RL As Integer)




        ' Builds a 14-point outline that starts and ends on the base line at (x, y): up H, a notch
        ' inset by 2 * PaperSize for H1 - B_Size, back to x and on to H + H1, a B_Size tab w wide,
        ' then the mirror of that path down the right edge at x + w. RL 0 draws upward and any
        ' other value downward.
        Dim H1 As Single
        Dim lineX(20) As Single
        Dim lineY(20) As Single
        Dim xSpace As Single

        Dim h2 As Single


        H1 = H - PaperSize

        ' With PaperSize 0.15 the notch's inner edge sits 0.3 in from each side.
        xSpace = PaperSize * 2
        h2 = B_Size

        Select Case RL

            Case 0

                lineX(1) = x : lineY(1) = y
                lineX(2) = lineX(1) : lineY(2) = lineY(1) + H

                lineX(3) = lineX(2) + xSpace : lineY(3) = lineY(2)
                lineX(4) = lineX(3) : lineY(4) = lineY(3) + (H1 - B_Size)
                lineX(5) = lineX(2) : lineY(5) = lineY(4)

                lineX(6) = lineX(5) : lineY(6) = lineY(2) + H1
                lineX(7) = lineX(6) : lineY(7) = lineY(6) + h2
                lineX(8) = lineX(7) + w : lineY(8) = lineY(7)
                lineX(9) = lineX(8) : lineY(9) = lineY(8) - h2
                lineX(10) = lineX(9) : lineY(10) = lineY(9) - B_Size

                lineX(11) = lineX(10) - xSpace : lineY(11) = lineY(10)
                lineX(12) = lineX(11) : lineY(12) = lineY(2)
                lineX(13) = lineX(12) + xSpace : lineY(13) = lineY(12)
                lineX(14) = lineX(13) : lineY(14) = lineY(1)

                LineGO1(lineX, lineY, 1, 14, 0)
            ' The downward branch measures the notch and the second segment from H rather than H1.
            Case Else

                lineX(1) = x : lineY(1) = y
                lineX(2) = lineX(1) : lineY(2) = lineY(1) - H

                lineX(3) = lineX(2) + xSpace : lineY(3) = lineY(2)
                lineX(4) = lineX(3) : lineY(4) = lineY(3) - (H - B_Size)
                lineX(5) = lineX(2) : lineY(5) = lineY(4)

                lineX(6) = lineX(5) : lineY(6) = lineY(2) - H
                lineX(7) = lineX(6) : lineY(7) = lineY(6) - h2
                lineX(8) = lineX(7) + w : lineY(8) = lineY(7)
                lineX(9) = lineX(8) : lineY(9) = lineY(8) + h2
                lineX(10) = lineX(9) : lineY(10) = lineY(9) + B_Size

                lineX(11) = lineX(10) - xSpace : lineY(11) = lineY(10)
                lineX(12) = lineX(11) : lineY(12) = lineY(2)
                lineX(13) = lineX(12) + xSpace : lineY(13) = lineY(12)
                lineX(14) = lineX(13) : lineY(14) = lineY(1)

                LineGO1(lineX, lineY, 1, 14, 0)


        End Select
        ' Kline slots 1 to 4 are overwritten with the two base-line ends and the notch corners at
        ' the first fold (points 3 and 12).
        Kline_X(1) = lineX(1) : Kline_Y(1) = lineY(1)
        Kline_X(2) = lineX(14) : Kline_Y(2) = lineY(14)
        Kline_X(3) = lineX(3) : Kline_Y(3) = lineY(3)
        Kline_X(4) = lineX(12) : Kline_Y(4) = lineY(12)

    End Sub

    ''' <summary>
    ''' Draws a tab of width w and length L in one of four orientations, with a corner of radius r
    ''' drawn by LeftRadianaaa between two LineGO1 runs; any RL outside 0 to 3 draws nothing and
    ''' leaves Kline_X/Kline_Y unchanged.
    ''' </summary>
    Public Sub MinFunction(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal w As Single, ByVal r As Single, ByVal RL As Integer)


        Dim lineX(20) As Single
        Dim lineY(20) As Single
        Dim xSpace, w1, w2, LL As Single
        Dim w3 As Single

        ' This fixed 0.15 inset is separate from PaperSize.
        xSpace = 0.15
        ' Each split point is truncated to two decimals: w 6 and r 0.5 give w1 2, w2 0.5, LL 3.5
        ' and w3 1.5, and in case 0 the steps sum to x + r + LL + w3 + w2 = x + w = x + 6.
        w1 = Int(w / 3 * 100) / 100
        w2 = Int(w1 / 4 * 100) / 100
        LL = w - r - w1
        w3 = w1 - w2
        Select Case RL
            Case 0
                lineX(0) = x : lineY(0) = y - PaperSize
                lineX(1) = x + xSpace : lineY(1) = lineY(0)
                lineX(2) = lineX(1) : lineY(2) = lineY(1) + (L - r)
                lineX(3) = lineX(2) + r : lineY(3) = lineY(2) + r
                lineX(4) = lineX(3) + LL - xSpace : lineY(4) = lineY(2) + r
                lineX(5) = lineX(4) + w3 : lineY(5) = lineY(1) + w
                lineX(6) = lineX(5) + w2 : lineY(6) = lineY(5)
                lineX(7) = lineX(6) : lineY(7) = lineY(1)

                ' The first run stops at point 2 and the next starts at point 3, r away on both
                ' axes, leaving the gap that the arc fills.
                LineGO1(lineX, lineY, 0, 2, 0)
                LeftRadianaaa(lineX(2), lineY(2), r, 0, 0, 0)
                LineGO1(lineX, lineY, 3, 7, 0)

                Kline_X(1) = lineX(1) : Kline_Y(1) = lineY(1)
                Kline_X(2) = lineX(7) : Kline_Y(2) = lineY(7)
            ' Cases 1 and 2 start at x and put the 0.15 step at the far end; cases 2 and 3 mirror
            ' cases 1 and 0 downward.
            Case 1
                lineX(0) = x : lineY(0) = y
                lineX(1) = x : lineY(1) = y - PaperSize
                lineX(2) = lineX(1) : lineY(2) = lineY(1) + w

                lineX(3) = lineX(1) + w2 : lineY(3) = lineY(2)
                lineX(4) = lineX(1) + w1 : lineY(4) = lineY(1) + L
                lineX(5) = lineX(4) + LL - xSpace : lineY(5) = lineY(4)
                lineX(6) = lineX(5) + r : lineY(6) = lineY(1) + L - r
                lineX(7) = lineX(6) : lineY(7) = lineY(1)
                lineX(8) = lineX(7) + xSpace : lineY(8) = lineY(7)

                LineGO1(lineX, lineY, 0, 5, 0)
                LeftRadianaaa(lineX(5), lineY(5), r, 0, 1, 1)
                LineGO1(lineX, lineY, 6, 8, 0)

                Kline_X(1) = lineX(1) : Kline_Y(1) = lineY(1)
                Kline_X(2) = lineX(7) : Kline_Y(2) = lineY(7)

            Case 2
                lineX(0) = x : lineY(0) = y
                lineX(1) = x : lineY(1) = y + PaperSize
                lineX(2) = lineX(1) : lineY(2) = lineY(1) - w

                lineX(3) = lineX(2) + w2 : lineY(3) = lineY(2)
                lineX(4) = lineX(1) + w1 : lineY(4) = lineY(1) - L
                lineX(5) = lineX(1) + (w - r - xSpace) : lineY(5) = lineY(4)
                lineX(6) = lineX(5) + r : lineY(6) = lineY(1) - (L - r)
                lineX(7) = lineX(1) + (w - xSpace) : lineY(7) = lineY(1)
                lineX(8) = lineX(7) + xSpace : lineY(8) = lineY(1)

                LineGO1(lineX, lineY, 0, 5, 0)
                LeftRadianaaa(lineX(5) + r, lineY(5) + r, r, 0, 2, 0)
                LineGO1(lineX, lineY, 6, 8, 0)

                Kline_X(1) = lineX(1) : Kline_Y(1) = lineY(1)
                Kline_X(2) = lineX(7) : Kline_Y(2) = lineY(7)
            Case 3
                lineX(0) = x : lineY(0) = y + PaperSize
                lineX(1) = x + xSpace : lineY(1) = lineY(0)
                lineX(2) = lineX(1) : lineY(2) = lineY(1) - (L - r)

                LineGO1(lineX, lineY, 0, 2, 0)
                ' The arc is drawn before points 3 to 8 are set, but it takes its position from
                ' point 2 alone, so this order does not change the drawing.
                LeftRadianaaa(lineX(2) + r, lineY(2) - r, r, 0, 3, 0)
                lineX(3) = lineX(2) + r : lineY(3) = lineY(2) - r
                lineX(4) = lineX(3) + LL - xSpace : lineY(4) = lineY(3)
                lineX(5) = lineX(4) + w3 : lineY(5) = lineY(0) - w
                ' Only case 3 takes PaperSizeA off the last step and adds it back as a separate
                ' final point, so with PaperSizeA 0 points 7 and 8 coincide.
                lineX(6) = lineX(5) + w2 - PaperSizeA : lineY(6) = lineY(5)
                lineX(7) = lineX(6) : lineX(7) = lineX(6) : lineY(7) = lineY(1)
                lineX(8) = lineX(7) + PaperSizeA : lineY(8) = lineY(7)
                LineGO1(lineX, lineY, 3, 8, 0)
                Kline_X(1) = lineX(1) : Kline_Y(1) = lineY(1)
                Kline_X(2) = lineX(7) : Kline_Y(2) = lineY(7)

        End Select

    End Sub

    ''' <summary>
    ''' Draws a panel of width w and height L with two corners of radius R and a step of L1 at one
    ''' end, in four orientations, storing its two end points in Kline slots 1 and 2; RL outside 0
    ''' to 3 draws nothing.
    ''' </summary>
    Public Sub MFunction(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal w As Single, ByVal R As Single, ByVal L1 As Single, ByVal RL As Integer)

        Dim lineX(20) As Single
        Dim lineY(20) As Single
        Dim xSpace As Single

        Dim y1 As Single
        xSpace = 0.15

        Select Case RL
            Case 0

                ' Case 0 starts PaperSize above the low line y1 = y - 3 * PaperSize, drops to it,
                ' steps L1 back to x and climbs to y before the panel edge begins.
                y1 = y - PaperSize * 3

                lineX(0) = x + L1 : lineY(0) = y1 + PaperSize
                lineX(1) = lineX(0) : lineY(1) = y1
                lineX(2) = x : lineY(2) = y1
                lineX(3) = x : lineY(3) = y
                lineX(4) = lineX(3) : lineY(4) = lineY(3) + (L - R)
                lineX(5) = lineX(4) + R : lineY(5) = lineY(4) + R
                ' The far corner sits at x + w - xSpace, so the edge ends 0.15 short of x + w, and
                ' point 9 closes that gap at y - PaperSize.
                lineX(6) = lineX(2) + (w - xSpace - R) : lineY(6) = lineY(4) + R
                lineX(7) = lineX(6) + R : lineY(7) = lineY(6) - R
                lineX(8) = lineX(7) : lineY(8) = lineY(0)
                lineX(9) = lineX(8) + xSpace : lineY(9) = lineY(8) + PaperSize
                LineGO1(lineX, lineY, 0, 4, 0)
                LeftRadianaaa(lineX(4), lineY(4), R, 0, 0, 0)
                LineGO1(lineX, lineY, 5, 6, 0)
                LeftRadianaaa(lineX(6), lineY(6), R, 0, 1, 0)
                LineGO1(lineX, lineY, 7, 9, 0)

                Kline_X(1) = lineX(0) : Kline_Y(1) = lineY(0)
                Kline_X(2) = lineX(8) : Kline_Y(2) = lineY(8)
            ' Cases 1 and 2 put the L1 step at the far end, ending L1 back from x + w, and Kline
            ' slot 1 takes point 2 rather than point 0.
            Case 1
                lineX(1) = x : lineY(1) = y - PaperSize
                lineX(2) = lineX(1) + xSpace : lineY(2) = lineY(1) - PaperSize
                lineX(3) = lineX(2) : lineY(3) = lineY(2) + L - R
                lineX(4) = lineX(3) + R : lineY(4) = lineY(3) + R
                lineX(5) = lineX(4) + w - R * 2 - xSpace : lineY(5) = lineY(4)
                lineX(6) = lineX(5) + R : lineY(6) = lineY(3)
                lineX(7) = lineX(6) : lineY(7) = lineY(2) - PaperSize
                lineX(8) = lineX(7) - L1 : lineY(8) = lineY(7)
                lineX(9) = lineX(8) : lineY(9) = lineY(8) + PaperSize

                LineGO1(lineX, lineY, 1, 3, 0)
                LeftRadianaaa(lineX(3), lineY(3), R, 0, 0, 0)
                LineGO1(lineX, lineY, 4, 5, 0)
                LeftRadianaaa(lineX(5), lineY(5), R, 0, 1, 0)
                LineGO1(lineX, lineY, 6, 9, 0)

                Kline_X(1) = lineX(2) : Kline_Y(1) = lineY(2)
                Kline_X(2) = lineX(9) : Kline_Y(2) = lineY(9)
            Case 2

                lineX(1) = x : lineY(1) = y + PaperSize
                lineX(2) = lineX(1) + xSpace : lineY(2) = lineY(1) + PaperSize
                lineX(3) = lineX(2) : lineY(3) = lineY(2) - (L - R)
                lineX(4) = lineX(3) + R : lineY(4) = lineY(3) - R
                lineX(5) = lineX(4) + (w - R * 2 - xSpace) : lineY(5) = lineY(4)
                lineX(6) = lineX(5) + R : lineY(6) = lineY(3)
                lineX(7) = lineX(6) : lineY(7) = lineY(1) + PaperSize * 2
                lineX(8) = lineX(7) - L1 : lineY(8) = lineY(7)
                lineX(9) = lineX(8) : lineY(9) = lineY(8) - PaperSize

                LineGO1(lineX, lineY, 1, 3, 0)
                LeftRadianaaa(lineX(3) + R, lineY(3) - R, R, 0, 3, 0)
                LineGO1(lineX, lineY, 4, 5, 0)
                LeftRadianaaa(lineX(5) + R, lineY(5) + R, R, 0, 2, 0)
                LineGO1(lineX, lineY, 6, 9, 0)

                Kline_X(1) = lineX(2) : Kline_Y(1) = lineY(2)
                Kline_X(2) = lineX(9) : Kline_Y(2) = lineY(9)

            Case 3

                ' Case 3 is case 0 mirrored downward with the same offsets.
                y1 = y + PaperSize * 3


                lineX(0) = x + L1 : lineY(0) = y1 - PaperSize
                lineX(1) = lineX(0) : lineY(1) = y1

                lineX(2) = x : lineY(2) = y1
                lineX(3) = x : lineY(3) = y
                lineX(4) = lineX(3) : lineY(4) = lineY(3) - (L - R)
                lineX(5) = lineX(4) + R : lineY(5) = lineY(4) - R
                lineX(6) = lineX(5) + (w - R * 2 - xSpace) : lineY(6) = lineY(4) - R
                lineX(7) = lineX(6) + R : lineY(7) = lineY(6) + R
                lineX(8) = lineX(7) : lineY(8) = lineY(0)
                lineX(9) = lineX(8) + xSpace : lineY(9) = lineY(0) - PaperSize

                LineGO1(lineX, lineY, 0, 4, 0)
                LeftRadianaaa(lineX(4) + R, lineY(4) - R, R, 0, 3, 0)
                LineGO1(lineX, lineY, 5, 6, 0)
                LeftRadianaaa(lineX(6) + R, lineY(6) + R, R, 0, 2, 0)
                LineGO1(lineX, lineY, 7, 9, 0)

                Kline_X(1) = lineX(0) : Kline_Y(1) = lineY(0)
                Kline_X(2) = lineX(8) : Kline_Y(2) = lineY(8)

        End Select

    End Sub

    '************************ 摺邊型(漏襯底)
    ' MFunction 的摺邊版: 內襯片的耳片起點比外框低 hem - PaperSize, 於內襯與漏襯底之間再切一刀,
    ' 接回漏襯底的邊線 (HeavenEarthHEMBox 的點 4/34/49/80); Kline_X/Kline_Y 1~2 同 MFunction。
    Public Sub MFunctionHem(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal w As Single, ByVal R As Single, ByVal L1 As Single, ByVal RL As Integer)
        ' The extra cut is vertical: at x + w for RL 0 and for any value other than 1 or 2, at x
        ' for 1 and 2, running from PaperSize on one side of y to d on the other.
        Dim lineX(2) As Single
        Dim lineY(2) As Single
        ' With hem 0.5 and PaperSize 0.15, d is 0.5 - 0.3 = 0.2.
        Dim d As Single = hem - PaperSize * 2

        ' MFunction runs first, so Kline slots 1 and 2 hold its points; the single cut added here
        ' leaves them unchanged.
        MFunction(x, y, L, w, R, L1, RL)
        Select Case RL
            Case 0
                lineX(1) = x + w : lineY(1) = y - PaperSize : lineY(2) = y + d
            Case 1
                lineX(1) = x : lineY(1) = y + d : lineY(2) = y - PaperSize
            Case 2
                lineX(1) = x : lineY(1) = y - d : lineY(2) = y + PaperSize
            Case Else
                lineX(1) = x + w : lineY(1) = y + PaperSize : lineY(2) = y - d
        End Select
        lineX(2) = lineX(1)
        LineGO1(lineX, lineY, 1, 2, 0)
    End Sub

    ' UpCaas 的摺邊版: 外框 H - PaperSize, 漏襯底 hem (兩端斜角內縮 hem), 內襯 H - PaperSize * 3
    ' (前段兩側內縮 hem, 末段 B_Size 全寬), 插舌 B_Size; RL 0 向上, 其他向下。
    ' Kline_X/Kline_Y: 1~2 底摺線, 3~4 外框與漏襯底, 5~6 漏襯底與內襯。
    Public Sub UpcaasHEM(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal H As Single, ByVal B_Size As Single, ByVal hem As Single, ByVal RL As Integer)
        ' s flips every vertical offset so one set of formulas serves both directions; points 1 to
        ' 7 trace the left half and the loop mirrors them. With H 4 and PaperSize 0.15, H1 is 3.85
        ' and H2 is 3.55.
        Dim lineX(14) As Single
        Dim lineY(14) As Single
        Dim H1, H2, s As Single
        Dim i As Integer

        H1 = H - PaperSize
        H2 = H1 - PaperSize * 2
        s = 1
        If RL <> 0 Then s = -1

        lineX(1) = x : lineY(1) = y
        lineX(2) = x : lineY(2) = y + H1 * s
        lineX(3) = x + hem : lineY(3) = lineY(2) + hem * s
        lineX(4) = lineX(3) : lineY(4) = lineY(3) + (H2 - B_Size) * s
        lineX(5) = x : lineY(5) = lineY(4)
        ' Point 6 lies H2 beyond point 3, so after the inset from 3 to 4 and the return to x at 5
        ' there is B_Size left before 6; point 7 then adds the B_Size tab.
        lineX(6) = x : lineY(6) = lineY(3) + H2 * s
        lineX(7) = x : lineY(7) = lineY(6) + B_Size * s
        ' 8~14 與 7~1 左右對稱
        For i = 8 To 14
            ' Reflection about x + w / 2: point 8 mirrors point 7 at x to x + w, point 11 mirrors
            ' point 4 at x + hem to x + w - hem, and point 14 mirrors point 1 back onto the base
            ' line.
            lineX(i) = x * 2 + w - lineX(15 - i) : lineY(i) = lineY(15 - i)
        Next
        LineGO1(lineX, lineY, 1, 14, 0)

        ' Pairs each left point with its mirror: i = 1 stores points 1 and 14, i = 2 points 2 and
        ' 13, and i = 3 points 3 and 12 in Kline slots 1 to 6.
        For i = 1 To 3
            Kline_X(i * 2 - 1) = lineX(i) : Kline_Y(i * 2 - 1) = lineY(i)
            Kline_X(i * 2) = lineX(15 - i) : Kline_Y(i * 2) = lineY(15 - i)
        Next
    End Sub

End Class
End Namespace

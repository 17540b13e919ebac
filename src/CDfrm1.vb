' Builds a layout in the drawing application from sizes typed into the form. Button1 opens the
' application through OpenCorelDraw, minimizes the form and runs CDdownup, which reads the text
' boxes, sizes the page and places blocks on a locked base layer. CheckBox3, CheckBox4 and
' CheckBox2 then add a drafting layer with outlines, a locked non-printing dimension layer and
' guidelines. CheckBox6 selects an AA by BB front block, doubled when CheckBox5 is checked.
' CheckBox7 selects a strip of widths HW3, HW1, HW3 and height HW2, and with both checked the
' strip sits 0.4 right of the blocks. Later passes reuse coordinates from the first pass, so their
' order must be kept.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading.Thread
Imports System.Resources
Imports System.Globalization

Namespace DrawMarker
Public Class CDfrm1
    ''' <summary>
    ''' Late-bound handle to the document created in CDdownup; Option Strict Off lets its members be
    ''' called without a typed reference.
    ''' </summary>
    Private doc1 As Object
    ''' <summary>
    ''' Closing also runs the FormClosing handler, which shows the start form again, so every close
    ''' path returns there.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub
    Private Sub CD上下標frm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Reuses the start form's title image so both forms show the same header.
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If OpenCorelDraw returns False, nothing is minimized or drawn.
        If OpenCorelDraw() = False Then Exit Sub
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CDdownup()
    End Sub
    Private Sub CDdownup()
        Dim X() As Single = New Single(30) {} : Dim Y() As Single = New Single(30) {} : Dim X1, Y1, Y2, X2, Y3, X3, Y4, X4 As Single : Dim AA, BB As Single ''' 基本參數
        Dim Y1pp1, Y1pp2, FHpp1, FHpp2, X1pp1, X1pp2, Wp1, Hp1, Wp2, Hp2 As Single : Dim H1, B2, H2, B6, H6, W3, H3, W7, H7 As Single
        Dim B4, H4, W9, H9 As Single : Dim PAX1, PAY1, PAX2, PAY2, PAX3, PAY3, PAY4, PAX5, PAY5, PAX6, PAY6, PAX7, PAY7, PAX8, PAY8, PAX9 As Single : Dim HW1, HW2, HW3 As Single
        ' Val reads leading digits and gives 0 for non-numeric text, and each entry is divided by
        ' 10, so typing 55 gives 5.5 in the centimetre unit set below.
        AA = Val(Me.TextBox1.Text) / 10 : BB = Val(Me.TextBox2.Text) / 10 : HW1 = Val(Me.TextBox4.Text) / 10 : HW2 = Val(Me.TextBox5.Text) / 10 : HW3 = Val(Me.TextBox6.Text) / 10 ''' 正面參數
        Dim W1 As Single
        ' Page size example with CheckBox5, 6 and 7 checked, AA=5, BB=3, HW1=3, HW2=2 and HW3=1:
        ' W1 = 10+3+2+0.4 = 15.4 and H1 = 3. If neither CheckBox6 nor CheckBox7 is checked, W1 and
        ' H1 keep 0.
        If Me.CheckBox6.Checked = True And Me.CheckBox7.Checked = True Then
            If Me.CheckBox5.Checked = True Then
                W1 = AA * 2 + HW1 + HW3 * 2 + 0.4
                H1 = BB
            Else
                W1 = AA + HW1 + HW3 * 2 + 0.4
                H1 = BB
            End If
        ElseIf Me.CheckBox6.Checked = True Then
            If Me.CheckBox5.Checked = True Then
                W1 = AA * 2
                H1 = BB
            Else
                W1 = AA
                H1 = BB
            End If
        ElseIf Me.CheckBox7.Checked = True Then
            W1 = HW1 + HW3 * 2
            H1 = HW2
        End If
        ' The origin is 0,0, so every -X1 and -Y1 below evaluates to 0.
        X1 = 0 : Y1 = 0 : ''' 基準點參數
        Draw.Unit = cdrCentimeter : doc1 = Draw.CreateDocument : doc1.Unit = cdrCentimeter
        doc1.MasterPage.SetSize(W1, H1) : LR1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
        If Me.CheckBox6.Checked = True And Me.CheckBox7.Checked = True Then
            If Me.CheckBox5.Checked = True Then
                ' The second block starts at the first block's X3, so with AA=5 the blocks span 0
                ' to 5 and 5 to 10. X2 and X3 are left describing the second block, which is why
                ' the dimension code later subtracts AA to reach the first.
                X2 = -X1 : Y2 = -Y1 : Y3 = Y2 + BB : X3 = X2 + AA : Call 方塊(X2, Y2, X3, Y3, 0) : X2 = X3 : Y2 = -Y1 : Y3 = Y2 + BB : X3 = X2 + AA : Call 方塊(X2, Y2, X3, Y3, 0)
            Else
                X2 = -X1 : Y2 = -Y1 : Y3 = Y2 + BB : X3 = X2 + AA : Call 方塊(X2, Y2, X3, Y3, 0)
            End If
            ' The strip starts 0.4 past the last block. Continuing the example, the panels run
            ' 10.4–11.4, 11.4–14.4 and 14.4–15.4, ending exactly at W1.
            PAX6 = X3 + 0.4
            PAY4 = -Y1 : PAY5 = PAY4 + HW2 : PAX7 = PAX6 + HW3 : Call 方塊(PAX6, PAY4, PAX7, PAY5, 0) : Y4 = PAY4 : X4 = PAX7 : PAY6 = Y4 + HW2 : PAX8 = X4 + HW1 : Call 方塊(X4, Y4, PAX8, PAY6, 0) : PAY7 = -Y1 : PAX9 = PAX8 : PAY8 = PAY4 + HW2 : PAX5 = PAX9 + HW3 : Call 方塊(PAX9, PAY7, PAX5, PAY8, 0)
        ElseIf Me.CheckBox6.Checked = True Then
            X2 = -X1 : Y2 = -Y1 : Y3 = Y2 + BB : X3 = X2 + AA : Call 方塊(X2, Y2, X3, Y3, 0)
            If Me.CheckBox5.Checked = True Then
                X2 = X3 : Y2 = -Y1 : Y3 = Y2 + BB : X3 = X2 + AA : Call 方塊(X2, Y2, X3, Y3, 0)
            End If
        ElseIf Me.CheckBox7.Checked = True Then
            PAX6 = -X1 : PAY4 = -Y1 : PAY5 = PAY4 + HW2 : PAX7 = PAX6 + HW3 : Call 方塊(PAX6, PAY4, PAX7, PAY5, 0) : Y4 = PAY4 : X4 = PAX7 : PAY6 = Y4 + HW2 : PAX8 = X4 + HW1 : Call 方塊(X4, Y4, PAX8, PAY6, 0) : PAY7 = -Y1 : PAX9 = PAX8 : PAY8 = PAY4 + HW2 : PAX5 = PAX9 + HW3 : Call 方塊(PAX9, PAY7, PAX5, PAY8, 0)
        End If
        ' Locks the base layer so the placed blocks cannot be edited by accident.
        With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            .Editable = False
        End With
        If Me.CheckBox3.Checked = True Then
            ' Moves the base layer above the drafting layer on the master page, then activates the
            ' drafting layer so the following outlines land on it.
            LR1 = Draw.ActiveDocument.Pages(1).CreateLayer(My.Resources.製稿圖層) : Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate : Draw.ActiveDocument.MasterPage.Layers(My.Resources.尺寸台紙).MoveAbove(Draw.ActiveDocument.MasterPage.Layers(My.Resources.製稿圖層)) : Draw.ActivePage.Layers(My.Resources.製稿圖層).Activate
            If Me.CheckBox6.Checked = True And Me.CheckBox7.Checked = True Then
                If Me.CheckBox5.Checked = True Then
                    ' Coordinates are built with swapped names (X gets the Y1pp values), and each
                    ' outline is five points whose last repeats the first to close the loop.
                    ' Outlines extend 0.2 past the outer trim edges. In the example the first loop
                    ' spans -0.2 to 5 by -0.2 to 3.2, and the second runs 5 to 10.2. The next
                    ' starts at 10.2 and ends at 11.4, matching PAX7, and the last ends at PAX5 +
                    ' 0.2.
                    X1pp1 = -Y1 - 0.2 : Y1pp1 = -X1 - 0.2 : X1pp2 = X1pp1 + BB + 0.4 : Y1pp2 = Y1pp1 + AA + 0.2 : X(0) = Y1pp1 : Y(0) = X1pp1 : X(1) = Y1pp2 : Y(1) = Y(0) : X(2) = X(1) : Y(2) = X1pp2 : X(3) = X(0) : Y(3) = Y(2) : X(4) = X(0) : Y(4) = Y(0) : Call LineGOB(X, Y, 0, 4, 10, 0, 0, 0) : FHpp1 = -Y1 - 0.2 : FHpp2 = Y1pp2 : Wp1 = FHpp1 + BB + 0.4 : Hp1 = FHpp2 + AA + 0.2 : X(5) = FHpp2 : Y(5) = FHpp1 : X(6) = Hp1 : Y(6) = Y(5) : X(7) = X(6) : Y(7) = Wp1 : X(8) = X(5) : Y(8) = Y(2) : X(9) = X(5) : Y(9) = Y(5) : Call LineGOB(X, Y, 5, 9, 0, 10, 0, 0) : Hp2 = Hp1 : Wp2 = -Y1 - 0.2 : W3 = Wp2 + HW2 + 0.4 : H3 = Hp2 + HW3 + 0.2 : X(10) = Hp2 : Y(10) = Wp2 : X(11) = H3 : Y(11) = Y(10) : X(12) = X(11) : Y(12) = W3 : X(13) = X(10) : Y(13) = Y(12) : X(14) = X(10) : Y(14) = Y(10) : Call LineGOB(X, Y, 10, 14, 10, 10, 0, 0) : B2 = -Y1 - 0.2 : H2 = H3 : W7 = Wp2 + HW2 + 0.4 : H7 = H2 + HW1 : X(15) = H2 : Y(15) = B2 : X(16) = H7 : Y(16) = Y(15) : X(17) = X(16) : Y(17) = W7 : X(18) = X(15) : Y(18) = Y(17) : X(19) = X(15) : Y(19) = Y(15) : Call LineGOB(X, Y, 15, 19, 10, 10, 0, 0) : B4 = -Y1 - 0.2 : H4 = H7 : W9 = Wp2 + HW2 + 0.4 : H9 = H4 + HW3 + 0.2 : Call CreateRectangleB(H4, B4, H9, W9, 10, 10, 0, 0) : X(20) = H4 : Y(20) = B4 : X(21) = H9 : Y(21) = Y(20) : X(22) = X(21) : Y(22) = W9 : X(23) = X(20) : Y(23) = Y(22) : X(24) = X(20) : Y(24) = Y(20) : Call LineGOB(X, Y, 20, 24, 10, 10, 0, 0)
                Else
                    ' With a single block its outline gets 0.2 on both sides (Y1pp2 = AA + 0.2),
                    ' so the first strip outline starts there and ends at AA + HW3 + 0.4, equal to
                    ' PAX7.
                    X1pp1 = -Y1 - 0.2 : Y1pp1 = -X1 - 0.2 : X1pp2 = X1pp1 + BB + 0.4 : Y1pp2 = Y1pp1 + AA + 0.4 : X(0) = Y1pp1 : Y(0) = X1pp1 : X(1) = Y1pp2 : Y(1) = Y(0) : X(2) = X(1) : Y(2) = X1pp2 : X(3) = X(0) : Y(3) = Y(2) : X(4) = X(0) : Y(4) = Y(0) : Call LineGOB(X, Y, 0, 4, 10, 0, 0, 0) : Hp2 = Y1pp2 : Wp2 = -Y1 - 0.2 : W3 = Wp2 + HW2 + 0.4 : H3 = Hp2 + HW3 + 0.2 : Call CreateRectangleB(Hp2, Wp2, H3, W3, 10, 10, 0, 0) : X(5) = Hp2 : Y(5) = Wp2 : X(6) = H3 : Y(6) = Y(5) : X(7) = X(6) : Y(7) = W3 : X(8) = X(5) : Y(8) = Y(7) : X(9) = X(5) : Y(9) = Y(5) : Call LineGOB(X, Y, 5, 9, 0, 10, 0, 0) : B2 = -Y1 - 0.2 : H2 = H3 : W7 = Wp2 + HW2 + 0.4 : H7 = H2 + HW1 : X(10) = H2 : Y(10) = B2 : X(11) = H7 : Y(11) = Y(10) : X(12) = X(11) : Y(12) = W7 : X(13) = X(10) : Y(13) = Y(12) : X(14) = X(10) : Y(14) = Y(10) : Call LineGOB(X, Y, 10, 14, 10, 10, 0, 0) : B4 = -Y1 - 0.2 : H4 = H7 : W9 = Wp2 + HW2 + 0.4 : H9 = H4 + HW3 + 0.2 : X(15) = H4 : Y(15) = B4 : X(16) = H9 : Y(16) = Y(15) : X(17) = X(16) : Y(17) = W9 : X(18) = X(15) : Y(18) = Y(17) : X(19) = X(15) : Y(19) = Y(15) : Call LineGOB(X, Y, 15, 19, 10, 0, 0, 0)
                End If
            ElseIf Me.CheckBox7.Checked = True Then
                ' Without front blocks the strip starts at 0. H3 = -0.2 + HW3 + 0.2 = HW3, so each
                ' outline edge lands on a strip panel edge.
                Hp2 = -X1 - 0.2 : Wp2 = -Y1 - 0.2 : W3 = Wp2 + HW2 + 0.4 : H3 = Hp2 + HW3 + 0.2 : X(0) = Hp2 : Y(0) = Wp2 : X(1) = H3 : Y(1) = Y(0) : X(2) = X(1) : Y(2) = W3 : X(3) = X(0) : Y(3) = Y(2) : X(4) = X(0) : Y(4) = Y(0) : Call LineGOB(X, Y, 0, 4, 10, 0, 0, 0) : B2 = -Y1 - 0.2 : H2 = H3 : W7 = Wp2 + HW2 + 0.4 : H7 = H2 + HW1 : Call CreateRectangleB(H2, B2, H7, W7, 0, 10, 0, 0) : X(5) = H2 : Y(5) = B2 : X(6) = H7 : Y(6) = Y(5) : X(7) = X(6) : Y(7) = W7 : X(8) = X(5) : Y(8) = Y(2) : X(9) = X(5) : Y(9) = Y(5) : Call LineGOB(X, Y, 5, 9, 0, 10, 0, 0) : B4 = -Y1 - 0.2 : H4 = H7 : W9 = Wp2 + HW2 + 0.4 : H9 = H4 + HW3 + 0.2 : X(10) = H4 : Y(10) = B4 : X(11) = H9 : Y(11) = Y(10) : X(12) = X(11) : Y(12) = W9 : X(13) = X(10) : Y(13) = Y(12) : X(14) = X(10) : Y(14) = Y(10) : Call LineGOB(X, Y, 10, 14, 10, 10, 0, 0)
            ElseIf Me.CheckBox6.Checked = True Then
                If Me.CheckBox5.Checked = True Then
                    ' The right edge stops at AA when a second block follows and gets the extra
                    ' 0.2 when the block stands alone.
                    X1pp1 = -Y1 - 0.2 : Y1pp1 = -X1 - 0.2 : X1pp2 = X1pp1 + BB + 0.4 : Y1pp2 = Y1pp1 + AA + 0.2
                Else
                    X1pp1 = -Y1 - 0.2 : Y1pp1 = -X1 - 0.2 : X1pp2 = X1pp1 + BB + 0.4 : Y1pp2 = Y1pp1 + AA + 0.4
                End If
                X(10) = Y1pp1 : Y(10) = X1pp1 : X(11) = Y1pp2 : Y(11) = Y(10) : X(12) = X(11) : Y(12) = X1pp2 : X(13) = X(10) : Y(13) = Y(12) : X(14) = X(10) : Y(14) = Y(10) : Call LineGOB(X, Y, 10, 14, 10, 0, 0, 0)
                If Me.CheckBox5.Checked = True Then
                    ' The second block's outline comes only from CreateRectangleB, spanning AA to
                    ' 2AA + 0.2.
                    FHpp1 = X1pp1 : FHpp2 = Y1pp2 : Wp1 = FHpp1 + BB + 0.4 : Hp1 = FHpp2 + AA + 0.2 : Call CreateRectangleB(FHpp2, FHpp1, Hp1, Wp1, 10, 10, 0, 0)
                End If
            End If
        End If
        If Me.CheckBox4.Checked = True Then
            LR1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸標示)
            If Me.CheckBox6.Checked = True And Me.CheckBox7.Checked = True Then
                If Me.CheckBox5.Checked = True Then
                    ' X2 - AA and X3 - AA recover the first block's edges (0 and 5 in the example)
                    ' from the second block's coordinates.
                    PAY1 = Y3 : PAX1 = X2 : PAX2 = X3 : SizelineW(PAX1, PAY1, PAX2, 2, 0) : PAY1 = Y3 : PAX1 = X2 - AA : PAX2 = X3 - AA : SizelineW(PAX1, PAY1, PAX2, 2, 0) : PAY1 = PAY5 : PAX1 = PAX6 : PAX2 = PAX7 : SizelineW(PAX1, PAY1, PAX2, 3, 0) : PAY1 = PAY6 : PAX1 = X4 : PAX2 = PAX8 : SizelineW(PAX1, PAY1, PAX2, 2, 0) : PAY1 = PAY8 : PAX1 = PAX9 : PAX2 = PAX5 : SizelineW(PAX1, PAY1, PAX2, 3, 0)
                Else
                    PAY1 = Y3 : PAX1 = X2 : PAX2 = X3 : SizelineW(PAX1, PAY1, PAX2, 2, 0) : PAY1 = PAY5 : PAX1 = PAX6 : PAX2 = PAX7 : SizelineW(PAX1, PAY1, PAX2, 3, 0) : PAY1 = PAY6 : PAX1 = X4 : PAX2 = PAX8 : SizelineW(PAX1, PAY1, PAX2, 2, 0) : PAY1 = PAY8 : PAX1 = PAX9 : PAX2 = PAX5 : SizelineW(PAX1, PAY1, PAX2, 3, 0)
                End If
                If Me.CheckBox5.Checked = True Then
                    ' The height dimension goes on the leftmost block edge, which is X2 - AA when
                    ' two blocks were drawn.
                    PAX3 = X2 - AA
                Else
                    PAX3 = X2
                End If
                PAY2 = Y2 : PAY3 = Y3 : SizelineH(PAY2, PAX3, PAY3, 2, 0)
                ' The strip's height is measured at its right edge PAX5, with -2 in place of the 2
                ' used on the left side.
                PAX3 = PAX5 : PAY2 = PAY7 : PAY3 = PAY8 : SizelineH(PAY2, PAX3, PAY3, -2, 0)
            ElseIf Me.CheckBox6.Checked = True Then
                If Me.CheckBox5.Checked = True Then
                    PAY1 = Y3 : PAX1 = X2 : PAX2 = X3 : SizelineW(PAX1, PAY1, PAX2, 2, 0) : PAY1 = Y3 : PAX1 = X2 - AA : PAX2 = X3 - AA : SizelineW(PAX1, PAY1, PAX2, 2, 0)
                Else
                    PAY1 = Y3 : PAX1 = X2 : PAX2 = X3 : SizelineW(PAX1, PAY1, PAX2, 2, 0)
                End If
                If Me.CheckBox5.Checked = True Then
                    PAX3 = X2 - AA : PAY2 = Y2 : PAY3 = Y3 : SizelineH(PAY2, PAX3, PAY3, 2, 0) : PAX3 = X2 : PAY2 = Y2 : PAY3 = Y3 : SizelineH(PAY2, PAX3, PAY3, 2, 0)
                Else
                    PAX3 = X2 : PAY2 = Y2 : PAY3 = Y3 : SizelineH(PAY2, PAX3, PAY3, 2, 0)
                End If
            ElseIf Me.CheckBox7.Checked = True Then
                PAY1 = PAY5 : PAX1 = PAX6 : PAX2 = PAX7 : SizelineW(PAX1, PAY1, PAX2, SH + 1, 0) : PAY1 = PAY6 : PAX1 = X4 : PAX2 = PAX8 : SizelineW(PAX1, PAY1, PAX2, SH + 1, 0) : PAY1 = PAY8 : PAX1 = PAX9 : PAX2 = PAX5 : SizelineW(PAX1, PAY1, PAX2, SH + 1, 0)
                PAX3 = PAX5 : PAY2 = PAY7 : PAY3 = PAY8 : SizelineH(PAY2, PAX3, PAY3, -2, 0)
            End If
            ' The dimension layer is locked and excluded from printing.
            With Draw.ActivePage.Layers(My.Resources.尺寸標示)
                .Editable = False
                .Printable = False
            End With
        End If
        If Me.CheckBox2.Checked = True Then
            Dim Y3pp1 As Single
            If Me.CheckBox6.Checked = True And Me.CheckBox7.Checked = True Then
                ' X1pp1, X1pp2, Wp2 and W3 are set only in the drafting-layer branch above, so
                ' when CheckBox3 is unchecked they keep 0 here. Values from vertical extents go
                ' with 0 and horizontal positions with 1.
                Y3pp1 = X1pp1 + 0.2 : Call GuideLine(Y3pp1, 0) : Call GuideLine(X1pp1, 0) : Call GuideLine(X1pp2, 0) : Y3pp1 = X1pp2 - 0.2 : Call GuideLine(Y3pp1, 0) : Call GuideLine(PAY5, 0)
                If Me.CheckBox5.Checked = True Then
                    ' For each block, guides go at its edges and 0.2 outside them; B6 and H6 step
                    ' right by AA for the second block.
                    B6 = -X1 : H6 = B6 + AA : Y3pp1 = B6 - 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(B6, 1) : Call GuideLine(H6, 1) : Y3pp1 = H6 + 0.2 : Call GuideLine(Y3pp1, 1) : B6 = H6 : H6 = B6 + AA : Y3pp1 = B6 - 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(B6, 1) : Call GuideLine(H6, 1) : Y3pp1 = H6 + 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(PAX6, 1) : Call GuideLine(X4, 1) : Call GuideLine(PAX8, 1) : Call GuideLine(PAX5, 1) : Y3pp1 = PAX5 + 0.2 : Call GuideLine(Y3pp1, 1)
                Else
                    B6 = -X1 : H6 = B6 + AA : Y3pp1 = B6 - 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(B6, 1) : Call GuideLine(H6, 1) : Y3pp1 = H6 + 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(PAX6, 1) : Call GuideLine(X4, 1) : Call GuideLine(PAX8, 1) : Call GuideLine(PAX5, 1) : Y3pp1 = PAX5 + 0.2 : Call GuideLine(Y3pp1, 1)
                End If
            ElseIf Me.CheckBox7.Checked = True Then
                Y3pp1 = PAX6 - 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(PAX6, 1) : Call GuideLine(PAX7, 1) : Call GuideLine(PAX8, 1) : Call GuideLine(PAX5, 1) : Y3pp1 = PAX5 + 0.2 : Call GuideLine(Y3pp1, 1) : Y3pp1 = Wp2 + 0.2 : Call GuideLine(Y3pp1, 0) : Call GuideLine(Wp2, 0) : Y3pp1 = W3 - 0.2 : Call GuideLine(Y3pp1, 0) : Call GuideLine(W3, 0)
            ElseIf Me.CheckBox6.Checked = True Then
                B6 = -X1 : H6 = B6 + AA : Y3pp1 = B6 - 0.2 : Call GuideLine(Y3pp1, 1) : Call GuideLine(B6, 1) : Call GuideLine(H6, 1)
                If Me.CheckBox5.Checked = True Then
                    ' The shared edge at H6 is already guided, so only the far edge H6 + AA and
                    ' 0.2 past it are added.
                    Y3pp1 = H6 + AA : Call GuideLine(Y3pp1, 1) : Y3pp1 = H6 + AA + 0.2 : Call GuideLine(Y3pp1, 1)
                Else
                    Y3pp1 = H6 + 0.2 : Call GuideLine(Y3pp1, 1)
                End If
                Y3pp1 = X1pp1 + 0.2 : Call GuideLine(Y3pp1, 0) : Call GuideLine(X1pp1, 0) : Call GuideLine(X1pp2, 0) : Y3pp1 = X1pp2 - 0.2 : Call GuideLine(Y3pp1, 0)
            End If
        End If
        全螢幕預覽()
    End Sub
    Private Sub CD上下標frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Runs on every close, including Button2 and the window's close box, so the start form
        ' always reappears.
        StarUp_frm.Show()
    End Sub
    Private Sub CD上下標frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    Private Sub TitlePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitlePictureBox.Click
    End Sub
    ''' <summary>
    ''' The UI culture is set before InitializeComponent so localized form resources load in
    ''' LanguageID's language. An empty LanguageID keeps the thread's default.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If LanguageID <> "" Then
            CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
        End If
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Empty. Text box values are read only when Button1 runs CDdownup, so editing them does not
    ''' redraw anything.
    ''' </summary>
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
    End Sub
    Private Sub CD上下標frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
End Class
End Namespace

' Drives CorelDRAW through late binding and draws box die-line pieces on it. OpenCorelDraw fills
' the module-level Draw object, and every other routine here needs it, except OpenNewDocument,
' which takes it as a parameter. The document routines switch Draw to centimetres, so coordinates
' passed to the drawing routines are in centimetres. The shape routines fill point arrays from an
' origin and shared sizes (SW, A_Size, B_Size) and pass index ranges to LineGO1 and LeftRadianNew.
' Several also leave extra segment endpoints in Kline_X and Kline_Y entries 1 to 4 for the caller.
' 顯示版本功能 trims the start form's lists to match the edition held in SoftFunction.
Option Strict Off
Option Explicit On

Namespace DrawMarker
Partial Module mainModule
    ''' <summary>
    ''' Draws a rounded rectangle on the active layer in centimetres, with the same corner value
    ''' Rage on all four corners. It clears the fill, sets the outline through SetOutLineColor(0, …)
    ''' and returns the shape, which is also kept in the module-level S1.
    ''' </summary>
    Public Function 圓角方框(ByVal X As Single, ByVal Y As Single, ByVal H As Single, ByVal W As Single, ByVal Rage As Single)
        Dim PP As Object
        Draw.Unit = cdrUnit.cdrCentimeter
        PP = Draw.ActiveSelectionRange
        ' The corners are (X, Y) and (X + H, Y + W), so H runs along x and W along y; for example
        ' X=1, Y=2, H=5, W=3 spans x 1 to 6 and y 2 to 5.
        S1 = Draw.ActiveLayer.CreateRectangle(X, Y, X + H, Y + W, Rage, Rage, Rage, Rage)

        S1.Fill.ApplyNoFill()
        Call SetOutLineColor(0, S1)

        Return S1
    End Function
    ''' <summary>
    ''' Fills four points for a notch whose vertical span equals W. For example X=10, Y=20, W=5,
    ''' PaperSize=0.3 gives AA=0.6 and points (9.7,20), (10.3,19.4), (10.3,15.6), (9.7,15.0), which
    ''' are passed to LineGO1 as indices 0 to 3.
    ''' </summary>
    Sub 單線插孔(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal PaperSize As Single, ByVal RL As Single)
        'RL,0:右方 ,1: 左方
        Dim Ax(10) As Single, Ay(10) As Single, AA As Single
        AA = PaperSize * 2
        Select Case RL
            Case 0
                Ax(0) = X - PaperSize : Ay(0) = Y
                Ax(1) = Ax(0) + AA : Ay(1) = Ay(0) - AA
                Ax(2) = Ax(1) : Ay(2) = Ay(1) - (W - AA * 2)
                Ax(3) = Ax(2) - AA : Ay(3) = Ay(2) - AA

            Case 1
        End Select
        LineGO1(Ax, Ay, 0, 3, 0)
    End Sub
    ''' <summary>
    ''' Starts the application named by CorelVer through COM, makes it visible and maximises its
    ''' window. It returns True only if every step succeeds.
    ''' </summary>
    Public Function OpenCorelDraw() As Boolean
        Try
            Draw = CreateObject(CorelVer)
            Draw.visible = True
            Draw.AppWindow.WindowState = cdrWindowState.cdrWindowMaximized
            Return True
        Catch ex As Exception
            MsgBox("無法啟動CorelDraw，請確認系統內有安裝正確的 Coreldraw 版本" & vbLf & vbCr & "您可以在主畫面選擇繪稿軟體版本")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets the start form title and removes box types from ListBox1, ListBox5 and ListBox7
    ''' according to SoftFunction. Items are removed by matching the resource text, so list entries
    ''' must equal those strings exactly. Removing an item that is absent has no effect, so repeated
    ''' removals are harmless. Values other than 2, 3 and 4 leave the title and lists unchanged.
    ''' </summary>
    Sub 顯示版本功能()
        With StarUp_frm
            Select Case SoftFunction
                ' Edition 4 keeps every list entry and only sets the title.
                Case 4
                    .Text = "DrawMarker 專業版"

                Case 3
                    .Text = "DrawMarker 標準版"
                    .ListBox1.Items.Remove(My.Resources.上蓋糊底盒)
                    .ListBox1.Items.Remove(My.Resources.上掀式黏貼盒)
                    .ListBox1.Items.Remove(My.Resources.上掀式展示盒平面型)
                    .ListBox1.Items.Remove(My.Resources.天地蓋盒標準型)
                    .ListBox1.Items.Remove(My.Resources.天地蓋盒摺邊型)
                    .ListBox1.Items.Remove(My.Resources.開窗蓋盒)
                    .ListBox1.Items.Remove(My.Resources.立體摺邊盒)
                    .ListBox7.Items.Remove(My.Resources.左右支架型一)
                    .ListBox1.Items.Remove(My.Resources.上掀式襯底盒)
                    .ListBox7.Items.Remove(My.Resources.盒內襯底)
                    .ListBox1.Items.Remove(My.Resources.立體摺邊盒)
                    .ListBox1.Items.Remove(My.Resources.手提盒塑膠提把糊底型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型糊底型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型II糊底型)
                    .ListBox1.Items.Remove(My.Resources.吊掛盒糊底型)
                    .ListBox1.Items.Remove(My.Resources.吊掛盒雙蓋型)
                    .ListBox1.Items.Remove(My.Resources.斜蓋盒糊底型)
                    .ListBox1.Items.Remove(My.Resources.開窗蓋盒)
                    .ListBox1.Items.Remove(My.Resources.上掀式襯底盒平面型)
                    .ListBox1.Items.Remove(My.Resources.開窗蓋盒)

                ' Edition 2 removes a longer set than edition 3, including the 卷宗夾摺邊型 entry from
                ' ListBox5.
                Case 2
                    .Text = "DrawMarker 入門版"
                    .ListBox1.Items.Remove(My.Resources.上蓋糊底盒)
                    .ListBox1.Items.Remove(My.Resources.上掀式襯底盒)
                    .ListBox1.Items.Remove(My.Resources.上掀式黏貼盒)
                    .ListBox1.Items.Remove(My.Resources.上掀式展示盒平面型)
                    .ListBox1.Items.Remove(My.Resources.上掀式展示盒內插型)
                    .ListBox1.Items.Remove(My.Resources.手提盒塑膠提把糊底型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型II)
                    .ListBox1.Items.Remove(My.Resources.吊掛盒)
                    .ListBox1.Items.Remove(My.Resources.天地蓋盒)
                    .ListBox1.Items.Remove(My.Resources.斜蓋盒插底型)
                    .ListBox1.Items.Remove(My.Resources.斜蓋盒糊底型)
                    .ListBox1.Items.Remove(My.Resources.開窗蓋盒)
                    .ListBox1.Items.Remove(My.Resources.立體摺邊盒)
                    .ListBox7.Items.Remove(My.Resources.左右支架型一)
                    .ListBox7.Items.Remove(My.Resources.盒內襯底)
                    .ListBox5.Items.Remove(My.Resources.卷宗夾摺邊型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型糊底型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型II插底型)
                    .ListBox1.Items.Remove(My.Resources.手提盒一體成型II糊底型)
                    .ListBox1.Items.Remove(My.Resources.吊掛盒插底型)
                    .ListBox1.Items.Remove(My.Resources.吊掛盒糊底型)
                    .ListBox1.Items.Remove(My.Resources.吊掛盒雙蓋型)
                    .ListBox1.Items.Remove(My.Resources.上掀式襯底盒內插型)
                    .ListBox1.Items.Remove(My.Resources.上掀式襯底盒平面型)
                    .ListBox1.Items.Remove(My.Resources.上掀式襯底盒標準型)
                    .ListBox1.Items.Remove(My.Resources.天地蓋盒標準型)
                    .ListBox1.Items.Remove(My.Resources.天地蓋盒摺邊型)

            End Select

        End With
    End Sub
    ''' <summary>
    ''' Uses the Draw passed in rather than the module-level one. It creates a document in
    ''' centimetres and sizes its master page to W by H.
    ''' </summary>
    Sub OpenNewDocument(ByVal Draw As Object, ByVal W As Double, ByVal H As Double)
        Dim doc
        With Draw
            .Unit = cdrUnit.cdrCentimeter
            doc = .CreateDocument
            doc.Unit = cdrUnit.cdrCentimeter
            doc.MasterPage.SetSize(W, H)
        End With
        ' The label is built from the module-level SL, SW and SH rather than from W and H.
        ' Multiplying by 10 turns centimetres into millimetres, e.g. SL=12.5 gives "125 X …mm".
        Call UsersName(0, 0, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm")
    End Sub
    ''' <summary>
    ''' Returns through ByRef a new centimetre document in doc1 and, in lr1, a layer created on its
    ''' page 1 named by the 尺寸台紙 resource. Both need a started Draw.
    ''' </summary>
    Sub 開新檔案(ByRef lr1, ByRef doc1)
        Draw.Unit = cdrUnit.cdrCentimeter
        doc1 = Draw.CreateDocument
        doc1.Unit = cdrUnit.cdrCentimeter
        lr1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
    End Sub
    ''' <summary>
    ''' Draws a lid outline of width w whose rounded top sits H + InsertSize from (x, y), plus two
    ''' short drops inset 0.8 from each side. UD 0 builds upward and to the right; any other value
    ''' mirrors it downward and to the left. C is never assigned, so LeftRadianNew receives 0 for
    ''' it.
    ''' </summary>
    Sub UP_lid1(ByVal x As Single, ByVal y As Single, ByVal w As Single, _
                ByVal H As Single, ByVal InsertSize As Single, _
                ByVal Tw As Single, _
                ByVal UD As Short, _
                ByRef K_line_X() As Single, ByRef Kline_Y() As Single)
        Dim PX(30) As Single, PY(30) As Single
        Dim R As Single, C As Single
        ' The corner size is two thirds of InsertSize, truncated to one decimal: InsertSize=1.0
        ' gives 6.66… → 6 → 0.6.
        R = Int(InsertSize / 3 * 2 * 10) / 10

        Select Case UD
            Case 0
                ' Example with x=0, y=0, w=5, H=2, InsertSize=1.5: R=1.0, points 2 and 3 are at
                ' heights 2 and 2.5, the top edge is at 3.5 from x=1 to 4, and the right side
                ' returns to x=5.
                PX(1) = x : PY(1) = y
                PX(2) = PX(1) : PY(2) = PY(1) + H
                PX(3) = PX(1) : PY(3) = PY(2) + (InsertSize - R)
                PX(4) = PX(3) + R : PY(4) = PY(3) + R
                PX(5) = PX(3) + (w - R) : PY(5) = PY(4)
                PX(6) = PX(5) + R : PY(6) = PY(5) - R
                PX(7) = PX(6) : PY(7) = PY(2)
                PX(8) = PX(6) : PY(8) = PY(1)

                ' Points 11–13 and 14–16 start on the fold line at height y + H, step 0.8 inward
                ' and drop by B_Size. Points 9 and 10 are the ends of those drops.
                PX(11) = PX(2) : PY(11) = PY(2)
                PX(12) = PX(11) + 0.8 : PY(12) = PY(11)
                PX(13) = PX(12) : PY(13) = PY(12) - B_Size

                PX(14) = PX(7) : PY(14) = PY(7)
                PX(15) = PX(14) - 0.8 : PY(15) = PY(14)
                PX(16) = PX(15) : PY(16) = PY(12) - B_Size

                PX(9) = PX(12) : PY(9) = PY(13)
                PX(10) = PX(15) : PY(10) = PY(9)

                LineGO1(PX, PY, 1, 3, 0) '1-3
                LeftRadianNew(PX(3), PY(3), R, C, 0, 0)
                LineGO1(PX, PY, 4, 5, 0)
                LeftRadianNew(PX(5), PY(5), R, C, 1, 1)
                LineGO1(PX, PY, 6, 8, 0)

                LineGO1(PX, PY, 11, 13, 0)
                LineGO1(PX, PY, 14, 16, 0)
                ' With no tongue, one segment joins the two drop ends.
                If Tw = 0 Then
                    Kline_X(1) = PX(9)
                    Kline_Y(1) = PY(9)
                    Kline_X(2) = PX(10)
                    Kline_Y(2) = PY(10)
                Else
                    ' With a tongue, ToungLineHolu1 draws the notch and also writes Kline_X and
                    ' Kline_Y, which the next lines overwrite. The replacement segments end
                    ' exactly at the notch. PX(13) + (SW − 1.6 − Tw)/2 equals x + (SW − Tw)/2,
                    ' which is ToungLineHolu1's point 1 at the same height PY(2) − B_Size.
                    Call ToungLineHolu1(PX(2), PY(2), SW, Tw, "up")
                    Kline_X(1) = PX(13)
                    Kline_Y(1) = PY(13)
                    Kline_X(2) = PX(13) + (SW - 1.6 - Tw) / 2
                    Kline_Y(2) = PY(13)

                    Kline_X(3) = PX(16)
                    Kline_Y(3) = PY(16)
                    Kline_X(4) = Kline_X(3) - (SW - 1.6 - Tw) / 2
                    Kline_Y(4) = Kline_Y(3)
                End If
            Case Else
                ' Mirror of the UD 0 case: heights are subtracted and x steps go left, so the lid
                ' hangs below (x, y) and extends to x − w.
                PX(1) = x : PY(1) = y
                PX(2) = PX(1) : PY(2) = PY(1) - H
                PX(3) = PX(1) : PY(3) = PY(2) - (InsertSize - R)
                PX(4) = PX(3) - R : PY(4) = PY(3) - R
                PX(5) = PX(3) - (w - R) : PY(5) = PY(4)
                PX(6) = PX(5) - R : PY(6) = PY(3)
                PX(7) = PX(6) : PY(7) = PY(2)
                PX(8) = PX(6) : PY(8) = PY(1)
                PX(11) = PX(2) : PY(11) = PY(2)
                PX(12) = PX(11) - 0.8 : PY(12) = PY(11)
                PX(13) = PX(12) : PY(13) = PY(12) + B_Size
                PX(14) = PX(7) : PY(14) = PY(7)
                PX(15) = PX(14) + 0.8 : PY(15) = PY(14)
                PX(16) = PX(15) : PY(16) = PY(12) + B_Size

                ' Unlike the UD 0 case, the no-tongue segment sits 0.1 past the fold line at
                ' PY(11) instead of at the ends of the drops.
                PX(9) = PX(12) : PY(9) = PY(11) + 0.1
                PX(10) = PX(15) : PY(10) = PY(9)

                LineGO1(PX, PY, 1, 3, 0) '1-3
                LeftRadianNew(PX(3), PY(3), R, C, 2, 1)
                LineGO1(PX, PY, 4, 5, 0)
                LeftRadianNew(PX(5), PY(5), R, C, 3, 0)
                LineGO1(PX, PY, 6, 8, 0)

                LineGO1(PX, PY, 11, 13, 0)
                LineGO1(PX, PY, 14, 16, 0)
                If Tw = 0 Then
                    Kline_X(1) = PX(9)
                    Kline_Y(1) = PY(9)
                    Kline_X(2) = PX(10)
                    Kline_Y(2) = PY(10)
                Else
                    Call ToungLineHolu1(PX(2), PY(2), SW, Tw, "down")
                    Kline_X(1) = PX(13)
                    Kline_Y(1) = PY(13)
                    Kline_X(2) = PX(13) - (SW - 1.6 - Tw) / 2
                    Kline_Y(2) = PY(13)

                    Kline_X(3) = PX(16)
                    Kline_Y(3) = PY(16)
                    Kline_X(4) = Kline_X(3) + (SW - 1.6 - Tw) / 2
                    Kline_Y(4) = Kline_Y(3)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Draws a glue tab of length L running down from (x, y) and standing W out from it. "L" puts
    ''' the tab to the left; any other value puts it to the right.
    ''' </summary>
    Sub PastSideNew(ByVal x As Single, ByVal y As Single, _
                 ByVal L As Single, ByVal W As Single, ByVal RL As String)
        'L:Length, W:Wide.
        Dim P As Single
        Dim PX(10) As Single, PY(10) As Single
        ' Each slanted end drops by a third of the tab width.
        P = W / 3 '斜直線尺寸三分之一
        Dim HP As Single
        HP = A_Size / 2
        If RL = "L" Then
            ' On the left side HP is forced to 0, so point 2 coincides with point 1 and the slant
            ' starts at y. On the right side both ends are pulled in by A_Size / 2.
            HP = 0
            PX(1) = x : PY(1) = y
            PX(2) = PX(1) : PY(2) = PY(1) - HP
            PX(3) = PX(2) - W : PY(3) = PY(1) - P
        Else
            PX(1) = x : PY(1) = y
            PX(2) = PX(1) : PY(2) = PY(1) - HP
            PX(3) = PX(2) + W : PY(3) = PY(2) - P
        End If
        ' Right-side example with L=6, W=1.5, A_Size=0.2: P=0.5 and HP=0.1, giving heights y−0.1,
        ' y−0.6, y−5.4, y−5.9 and y−6 for points 2 to 6.
        PX(4) = PX(3) : PY(4) = PY(3) - (L - P * 2 - HP * 2)
        PX(5) = PX(1) : PY(5) = PY(1) - (L - HP)
        PX(6) = PX(1) : PY(6) = PY(1) - L
        LineGO1(PX, PY, 1, 6, 0)
    End Sub

    ''' <summary>
    ''' Draws a tongue 2·Th tall and tw wide with corners truncated to a third of Th. The tongue
    ''' rises for "up" and hangs down otherwise. It then stores two cross segments in Kline_X and
    ''' Kline_Y, one at mid-height and one at the base. Cr, Cr2, AX and AY are not used.
    ''' </summary>
    Sub TongueBuckle1(ByVal X1 As Single, ByVal y1 As Single, _
                      ByVal Th As Single, ByVal tw As Single, _
                      ByVal Cr As Single, ByVal UpDown As String)
        Dim x(20) As Single, y(20) As Single
        Dim AX(10) As Single, AY(10) As Single
        Dim T1 As Single, Cr1 As Single
        T1 = Th
        ' Corner size is Th × 0.33 truncated to one decimal: Th=1.0 gives 3.3 → 3 → 0.3.
        Cr1 = Int(Th * 0.33 * 10) / 10
        Dim tw1 As Single, Cr2 As Single
        tw1 = tw
        Select Case UpDown
            Case "up"
                ' The base is shifted by half of A_Size before any point is placed. y1 is ByVal,
                ' so the caller's value is untouched.
                y1 = y1 - A_Size / 2
                x(0) = X1 : y(0) = y1
                x(1) = x(0) : y(1) = y(0) + T1
                x(2) = x(0) : y(2) = y(1) + T1 - Cr1
                x(3) = x(2) + Cr1 : y(3) = y(2) + Cr1
                x(4) = x(2) + tw1 - Cr1 : y(4) = y(3)
                x(5) = x(4) + Cr1 : y(5) = y(4) - Cr1
                x(6) = x(5) : y(6) = y(1)
                x(7) = x(5) : y(7) = y(0)
                ' Points 8–11 copy the mid-height pair (1 and 6) and the base pair (0 and 7).
                ' These become Kline entries 1–2 and 3–4.
                x(8) = x(1) : y(8) = y(1)
                x(9) = x(6) : y(9) = y(6)
                x(10) = x(0) : y(10) = y(0)
                x(11) = x(7) : y(11) = y(7)
                LineGO1(x, y, 0, 2, 0)
                LeftRadianNew(x(2), y(2), Val(Cr1), 0, 0, 1)
                LineGO1(x, y, 3, 4, 0)
                LeftRadianNew(x(4), y(4), Val(Cr1), 0, 1, 1)
                LineGO1(x, y, 5, 7, 0)

            Case Else
                y1 = y1 + A_Size / 2
                x(0) = X1 : y(0) = y1
                x(1) = x(0) : y(1) = y(0) - T1
                x(2) = x(0) : y(2) = y(1) - (T1 - Cr1)
                x(3) = x(2) + Cr1 : y(3) = y(2) - Cr1
                x(4) = x(2) + tw1 - Cr1 : y(4) = y(3)
                x(5) = x(4) + Cr1 : y(5) = y(4) + Cr1
                x(6) = x(5) : y(6) = y(1)
                x(7) = x(5) : y(7) = y(0)
                x(8) = x(1) : y(8) = y(1)
                x(9) = x(6) : y(9) = y(6)
                x(10) = x(0) : y(10) = y(0)
                x(11) = x(7) : y(11) = y(7)
                LineGO1(x, y, 0, 2, 0)
                ' In the hanging case the arcs are anchored at points 3 and 5 instead of 2 and 4.
                LeftRadianNew(x(3), y(3), Val(Cr1), 0, 3, 1)
                LineGO1(x, y, 3, 4, 0)
                LeftRadianNew(x(5), y(5), Val(Cr1), 0, 2, 1)
                LineGO1(x, y, 5, 7, 0)
        End Select
        Kline_X(1) = x(8)
        Kline_Y(1) = y(8)
        Kline_X(2) = x(9)
        Kline_Y(2) = y(9)
        Kline_X(3) = x(10)
        Kline_Y(3) = y(10)
        Kline_X(4) = x(11)
        Kline_Y(4) = y(11)
    End Sub
    ''' <summary>
    ''' Draws two parallel lines of length tw, Th apart, centred within the width SW measured from
    ''' X1. The second line is below y1 for UpDown 0 and above it otherwise. Cr is not used.
    ''' </summary>
    Sub 舌扣K線(ByVal X1 As Single, ByVal y1 As Single, _
                      ByVal Th As Single, ByVal tw As Single, _
                      ByVal Cr As Single, ByVal UpDown As Integer)
        Dim x(20) As Single, y(20) As Single
        Dim AX(10) As Single, AY(10) As Single
        Dim T1 As Single, Cr1 As Single
        T1 = Th
        Cr1 = Int(Th * 0.33 * 10) / 10
        Dim tw1 As Single, Cr2 As Single
        tw1 = tw
        Select Case UpDown
            Case 0
                ' Centring example: SW=5, tw=2 and X1=0 put the lines from x=1.5 to 3.5.
                x(0) = X1 + (SW - tw) / 2 : y(0) = y1
                x(1) = x(0) + tw : y(1) = y(0)
                x(2) = x(0) : y(2) = y(0) - Th
                x(3) = x(2) + tw : y(3) = y(2)
                LineGO1(x, y, 0, 1, 1)
                LineGO1(x, y, 2, 3, 1)
            Case Else
                x(0) = X1 + (SW - tw) / 2 : y(0) = y1
                x(1) = x(0) + tw : y(1) = y(0)
                x(2) = x(0) : y(2) = y(0) + Th
                x(3) = x(2) + tw : y(3) = y(2)
                LineGO1(x, y, 0, 1, 1)
                LineGO1(x, y, 2, 3, 1)
        End Select
    End Sub
    ''' <summary>
    ''' Draws a raised tongue notch of width tw centred on a span of length L. It leaves the two
    ''' flat spans on either side in Kline_X and Kline_Y entries 1–2 and 3–4. Any UpDownT other than
    ''' "up" or "down" leaves every point at zero.
    ''' </summary>
    Sub ToungLineHolu1(ByVal x As Single, ByVal y As Single, _
                      ByVal L As Single, ByVal tw As Single, ByVal UpDownT As String)
        Dim PX(20) As Single, PY(20) As Single
        'L :All line size 'Tw: Tounge width
        Select Case UpDownT
            Case "up"
                ' The baseline is moved B_Size below y, and the notch top returns to the original
                ' y. y is ByVal, so the caller's value is not changed.
                y = y - B_Size
                PX(0) = x : PY(0) = y
                ' Example with x=0, L=5, tw=2: points 0 to 5 fall at x 0, 1.5, 1.6, 3.4, 3.5 and
                ' 5, so the notch top is 0.1 narrower than its base on each side.
                PX(1) = PX(0) + (L - tw) / 2 : PY(1) = PY(0)
                PX(2) = PX(1) + 0.1 : PY(2) = PY(0) + B_Size
                PX(3) = PX(1) + tw - 0.1 : PY(3) = PY(2)
                PX(4) = PX(1) + tw : PY(4) = PY(1)
                PX(5) = PX(0) + L : PY(5) = PY(1)
            Case "down"
                y = y + B_Size
                PX(0) = x : PY(0) = y
                PX(1) = PX(0) - (L - tw) / 2 : PY(1) = PY(0)
                PX(2) = PX(1) - 0.1 : PY(2) = PY(0) - B_Size
                PX(3) = PX(1) - (tw - 0.1) : PY(3) = PY(2)
                PX(4) = PX(1) - tw : PY(4) = PY(1)
                PX(5) = PX(0) - L : PY(5) = PY(1)
        End Select
        Kline_X(1) = PX(0)
        Kline_Y(1) = PY(0)
        Kline_X(2) = PX(1)
        Kline_Y(2) = PY(1)
        ' Only points 1 to 4, the notch itself, are drawn; the flanking spans are returned for the
        ' caller to draw.
        LineGO1(PX, PY, 1, 4, 0)
        Kline_X(3) = PX(4)
        Kline_Y(3) = PY(4)
        Kline_X(4) = PX(5)
        Kline_Y(4) = PY(5)
    End Sub

End Module
End Namespace

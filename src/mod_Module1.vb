Option Strict Off
Option Explicit On
Namespace DrawMarker
''' <summary>
''' 繪圖共用變數與線段工具: CorelDRAW 物件 (Draw, DOC1, LR1, S1, sX, crv) 及各盒型共用的刀線、壓線畫法.
''' 座標單位為公分, y 向上.
''' </summary>
Module mod_Module1
    Public Draw As Object      'CorelDRAW.Application
    Public DOC1 As Object      'SetNewPage 開的文件
    Public LR1 As Object       '最後建立的圖層
    Public S1 As Object        '目前圖形
    Public sX As Object        '放 crv 的圖形
    Public crv As Object       '收集子路徑的 Curve
    Public CorelVer As String  'CreateObject 用的 ProgId

    ''' <summary>
    ''' 折線: 點 StarP 到 EndP 接成一條子路徑加入 crv. LineKind (0 刀線, 1 壓線, 2 裁切線) 只是標記,
    ''' 顏色由呼叫者最後的 SetOutLineColor 決定.
    ''' </summary>
    Public Sub LineGO1(ByVal X() As Single, ByVal Y() As Single, ByVal StarP As Integer, ByVal EndP As Integer, ByVal LineKind As Integer)
        With crv.CreateSubPath(X(StarP), Y(StarP))
            For i As Integer = StarP + 1 To EndP
                '控制點放在兩端, 即為直線
                .AppendCurveSegment2(X(i), Y(i), X(i - 1), Y(i - 1), X(i), Y(i))
            Next
        End With
    End Sub

    '折線畫成獨立的圖形 (不動 crv)
    Private Function 折線(ByVal X() As Single, ByVal Y() As Single, ByVal StarP As Integer, ByVal EndP As Integer) As Object
        Dim c As Object = crv
        crv = Draw.ActiveDocument.CreateCurve
        LineGO1(X, Y, StarP, EndP, 0)
        折線 = Draw.ActiveLayer.CreateLineSegment(X(StarP), Y(StarP), X(StarP), Y(StarP))
        折線.Curve.CopyAssign(crv)
        折線.Fill.ApplyNoFill()
        crv = c
    End Function

    '舊式: 折線直接成為一個圖形, LineKind 0 刀線色, 1 壓線色
    Public Sub LineGO(ByVal X() As Single, ByVal Y() As Single, ByVal StarP As Integer, ByVal EndP As Integer, ByVal LineKind As Integer)
        SetOutLineColor(LineKind, 折線(X, Y, StarP, EndP))
    End Sub

    '折線成為一個圖形, 外框用指定的 CMYK 顏色
    Public Sub LineGOB(ByVal X() As Single, ByVal Y() As Single, ByVal StarP As Integer, ByVal EndP As Integer, ByVal C As Integer, ByVal M As Integer, ByVal Ye As Integer, ByVal K As Integer)
        框線(折線(X, Y, StarP, EndP), 0.003, C, M, Ye, K)
    End Sub

    ''' <summary>
    ''' 刀線 (0) 或壓線 (其他) 的顏色與線寬, 取自系統設定 (KnifeC…, KlineC…). 線寬以 mm 設定, 文件單位為公分.
    ''' </summary>
    Public Sub SetOutLineColor(ByVal LineKind As Integer, ByVal Shp As Object)
        If LineKind = 0 Then
            框線(Shp, KnifeWidth / 10, KnifeC, KnifeM, KnifeY, KnifeK)
        Else
            框線(Shp, KlineWidth / 10, KlineC, KlineM, KlineY, KlineK)
        End If
    End Sub

    Private Sub 框線(ByVal Shp As Object, ByVal W As Single, ByVal C As Integer, ByVal M As Integer, ByVal Ye As Integer, ByVal K As Integer)
        Shp.Outline.SetProperties(W, Draw.OutlineStyles(0), Draw.CreateCMYKColor(C, M, Ye, K), Draw.ArrowHeads(0), Draw.ArrowHeads(0), False, False, cdrOutlineButtLineCaps, cdrOutlineMiterLineJoin, 0.0, 100)
    End Sub

    '一段曲線加入 crv: (X1,Y1) 到 (X2,Y2), 控制點 (CX,CY)
    Private Sub 弧(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal CX As Single, ByVal CY As Single)
        crv.CreateSubPath(X1, Y1).AppendCurveSegment2(X2, Y2, CX, CY, X2, Y2)
    End Sub

    ''' <summary>
    ''' 圓角: RL 0-3 同 LeftRadianaaa. RL 4 右下 (終點 +R,-R), RL 5 左下 (終點 -R,-R), 控制點在終點的水平線上,
    ''' RL 4 距終點 ContralSize, RL 5 距起點 ContralSize (同 零件.半圓 的右下/左下).
    ''' </summary>
    Public Sub LeftRadianNew(ByVal Rad_X1 As Single, ByVal Rad_Y1 As Single, ByVal RadiusLong As Single, ByVal ContralSize As Single, ByVal RL As Integer, ByVal Direction As Integer)
        Select Case RL
            Case 4
                弧(Rad_X1, Rad_Y1, Rad_X1 + RadiusLong, Rad_Y1 - RadiusLong, Rad_X1 + RadiusLong - ContralSize, Rad_Y1 - RadiusLong)
            Case 5
                弧(Rad_X1, Rad_Y1, Rad_X1 - RadiusLong, Rad_Y1 - RadiusLong, Rad_X1 - ContralSize, Rad_Y1 - RadiusLong)
            Case Else
                LeftRadianaaa(Rad_X1, Rad_Y1, RadiusLong, ContralSize, RL, Direction)
        End Select
    End Sub

    '舊名
    Public Sub LeftRadian(ByVal Rad_X1 As Single, ByVal Rad_Y1 As Single, ByVal RadiusLong As Single, ByVal ContralSize As Single, ByVal RL As Integer, ByVal Direction As Integer)
        LeftRadianNew(Rad_X1, Rad_Y1, RadiusLong, ContralSize, RL, Direction)
    End Sub

    '輔助線: HorV 1 = 垂直 (x = Pos), 0 = 水平 (y = Pos); 在頁面的輔助線圖層 (不列印)
    Public Sub GuideLine(ByVal Pos As Single, ByVal HorV As Integer)
        If HorV = 1 Then
            Draw.ActivePage.GuidesLayer.CreateGuide(Pos, -50, Pos, 50)
        Else
            Draw.ActivePage.GuidesLayer.CreateGuide(-50, Pos, 50, Pos)
        End If
    End Sub

    '方框: 兩對角 (X1,Y1) (X2,Y2)
    Public Sub 方塊(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal LineKind As Integer)
        圓角方框(X1, Y1, X2 - X1, Y2 - Y1, 0)
        If LineKind <> 0 Then SetOutLineColor(LineKind, S1)
    End Sub

    '裁切記號 (同 DrawLineArt)
    Public Sub DrawLineArta1(ByVal x As Single, ByVal y As Single, ByVal S As Integer)
        DrawLineArt(x, y, S)
    End Sub

    '舊式舌扣孔: 壓線-孔-壓線直接畫入 crv (同 ToungLinePrinovo)
    Public Sub ToungLineHolu(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal tw As Single, ByVal UpDownT As String)
        ToungLinePrinovo(x, y, L, tw, UpDownT)
    End Sub

    ''' <summary>
    ''' 長 L 的邊 (由 x 向 +x), 中央一個寬 TonW 的舌片, "up" 向 +y, 其他向 -y. 舌片伸出 TonH - A_Size/2
    ''' (TongueBuckle1 的兩倍 Th); 舌片的兩條壓線放在 Kline 1-2, 3-4.
    ''' </summary>
    Public Sub TonugLine1(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal TonH As Single, ByVal TonW As Single, ByVal Cr As Single, ByVal UpDown As String)
        Dim PX(3), PY(3) As Single
        PX(0) = x : PX(1) = x + (L - TonW) / 2 : PX(2) = PX(1) + TonW : PX(3) = x + L
        PY(0) = y : PY(1) = y : PY(2) = y : PY(3) = y
        LineGO1(PX, PY, 0, 1, 0)
        TongueBuckle1(PX(1), y, TonH / 2, TonW, Cr, UpDown)
        LineGO1(PX, PY, 2, 3, 0)
    End Sub

    '舊名 (BA014, BA022): 同 TonugLine1
    Public Sub TonugLine(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal TonH As Single, ByVal TonW As Single, ByVal Cr As Single, ByVal UpDown As String)
        TonugLine1(x, y, L, TonH, TonW, Cr, UpDown)
    End Sub

    '防塵耳, 側邊斜直
    Public Sub BoxEarNew1(ByVal x As Single, ByVal y As Single, ByVal EarSize As Single, ByVal Depth As Single, ByVal A_Size As Single, ByVal B_Size As Single, ByVal Dir As Integer, ByVal Typ As Integer)
        耳朵(x, y, EarSize, Depth, A_Size, B_Size, Dir, False)
    End Sub

    '防塵耳, 側邊圓肩
    Public Sub BoxEarNew2(ByVal x As Single, ByVal y As Single, ByVal EarSize As Single, ByVal Depth As Single, ByVal A_Size As Single, ByVal B_Size As Single, ByVal Dir As Integer, ByVal Typ As Integer)
        耳朵(x, y, EarSize, Depth, A_Size, B_Size, Dir, True)
    End Sub

    ''' <summary>
    ''' 耳朵底邊由 (x,y) 起長 Depth: Dir 0, 1, 6 向 +x 且耳朵在上, 2, 3 向 -x 且在下. 上蓋在終點那邊 (0, 3, 6)
    ''' 或起點那邊 (1, 2): 該側內縮 A_Size 並削斜 (圓肩), 另一側內縮 B_Size. 耳高 EarSize. 摺線往盒身內移
    ''' A_Size/2, 兩端切口接回 y. 摺線兩端放在 Kline 1-2, 耳朵外緣兩端放在 EarX1…EarY2.
    ''' </summary>
    Private Sub 耳朵(ByVal x As Single, ByVal y As Single, ByVal E As Single, ByVal D As Single, ByVal A As Single, ByVal B As Single, ByVal Dir As Integer, ByVal 圓肩 As Boolean)
        Dim U(9), V(9), PX(9), PY(9) As Single
        Dim h As Single = A / 2, k As Single = E / 3, r As Single = E / 4
        If k > (D - A - B) / 2 Then k = (D - A - B) / 2
        U(1) = 0 : V(1) = -h
        U(2) = B : V(2) = -h
        U(3) = B : V(3) = E - r
        U(4) = B + r : V(4) = E
        U(5) = D - A - k : V(5) = E
        U(6) = D - A : V(6) = E - 2 * k
        U(7) = D - A : V(7) = -h
        U(8) = D : V(8) = -h
        U(9) = D : V(9) = 0
        Dim s As Integer = If(Dir = 2 Or Dir = 3, -1, 1)
        For i As Integer = 0 To 9
            If Dir = 1 Or Dir = 2 Then U(i) = D - U(i)
            PX(i) = x + s * U(i) : PY(i) = y + s * V(i)
        Next
        LineGO1(PX, PY, 0, 3, 0)
        弧(PX(3), PY(3), PX(4), PY(4), PX(3), PY(4))
        If 圓肩 Then
            LineGO1(PX, PY, 4, 5, 0)
            弧(PX(5), PY(5), PX(6), PY(6), PX(6), PY(5))
            LineGO1(PX, PY, 6, 9, 0)
        Else
            LineGO1(PX, PY, 4, 9, 0)
        End If
        Kline_X(1) = PX(2) : Kline_Y(1) = PY(2) : Kline_X(2) = PX(7) : Kline_Y(2) = PY(7)
        EarX1 = PX(3) : EarY1 = PY(4) : EarX2 = PX(6) : EarY2 = PY(5)
    End Sub

    ''' <summary>
    ''' 插底 (扣底): 與 Sdicdown 同樣的四片排法, 由 x 向 +x 為 InsSH、InsSW、InsSH、InsSW (lr 非 0 時 InsSW 片在前),
    ''' 底片向 -y 伸出 InsSW/2. 第一個 InsSH 片中央有 InsSH/3 寬的舌, 扣入第二個 InsSH 片的缺口; InsSW 片為梯形.
    ''' 摺線在 y 上由各盒的 K 線畫, 故不設 Kline.
    ''' </summary>
    Public Sub InsertdowA(ByVal x As Single, ByVal y As Single, ByVal lr As Integer, ByVal InsSL As Single, ByVal InsSW As Single, ByVal InsSH As Single, ByVal Thick As Single)
        Dim PX(7), PY(7) As Single
        Dim L As Single = InsSH, W As Single = InsSW, h As Single = InsSW / 2, a As Single = x
        If lr <> 0 Then
            底耳(x, y, W, L)
            a = x + W
        End If
        '第一片, 中央舌
        PX(0) = a : PY(0) = y
        PX(1) = a + Thick : PY(1) = y - h
        PX(2) = a + L / 3 : PY(2) = y - h
        PX(3) = PX(2) + h / 4 : PY(3) = y - h * 4 / 3
        PX(4) = a + L * 2 / 3 - h / 4 : PY(4) = PY(3)
        PX(5) = a + L * 2 / 3 : PY(5) = y - h
        PX(6) = a + L - Thick : PY(6) = y - h
        PX(7) = a + L : PY(7) = y
        LineGO1(PX, PY, 0, 7, 0)
        底耳(a + L, y, W, L)
        '第二片, 中央缺口
        a = a + L + W
        PX(0) = a
        PX(1) = a + Thick
        PX(2) = a + L / 3 - Thick : PY(2) = y - h
        PX(3) = PX(2) : PY(3) = y - h / 2
        PX(4) = a + L * 2 / 3 + Thick : PY(4) = PY(3)
        PX(5) = PX(4)
        PX(6) = a + L - Thick
        PX(7) = a + L
        LineGO1(PX, PY, 0, 7, 0)
        If lr = 0 Then 底耳(a + L, y, W, L)
    End Sub

    '插底的 InsSW 片: 深 W/2 (不超過 L/2) 的梯形
    Private Sub 底耳(ByVal x As Single, ByVal y As Single, ByVal W As Single, ByVal L As Single)
        Dim PX(3), PY(3) As Single
        Dim d As Single = W / 2
        If d > L / 2 Then d = L / 2
        PX(0) = x : PY(0) = y
        PX(1) = x + d / 2 : PY(1) = y - d
        PX(2) = x + W - d / 2 : PY(2) = y - d
        PX(3) = x + W : PY(3) = y
        LineGO1(PX, PY, 0, 3, 0)
    End Sub
End Module
End Namespace

' Builds a die-cut layout for a bracket-style box in the drawing application driven through
' `Draw`, from sizes typed into the form. `計算A` reads the form, converts millimetres to
' centimetres and sets the shared class fields: part dimensions, one copy's footprint, page size,
' orientation flag and sheet counts. `開始繪製` then creates the document and draws the parts. `支架型一`
' draws the main body and `三角支架` draws two triangular supports; the three groups are joined into
' `Dstr_BoxGroup`. `拼版` or `拼版轉向` then tiles copies of that group across the page. Every drawing
' method reads fields that `計算A` sets, so `計算A` must run first.
Namespace DrawMarker
Public Class GA001_Frm_左右支架型一

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

    ''' <summary>
    ''' Corner and arc anchor points of the main body outline built by `支架型一`; only indexes 0 to 56
    ''' are written.
    ''' </summary>
    Dim AX(70) As Single
    Dim AY(70) As Single
    ''' <summary>
    ''' Sizes in centimetres: `Sw`, `Sl` and `Sh` are the form's millimetre inputs divided by 10.
    ''' `InstrWd` is always 2.5 times `Paper_Depth`.
    ''' </summary>
    Dim Sl, Sw, Sh, Paper_Depth, InstrWd As Single
    ''' <summary>
    ''' `Deltoid_L`, `Deltoid_C` and `HypotenuseA` are the triangle sizes derived in `計算A`.
    ''' `R_Angle` is the corner radius, fixed at 0.5 cm. `Stw` and `UPextend` both copy `Baso_Bear`.
    ''' </summary>
    Dim Deltoid_L, Deltoid_C, Baso_Bear, R_Angle, Stw As Single
    Dim Wid_Size, MoveX, MoveY, Heig_Size, HypotenuseA, UPextend, Sh1 As Single
    ''' <summary>
    ''' End points for the body's second path. Entries are used in even/odd pairs that share a Y
    ''' value and give one horizontal segment each.
    ''' </summary>
    Dim LineX(30) As Single
    Dim LineY(30) As Single
    Dim Lx(30) As Single
    Dim Ly(30) As Single
    ''' <summary>
    ''' `ix`/`iy` trace the triangle support's outer outline, `kx`/`ky` its top edge, and `Lx`/`Ly`
    ''' its inner cut path.
    ''' </summary>
    Dim ix(30) As Single
    Dim iy(30) As Single
    Dim kx(30) As Single
    Dim ky(30) As Single
    ''' <summary>
    ''' Horizontal segment pairs for each triangle support's second path. Each pair's two X ends are
    ''' taken from opposite sides of the outline as it is traced, so both paths must be finished
    ''' before this one is drawn.
    ''' </summary>
    Dim Mx1(30) As Single
    Dim My1(30) As Single
    Dim Ox(20) As Single
    Dim Oy(20) As Single
    Dim QX(30) As Single
    Dim QY(30) As Single
    ''' <summary>
    ''' `Hsize1` and `Hsize2` are two candidate heights for one copy. `Gap_W` and `Gap_H` are the
    ''' spacing between copies, in centimetres.
    ''' </summary>
    Private Hsize1, Hsize2, TonMoveSize, Gap_W, Gap_H As Single
    Dim AppraiseNumber As Long
    Private TurnTo_Flage As Boolean
    ''' <summary>
    ''' One copy's footprint, the row overlap (`UseCommon_distance`), the page margin and the extra
    ''' height added for `Grip_Size`, all in centimetres after `計算A` runs.
    ''' </summary>
    Private SingModel_Wd, singModel_Hd, UseCommon_distance, Paper_Gap, Grip_Size As Single
    Dim Model_W, Model_H As Integer
    Dim TomSize As Single
    Dim modl As Integer
    Dim ModpW(230), ModpH(230) As Single
    Dim Modw(230), ModH(230) As Integer
    Dim Totalmod As Integer = 0
    Dim TotalAre As Double = 0
    Dim Lin1, Paper1 As Single
    Dim Lin2(230), Paper2(230) As Single

    ''' <summary>
    ''' Entry point for drawing. It sizes and creates the page, draws one complete box as the named
    ''' group `Dstr_BoxGroup`, then tiles it. Any exception is shown in a message box and drawing
    ''' stops, which leaves the form minimized.
    ''' </summary>
    Public Overrides Sub 開始繪製()
        Dim LayOut As Object
        Dim TopX1, TopY1 As Single
        Try
            '------華麗的分隔線---------- 
            TopY1 = 0
            TopX1 = 0
            ' Nothing is drawn if the drawing application cannot be opened.
            If OpenCorelDraw() = False Then Exit Sub
            Me.WindowState = FormWindowState.Minimized
            計算A(Val(labModel_W.Text), Val(labModel_H.Text), TopX1, TopY1, Lin1, Paper1, True)
            ' Sets centimetres both on the application and on the new document, so every
            ' coordinate computed below lands in the same unit as the fields.
            Draw.Unit = cdrCentimeter
            LayOut = Draw.CreateDocument
            LayOut.Unit = cdrCentimeter
            ' `Wid_Size` and `Heig_Size` have already been swapped by `計算A` when the layout is
            ' turned, so the page matches the tiling routine chosen below.
            LayOut.MasterPage.SetSize(Wid_Size, Heig_Size)
            '----建立模圖層---建立旋轉群組
            '建立設定文字層
            LR1 = LayOut.Pages(1).CreateLayer(My.Resources.尺寸台紙)
            ' Puts a size caption on the layer. `Sl`, `Sw` and `Sh` are multiplied by 10 to show
            ' millimetres again, followed by the paper size and unit from the form.
            UsersName(0.3, -1, (Sl * 10) & " X " & (Sw * 10) & " X " & (Sh * 10) & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
            '支架左型
            支架型一()
            三角支架(Sw + Stw * 2, -Sl - Sl - Stw)
            ' Each support group is created with the name `Dstr_Board`. It is renamed at once so
            ' that the next call's `Dstr_Board` is the only shape with that name when it is looked
            ' up.
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_Board")
            S1.Name = "Dstr_BorarGroup1"
            三角支架(Sw + Stw * 2 + (Sh + Stw * 2), -Sl - Sl - Stw)
            S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_Board")
            S1.Name = "Dstr_BorarGroup2"

            ' Joins the body and both supports into one group, which is the single shape the
            ' tiling routines duplicate by name.
            Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoardGroup0"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BorarGroup1"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BorarGroup2"))
            S1 = Draw.ActiveSelection.Group
            S1.Name = "Dstr_BoxGroup"
            ' `TurnTo_Flage` is set in `計算A` when the untiled layout is taller than it is wide.
            If TurnTo_Flage = True Then
                拼版轉向()
            Else
                拼版()
            End If

            全螢幕預覽()
            全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Draws one triangular support at offset (x, y) as two shapes: the outline plus inner cuts
    ''' (`Dstr_BoxTM_Line`, outline style 0) and the horizontal segments from `Mx1`/`My1`
    ''' (`Dstr_Boxk_Line`, style 1). It then groups them as `Dstr_Board`. It reads `Sh1`,
    ''' `HypotenuseA`, `Deltoid_L`, `Deltoid_C`, `UPextend` and `MoveX`/`MoveY` from `計算A`.
    ''' </summary>
    Sub 三角支架(ByVal x As Single, ByVal y As Single)
        ' Recomputed from `Paper_Depth` so this routine does not depend on an earlier call having
        ' set `InstrWd`.
        InstrWd = Paper_Depth * 2.5

        ' Subtracting `MoveX`/`MoveY` moves the start by the margin. `MoveX` is `-Paper_Gap`, so
        ' `ix(0)` is x plus `Paper_Gap`.
        ix(0) = -MoveX + x
        iy(0) = -MoveY + y

        ix(1) = ix(0) + Sh1
        iy(1) = iy(0)

        ix(2) = ix(1)
        ' The right edge rises in five steps: `Sl+Baso_Bear+Paper_Depth`, `InstrWd`,
        ' `HypotenuseA`, `Deltoid_L` and `Sl+Baso_Bear-Paper_Depth`. Their sum equals `Hsize2`,
        ' about 30.402 cm with sizes 5.5, 4 and 2 cm and `Paper_Depth` 0.1.
        iy(2) = iy(1) + Sl + Baso_Bear + Paper_Depth
        ' The right ends of four horizontal segments are taken at the joints of the right edge.
        ' Their left ends are filled in later from the inner path and the left edge.
        Mx1(0) = ix(2)
        My1(0) = iy(2)
        My1(1) = My1(0)

        ix(3) = ix(2)
        iy(3) = iy(2) + InstrWd

        Mx1(4) = ix(3)
        My1(4) = iy(3)
        My1(5) = My1(4)

        ix(4) = ix(3)
        iy(4) = iy(3) + HypotenuseA

        Mx1(8) = ix(4)
        My1(8) = iy(4)
        My1(9) = My1(8)

        ix(5) = ix(4)
        iy(5) = iy(4) + Deltoid_L

        Mx1(10) = ix(5)
        My1(10) = iy(5)
        My1(11) = My1(10)

        ix(6) = ix(5)
        iy(6) = iy(5) + (Sl + Baso_Bear - Paper_Depth)

        ' The `LineGO1` and `LeftRadianaaa` calls made between creating `crv` and `CopyAssign`
        ' build the path that is copied into `sX`. The zero-length segment only gives `sX` a start
        ' point.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(ix(0), iy(0), ix(0), iy(0))
        LineGO1(ix, iy, 0, 6, 0)
        '3角
        kx(0) = ix(6)
        ky(0) = iy(6)

        ' The top edge runs leftwards: `UPextend-R_Angle-InstrWd`, a rounded tab of depth `Sl/2`
        ' and width `InstrWd`, `Sh-2*R_Angle`, a second tab, then the first length again. With the
        ' arcs this adds up to `2*UPextend + Sh`, which is `Sh1`, so the top ends above `ix(0)`.
        kx(1) = kx(0) - (UPextend - R_Angle - InstrWd)
        ky(1) = ky(0)

        LineGO1(kx, ky, 0, 1, 0)
        kx(2) = kx(1) - R_Angle
        ky(2) = ky(1) - R_Angle

        ' Each corner radius `R_Angle` is drawn as an arc by `LeftRadianaaa`. Its fifth argument
        ' changes between 0 and 3 with the corner's direction.
        LeftRadianaaa(kx(1) - R_Angle, ky(1) - R_Angle, R_Angle, 0, 0, 1)

        kx(3) = kx(2)
        ky(3) = ky(2) - (Sl / 2 - R_Angle)

        kx(4) = kx(3) - InstrWd
        ky(4) = ky(3)

        kx(5) = kx(4)
        ky(5) = ky(4) + (Sl / 2 - R_Angle)

        LineGO1(kx, ky, 2, 5, 0)

        LeftRadianaaa(kx(5) - R_Angle, ky(5) + R_Angle, R_Angle, 0, 1, 1)

        kx(6) = kx(5) - R_Angle
        ky(6) = ky(5) + R_Angle

        kx(7) = kx(6) - (Sh - R_Angle * 2)
        ky(7) = ky(6)

        LineGO1(kx, ky, 6, 7, 0)
        LeftRadianaaa(kx(7) - R_Angle, ky(7) - R_Angle, R_Angle, 0, 0, 1)

        kx(8) = kx(7) - R_Angle
        ky(8) = ky(7) - R_Angle

        kx(9) = kx(8)
        ky(9) = ky(8) - (Sl / 2 - R_Angle)

        kx(10) = kx(9) - InstrWd
        ky(10) = ky(9)

        kx(11) = kx(10)
        ky(11) = ky(10) + (Sl / 2 - R_Angle)
        LineGO1(kx, ky, 8, 11, 0)

        LeftRadianaaa(kx(11) - R_Angle, ky(11) + R_Angle, R_Angle, 0, 1, 1)

        kx(12) = kx(11) - R_Angle
        ky(12) = ky(11) + R_Angle

        kx(13) = kx(12) - (UPextend - R_Angle - InstrWd)
        ky(13) = ky(12)
        LineGO1(kx, ky, 12, 13, 0)

        '底
        ix(7) = kx(13)
        iy(7) = ky(13)
        ix(8) = ix(7)
        ' The left edge comes down the same five lengths as the right edge in reverse order, so
        ' `ix(12)`/`iy(12)` lands back on the start point and the outline closes.
        iy(8) = iy(7) - (Sl + Baso_Bear - Paper_Depth)

        ' Left X ends for the segment pairs whose right ends were set on the right edge.
        Mx1(11) = ix(8)

        ix(9) = ix(8)
        iy(9) = iy(8) - Deltoid_L
        Mx1(9) = ix(9)

        ix(10) = ix(9)
        iy(10) = iy(9) - HypotenuseA
        Mx1(7) = ix(10)

        ix(11) = ix(10)
        iy(11) = iy(10) - InstrWd

        ix(12) = ix(11)
        iy(12) = iy(11) - (Sl + Baso_Bear + Paper_Depth)

        Mx1(3) = ix(11)
        LineGO1(ix, iy, 7, 12, 0)

        ' The inner cut starts level with `iy(2)` and one top-edge run left of the right edge. It
        ' repeats the top edge's two tabs one level lower.
        Lx(0) = ix(2) - (UPextend - R_Angle - InstrWd)
        Ly(0) = iy(2)

        LeftRadianaaa(Lx(0) - R_Angle, Ly(0) - R_Angle, R_Angle, 0, 0, 1)

        Lx(1) = Lx(0) - R_Angle
        Ly(1) = Ly(0) - R_Angle

        Lx(2) = Lx(1)
        Ly(2) = Ly(1) - (Sl / 2 - R_Angle)
        Lx(3) = Lx(2) - InstrWd

        Ly(3) = Ly(2)
        Lx(4) = Lx(3)
        Ly(4) = Ly(3) + (Sl / 2 - R_Angle)
        LineGO1(Lx, Ly, 1, 4, 0)

        LeftRadianaaa(Lx(4) - R_Angle, Ly(4) + R_Angle, R_Angle, 0, 1, 1)

        Lx(5) = Lx(4) - R_Angle
        Ly(5) = Ly(4) + R_Angle

        Lx(6) = Lx(5) - (Sh - R_Angle * 2)
        Ly(6) = Ly(5)
        LineGO1(Lx, Ly, 5, 6, 0)

        LeftRadianaaa(Lx(6) - R_Angle, Ly(6) - R_Angle, R_Angle, 0, 0, 1)

        Lx(7) = Lx(6) - R_Angle
        Ly(7) = Ly(6) - R_Angle

        Lx(8) = Lx(7)
        Ly(8) = Ly(7) - (Sl / 2 - R_Angle)

        Lx(9) = Lx(8) - InstrWd
        Ly(9) = Ly(8)

        Lx(10) = Lx(9)
        Ly(10) = Ly(9) + (Sl / 2 - R_Angle)

        LineGO1(Lx, Ly, 7, 10, 0)
        LeftRadianaaa(Lx(10) - R_Angle, Ly(10) + R_Angle, R_Angle, 0, 1, 1)


        Lx(11) = Lx(10) - R_Angle
        Ly(11) = Ly(10) + R_Angle
        Mx1(2) = Lx(11)
        My1(2) = Ly(11)
        My1(3) = My1(2)

        Lx(12) = Lx(11)
        Ly(12) = Ly(11) + InstrWd
        LineGO1(Lx, Ly, 11, 12, 0)

        Mx1(6) = Lx(12)
        My1(6) = Ly(12)
        My1(7) = My1(6)

        Lx(13) = Lx(12) + R_Angle
        Ly(13) = Ly(12) + R_Angle

        LeftRadianaaa(Lx(12) + R_Angle, Ly(12) + R_Angle, R_Angle, 0, 2, 1)

        Lx(14) = Lx(13)
        Ly(14) = Ly(13) + HypotenuseA - (R_Angle * 2 + UPextend)

        LineGO1(Lx, Ly, 13, 14, 0)
        LeftRadianaaa(Lx(14), Ly(14), R_Angle, 0, 0, 1)
        Lx(15) = Lx(14) + R_Angle
        Ly(15) = Ly(14) + R_Angle

        '------90度角
        Ox(0) = Lx(15)
        Oy(0) = Ly(15)
        Mx1(15) = Ox(0)
        Ox(1) = Ox(0)
        Oy(1) = Oy(0) - Deltoid_C - Paper_Depth
        Mx1(13) = Ox(1)

        Ox(2) = Ox(1)
        Oy(2) = Oy(1) - UPextend - R_Angle - Paper_Depth

        LineGO1(Ox, Oy, 0, 2, 0)
        LeftRadianaaa(Ox(2) + R_Angle, Oy(2) - R_Angle, R_Angle, 0, 3, 1)
        Ox(3) = Ox(2) + R_Angle
        Oy(3) = Oy(2) - R_Angle

        Ox(4) = Ox(3) + Sh - (InstrWd * 2) - (R_Angle * 2)
        Oy(4) = Oy(3)
        LineGO1(Ox, Oy, 3, 4, 0)

        LeftRadianaaa(Ox(4) + R_Angle, Oy(4) + R_Angle, R_Angle, 0, 2, 1)
        Ox(5) = Ox(4) + R_Angle
        Oy(5) = Oy(4) + R_Angle

        Ox(6) = Ox(5)
        Oy(6) = Oy(5) + (UPextend + R_Angle + Paper_Depth)
        Mx1(12) = Ox(6)
        My1(12) = Oy(6)
        My1(13) = My1(12)
        Ox(7) = Ox(6)
        Oy(7) = Oy(6) + Deltoid_C + Paper_Depth
        Mx1(14) = Ox(7)
        My1(14) = Oy(7)
        My1(15) = My1(14)
        LineGO1(Ox, Oy, 5, 7, 0)

        ' Continues the inner path after the cut-out. It steps `Sh-2*R_Angle+2*InstrWd` to the
        ' right, then descends `HypotenuseA` less the arcs and `UPextend`.
        Lx(16) = Lx(15) + Sh - R_Angle * 2 + InstrWd * 2
        Ly(16) = Ly(15)
        LeftRadianaaa(Lx(16), Ly(16), R_Angle, 0, 1, 1)
        Lx(17) = Lx(16) + R_Angle
        Ly(17) = Ly(16) - R_Angle

        Lx(18) = Lx(17)
        Ly(18) = Ly(17) - (HypotenuseA - (R_Angle * 2 + UPextend))
        LineGO1(Lx, Ly, 17, 18, 0)

        LeftRadianaaa(Lx(18) + R_Angle, Ly(18) - R_Angle, R_Angle, 0, 3, 1)
        Lx(19) = Lx(18) + R_Angle
        Ly(19) = Ly(18) - R_Angle
        Mx1(5) = Lx(19)

        Lx(20) = Lx(19)
        Ly(20) = Ly(19) - InstrWd
        LineGO1(Lx, Ly, 19, 20, 0)

        ' The finished path replaces the start segment's curve. It is left selected and given
        ' outline style 0.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)        'Selected
        ' The last missing X end, for pair 0/1, is known only once the inner path ends, which is
        ' why the segment path is built after this point.
        Mx1(1) = Lx(20)

        crv = Draw.ActiveDocument.CreateCurve
        ' Draws the eight horizontal pairs as one shape. Each `LineGO1` call covers two
        ' consecutive indexes of `Mx1`/`My1`.
        sX = Draw.ActiveLayer.CreateLineSegment(Mx1(0), My1(0), Mx1(0), My1(0))
        LineGO1(Mx1, My1, 0, 1, 1)
        LineGO1(Mx1, My1, 2, 3, 1)
        LineGO1(Mx1, My1, 4, 5, 1)
        LineGO1(Mx1, My1, 6, 7, 1)
        LineGO1(Mx1, My1, 8, 9, 1)
        LineGO1(Mx1, My1, 10, 11, 1)
        LineGO1(Mx1, My1, 12, 13, 1)
        LineGO1(Mx1, My1, 14, 15, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True
        SetOutLineColor(1, sX)        'Selected

        ' Groups both shapes by name. Any other shape on the layer with these names would also be
        ' picked up, so the previous support has to be grouped and renamed first.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))

        S1 = Draw.ActiveSelection.Group
        S1.Name = "Dstr_Board"
    End Sub

    ''' <summary>
    ''' Same support as `三角支架` but lying on its side: X and Y roles are swapped, the outline starts
    ''' by rising `Sh2` and the long edges run along X. The result is grouped but not named, and the
    ''' group is left in `S1`.
    ''' </summary>
    Sub 三角支架橫向(ByVal x As Single, ByVal y As Single)
        Dim ixxx(20) As Single
        Dim iyyy(20) As Single
        Dim newx As Single
        Dim ix2(30), iy2(30) As Single
        Dim Sh2 As Single
        '-------------shi
        newx = Baso_Bear
        '底
        Sh2 = Sh + newx * 2
        InstrWd = Paper_Depth * 2.5

        ix(0) = -MoveX + x
        iy(0) = -MoveY + y

        ' Edge lengths match `三角支架`, so the long edge here also totals `Hsize2`.
        ix(1) = ix(0)
        iy(1) = iy(0) + Sh2

        ix(2) = ix(1) + Sl + Baso_Bear + Paper_Depth
        iy(2) = iy(1)

        Mx1(0) = ix(2)
        My1(0) = iy(2)
        Mx1(1) = Mx1(0)

        ix(3) = ix(2) + InstrWd
        iy(3) = iy(2)

        Mx1(4) = ix(3)
        My1(4) = iy(3)

        Mx1(5) = Mx1(4)

        ix(4) = ix(3) + HypotenuseA
        iy(4) = iy(3)
        Mx1(8) = ix(4)
        My1(8) = iy(4)
        Mx1(9) = Mx1(8)

        ix(5) = ix(4) + Deltoid_L

        iy(5) = iy(4)
        Mx1(10) = ix(5)
        My1(10) = iy(5)
        Mx1(11) = Mx1(10)

        ix(6) = ix(5) + (Sl + Baso_Bear - Paper_Depth)
        iy(6) = iy(5)
        '------華麗的分隔線---------- 
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(ix(0), iy(0), ix(0), iy(0))
        LineGO1(ix, iy, 0, 6, 0)
        '3角
        kx(0) = ix(6)
        ky(0) = iy(6)

        ' The tabs now point along X. Their depth `Sl/2 - R_Angle` is measured in -X, where `三角支架`
        ' measures it in -Y.
        kx(1) = kx(0)
        ky(1) = ky(0) - (newx - R_Angle - InstrWd)
        LineGO1(kx, ky, 0, 1, 0)

        kx(2) = kx(1) - R_Angle
        ky(2) = ky(1) - R_Angle

        LeftRadianaaa(kx(1), ky(1), R_Angle, 0, 2, 1)

        kx(3) = kx(2) - (Sl / 2 - R_Angle)
        ky(3) = ky(2)
        kx(4) = kx(3)
        ky(4) = ky(3) - InstrWd
        kx(5) = kx(4) + (Sl / 2 - R_Angle)
        ky(5) = ky(4)

        LineGO1(kx, ky, 2, 5, 0)

        LeftRadianaaa(kx(5), ky(5), R_Angle, 0, 1, 1)
        kx(6) = kx(5) + R_Angle
        ky(6) = ky(5) - R_Angle

        kx(7) = kx(6)
        ky(7) = ky(6) - (Sh - R_Angle * 2)
        LineGO1(kx, ky, 6, 7, 0)

        LeftRadianaaa(kx(7), ky(7), R_Angle, 0, 2, 1)
        kx(8) = kx(7) - R_Angle
        ky(8) = ky(7) - R_Angle

        kx(9) = kx(8) - (Sl / 2 - R_Angle)
        ky(9) = ky(8)

        kx(10) = kx(9)
        ky(10) = ky(9) - InstrWd

        kx(11) = kx(10) + (Sl / 2 - R_Angle)
        ky(11) = ky(10)
        LineGO1(kx, ky, 8, 11, 0)
        LeftRadianaaa(kx(11), ky(11), R_Angle, 0, 1, 1)

        kx(12) = kx(11) + R_Angle
        ky(12) = ky(11) - R_Angle

        kx(13) = kx(12)
        ky(13) = ky(12) - (newx - R_Angle - InstrWd)
        LineGO1(kx, ky, 12, 13, 0)

        '底
        ix(7) = kx(13)
        iy(7) = ky(13)
        ix(8) = ix(7) - (Sl + Baso_Bear - Paper_Depth)
        iy(8) = iy(7)
        My1(11) = iy(8)

        ix(9) = ix(8) - Deltoid_L
        iy(9) = iy(8)
        My1(9) = iy(9)

        ix(10) = ix(9) - HypotenuseA
        iy(10) = iy(9)
        My1(7) = iy(10)

        ix(11) = ix(10) - InstrWd
        iy(11) = iy(10)

        ix(12) = ix(11) - (Sl + Baso_Bear + Paper_Depth)
        iy(12) = iy(11)
        My1(3) = iy(11)
        LineGO1(ix, iy, 7, 12, 0)


        ' The inner path starts one run below `iy(2)`, mirroring the rotated geometry of `三角支架`.
        Lx(0) = ix(2)
        Ly(0) = iy(2) - (newx - R_Angle - InstrWd)
        LeftRadianaaa(Lx(0), Ly(0), R_Angle, 0, 2, 1)
        Lx(1) = Lx(0) - R_Angle
        Ly(1) = Ly(0) - R_Angle

        Lx(2) = Lx(1) - (Sl / 2 - R_Angle)
        Ly(2) = Ly(1)
        Lx(3) = Lx(2)
        Ly(3) = Ly(2) - InstrWd
        Lx(4) = Lx(3) + (Sl / 2 - R_Angle)
        Ly(4) = Ly(3)
        LineGO1(Lx, Ly, 1, 4, 0)

        LeftRadianaaa(Lx(4), Ly(4), R_Angle, 0, 1, 1)

        Lx(5) = Lx(4) + R_Angle
        Ly(5) = Ly(4) - R_Angle

        Lx(6) = Lx(5)
        Ly(6) = Ly(5) - (Sh - R_Angle * 2)
        LineGO1(Lx, Ly, 5, 6, 0)

        LeftRadianaaa(Lx(6), Ly(6), R_Angle, 0, 2, 1)

        Lx(7) = Lx(6) - R_Angle
        Ly(7) = Ly(6) - R_Angle

        Lx(8) = Lx(7) - (Sl / 2 - R_Angle)
        Ly(8) = Ly(7)
        Lx(9) = Lx(8)
        Ly(9) = Ly(8) - InstrWd

        Lx(10) = Lx(9) + (Sl / 2 - R_Angle)
        Ly(10) = Ly(9)

        LineGO1(Lx, Ly, 7, 10, 0)
        LeftRadianaaa(Lx(10), Ly(10), R_Angle, 0, 1, 1)

        Lx(11) = Lx(10) + R_Angle
        Ly(11) = Ly(10) - R_Angle

        Mx1(2) = Lx(11)
        My1(2) = Ly(11)
        Mx1(3) = Mx1(2)

        Lx(12) = Lx(11) + InstrWd
        Ly(12) = Ly(11)
        LineGO1(Lx, Ly, 11, 12, 0)

        Mx1(6) = Lx(12)
        My1(6) = Ly(12)
        Mx1(7) = Mx1(6)

        Lx(13) = Lx(12) + R_Angle
        Ly(13) = Ly(12) + R_Angle

        LeftRadianaaa(Lx(12), Ly(12), R_Angle, 0, 0, 1)
        Lx(14) = Lx(13) + HypotenuseA - (R_Angle * 2 + newx)
        Ly(14) = Ly(13)

        LineGO1(Lx, Ly, 13, 14, 0)
        LeftRadianaaa(Lx(14) + R_Angle, Ly(14) + R_Angle, R_Angle, 0, 2, 1)
        Lx(15) = Lx(14) + R_Angle
        Ly(15) = Ly(14) + R_Angle

        '------90度角
        ixxx(0) = Lx(15)
        iyyy(0) = Ly(15)
        My1(15) = iyyy(0)
        ixxx(1) = ixxx(0) - Deltoid_C - Paper_Depth
        iyyy(1) = iyyy(0)
        My1(13) = iyyy(1)
        ixxx(2) = ixxx(1) - newx - R_Angle - Paper_Depth
        iyyy(2) = iyyy(1)

        LineGO1(ixxx, iyyy, 0, 2, 0)
        LeftRadianaaa(ixxx(2), iyyy(2), R_Angle, 0, 3, 1)

        ixxx(3) = ixxx(2) - R_Angle
        iyyy(3) = iyyy(2) + R_Angle

        ixxx(4) = ixxx(3)
        iyyy(4) = iyyy(3) + Sh - (InstrWd * 2) - (R_Angle * 2)

        LineGO1(ixxx, iyyy, 3, 4, 0)

        LeftRadianaaa(ixxx(4), iyyy(4), R_Angle, 0, 0, 1)
        ixxx(5) = ixxx(4) + R_Angle
        iyyy(5) = iyyy(4) + R_Angle

        ixxx(6) = ixxx(5) + (newx + R_Angle + Paper_Depth)
        iyyy(6) = iyyy(5)

        Mx1(12) = ixxx(6)
        My1(12) = iyyy(6)
        Mx1(13) = Mx1(12)

        ixxx(7) = ixxx(6) + Deltoid_C + Paper_Depth
        iyyy(7) = iyyy(6)

        Mx1(14) = ixxx(7)
        My1(14) = iyyy(7)
        Mx1(15) = Mx1(14)

        LineGO1(ixxx, iyyy, 5, 7, 0)

        Lx(16) = Lx(15)
        Ly(16) = Ly(15) + Sh - R_Angle * 2 + InstrWd * 2

        LeftRadianaaa(Lx(16) - R_Angle, Ly(16) + R_Angle, R_Angle, 0, 1, 1)
        Lx(17) = Lx(16) - R_Angle
        Ly(17) = Ly(16) + R_Angle
        Lx(18) = Lx(17) - (HypotenuseA - (R_Angle * 2 + newx))
        Ly(18) = Ly(17)
        LineGO1(Lx, Ly, 17, 18, 0)

        LeftRadianaaa(Lx(18), Ly(18), R_Angle, 0, 3, 1)

        Lx(19) = Lx(18) - R_Angle
        Ly(19) = Ly(18) + R_Angle

        My1(5) = Ly(19)

        Lx(20) = Lx(19) - InstrWd
        Ly(20) = Ly(19)
        LineGO1(Lx, Ly, 19, 20, 0)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)        'Selected
        My1(1) = Ly(20)

        crv = Draw.ActiveDocument.CreateCurve
        ' Segment pairs here share an X value and are vertical, because `Mx1(n+1)` is copied from
        ' `Mx1(n)` while the Y ends come from the two sides.
        sX = Draw.ActiveLayer.CreateLineSegment(Mx1(0), My1(0), Mx1(0), My1(0))
        LineGO1(Mx1, My1, 0, 1, 1)
        LineGO1(Mx1, My1, 2, 3, 1)
        LineGO1(Mx1, My1, 4, 5, 1)
        LineGO1(Mx1, My1, 6, 7, 1)
        LineGO1(Mx1, My1, 8, 9, 1)
        LineGO1(Mx1, My1, 10, 11, 1)
        LineGO1(Mx1, My1, 12, 13, 1)
        LineGO1(Mx1, My1, 14, 15, 1)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True
        SetOutLineColor(1, sX)        'Selected

        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
        S1 = Draw.ActiveSelection.Group

    End Sub
    ''' <summary>
    ''' Tiles `Dstr_BoxGroup` on an upright page. Row i, column j gets a duplicate moved by (`XX1`,
    ''' `YY1`) from the original, which occupies row 1, column 1. Rows step up by the copy height
    ''' less `UseCommon_distance`, and even rows are turned 180°.
    ''' </summary>
    Sub 拼版()
        Dim i, j As Integer
        Dim XX1 As Single = 0
        Dim YY1 As Single = 0
        For i = 1 To Model_H
            ' Both first branches only reset `XX1`. Row 1 keeps `YY1` at 0.
            If (j = 1) And (i = 1) Then
                XX1 = 0
            ElseIf i = 1 Then
                XX1 = 0
            Else
                ' Rows overlap by `UseCommon_distance`, as in `Heig_Size`. Example: 30.402 + 0.3 -
                ' 0.402 = 30.3 cm per row.
                YY1 = YY1 + singModel_Hd + Gap_H - UseCommon_distance
                XX1 = 0
            End If

            For j = 1 To Model_W
                If i = 1 Then
                    ' The original group already fills row 1, column 1, so no duplicate is made
                    ' for it.
                    If j <= 1 Then GoTo aaa

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & j
                    XX1 = XX1 + SingModel_Wd + Gap_W
                    ' Offsets are cumulative from the original's position. With `SingModel_Wd` 57
                    ' and `Gap_W` 0.5, row 1 copies move by 57.5, 115, and so on.
                    S1.Move(XX1, YY1)
                Else
                    If j > 1 Then XX1 = XX1 + SingModel_Wd + Gap_W

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & j
                    ' Even rows are turned half a turn so that the two taller ends of neighbouring
                    ' rows nest into the overlap.
                    If i Mod 2 = 0 Then
                        S1.Rotate(180.0#)

                    End If
                    S1.Move(XX1, YY1)
                End If
aaa:

            Next
        Next
    End Sub
    ''' <summary>
    ''' Tiling used when `計算A` swapped the page. The original is turned a quarter turn and put back
    ''' at its corner. Rows then advance along X by the copy height, and columns along Y by the copy
    ''' width.
    ''' </summary>
    Sub 拼版轉向()
        Dim i, j As Integer
        Dim XX1 As Single = 0
        Dim YY1 As Single = 0

        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
        ' With rotation about the group's centre, a quarter turn moves its lower-left corner by
        ' half the difference between height and width in each direction. The `Move` undoes that.
        S1.Rotate(-90.0#)
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -((singModel_Hd - SingModel_Wd) / 2))

        For i = 1 To Model_H
            If i = 1 Then

                XX1 = 0
            Else
                ' Each row after the first moves right by the copy height plus `Gap_H` less the
                ' overlap, the same row pitch as `拼版`.
                XX1 = XX1 + singModel_Hd + Gap_H - UseCommon_distance
            End If
            If i Mod 2 = 0 Then
                YY1 = 0

            Else
                YY1 = 0
            End If
            For j = 1 To Model_W
                If i = 1 Then
                    ' Row 1, column 1 is the rotated original itself.
                    If j = 1 Then GoTo aaa4

                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & i
                    If i Mod 2 = 0 Then
                        S1.Rotate(180)
                        YY1 = YY1 + singModel_Hd + Gap_W - UseCommon_distance
                    Else
                        If j Mod 2 = 0 Then
                            YY1 = YY1 + SingModel_Wd + Gap_W

                        Else
                            YY1 = YY1 + SingModel_Wd + Gap_W
                        End If
                    End If

                    S1.Move(XX1, YY1)
                Else
                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate
                    S1.Name = "Dstr_BoxGroup" & i
                    If i Mod 2 = 0 Then
                        S1.Rotate(180.0#)
                    End If
                    ' In later rows the first copy stays at `YY1` 0, and each further column is
                    ' one copy width plus `Gap_W` higher.
                    If j > 1 Then YY1 = YY1 + SingModel_Wd + Gap_W

                    S1.Move(XX1, YY1)
                End If
aaa4:

            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads the form and sets every size field the drawing routines use. It returns the number of
    ''' copies per sheet, `Model_W1 × Model_H1`. When `isPicture` is False it also writes the page
    ''' size in the chosen print unit and the sheet counts to the ByRef arguments and labels. It
    ''' returns 0 and changes nothing while `InitFlage` is False.
    ''' </summary>
    Public Overrides Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer
        Dim XM As Double
        If InitFlage = False Then Exit Function
        Dim TX As Single

        ' Text boxes hold millimetres; dividing by 10 gives centimetres. Non-numeric text gives 0
        ' through `Val`. Defaults 370, 55, 40 and 20 give `Sw` 37, `Sl` 5.5, `Sh` 4 and
        ' `Baso_Bear` 2.
        Sw = Val(txt_SizeRL.Text) / 10
        Sl = Val(txt_SizeDep.Text) / 10
        Sh = Val(txt_SizeHieght.Text) / 10
        Baso_Bear = Val(TxtTonWd.Text) / 10
        ' If no thickness option is checked, `Paper_Depth` keeps its previous value.
        If RadioButton1.Checked = True Then
            Paper_Depth = 0.1
        ElseIf RadioButton2.Checked = True Then
            Paper_Depth = 0.2
        ElseIf RadioButton3.Checked = True Then
            Paper_Depth = 0.3
        ElseIf RadioButton4.Checked = True Then
            Paper_Depth = Val(TxtUserDefPaperDep.Text) / 10
        End If
        InstrWd = Paper_Depth * 2.5
        ' Three quarters of `Sl+Baso_Bear`: (5.5 + 2) / 4 × 3 = 5.625.
        Deltoid_L = (Sl + Baso_Bear) / 4 * 3

        ' Single values are converted to Integer with rounding, and these counts drive both loops
        ' of the tiling routines.
        Model_W = Model_W1
        Model_H = Model_H1

        Paper_Gap = Val(Me.txtPaper_Gap.Text) / 10

        ' Grip size is typed in the print unit and converted to centimetres. An unlisted unit
        ' leaves `Grip_Size` unchanged.
        Select Case bLabPrintUnit
            Case My.Resources.公分
                Grip_Size = Val(Me.txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(Me.txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(Me.txtGrip_Size.Text), 3)
        End Select
        Gap_W = Val(Me.txtGap_W.Text) / 10
        Gap_H = Val(Me.txtGap_H.Text) / 10
        AppraiseNumber = Val(Me.txtAppraiseNumber.Text)

        R_Angle = 0.5
        Stw = Baso_Bear

        ' Scales `Baso_Bear` by the triangle's run over rise: (5.625 + 0.25) / 7.5 × 2 ≈ 1.567.
        ' `支架型一` derives the same value as `Scale`.
        Deltoid_C = (Deltoid_L + InstrWd) / (Sl + Baso_Bear) * Baso_Bear
        HypotenuseA = 0
        ' Diagonal of the triangle with sides `Sl+Baso_Bear` and `Deltoid_L+InstrWd`: sqrt(7.5² +
        ' 5.875²) ≈ 9.527.
        HypotenuseA = Math.Sqrt((Sl + Baso_Bear) ^ 2 + (Deltoid_L + InstrWd) ^ 2)
        ' Body height: 7.5 + 5.5 + 4 + 5.5 + 7.5 = 30 for the defaults.
        Hsize1 = (Sl + Baso_Bear) + Sl + Sh + Sl + (Sl + Baso_Bear)
        UPextend = Baso_Bear


        Sh1 = Sh + UPextend * 2
        ' Support height, equal to the right edge traced in `三角支架`: 7.5 + 0.1 + 0.25 + 9.527 +
        ' 5.625 + 7.4 ≈ 30.402.
        Hsize2 = (Sl + Baso_Bear) + Paper_Depth + InstrWd + HypotenuseA + Deltoid_L + (Sl + Baso_Bear - Paper_Depth)
        ' Body plus two supports: 37 + 4 + 8 + 8 = 57 cm.
        SingModel_Wd = Sw + Stw * 2 + (Sh + Stw * 2) + (Sh + Stw * 2)
        ' A copy is as tall as its taller part, and the height difference is kept as the overlap
        ' between rows. Defaults give 30.402 and 0.402.
        If Hsize1 > Hsize2 Then
            singModel_Hd = Hsize1
            UseCommon_distance = Hsize1 - Hsize2

        Else
            singModel_Hd = Hsize2
            UseCommon_distance = Hsize2 - Hsize1

        End If
        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        ' Example with 1 × 2 copies and `Gap_H` 0.3: width 57, height 30.402 × 2 + 0.3 - 0.402 =
        ' 60.704.
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)
        ' A layout taller than it is wide is turned: the sizes are swapped and `開始繪製` will use
        ' `拼版轉向`. In the example the page becomes 60.704 × 57.
        If Heig_Size > Wid_Size Then
            TX = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = TX
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If
        MoveX = -Paper_Gap
        ' `AY(0) = -MoveY` places the body `2*Sl+Stw` above the margin. The supports passed y
        ' `-(2*Sl+Stw)` start at the margin itself.
        MoveY = -(Sl + Sl + Stw) - Paper_Gap
        ' The margin is added on both sides of the width. The height gets one margin plus 0.5 cm,
        ' plus the grip size, less that 0.5 cm when `ChkTonToGrp` is checked.
        Wid_Size = Wid_Size + Paper_Gap * 2
        Heig_Size = Heig_Size + Paper_Gap + 0.5
        Heig_Size = Heig_Size + Grip_Size
        If ChkTonToGrp.Checked = True Then
            Heig_Size = Heig_Size - 0.5
        End If
        ' Output values are reported only when the call is not for drawing. `開始繪製` passes True and
        ' skips this block.
        If isPicture = False Then
            pmw = Wid_Size
            pmh = Heig_Size
            Select Case bLabPrintUnit
                Case My.Resources.公分
                    pmw = Wid_Size
                    pmh = Heig_Size
                Case My.Resources.吋
                    pmw = 公分轉英吋(Wid_Size, 3)
                    pmh = 公分轉英吋(Heig_Size, 3)
                Case My.Resources.寸
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
                Case Else
                    pmw = 公分轉台寸(Wid_Size, 3)
                    pmh = 公分轉台寸(Heig_Size, 3)
            End Select

            ' Sheets to order are the copies wanted divided by copies per sheet, raised to the next
            ' whole sheet. Example: 1000 copies at 3 per sheet → 333.3 → 334.
            XM = Math.Ceiling(AppraiseNumber / (Model_W * Model_H))
            If XM * 10 Mod 10 Then XM = XM - (XM * 10 Mod 10) / 10 + 1
            ' Sheets are split into whole reams of 500 and a remainder. Example: `XM` 1234 gives
            ' `LabPaper` 234 and `labLin` (1234 - 234) / 500 = 2.
            LabPaper.Text = Int(XM Mod 500)
            If XM >= 500 Then
                labLin.Text = (XM - Val(LabPaper.Text)) / (500)
            Else
                labLin.Text = 0
            End If
            LIN1 = Val(labLin.Text)
            PAPER1 = Val(LabPaper.Text)
        End If
        ' Copies per sheet, from the rounded integer counts.
        Return Model_W * Model_H
    End Function

    ''' <summary>
    ''' Draws the main body at (`-MoveX`, `-MoveY`). The outline and tabs use outline style 0, and
    ''' two slots come from `插孔`. The horizontal segments from `LineX`/`LineY` use style 1.
    ''' Everything is grouped and named `Dstr_BoardGroup0`, which `開始繪製` looks up by that name.
    ''' </summary>
    Sub 支架型一()
        Dim Canti, Stair, SXX As Single
        Dim Shp As Object
        Canti = Sl + Baso_Bear
        Stair = Baso_Bear
        SXX = Deltoid_L + InstrWd
        Dim Scale As Single

        ' Same value as `Deltoid_C`, about 1.567 cm by default. It is the horizontal run of each
        ' slanted tongue edge that rises `Baso_Bear`.
        Scale = SXX / Canti * Stair
        '舌長度 /(舌高度)*繩徑
        AX(0) = -MoveX '起始座標與對位線之間距離
        AY(0) = -MoveY ' 起始座標與對位線之間距離
        LineX(0) = AX(0)
        LineY(0) = AY(0)


        LineY(1) = LineY(0)

        AX(1) = AX(0)
        AY(1) = AY(0) + Sh
        LineX(2) = AX(1)
        LineY(2) = AY(1)
        LineY(3) = LineY(2)
        AX(2) = AX(1)
        AY(2) = AY(1) + Sl
        LineX(4) = AX(2)
        LineY(4) = AY(2)
        LineY(5) = LineY(4)
        AX(3) = AX(2)
        ' The left edge rises `Sh`, then `Sl`, then `Sl+Baso_Bear` less the radius taken by the
        ' corner arc.
        AY(3) = AY(2) + (Sl + Baso_Bear) - R_Angle

        '--------------------------------------
        AX(4) = AX(3) + R_Angle
        AY(4) = AY(3) + R_Angle
        AX(5) = AX(4) + Stw - InstrWd - R_Angle * 2
        AY(5) = AY(4)

        AX(6) = AX(5) + R_Angle
        AY(6) = AY(4) - R_Angle

        AX(7) = AX(6)
        AY(7) = AY(6) - (Sl / 2 + Baso_Bear - R_Angle)

        AX(8) = AX(7) + InstrWd
        AY(8) = AY(7)

        AX(9) = AX(8)
        AY(9) = AY(8) + (Sl / 2 + Baso_Bear - R_Angle)

        AX(10) = AX(9) + R_Angle
        AY(10) = AY(9) + R_Angle
        ' Flat run between a slot tab and the tongue. `Scale` and the radius are removed so the
        ' run plus the slanted edge spans `Deltoid_L`.
        AX(11) = AX(10) + (Deltoid_L - Scale - R_Angle)

        AY(11) = AY(10)
        AX(12) = AX(11) + R_Angle
        AY(12) = AY(11) - R_Angle
        AX(13) = AX(12)
        AY(13) = AY(12) - (Baso_Bear - R_Angle)

        AX(14) = AX(13) + Scale '舌產出
        AY(14) = AY(13) + Baso_Bear
        ' The middle of the top edge is `Sw` less the two tongue allowances of `SXX+InstrWd` each.
        AX(15) = AX(14) + Sw - (SXX + InstrWd) * 2 '14根繩子產出
        AY(15) = AY(14)

        AX(16) = AX(15) + Scale '舌產出
        AY(16) = AY(15) - Baso_Bear

        AX(17) = AX(16)
        AY(17) = AY(16) + (Baso_Bear - R_Angle)

        '--------------------
        AX(18) = AX(17) + R_Angle
        AY(18) = AY(17) + R_Angle
        AX(19) = AX(18) + (Deltoid_L - Scale - R_Angle)

        AY(19) = AY(18)
        AX(20) = AX(19) + R_Angle
        AY(20) = AY(19) - R_Angle

        AX(21) = AX(20)
        AY(21) = AY(20) - (Sl / 2 + Baso_Bear - R_Angle)

        AX(22) = AX(21) + InstrWd
        AY(22) = AY(21)

        AX(23) = AX(22)
        AY(23) = AY(22) + (Sl / 2 + Baso_Bear - R_Angle)
        '繩開始
        AX(24) = AX(23) + R_Angle
        AY(24) = AY(3) + R_Angle

        AX(25) = AX(24) + (Stw - InstrWd - R_Angle * 2)
        AY(25) = AY(24)
        AX(26) = AX(25) + R_Angle
        AY(26) = AY(25) - R_Angle
        AX(27) = AX(26)
        AY(27) = AY(26) - (Sl + Baso_Bear - R_Angle)
        LineX(5) = AX(27)
        AX(28) = AX(27)
        AY(28) = AY(27) - Sl
        AX(29) = AX(28)
        AY(29) = AY(28) - Sh

        ' Points 0 to 29 form the first half of the outline, up the left side, across the top and
        ' down to `AX(29)`.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        ' `LineGO1` joins consecutive points from the first index to the last. A `LeftRadianaaa`
        ' arc bridges each gap where indexes skip.
        LineGO1(AX, AY, 0, 3, 0)
        LeftRadianaaa(AX(3), AY(3), R_Angle, 0, 0, 1)
        LineGO1(AX, AY, 4, 5, 0)
        LeftRadianaaa(AX(5), AY(5), R_Angle, 0, 1, 1)
        LineGO1(AX, AY, 6, 9, 0)
        LeftRadianaaa(AX(9), AY(9), R_Angle, 0, 0, 1)
        LineGO1(AX, AY, 10, 11, 0)
        LeftRadianaaa(AX(11), AY(11), R_Angle, 0, 1, 1)
        LineGO1(AX, AY, 12, 17, 0)
        LeftRadianaaa(AX(17), AY(17), R_Angle, 0, 0, 1)
        LineGO1(AX, AY, 18, 19, 0)
        LeftRadianaaa(AX(19), AY(19), R_Angle, 0, 1, 1)
        LineGO1(AX, AY, 20, 23, 0)
        LeftRadianaaa(AX(23), AY(23), R_Angle, 0, 0, 1)
        LineGO1(AX, AY, 24, 25, 0)

        LeftRadianaaa(AX(25), AY(25), R_Angle, 0, 1, 1)
        LineGO1(AX, AY, 26, 29, 0)

        '橫
        AX(30) = AX(29)
        AY(30) = AY(29) - Sl

        AX(31) = AX(30)
        AY(31) = AY(30) - (Sl + Baso_Bear - R_Angle)
        LineX(11) = AX(31)

        AX(32) = AX(31) - R_Angle
        AY(32) = AY(31) - R_Angle
        LineX(7) = AX(31)
        AX(33) = AX(32) - (Stw - InstrWd - R_Angle * 2)

        AY(33) = AY(32)
        AX(34) = AX(33) - R_Angle
        AY(34) = AY(33) + R_Angle

        AX(35) = AX(34)
        AY(35) = AY(34) + (Sl / 2 + Baso_Bear - R_Angle)

        AX(36) = AX(35) - InstrWd
        AY(36) = AY(35)

        AX(37) = AX(36)
        AY(37) = AY(36) - (Sl / 2 + Baso_Bear - R_Angle)

        AX(38) = AX(37) - R_Angle
        AY(38) = AY(37) - R_Angle
        AX(39) = AX(38) - (Deltoid_L - Scale - R_Angle)

        AY(39) = AY(38)
        AX(40) = AX(39) - R_Angle
        AY(40) = AY(39) + R_Angle
        '-------------------------------------
        AX(41) = AX(40)
        AY(41) = AY(40) + (Baso_Bear - R_Angle)

        AX(42) = AX(41) - Scale
        AY(42) = AY(41) - Baso_Bear

        AX(43) = AX(42) - (Sw - (SXX + InstrWd) * 2)
        AY(43) = AY(42)
        AX(44) = AX(43) - Scale
        AY(44) = AY(43) + Baso_Bear

        AX(45) = AX(44)
        AY(45) = AY(44) - (Baso_Bear - R_Angle)

        AX(46) = AX(45) - R_Angle
        AY(46) = AY(45) - R_Angle

        AX(47) = AX(46) - (Deltoid_L - Scale - R_Angle)
        AY(47) = AY(46)

        AX(48) = AX(47) - R_Angle
        AY(48) = AY(47) + R_Angle

        AX(49) = AX(48)
        AY(49) = AY(48) + (Sl / 2 + Baso_Bear - R_Angle)
        AX(50) = AX(49) - InstrWd
        AY(50) = AY(49)

        AX(51) = AX(50)
        AY(51) = AY(50) - (Sl / 2 + Baso_Bear - R_Angle)
        AX(52) = AX(51) - R_Angle
        AY(52) = AY(51) - R_Angle

        AX(53) = AX(52) - (Stw - InstrWd - R_Angle * 2)
        AY(53) = AY(52)
        AX(54) = AX(53) - R_Angle
        AY(54) = AY(53) + R_Angle
        AX(55) = AX(54)
        AY(55) = AY(54) + (Sl + Baso_Bear - R_Angle)
        LineX(6) = AX(55)
        LineY(6) = AY(55)
        LineY(7) = LineY(6)
        AX(56) = AX(55)
        AY(56) = AY(55) + Sl

        LineGO1(AX, AY, 29, 31, 0)
        LeftRadianaaa(AX(31), AY(31), R_Angle, 0, 2, 1)
        LineGO1(AX, AY, 32, 33, 0)

        LeftRadianaaa(AX(33), AY(33), R_Angle, 0, 3, 1)
        LineGO1(AX, AY, 34, 37, 0)

        LeftRadianaaa(AX(37), AY(37), R_Angle, 0, 2, 1)
        LineGO1(AX, AY, 38, 39, 0)

        LeftRadianaaa(AX(39), AY(39), R_Angle, 0, 3, 1)
        LineGO1(AX, AY, 40, 45, 0)

        LeftRadianaaa(AX(45), AY(45), R_Angle, 0, 2, 1)
        LineGO1(AX, AY, 46, 47, 0)

        LeftRadianaaa(AX(47), AY(47), R_Angle, 0, 3, 1)
        LineGO1(AX, AY, 48, 51, 0)

        LeftRadianaaa(AX(51), AY(51), R_Angle, 0, 2, 1)
        LineGO1(AX, AY, 52, 53, 0)

        LeftRadianaaa(AX(53), AY(53), R_Angle, 0, 3, 1)
        LineGO1(AX, AY, 54, 56, 0)
        ' Two slots, one on each side of the top tongue, placed `Sh/2` below `AY(0)`. They are
        ' named so they can be found for the final group.
        Shp = 插孔(AX(0) + Stw - InstrWd, AY(0) - Sh / 2, InstrWd, Sh * 2, 0, "InsterHole")
        Shp.Name = "Dstr_InsterHole1"

        ' The first horizontal segment stops at the first slot's X and the next starts `InstrWd`
        ' further right, so the segments skip the slot openings.
        LineX(1) = AX(7)
        LineX(8) = LineX(1) + InstrWd
        LineY(8) = LineY(1)
        LineY(9) = LineY(8)
        Shp = 插孔(AX(21), AY(0) - Sh / 2, InstrWd, Sh * 2, 0, "InsterHole")
        Shp.Name = "Dstr_InsterHole2"

        LineX(9) = AX(21)
        LineX(10) = LineX(9) + InstrWd
        LineY(10) = LineY(9)
        LineY(11) = LineY(10)


        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)        'Selected

        ' The level-`AY(1)` pairs reuse the slot gaps of the level-`AY(0)` pairs.
        LineX(3) = LineX(1)
        LineX(12) = LineX(8)
        LineY(12) = LineY(3)
        LineY(13) = LineY(12)
        LineX(13) = LineX(9)
        LineX(14) = LineX(10)
        LineY(14) = LineY(12)
        LineX(15) = LineX(11)
        LineY(15) = LineY(14)
        ' Eight horizontal segments in one shape: three at `AY(0)`, three at `AY(1)`, one at
        ' `AY(2)` and one at `AY(55)`.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(LineX(0), LineY(0), LineX(0), LineY(0))
        LineGO1(LineX, LineY, 0, 1, 1)
        LineGO1(LineX, LineY, 8, 9, 1)
        LineGO1(LineX, LineY, 10, 11, 1)
        LineGO1(LineX, LineY, 2, 3, 1)
        LineGO1(LineX, LineY, 12, 13, 1)
        LineGO1(LineX, LineY, 14, 15, 1)

        LineGO1(LineX, LineY, 4, 5, 1)
        LineGO1(LineX, LineY, 6, 7, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True
        SetOutLineColor(1, sX)        'Selected


        sX.Name = "Dstr_Boxk_Line"

        ' Four named shapes make the body group. Lookups are by name on the `尺寸台紙` layer.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_InsterHole1"), Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_InsterHole2"))

        Shp = Draw.ActiveSelection.Group
        Shp.Name = "Dstr_BoardGroup0"

    End Sub
    ''' <summary>
    ''' Sets up the shared form for this model by hiding unused controls, relabelling and resizing
    ''' groups, and loading default sizes in millimetres.
    ''' </summary>
    Private Sub GA001_Frm_左右支架型一_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps `計算A` returning at once while defaults and the printer table load. `InitFlage` is
        ' set True only after they are in place, just before `分析` runs.
        InitFlage = False
        comPaperUnit.Text = My.Settings.UnitSet
        Me.GroupBoxEarStyle.Visible = False
        Me.Label11.Visible = False
        Me.Label9.Visible = False
        Me.TxtTonHd.Visible = False
        Me.GroupBoxTon1.Text = My.Resources.整體尺寸
        Me.TongBuckChkBox.Visible = False
        Me.Label8.Text = My.Resources.延伸尺寸
        Me.GroupBoxStyle.Visible = False
        ' The size group is shortened and the next group placed 20 pixels below it and made the
        ' same width, to fill space left by the hidden controls.
        Me.GroupBox6.Height = 118
        Me.GroupBoxTon1.Top = GroupBox6.Height + 20
        Me.GroupBoxTon1.Width = GroupBox6.Width

        Me.Label8.Left = 25
        Me.TxtTonWd.Left = 76
        Me.TxtTonWd.Enabled = True
        Me.Label10.Left = 142


        ' Default box is 370 × 55 × 40 mm with a 20 mm extension. `計算A` turns these into 37, 5.5,
        ' 4 and 2 cm.
        txt_SizeRL.Text = 370
        txt_SizeDep.Text = 55
        txt_SizeHieght.Text = 40
        TxtTonWd.Text = 20
        Me.PictureBox1.Image = My.Resources.支架平面圖2
        Me.印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)
        InitFlage = True

        分析()

    End Sub
End Class
End Namespace

' Draws a glossy crystal-style button in CorelDRAW from three RGB colours. On load and on each
' combo change, preset triples from the arrays are copied into nine text boxes and three swatch
' PictureBoxes. Double-clicking a swatch edits its colour through a ColorDialog. The drawing
' routine reads only the text boxes, never the arrays, so whatever they hold when drawing starts
' decides the colours. Drawing starts at Go開始繪製, which wraps 水晶按鈕 and shows any exception in a
' message box.
Imports DrawMarker.mod_DrawStar1
Namespace DrawMarker
Public Class O005水晶按鈕frm

    ''' <summary>
    ''' Only presets 0 to 2 are filled here, and the rest of the slots up to 10 stay 0. Preset 0 is
    ''' also pushed to the swatches and text boxes, so the form opens showing it next to the first
    ''' preview image.
    ''' </summary>
    Private Sub O005水晶按鈕frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.水晶按鈕

        PictureBox1.Image = My.Resources.水晶按鈕平面圖1

        aR1(0) = 41
        aG1(0) = 146
        aB1(0) = 51

        aR2(0) = 0
        aG2(0) = 255
        aB2(0) = 0

        aR3(0) = 209
        aG3(0) = 255
        aB3(0) = 214

        PictureBox2.BackColor = Color.FromArgb(aR1(0), aG1(0), aB1(0))
        PictureBox3.BackColor = Color.FromArgb(aR2(0), aG2(0), aB2(0))
        PictureBox4.BackColor = Color.FromArgb(aR3(0), aG3(0), aB3(0))

        aR1(1) = 0
        aG1(1) = 101
        aB1(1) = 168

        aR2(1) = 41
        aG2(1) = 157
        aB2(1) = 216

        aR3(1) = 202
        aG3(1) = 214
        aB3(1) = 228

        aR1(2) = 223
        aG1(2) = 17
        aB1(2) = 17

        aR2(2) = 241
        aG2(2) = 146
        aB2(2) = 146

        aR3(2) = 255
        aG3(2) = 230
        aB3(2) = 230

        txtR1.Text = aR1(0)
        txtG1.Text = aG1(0)
        TxtB1.Text = aB1(0)
        TxtR2.Text = aR2(0)
        TxtG2.Text = aG2(0)
        TxtB2.Text = aB2(0)
        TxtR3.Text = aR3(0)
        TxtG3.Text = aG3(0)
        TxtB3.Text = aB3(0)


    End Sub

    ''' <summary>
    ''' Any exception from the CorelDRAW calls ends as a message box. If it happens after the
    ''' minimize step, the form stays minimized.
    ''' </summary>
    Public Overrides Sub Go開始繪製()
        Try
            水晶按鈕()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the button from three shapes. Ua(0) is the base ellipse in colour 1, Ua(1) is a
    ''' highlight cap with a fountain from colour 3, and Ua(3) is a lower ellipse in colour 2. A
    ''' blend then joins Ua(0) to Ua(3), and the three are grouped, shadowed and resized.
    ''' </summary>
    Public Sub 水晶按鈕()
        '檢查CorelDraw狀態
        If OpenCorelDraw() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized

        '設定繪圖頁面與單位
        SetNewPage()


        Dim Ua(0 To 9) As Object
        '取得 Shape Range
        Dim pShapeRange As Object
        pShapeRange = CreateObject("CorelDRAW.ShapeRange")
        '以選取範圍 選取目前該 Shape 物件
        pShapeRange = Draw.ActiveSelectionRange

        '建立 Shape 物件
        Ua(0) = Draw.ActiveLayer.CreateEllipse2(2.66822, 7.242961, 0.805409, -0.805409, 90.0, 90.0, False)
        ' The base ellipse is centred at (2.66822, 7.242961) with radii of 0.805409, so it spans
        ' about y 6.437552 to 8.04837, and the later shapes sit inside that range.
        Ua(0).Fill.ApplyNoFill()
        '取回目前選取的物件, 實體
        pShapeRange = Draw.ActiveSelectionRange
        ' Sets the outline width of the current selection to 0.
        pShapeRange.SetOutlineProperties(0.0)
        '繪圖
        Ua(1) = Draw.ActiveLayer.CreateEllipse2(2.669949, 7.550606, 0.572083, -0.207402, 90.0, 90.0, False)
        Ua(1).Fill.ApplyNoFill()
        '取回目前選取的物件, 實體
        pShapeRange = Draw.ActiveSelectionRange
        pShapeRange.SetOutlineProperties(0.0)

        ' Converting to curves lets the hand-built paths below replace Ua(1)'s outline.
        Ua(1).ConvertToCurves()
        Dim S As Object
        Dim SS As Object

        S = CreateObject("CorelDRAW.Curve")
        S = Draw.ActiveDocument.CreateCurve

        ' Each block builds a closed path of four curved segments that starts and ends at the top
        ' point (2.669949, 7.910102).
        SS = S.CreateSubPath(2.669949, 7.910102)
        SS.AppendCurveSegment2(3.242031, 7.550606, 2.985846, 7.910102, 3.242031, 7.665126)
        SS.AppendCurveSegment2(2.669949, 7.343205, 3.242031, 7.436087, 2.985846, 7.343205)
        SS.AppendCurveSegment2(2.097866, 7.550606, 2.354051, 7.343205, 2.097866, 7.436087)
        SS.AppendCurveSegment2(2.669949, 7.910102, 2.097866, 7.665126, 2.354051, 7.910102)
        SS.Closed = True

        SS = Nothing
        ' CopyAssign overwrites Ua(1)'s path, so each later block replaces this one and only the
        ' curve assigned last stays.
        Ua(1).Curve.CopyAssign(S)
        S = Draw.ActiveDocument.CreateCurve
        SS = S.CreateSubPath(2.669949, 7.910102)
        SS.AppendCurveSegment2(3.242031, 7.550606, 2.985846, 7.910102, 3.242031, 7.665122)
        ' The lower edge moves up from y 7.343205 to 7.599, which turns the ellipse into a cap
        ' covering only the band from 7.599 to 7.910102.
        SS.AppendCurveSegment2(2.673406, 7.599, 3.242031, 7.436091, 2.989303, 7.599)
        SS.AppendCurveSegment2(2.097866, 7.550606, 2.357508, 7.599, 2.097866, 7.436091)
        SS.AppendCurveSegment2(2.669949, 7.910102, 2.097866, 7.665122, 2.354051, 7.910102)
        SS.Closed = True
        SS = Nothing
        Ua(1).Curve.CopyAssign(S)

        S = Draw.ActiveDocument.CreateCurve
        SS = S.CreateSubPath(2.669949, 7.910102)
        ' The right end widens from x 3.242031 to 3.318079, and the next block widens the left end
        ' from 2.097866 to 2.007992.
        SS.AppendCurveSegment2(3.318079, 7.502213, 2.985846, 7.910102, 3.318079, 7.616728)
        SS.AppendCurveSegment2(2.673406, 7.599, 3.318079, 7.387697, 2.989303, 7.599)
        SS.AppendCurveSegment2(2.097866, 7.550606, 2.357508, 7.599, 2.097866, 7.436091)
        SS.AppendCurveSegment2(2.669949, 7.910102, 2.097866, 7.665122, 2.354051, 7.910102)
        SS.Closed = True
        SS = Nothing
        Ua(1).Curve.CopyAssign(S)

        S = Draw.ActiveDocument.CreateCurve
        SS = S.CreateSubPath(2.669949, 7.910102)
        SS.AppendCurveSegment2(3.318079, 7.502213, 2.985846, 7.910102, 3.318079, 7.616728)
        SS.AppendCurveSegment2(2.673406, 7.599, 3.318079, 7.387697, 2.989303, 7.599)
        SS.AppendCurveSegment2(2.007992, 7.498756, 2.357508, 7.599, 2.007992, 7.38424)
        SS.AppendCurveSegment2(2.669949, 7.910102, 2.007992, 7.613272, 2.354051, 7.910102)
        SS.Closed = True
        SS = Nothing
        Ua(1).Curve.CopyAssign(S)

        S = Draw.ActiveDocument.CreateCurve
        SS = S.CreateSubPath(2.669949, 7.910102)
        ' The remaining blocks keep the same end points and only shift control points, which
        ' softens the outline's corners.
        SS.AppendCurveSegment2(3.318079, 7.502213, 2.989043, 7.890906, 3.318079, 7.616728)
        SS.AppendCurveSegment2(2.673406, 7.599, 3.318079, 7.387697, 2.989303, 7.599)
        SS.AppendCurveSegment2(2.007992, 7.498756, 2.357508, 7.599, 2.014098, 7.347591)
        SS.AppendCurveSegment2(2.669949, 7.910102, 2.001886, 7.649921, 2.350854, 7.929299)
        SS.Closed = True
        SS = Nothing
        Ua(1).Curve.CopyAssign(S)

        S = Draw.ActiveDocument.CreateCurve
        SS = S.CreateSubPath(2.669949, 7.910102)
        SS.AppendCurveSegment2(3.318079, 7.502213, 3.002004, 7.912508, 3.332768, 7.64122)
        SS.AppendCurveSegment2(2.673406, 7.599, 3.30339, 7.363205, 2.989303, 7.599)
        SS.AppendCurveSegment2(2.007992, 7.498756, 2.357508, 7.599, 2.014098, 7.347591)
        SS.AppendCurveSegment2(2.669949, 7.910102, 2.001886, 7.649921, 2.337894, 7.907697)
        SS.Closed = True
        SS = Nothing
        Ua(1).Curve.CopyAssign(S)

        Ua(3) = Draw.ActiveLayer.CreateEllipse2(2.656122, 6.854083, 0.578996, -0.22987, 90.0, 90.0, False)
        Ua(3).Fill.ApplyNoFill()
        '取回目前選取的物件, 實體
        pShapeRange = Draw.ActiveSelectionRange
        pShapeRange.SetOutlineProperties(0.0)

        ' Anchoring at the bottom middle keeps the bottom edge fixed, so the vertical factor grows
        ' the shape upward only. A height h becomes about 1.097744·h.
        Draw.ActiveDocument.ReferencePoint = cdrBottomMiddle
        Ua(3).Stretch(1.0, 1.097744)


        Ua(3).CreatePerspective()
        Ua(3).CreatePerspective(178.714134, 7.12889, 2.077126, 18.322815)
        Ua(3).CreatePerspective(, , 2.614764, 13.125634)
        Ua(3).CreatePerspective(43.708673, 6.627669, 2.808398, 11.253866)
        Ua(3).CreatePerspective(162.813346, 6.627669, 2.645165, 10.281008)

        ' Colour 2 comes from the text boxes, and Val turns empty or non-numeric text into 0.
        Ua(3).Fill.UniformColor.RGBAssign(Val(TxtR2.Text), Val(TxtG2.Text), Val(TxtB2.Text))

        pShapeRange = Draw.ActiveSelectionRange
        pShapeRange.SetOutlineProperties(0.0)
        ' A linear fountain at 90 degrees runs from colour 3 to CMYK 0,0,0,0, which is white.
        Ua(1).Fill.ApplyFountainFill(Draw.CreateRGBColor(Val(TxtR3.Text), Val(TxtG3.Text), Val(TxtB3.Text)), Draw.CreateCMYKColor(0, 0, 0, 0), cdrLinearFountainFill, 90.0, 0, 10, 50, cdrDirectFountainFillBlend)
        Ua(1).Outline.SetNoOutline()

        Ua(0).Fill.UniformColor.RGBAssign(Val(txtR1.Text), Val(txtG1.Text), Val(TxtB1.Text))
        Ua(0).Outline.SetNoOutline()
        pShapeRange = Draw.ActiveSelectionRange
        pShapeRange.SetOutlineProperties(0.0)
        ' The highlight is moved to the top of the stacking order before the blend is made.
        Ua(1).OrderToFront()


        Dim Ub As Object
        Ub = CreateObject("CorelDRAW.Effect")
        ' Twenty steps between the base and Ua(3) create the shading from colour 1 to colour 2.
        Ub = Ua(0).CreateBlend(Ua(3), 20, cdrDirectFountainFillBlend, cdrBlendSteps, 1.0, 0.0, True, Nothing, False, 0, 0, False)
        Ub.Blend.LinkAcceleration = True
        With Ub.Blend
        End With

        ' The transparency handles run vertically at x 2.632799, from y 7.87328 near the cap's top
        ' down to 7.388579. Transparency goes from 0 to 100 along that line.
        With Ua(1).Transparency.ApplyFountainTransparency(0, 100, cdrLinearFountainFill, -90.0, 256, 0, 46)
            .StartX = 2.632799
            .StartY = 7.87328
            .EndX = 2.632799
            .EndY = 7.388579
        End With

        ' Grouping the three shapes lets the shadow and the resize act on the whole button.
        Draw.ActiveDocument.CreateSelection(Ua(0), Ua(1), Ua(3))

        ' Ua(0) is reused to hold the new group.
        Ua(0) = Draw.ActiveSelection.Group
        pShapeRange = Draw.ActiveSelectionRange

        Dim Ud As Object
        Ud = CreateObject("CorelDRAW.Effect")
        ' Adds a flat drop shadow in 50% black to the grouped button, offset slightly right and
        ' down by (0.038969, -0.038748).
        Ud = pShapeRange(1).CreateDropShadow(cdrDropShadowFlat, 60, 15, 0.038969, -0.038748, Draw.CreateCMYKColor(0, 0, 0, 50), cdrFeatherAverage, cdrEdgeLinear, -45.0, 1, 1)

        Dim Xl As Single, Xt As Single, Xw As Single, Xh As Single
        pShapeRange = Draw.ActiveSelectionRange
        Xl = pShapeRange.LeftX
        Xt = pShapeRange.TopY
        Xw = pShapeRange.SizeWidth
        Xh = pShapeRange.SizeHeight

        pShapeRange = Draw.ActiveSelectionRange
        ' Resizing about the centre keeps the button's centre in place.
        Draw.ActiveDocument.ReferencePoint = cdrCenter

        ' The size is TextBox2's value divided by 10, so an entry of 25 gives 2.5 and empty text
        ' gives 0.
        pShapeRange.SetSize(Val(TextBox2.Text) / 10)
        pShapeRange.SetSize(Val(TextBox2.Text) / 10)

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The custom entry is recognised by its text, not its index. It enables the manual colour
    ''' group and leaves the current values as they are. Any other choice disables that group and
    ''' copies preset i into the text boxes and swatches. An index of 3 leaves the preview image
    ''' unchanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim i As Integer
        i = ComboBox1.SelectedIndex
        If ComboBox1.Text = My.Resources.自訂 Then
            GroupBox2.Enabled = True
        Else
            GroupBox2.Enabled = False
            Select Case i

                Case 0
                    PictureBox1.Image = My.Resources.水晶按鈕平面圖1
                Case 1
                    PictureBox1.Image = My.Resources.水晶按鈕平面圖藍
                Case 2
                    PictureBox1.Image = My.Resources.水晶按鈕平面圖紅
                Case 3
            End Select
            txtR1.Text = aR1(i)
            txtG1.Text = aG1(i)
            TxtB1.Text = aB1(i)
            PictureBox2.BackColor = Color.FromArgb(aR1(i), aG1(i), aB1(i))
            TxtR2.Text = aR2(i)
            TxtG2.Text = aG2(i)
            TxtB2.Text = aB2(i)
            PictureBox3.BackColor = Color.FromArgb(aR2(i), aG2(i), aB2(i))
            TxtR3.Text = aR3(i)
            TxtG3.Text = aG3(i)
            TxtB3.Text = aB3(i)
            PictureBox4.BackColor = Color.FromArgb(aR3(i), aG3(i), aB3(i))
        End If
    End Sub

    Private Sub PictureBox2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub PictureBox4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

    End Sub

    Private Sub PictureBox2_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick


        ' The dialog opens on the swatch's current colour. On OK, the swatch and the colour 1 text
        ' boxes, which the drawing reads, are updated. Cancel changes nothing.
        Dim CmD As New ColorDialog
        CmD.AllowFullOpen = True
        CmD.Color = PictureBox2.BackColor
        If CmD.ShowDialog = DialogResult.OK Then
            PictureBox2.BackColor = CmD.Color
            txtR1.Text = CmD.Color.R
            txtG1.Text = CmD.Color.G
            TxtB1.Text = CmD.Color.B
        End If
    End Sub

    Private Sub PictureBox3_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.DoubleClick

        ' Works the same way as the colour 1 swatch, for colour 2, the fill of the lower ellipse.
        Dim CmD As New ColorDialog
        CmD.AllowFullOpen = True
        CmD.Color = PictureBox3.BackColor
        If CmD.ShowDialog = DialogResult.OK Then
            PictureBox3.BackColor = CmD.Color
            TxtR2.Text = CmD.Color.R
            TxtG2.Text = CmD.Color.G
            TxtB2.Text = CmD.Color.B
        End If
    End Sub
    Private Sub PictureBox4_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.DoubleClick

        ' Works the same way for colour 3, the start colour of the highlight fountain.
        Dim CmD As New ColorDialog
        CmD.AllowFullOpen = True
        CmD.Color = PictureBox4.BackColor
        If CmD.ShowDialog = DialogResult.OK Then
            PictureBox4.BackColor = CmD.Color
            TxtR3.Text = CmD.Color.R
            TxtG3.Text = CmD.Color.G
            TxtB3.Text = CmD.Color.B
        End If
    End Sub

    Private Sub txtR1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtR1.TextChanged

    End Sub

    Private Sub txtG1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtG1.TextChanged

    End Sub

    Private Sub TxtB1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtB1.TextChanged

    End Sub

    Private Sub TxtR3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtR3.TextChanged

    End Sub

    Private Sub TxtG3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtG3.TextChanged

    End Sub

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so that localized resources load in the
    ''' chosen language. An empty LanguageID keeps the thread's current culture.
    ''' </summary>
    Sub New()

        If LanguageID <> "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(LanguageID)
        End If

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The preset tables are indexed by combo position, with 11 slots each. Set 1 feeds the base
    ''' fill, set 2 the lower ellipse and set 3 the highlight fountain. They reach the drawing only
    ''' through the text boxes.
    ''' </summary>
    Dim aR1(0 To 10), aR2(0 To 10), aR3(0 To 10) As Double
    Dim aG1(0 To 10), aG2(0 To 10), aG3(0 To 10) As Double
    Dim aB1(0 To 10), aB2(0 To 10), aB3(0 To 10) As Double

End Class
End Namespace

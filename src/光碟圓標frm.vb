' Builds a disc-label template in CorelDRAW from three sizes typed into the form, each divided by
' 10 and used in centimetres. Button1_Click checks CorelDRAW through OpenCorelDraw, minimizes the
' form and runs cdfile. cdfile makes a square page, draws sizing circles and a centre cross on
' their own layers, then draws the filled disc on the drawing layer, optionally adds guidelines,
' and ends in 全螢幕預覽. Closing the form, by either route, shows StarUp_frm again.
Imports System.Math
Imports System.Threading
Imports System.Globalization

Namespace DrawMarker
Public Class 光碟圓標frm
    ''' <summary>
    ''' Module-level COM references that cdfile reassigns; s1 and s2 carry the outer and inner disc
    ''' circles until they are combined.
    ''' </summary>
    Dim lr1 As Object = CreateObject("CorelDRAW.Layer"), doc1 As Object, s1 As Object = CreateObject("CorelDRAW.Shape"), s2 As Object = CreateObject("CorelDRAW.Shape")
    '------------------------------------------------------------
    Private Sub 光碟圓標frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
    End Sub
    '------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub
    '------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A False result stops here, so the form stays visible and no document is created.
        If OpenCorelDraw() = False Then Exit Sub
        WindowState = FormWindowState.Minimized
        cdfile()
    End Sub
    '------------------------------------------------------------
    Public Sub cdfile()
        Dim x1(), y1(), x(), b1, a1, x2, y2 As Single
        Dim lx1(), ly1(), lx2(), ly2() As Single
        Dim R(6), r1(6), x01(), y01(), Extra, zh, zw As Single
        Dim outer_a, outer_b, inner_a, CDa, CDb As Single
        Dim i As Integer
        Extra = 1.8
        ReDim x01(6), y01(6)
        ReDim x1(20), y1(20)
        CDa = CSng(Val(TextBox1.Text) / 10) 'CD寬
        CDb = CSng(Val(TextBox2.Text) / 10) '  CDb
        inner_a = CSng(Val(TextBox3.Text) / 10) 'inner_a

        ' The page is 3 cm wider than the disc and square, e.g. TextBox1 "120" gives CDa 12,
        ' outer_a 15, zw -7.5, so the page centre is at (7.5, 7.5).
        outer_a = CDa + 3
        outer_b = outer_a
        zw = -(outer_a / 2)
        zh = -(outer_b / 2)
        '==========================================
        Draw.Unit = cdrCentimeter
        doc1 = Draw.CreateDocument
        doc1.Unit = cdrCentimeter
        doc1.MasterPage.SetSize(outer_a, outer_b)
        lr1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
        With Corelshell
            ' ReDim without Preserve clears these arrays, so every value used below is assigned
            ' again after this line.
            ReDim x(3), x01(3), y01(3), lx1(3), ly1(3), lx2(3), ly2(3)
            ' Draw1 outer外circle                                                   '
            x(0) = 12
            x(1) = CDb
            x(2) = 1.5
            x01(0) = zw
            y01(0) = zh
            x01(1) = (0 + CDb / 2)
            y01(1) = (0 + CDb / 2)
            x01(2) = 0.75
            y01(2) = 0.75
            ' Each pass centres on x01(0)/y01(0) negated, i.e. the page centre, so circles of
            ' diameter 12, CDb and 1.5 are concentric; x(i)/2 is passed as both radii.
            For i = 0 To 2
                b1 = -x01(0)
                a1 = -y01(0)
                x2 = b1 + x(i)
                y2 = a1 + x(i)
                s2 = Draw.ActiveLayer.CreateEllipse2(b1, a1, x(i) / 2, x(i) / 2, 90.0#, 90.0#, False)
            Next
            ' The sizing circles are locked and excluded from printing.
            With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
                .Editable = False
                .Printable = False
            End With

            '十字標=================================================
            lr1 = doc1.Pages(1).CreateLayer("十字標")
            ' Two 0.8 cm strokes crossing at the page centre: a vertical one from 0.4 above to 0.4
            ' below, then a horizontal one from 0.4 left to 0.4 right.
            lx1(0) = -zw
            ly1(0) = -zh + 0.4
            lx2(0) = lx1(0)
            ly2(0) = ly1(0) - 0.8
            lx1(1) = lx1(0) - 0.4
            ly1(1) = -zh
            lx2(1) = lx1(1) + 0.8
            ly2(1) = ly1(1)

            x1(0) = lx1(0)
            y1(0) = ly1(0)
            x1(1) = lx2(0)
            y1(1) = ly2(0)
            x1(2) = lx1(1)
            y1(2) = ly1(1)
            x1(3) = lx2(1)
            y1(3) = ly2(1)
            ' LineGO receives the point arrays with index pairs 0–1 and 2–3, one call per stroke.
            LineGO(x1, y1, 0, 1, 0)
            LineGO(x1, y1, 2, 3, 0)
            With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
                .Editable = False
            End With
            '製稿圖層  =====================================================
            lr1 = Draw.ActiveDocument.Pages(1).CreateLayer(My.Resources.製稿圖層)
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate
            ' On the master page the sizing layer is placed above the drawing layer, so its
            ' outlines stay visible over the disc fill.
            Draw.ActiveDocument.MasterPage.Layers(My.Resources.尺寸台紙).MoveAbove(Draw.ActiveDocument.MasterPage.Layers(My.Resources.製稿圖層)) '移動圖層到圖層前面
            ' The drawing layer must be active here because CreateEllipse2 below draws on
            ' Draw.ActiveLayer.
            Draw.ActivePage.Layers(My.Resources.製稿圖層).Activate '成功!
            x(0) = CDa
            x(1) = inner_a
            x01(1) = (0 + inner_a / 2)
            y01(1) = (0 + inner_a / 2)
            For i = 0 To 1
                b1 = -x01(0)
                a1 = -y01(0)
                x2 = b1 + x(i)
                y2 = a1 + x(i)
                Select Case i
                    Case 0
                        s1 = Draw.ActiveLayer.CreateEllipse2(b1, a1, x(i) / 2, x(i) / 2, 90.0#, 90.0#, False)
                    Case 1
                        s2 = Draw.ActiveLayer.CreateEllipse2(b1, a1, x(i) / 2, x(i) / 2, 90.0#, 90.0#, False)
                End Select
            Next
            ' The outer (CDa) and inner (inner_a) circles are selected together and merged into
            ' one curve, which then gets a light cyan fill and no outline.
            Draw.ActiveDocument.CreateSelection(s2, s1)
            s1 = Draw.ActiveSelection.Combine
            s1.Fill.UniformColor.CMYKAssign(10, 0, 0, 0)
            s1.Outline.SetNoOutline()
        End With

        ' Guides are placed at the centre and at ±half of CDb, CDa and inner_a on each axis; with
        ' CDa 12 and centre 7.5, the CDa guides sit at 1.5 and 13.5.
        If CheckBox2.Checked = True Then
            GuideLine(-zw, 1) '(1 = 垂直, 0 =水平)
            GuideLine(-zw + CDb / 2, 1)
            GuideLine(-zw - CDb / 2, 1)

            GuideLine(-zw + CDa / 2, 1)
            GuideLine(-zw - CDa / 2, 1)

            GuideLine(-zw + inner_a / 2, 1)
            GuideLine(-zw - inner_a / 2, 1)

            GuideLine(-zh, 0)
            GuideLine(-zh + CDb / 2, 0)
            GuideLine(-zh - CDb / 2, 0)

            GuideLine(-zh + CDa / 2, 0)
            GuideLine(-zh + (-CDa / 2), 0)

            GuideLine(-zh + inner_a / 2, 0)
            GuideLine(-zh - inner_a / 2, 0)
        End If

        Call 全螢幕預覽()

    End Sub
    '------------------------------------------------------------
    '------------------------------------------------------------
    Private Sub 光碟圓標frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Runs for every close, including the one from Button2_Click, which has already shown
        ' StarUp_frm.
        StarUp_frm.Show()
    End Sub
    '------------------------------------------------------------

    Private Sub 光碟圓標frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub


    Sub New()

        ' The UI culture is set before InitializeComponent so the controls it builds take the
        ' chosen language's resources; an empty LanguageID keeps the current culture.
        If LanguageID <> "" Then
            '切換語系
            '=====================================
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
            '=====================================
        End If
        ' 此為設計工具所需的呼叫。
        Me.InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

End Class
End Namespace

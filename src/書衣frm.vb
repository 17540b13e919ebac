' Builds a CorelDRAW layout for a book jacket from four typed sizes. The sheet is five panels
' across, with an outline and inner fold lines. Check boxes add a drafting layer with bleed boxes,
' cut marks, dimension marks and guidelines. Button1 opens CorelDRAW, minimises the form and runs
' 書衣, which computes the sheet corners into lookforX/lookforY and then derives the 0.3-offset
' points in xLine/yLine from them; the later optional blocks reuse both arrays. Load hides and
' unchecks options according to SoftFunction, and closing the form shows StarUp_frm again.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.Threading

Namespace DrawMarker
Public Class 書衣frm

    ''' <summary>
    ''' Holds the most recently created layer; 書衣 overwrites it with each new layer it makes.
    ''' </summary>
    Dim lr1 = CreateObject("CorelDRAW.Layer")

    Dim doc1 As Object

    Private Sub 書本封面frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        ' Hidden options are also unchecked because 書衣 reads only Checked, so a hidden box cannot
        ' add anything to the drawing; Case 0 ends the whole application after the message.
        Select Case SoftFunction
            Case 4 '卡 數
            Case 3 '名 片
                CheckBox3.Visible = False
                CheckBox4.Visible = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False
            Case 2 '卡 片
                CheckBox1.Visible = False
                CheckBox3.Visible = False
                CheckBox4.Visible = False
                CheckBox1.Checked = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False
            Case 1 '售 票
            Case 0 '試用版
                MsgBox("體驗版到期", MsgBoxStyle.OkOnly)
                End '不是商業版的則結束
        End Select
    End Sub

    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        ' Nothing is drawn if CorelDRAW could not be opened.
        If Not OpenCorelDraw() Then Exit Sub '開啟cdr
        Me.WindowState = FormWindowState.Minimized '設定最小化
        書衣()
        Corelshell = Nothing
    End Sub

    Sub 書衣()

        Dim xLine(0 To 20), yLine(0 To 20) As Single
        Dim 寬 As Single
        Dim x1, x2, x3, pW, pH As Single
        Dim 滾 As Single
        Dim 切邊 As Single
        Dim 翻 As Single
        Dim lookforX(0 To 20), lookforY(0 To 20) As Single

        ' Each entry is divided by 10 before drawing in centimetre units, so 150 becomes 15; Val
        ' gives 0 for empty or non-numeric text, which yields a zero width or height.
        x1 = Val(TextBox1.Text) / 10 '前腰
        x2 = Val(TextBox2.Text) / 10 '切 邊
        x3 = Val(TextBox3.Text) / 10 '後腰
        切邊 = Val(TextBox4.Text) / 10
        寬 = (x1 + 切邊) * 2 + x3
        pH = x2
        滾 = 0
        翻 = pH

        Draw.Unit = cdrCentimeter
        doc1 = Draw.CreateDocument
        doc1.Unit = cdrCentimeter
        doc1.MasterPage.SetSize(寬, pH)
        ' The outline and the fold lines are drawn on this first layer.
        lr1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)

        ' Point 0 is the top-left corner: 滾 is 0 and 翻 equals the height, so the sheet spans x
        ' 0..寬 and y 0..pH. Points 1 to 5 walk right along the top edge, 6 to 11 walk back along
        ' the bottom, and 12 closes at point 0; in the example the x values are 0, 3, 13, 15, 25
        ' and 28.
        lookforX(0) = 0 - 滾
        lookforY(0) = 0 + 翻
        lookforX(1) = lookforX(0) + 切邊 : lookforY(1) = lookforY(0)
        lookforX(2) = lookforX(1) + x1 : lookforY(2) = lookforY(1)
        lookforX(3) = lookforX(2) + x3 : lookforY(3) = lookforY(0)
        lookforX(4) = lookforX(3) + x1 : lookforY(4) = lookforY(0)
        lookforX(5) = lookforX(4) + 切邊 : lookforY(5) = lookforY(4)
        lookforX(6) = lookforX(5) : lookforY(6) = lookforY(5) - x2
        lookforX(7) = lookforX(6) - 切邊 : lookforY(7) = lookforY(6)
        lookforX(8) = lookforX(7) - x1 : lookforY(8) = lookforY(7)
        lookforX(9) = lookforX(8) - x3 : lookforY(9) = lookforY(8)
        lookforX(10) = lookforX(9) - x1 : lookforY(10) = lookforY(9)
        lookforX(11) = lookforX(10) - 切邊 : lookforY(11) = lookforY(10)
        lookforX(12) = lookforX(0) : lookforY(12) = lookforY(0)

        ' A new curve is created before each path and copied onto sX afterwards, so the segment
        ' calls in between belong to that path; sX starts as a zero-length segment at the first
        ' point.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(lookforX(0), lookforY(0), lookforX(0), lookforY(0))
        LineGO1(lookforX, lookforY, 0, 12, 0)
        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill
        Call SetOutLineColor(0, sX) : sX.Name = "Dstr_BoxTM_Line"

        ' Points 13 to 20 pair each inner top corner with the bottom corner directly below it (x =
        ' 3, 13, 15 and 25 in the example); these fold lines are saved as one shape further down.
        lookforX(13) = lookforX(1) : lookforY(13) = lookforY(1)
        lookforX(14) = lookforX(10) : lookforY(14) = lookforY(10)
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(lookforX(13), lookforY(13), lookforX(13), lookforY(13))
        LineGO1(lookforX, lookforY, 13, 14, 1)

        lookforX(15) = lookforX(2) : lookforY(15) = lookforY(2)
        lookforX(16) = lookforX(9) : lookforY(16) = lookforY(9)
        LineGO(lookforX, lookforY, 15, 16, 1)

        lookforX(17) = lookforX(3) : lookforY(17) = lookforY(3)
        lookforX(18) = lookforX(8) : lookforY(18) = lookforY(8)
        LineGO(lookforX, lookforY, 17, 18, 1)

        lookforX(19) = lookforX(4) : lookforY(19) = lookforY(4)
        lookforX(20) = lookforX(7) : lookforY(20) = lookforY(7)
        LineGO(lookforX, lookforY, 19, 20, 1)

        sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill
        Call SetOutLineColor(0, sX) : sX.Name = "Dstr_Boxk_Line"
        '(20個封型點)
        If CheckBox3.Checked Then
            ' The draft layer is created and then activated, with the 尺寸台紙 master layer moved
            ' above it, so the bleed boxes below are drawn on the draft layer.
            With Draw
                lr1 = .ActiveDocument.Pages(1).CreateLayer(My.Resources.製稿圖層)
                .ActivePage.Layers(My.Resources.尺寸台紙).Activate '母片
                .ActiveDocument.MasterPage.Layers(My.Resources.尺寸台紙).MoveAbove(Draw.ActiveDocument.MasterPage.Layers(My.Resources.製稿圖層))
                .ActivePage.Layers(My.Resources.製稿圖層).Activate
            End With
        End If

            ' Three boxes extend 0.3 past the sheet on their outer sides. In the example, the left
            ' box covers 切邊 and x1 (x from -0.3 to 13, y from -0.3 to 20.3), the middle box covers
            ' the x3 panel (13 to 15), and the right box covers the rest (15 to 28.3).
            xLine(0) = lookforX(0) - 0.3 : yLine(0) = lookforY(0) + 0.3
            xLine(1) = lookforX(2) : yLine(1) = lookforY(2) + 0.3
            xLine(2) = lookforX(9) : yLine(2) = lookforY(9) - 0.3
            xLine(3) = lookforX(11) - 0.3 : yLine(3) = yLine(2)
            xLine(4) = xLine(0) : yLine(4) = yLine(0)
            If CheckBox3.Checked Then LineGOB(xLine, yLine, 0, 4, 10, 10, 0, 0)

            xLine(5) = lookforX(2) : yLine(5) = lookforY(2) + 0.3
            xLine(6) = lookforX(3) : yLine(6) = yLine(5)
            xLine(7) = lookforX(8) : yLine(7) = lookforY(8) - 0.3
            xLine(8) = lookforX(9) : yLine(8) = yLine(7)
            xLine(9) = xLine(5) : yLine(9) = yLine(5)
            If CheckBox3.Checked Then LineGOB(xLine, yLine, 5, 9, 0, 10, 0, 0)

            xLine(10) = lookforX(3) : yLine(10) = lookforY(3) + 0.3
            xLine(11) = lookforX(5) + 0.3 : yLine(11) = yLine(10)
            xLine(12) = xLine(11) : yLine(12) = lookforY(6) - 0.3
            xLine(13) = lookforX(8) : yLine(13) = yLine(12)
            xLine(14) = xLine(10) : yLine(14) = yLine(10)
            If CheckBox3.Checked Then LineGOB(xLine, yLine, 10, 14, 10, 10, 0, 0)

        ' Several of these points come from xLine and yLine, which are filled whether or not
        ' CheckBox3 is checked.
        If CheckBox1.Checked Then
            lr1 = doc1.Pages(1).CreateLayer(My.Resources.裁切線)

            ' Marks passed 3 lie on the top offset line, 0 on the bottom offset line, 1 at the
            ' left-offset corners and 2 at the right-offset corners.
            crv = Draw.ActiveDocument.CreateCurve
            sX = Draw.ActiveLayer.CreateLineSegment(xLine(0), yLine(0), xLine(0), yLine(0))
            DrawLineArt(xLine(0), yLine(0), 3)
            DrawLineArt(lookforX(1), lookforY(1) + 0.3, 3)
            DrawLineArt(xLine(1), yLine(1), 3)
            DrawLineArt(xLine(10), yLine(10), 3)
            DrawLineArt(lookforX(4), lookforY(4) + 0.3, 3)
            DrawLineArt(xLine(11), yLine(10), 3)
            DrawLineArt(xLine(3), yLine(3), 0)
            DrawLineArt(lookforX(10), lookforY(10) - 0.3, 0)
            DrawLineArt(xLine(2), yLine(2), 0)
            DrawLineArt(xLine(7), yLine(7), 0)
            DrawLineArt(lookforX(7), lookforY(7) - 0.3, 0)
            DrawLineArt(xLine(12), yLine(12), 0)
            DrawLineArt(xLine(0), yLine(0), 1)
            DrawLineArt(xLine(3), yLine(3), 1)
            DrawLineArt(xLine(12), yLine(12), 2)
            DrawLineArt(xLine(11), yLine(11), 2)
            sX.Curve.CopyAssign(crv) : sX.Fill.ApplyNoFill
            Call SetOutLineColor(0, sX) : sX.Name = "Dstr_Box_Cut_Line"
        End If

        If CheckBox4.Checked Then '尺寸標記
            lr1 = doc1.Pages(1).CreateLayer(My.Resources.尺寸標示)
            ' pH and pW are halved here, so the marks sit at half the sheet size plus 2: 12 and 16
            ' in the example.
            pH = pH / 2
            pW = 寬 / 2
            ' The three measured widths are the first three panels, 0–3, 3–13 and 13–15 in the
            ' example; the height runs from the top edge (point 0) to the bottom edge (point 7).
            SizelineW1(lookforX(0), lookforY(0), lookforX(1), pH + 2, 0) '滾邊+切邊 
            SizelineW1(lookforX(1), lookforY(2), lookforX(2), pH + 2, 0) '封底
            SizelineW1(lookforX(2), lookforY(2), lookforX(3), pH + 2, 0) '封面
            SizelineH1(lookforY(0), lookforX(0), lookforY(7), pW + 2, 0, 0) '天地邊+裁切線+書脊
        End If

        ' xLine(0) and xLine(11) are likewise filled whether or not CheckBox3 is checked.
        If CheckBox2.Checked Then '輔主導線 
            ' X positions are passed with 1 and y positions with 0; in the example the vertical
            ' guides fall at -0.3, 0, 3, 13, 15 and 28.3.
            GuideLine(xLine(0), 1)
            GuideLine(lookforX(0), 1)
            GuideLine(lookforX(1), 1)
            GuideLine(lookforX(2), 1)
            GuideLine(lookforX(3), 1)
            GuideLine(xLine(11), 1)
            GuideLine(yLine(0), 0)
            GuideLine(lookforY(0), 0)
            GuideLine(lookforY(3), 0)
            GuideLine(yLine(3), 0)
        End If

        With Corelshell
        End With
        全螢幕預覽()

    End Sub

    Private Sub 書衣frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' StarUp_frm is shown on every close, including after Button2, which also shows it before
        ' closing.
        StarUp_frm.Show()
    End Sub

    Private Sub 書衣frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub TitlePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitlePictureBox.Click

    End Sub

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so that the form's localised resources, and
    ''' the My.Resources layer names used later, load in LanguageID's language; an empty LanguageID
    ''' keeps the default culture.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If LanguageID <> "" Then Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
        InitializeComponent()
    End Sub
End Class
End Namespace

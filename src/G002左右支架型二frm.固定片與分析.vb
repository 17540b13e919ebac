' Draws a fixed-tab outline on the drawing layer and works out which printed sheet sizes fit the
' press limits and cost the least. 固定片 fills the D and E point arrays, traces both into one curve
' and shape, then draws two connecting segments from the L points and groups the two shapes. 分析
' tries column and row counts through 計算A, stores each fitting sheet in the parallel Mod*, Lin2
' and Paper2 arrays from index 1, and picks the cheapest. The paper-unit handlers later read those
' arrays at list index plus one.
Imports DrawMarker.DrawStar1
Imports DrawMarker.Module1
Imports System.Globalization
Imports System.Threading

Namespace DrawMarker
Partial Public Class G002左右支架型二frm
    Inherits System.Windows.Forms.Form

    '開框
    Dim Ax(50) As Single
    Dim AY(50) As Single
    '口線 標準線
    Dim Lx(40) As Single
    Dim Ly(40) As Single
    '書口線 溝線
    Dim Cx(35) As Single
    Dim Cy(35) As Single
    '3線籤版線
    Dim Dx(10) As Single
    Dim Dy(10) As Single
    Dim Ex(10) As Single
    Dim Ey(10) As Single
    '貼版 台紙尺寸板

    '模數
    Dim modl As Integer, ModpW(230) As Single, ModpH(230) As Single, Modw(230) As Integer
    Dim ModH(230) As Integer, Totalmod As Integer = 0
    Dim TotalAre As Double = 0

    '*------ Fomr专用------------

    Dim Lin2(230) As Single, Paper2(230) As Single
    Dim Lin1 As Single, Paper1 As Single

    Friend WithEvents LabSuggestionMessage As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TexPrintMinHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMinWd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMaxHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMaxWd As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Outline height is H = SH - 2*Paper_Depth and half-width w = 2*O_Size. For example, SH=100,
    ''' Paper_Depth=10 and O_Size=5 give H=80 and w=10, so the box runs from (-x, y) up to y+80 and
    ''' right to -x+20. Point 3 sits at the top middle and point 6 at the bottom middle.
    ''' </summary>
    Public Sub 固定片(ByVal x As Single, ByVal y As Single, ByVal ShapeName As String)

        Dim H As Single
        Dim w As Single

        H = SH - Paper_Depth * 2
        w = O_Size * 2

        Dx(1) = -x
        Dy(1) = +y
        Dx(2) = Dx(1)
        Dy(2) = Dy(1) + H
        Dx(3) = Dx(2) + w
        Dy(3) = Dy(2)
        Dx(4) = Dx(3) + w
        Dy(4) = Dy(3)
        Dx(5) = Dx(4)
        Dy(5) = Dy(4) - H
        Dx(6) = Dx(5) - w
        Dy(6) = Dy(5)
        Dx(7) = Dx(1)
        Dy(7) = Dy(1)
        ' sX takes crv's geometry only after both the D and E traces, so the outline and the inner
        ' slot become the single shape Dstr_BoxTM_Line.
        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Dx(1), Dy(1), Dx(1), Dy(1))
        LineGO1(Dx, Dy, 1, 7, 0)

        ' Inner slot is 2*O_Size wide and 2*Paper_Depth tall, centred horizontally on point 3.
        ' With the numbers above its top is y+80-35 = y+45 and its bottom is y+25.
        Ex(1) = Dx(3)
        Ey(1) = Dy(3) - (H - Paper_Depth) / 2
        Ex(2) = Ex(1) - O_Size
        Ey(2) = Ey(1)
        Ex(3) = Ex(2)
        Ey(3) = Ey(2) - Paper_Depth * 2
        Ex(4) = Ex(1)
        Ey(4) = Ey(3)
        Ex(5) = Ex(4) + O_Size
        Ey(5) = Ey(4)
        Ex(6) = Ex(5)
        Ey(6) = Ey(5) + Paper_Depth * 2
        Ex(7) = Ex(1)
        Ey(7) = Ey(1)

        LineGO1(Ex, Ey, 1, 7, 0)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
        sX.Name = "Dstr_BoxTM_Line"
        sX.Selected = True
        SetOutLineColor(0, sX)

        ' Two segments join the outline's top middle to the slot's top and the slot's bottom to
        ' the outline's bottom middle. They become a second shape with outline colour 1.
        Lx(33) = Dx(3)
        Ly(33) = Dy(3)
        Lx(34) = Ex(1)
        Ly(34) = Ey(1)

        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(Lx(33), Ly(33), Lx(33), Ly(33))
        LineGO1(Lx, Ly, 33, 34, 1)

        Lx(35) = Ex(4)
        Ly(35) = Ey(4)
        Lx(36) = Dx(6)
        Ly(36) = Dy(6)
        LineGO1(Lx, Ly, 35, 36, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()

        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True
        SetOutLineColor(1, sX)

        ' Both named shapes are selected on the layer named by the 尺寸台紙 resource and grouped, and
        ' the group gets the caller's name.
        Draw.ActiveDocument.CreateSelection(Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), _
                                            Draw.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))

        S1 = Draw.ActiveSelection.Group
        S1.Name = ShapeName

    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        TextBox4.Enabled = RadioButton4.Checked
    End Sub

    ''' <summary>
    ''' Culture is set before InitializeComponent so the form's localized resources load in that
    ''' language.
    ''' </summary>
    Public Sub New()
        If LanguageID <> "" Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
        End If
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The third tab shows the draw caption on Button1 and the first two show next.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                Button1.Text = My.Resources.下一步
            Case 1
                Button1.Text = My.Resources.下一步
            Case 2
                Button1.Text = My.Resources.繪製稿件
        End Select

    End Sub

    Public Sub 分析()
        ' Nothing is recalculated while InitFlage is False.
        If InitFlage = False Then Exit Sub

        Dim i As Integer
        Dim J As Integer
        Dim II As Integer
        Dim Flage As Boolean = False
        Dim str As String
        Dim Lowprice As Double = 0
        Dim PaperDoll As Double
        Dim PaperW As Single
        Dim PaperH As Single
        Dim PrintDoll As Double
        ' Val returns 0 for empty or non-numeric text, so a blank maximum box rejects every size.
        Dim MaxWidth As Single = Val(TexPrintMaxWd.Text)
        Dim MaxHeight As Single = Val(TexPrintMaxHd.Text)
        Dim MinWidth As Single = Val(TexPrintMinWd.Text)
        Dim MinHeight As Single = Val(TexPrintMinHd.Text)
        Dim Printprice As Double
        Dim Price As Double
        Dim Modprice As Double
        Dim PrintSize As Single
        Dim PrintSize2 As Double
        ListBox1.Items.Clear()
        II = 0
        modl = 0
        Totalmod = 0

        ' An inner pass ends when 計算A returns 0. The outer loop stops only if that 0 was the last
        ' value seen.
        For i = 1 To 15
            For J = 1 To 15
                modl = 計算A(i, J, PaperW, PaperH, Lin1, Paper1)
                If modl = 0 Then Exit For

                If PaperW <= MaxWidth _
                    And PaperH <= MaxHeight _
                    And PaperW >= MinWidth _
                    And PaperH >= MinHeight Then

                    ' Fits are numbered from 1, so ListBox item k matches array slot k+1.
                    II = II + 1

                    Flage = True
                    str = PaperW & " X " & PaperH & labPrintUnit.Text & " " & modl & " " & My.Resources.模
                    ListBox1.Items.Add(str)
                    ModpW(II) = PaperW
                    ModpH(II) = PaperH
                    Modw(II) = i
                    ModH(II) = J
                    Lin2(II) = Lin1
                    Paper2(II) = Paper1

                    ' Print quantity combines the two values, e.g. Lin1=2 and Paper1=300 give
                    ' 1300. Each mould then adds 100 to the price, e.g. modl=4 adds 400.
                    PrintSize = Lin1 * 500 + Paper1
                    PrintSize2 = PrintSize
                    PrintDoll = 取得印工價格(PrintSize2)
                    PaperDoll = 取得紙張費用(PaperW, PaperH, labPrintUnit.Text, PrintSize2)
                    Modprice = modl * 100
                    Price = PrintDoll + PaperDoll + Modprice

                    ' Lowprice = 0 marks that no fit is chosen yet. An equal price wins only with
                    ' fewer moulds, and Printprice records the winning slot.
                    If Lowprice = 0 Then
                        Totalmod = modl
                        ListBox1.Text = str
                        Lowprice = Price
                        Printprice = II
                    ElseIf Price = Lowprice Then
                        If modl < Totalmod Then
                            Totalmod = modl
                            ListBox1.Text = str
                            Lowprice = Price
                            Printprice = II
                        End If
                    ElseIf Price < Lowprice Then
                        Totalmod = modl
                        ListBox1.Text = str
                        Printprice = II
                        Lowprice = Price
                    End If
                End If
            Next
            If modl = 0 Then Exit For
        Next

        ' With no fitting size Printprice stays 0, and slot 0 is never written here, so the labels
        ' show zeros.
        labModel_W.Text = Modw(Printprice)
        labModel_H.Text = ModH(Printprice)
        labLin.Text = Lin2(Printprice)
        labPaper.Text = Paper2(Printprice)

        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(Printprice), ModpH(Printprice), _
                    LabPaperWd, LabPaperHd)

        LabSuggestionMessage.Text = My.Resources.印刷紙大 & ": " & ModpW(Printprice) & " X " & ModpH(Printprice) _
                                    & " " & labPrintUnit.Text & My.Resources.模數 & ": " & Modw(Printprice) _
                                    & " X " & ModH(Printprice) & " = " & Totalmod & " " & My.Resources.模
        If Flage = False Then
            ListBox1.Items.Add(My.Resources.無符合印刷機可印尺寸)
            ListBox1.Items.Add(My.Resources.確認印刷機尺寸)
        End If
    End Sub

    ''' <summary>
    ''' Quantities below 1000 are charged as 1000. The table rate is multiplied by thousands and by
    ''' 4, so 1300 gives rate*5.2 and 500 gives rate*4.
    ''' </summary>
    Function 取得印工價格(ByVal printNumber As Double) As Double
        If printNumber < 1000 Then printNumber = 1000
        取得印工價格 = Val(印工TableAdapter.GetPrintNumberDoll(printNumber, printNumber).ToString()) * (printNumber / 1000) * 4
    End Function

    ''' <summary>
    ''' Redisplays the selected fit's sheet size in the newly chosen unit. With no selection,
    ''' SelectedIndex is -1 and slot 0 is read.
    ''' </summary>
    Private Sub comPaperUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.Click
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), _
                    ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    ''' <summary>
    ''' Same redisplay as the Click handler, triggered when the unit selection changes.
    ''' </summary>
    Private Sub comPaperUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.SelectedIndexChanged
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), _
                    ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    ''' <summary>
    ''' Clicking, leaving or changing the press selection all rerun the whole analysis.
    ''' </summary>
    Private Sub combPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.Click
        分析()
    End Sub

    ''' <summary>
    ''' Leaving the combo also recalculates, even if its value did not change.
    ''' </summary>
    Private Sub combPrintName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.LostFocus
        分析()
    End Sub

    Private Sub combPrintName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.SelectedIndexChanged
        分析()
    End Sub

End Class
End Namespace

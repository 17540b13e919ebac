Imports System.Windows.Forms
' 緩衝包材 (GA001, G002, G003, GA003) 與天地蓋盒 (B016): 經由開始畫面的方式開啟, 輸入尺寸 (mm), 逐頁按下一步到繪製,
' 再量 CorelDRAW 替身畫出的刀模 (公分). 圖可能轉向拼版, 所以比較長短兩邊.
Public Class CushionAndB016Tests
    ''' <summary>
    ''' Reads the layer afresh on each call, so every lookup sees the shapes from the latest
    ''' drawing, not a layer cached before 繪製.
    ''' </summary>
    Shared Function 圖層() As Object
        Return Draw.ActiveDocument.ActivePage.Layers(My.Resources.尺寸台紙)
    End Function

    ''' <summary>
    ''' Compares the shorter side with the shorter expected value and the longer with the longer, to
    ''' 3 decimals, so a piece rotated for the layout still passes: expected 12 and 35.6 match a
    ''' shape of 35.6 × 12.
    ''' </summary>
    Shared Sub 兩邊(ByVal s As Object, ByVal a As Double, ByVal b As Double)
        Assert.Equal(Math.Min(a, b), Math.Min(s.SizeWidth, s.SizeHeight), 3)
        Assert.Equal(Math.Max(a, b), Math.Max(s.SizeWidth, s.SizeHeight), 3)
    End Sub

    ' 兩個圖形的外框不相交 (可相接)
    Shared Sub 分開(ByVal a As Object, ByVal b As Object)
        ' Any one of the four conditions proves separation (left of, right of, above or below).
        ' The 0.001 cm slack lets edges that touch count as apart. The bottom edge is TopY -
        ' SizeHeight.
        Assert.True(a.LeftX + a.SizeWidth <= b.LeftX + 0.001 Or b.LeftX + b.SizeWidth <= a.LeftX + 0.001 Or
                    a.TopY - a.SizeHeight >= b.TopY - 0.001 Or b.TopY - b.SizeHeight >= a.TopY - 0.001)
    End Sub

    ''' <summary>
    ''' Arguments alternate between control name and text. An odd count puts 值(i + 1) out of range
    ''' on the last pass.
    ''' </summary>
    Shared Sub 輸入(ByVal f As Form, ByVal ParamArray 值() As String)
        For i = 0 To 值.Length - 1 Step 2
            C(f, 值(i)).Text = 值(i + 1)
        Next
    End Sub

    <Fact>
    Public Sub 左右支架型一()
        Using f = 開啟(Of GA001_Frm_左右支架型一)(My.Resources.左右支架型一)
            輸入(f, "txt_SizeRL", "300", "txt_SizeDep", "50", "txt_SizeHieght", "40", "TxtTonWd", "20")
            繪製(f)
            ' 主片長 = 兩端 (深度 + 延伸) + 兩片深度 + 高度; 寬 = 左右, 加兩側三角扣 (不超過延伸)
            Dim s = 圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_BoardGroup0")
            ' The inputs are in mm and the drawing is in cm: depth 5, extension 2, height 4. That
            ' gives 2 * (5 + 2) + 2 * 5 + 4 = 28 on the short side.
            Assert.Equal(2 * (5 + 2) + 2 * 5 + 4, Math.Min(s.SizeWidth, s.SizeHeight), 3)
            ' The left-right size of 300 mm is 30 cm. Each side's triangle tab adds at most the 2
            ' cm extension, so the long side lies in 30 to 34.
            Assert.InRange(CDbl(Math.Max(s.SizeWidth, s.SizeHeight)), 30, 30 + 2 * 2)
        End Using
    End Sub

    <Fact>
    Public Sub 盒內襯底()
        Using f = 開啟(Of GA003_Frm_隔板襯底)(My.Resources.盒內襯底)
            輸入(f, "txt_SizeRL", "300", "txt_SizeDep", "220", "txt_SizeHieght", "80", "TextBoxSW", "260", "TextBoxSL", "180", "TextBoxSR", "50")
            間隙拼版(f, "0", "0", "1x1")
            ' 高 = 內深 + 高差 + 深差 + 外高 + 內高; 寬 = 左右 - 兩個半邊寬差 + 兩側 (內高 + 高差 + 外高)
            Dim s = 圖層().Shapes("Dstr_BoxGroup")
            兩邊(s, 18 + 3 + 4 + 8 + 5, 30 - 2 * 2 + 2 * (5 + 3 + 8))
            ' 紙就是這一模的大小 (沒有底摺紙邊)
            排滿紙(圖層(), 0)
            ' Traced from the sizes above: 18 + 3 + 4 + 8 + 5 = 38 and 30 - 4 + 2 * 16 = 58. A 1x1
            ' layout with no gaps therefore yields a 58 × 38 sheet.
            Assert.Equal({58, 38}, 紙().Select(Function(v) Math.Round(v, 3)))
        End Using
    End Sub

    ' 內寬至少要比外寬小 10mm: 寬度差不夠時停在訊息, 不畫
    <Fact>
    Public Sub 盒內襯底內寬太大()
        Using f = 開啟(Of GA003_Frm_隔板襯底)(My.Resources.盒內襯底)
            輸入(f, "TextBoxSW", "295")
            ' These two clicks are not wrapped in 訊息, so they must not raise a message box. Only
            ' the third click is expected to show the width warning.
            C(f, "ButtonNext").PerformClick()
            C(f, "ButtonNext").PerformClick()
            Assert.Equal(My.Resources.裡面的寬度, 訊息(Sub() C(f, "ButtonNext").PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub 左右支架型二()
        Using f = 開啟(Of G002左右支架型二frm)(My.Resources.左右支架型二)
            ' The inputs are 120, 60 and 40 mm. The expected main piece is 12 by 4 * 2 + 4 * 6 + 4
            ' - 0.4 = 35.6 cm, with a paper thickness of 0.1 cm.
            f.TextBox5.Text = "120" : f.TextBox6.Text = "60" : f.TextBox7.Text = "40"
            f.Button1.PerformClick()
            f.Button1.PerformClick()
            ' After two clicks the analysis must have listed at least one layout. The third click
            ' then draws.
            Assert.NotEqual(0, f.ListBox1.Items.Count)
            f.Button1.PerformClick()
            ' 主片: 寬 = 寬度; 高 = 四片半高 + 四片深度 + 高度 - 四個紙厚 (1mm)
            兩邊(圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_Box0001"), 12, 4 * 2 + 4 * 6 + 4 - 4 * 0.1)
            ' 一列時兩個固定片放在主片之外 (單模高留給它們的那一條)
            Assert.Equal("1", f.labModel_H.Text)
            分開(圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_Box0001"), 圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_Box0002"))
            分開(圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_Box0001"), 圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_Box0003"))
        End Using
    End Sub

    ' 凹槽寬度至少要比寬度小 20mm
    <Fact>
    Public Sub 左右支架型二凹槽太寬()
        Using f = 開啟(Of G002左右支架型二frm)(My.Resources.左右支架型二)
            f.Button1.PerformClick()
            f.Button1.PerformClick()
            ' The groove width is entered only after the first two steps have passed, so the width
            ' check can only fire on the third click.
            f.TextBox1.Text = "90"
            Assert.Equal(My.Resources.凹槽寬度, 訊息(Sub() f.Button1.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub 左右支架型三()
        Using f = 開啟(Of G003_左右_支架型三frm)(My.Resources.左右支架型三)
            ' Unlike 型二, this form's list box is filled as soon as it opens.
            Assert.NotEqual(0, f.ListBox1.Items.Count)
            f.TextBox5.Text = "120"
            f.Button1.PerformClick()
            f.Button1.PerformClick()
            f.Button1.PerformClick()
            ' 主片: 寬度方向 = 寬度; 另一向 = 兩片深度 + 兩條中折 (2.5 紙厚) + 兩片凹槽深度 + 凹槽高度 - 兩個圓角 (凹槽高 / 20)
            兩邊(圖層().Shapes("Dstr_BoxGroup").Shapes("Dstr_BoardGroup0"), 12, 2 * 5 + 2 * 0.25 + 2 * 3 + 2 - 2 * 0.1)
            ' 兩個圓角孔在每一模裡 (圖層上只有標題與各模), 各模互不重疊
            Dim 模 As New List(Of Object)
            ' Shapes is indexed from 1. Like with a trailing * keeps every numbered mold group.
            For i = 1 To 圖層().Shapes.Count
                If CStr(圖層().Shapes(i).Name) Like "Dstr_BoxGroup*" Then 模.Add(圖層().Shapes(i))
            Next
            ' The layer holds columns × rows mold groups plus one title shape. Val turns the label
            ' text into a number.
            Assert.Equal(Val(f.labModel_W.Text) * Val(f.labModel_H.Text) + 1, 圖層().Shapes.Count)
            Assert.Equal(圖層().Shapes.Count - 1, 模.Count)
            ' Each unordered pair of molds is checked once.
            For i = 0 To 模.Count - 1
                For j = i + 1 To 模.Count - 1
                    分開(模(i), 模(j))
                Next
            Next
        End Using
    End Sub

    ' 摺邊型的底盒比標準型兩側各多一條摺邊 (摺邊寬), 標準型寬 = 底寬 + 兩側 (外牆 + 內牆 (少兩個紙厚) + 插舌)
    <Fact>
    Public Sub 天地蓋盒摺邊()
        ' w(0) holds the short side of the standard box and w(1) that of the folded-edge box. The
        ' same inputs are used for both.
        Dim w(1) As Double
        For i = 0 To 1
            Using f = 開啟(Of B016天地蓋盒frm)({My.Resources.天地蓋盒標準型, My.Resources.天地蓋盒摺邊型}(i))
                輸入(f, "TextBox4", "240", "TextBox5", "160", "TextBox6", "60", "TextBox7", "8")
                CType(C(f, "RadioButton6"), RadioButton).Checked = True
                ' Button1 works as the wizard's next button here; three clicks reach the drawing.
                For k = 1 To 3 : C(f, "Button1").PerformClick() : Next
                Dim g = 圖層().Shapes("Dstr_BoxGroup")
                w(i) = Math.Min(g.SizeWidth, g.SizeHeight)
                ' 壓線用壓線的線寬 (系統設定)
                Assert.Equal(KlineWidth / 10, CDbl(g.Shapes("Dstr_Boxk_Line").Outline.Width), 4)
            End Using
        Next
        ' Traced: 16 + 2 * (6 + 5.7 + 2) = 43.4 cm, where the inner wall 5.7 is 6 less two 0.15 cm
        ' paper thicknesses.
        Assert.Equal(16 + 2 * (6 + (6 - 2 * 0.15) + 2), w(0), 3)
        ' The 8 mm fold adds 0.8 cm per side, 1.6 cm in all. Up to one paper thickness of extra is
        ' allowed.
        Assert.InRange(w(1) - w(0), 2 * 0.8, 2 * 0.8 + 0.15)
    End Sub
End Class

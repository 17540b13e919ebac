' 其他 → 光碟圓標、光碟上下標, 資訊 → 系統選項設定: 由表單畫入 CorelDRAW 替身, 讀回圖層與圖形檢查.
Imports System.IO

Public Class CdAndSettingsTests
    ''' <summary>
    ''' xUnit builds a new instance for each test. Every test therefore starts with 開始 and these
    ''' knife values: CMYK 100/0/100/0 and width 0.2.
    ''' </summary>
    Public Sub New()
        開始()
        KnifeC = 100 : KnifeM = 0 : KnifeY = 100 : KnifeK = 0 : KnifeWidth = 0.2
    End Sub

    Private Function 圖層(名稱 As String) As Object
        Return Draw.ActiveDocument.Pages(1).Layers(名稱).Shapes
    End Function

    '左, 下, 右, 上
    Private Shared Function 框(s As Object) As Double()
        ' The bottom is TopY − SizeHeight, so the array is ordered left, bottom, right, top in
        ' page units.
        Return {s.LeftX, s.TopY - s.SizeHeight, s.LeftX + s.SizeWidth, s.TopY}
    End Function

    '光碟上下標: 上標寬 130, 高 120, 底卡 138 + 2 × 6.5, 高 118 (mm); 勾選 雙頁 (CheckBox5), 下標 (CheckBox7)
    Private Function 上下標(雙頁 As Boolean, 下標 As Boolean) As Object
        Dim f = 開啟(Of CDfrm1)(My.Resources.光碟上下標)
        ' Sizes are typed in mm. Only CheckBox5 and CheckBox7 vary; the other boxes are always
        ' ticked.
        f.TextBox1.Text = "130" : f.TextBox2.Text = "120" : f.TextBox4.Text = "138" : f.TextBox5.Text = "118" : f.TextBox6.Text = "6.5"
        f.CheckBox6.Checked = True : f.CheckBox5.Checked = 雙頁 : f.CheckBox7.Checked = 下標
        f.CheckBox3.Checked = True : f.CheckBox4.Checked = True : f.CheckBox2.Checked = True
        f.Button1.PerformClick()
        ' The form is disposed before the output file and the layers are checked.
        f.Dispose()
        Assert.True(File.Exists(Path.Combine(輸出資料夾, Draw.ActiveDocument.Name & ".svg")))
        Return 圖層(My.Resources.尺寸台紙)
    End Function

    '每一塊都有包住它的出血框, 出血框不超出頁面 0.2 以外; 每塊的左右邊都有垂直輔助線; 高度標示 (全高) 在 x = 高度x
    Private Sub 檢查上下標(塊 As Object, 頁寬 As Double, 高度x As Double())
        Dim 線 As New List(Of Double), 框們 As New List(Of Double()), 標示x As New List(Of Double)
        Dim 輔助 = Draw.ActiveDocument.Pages(1).GuidesLayer
        Assert.False(輔助.Printable)
        For i = 1 To 輔助.Shapes.Count
            Dim b = 框(輔助.Shapes(i))
            ' A guide whose left equals its right is vertical, and its x is kept rounded to 2
            ' decimals.
            If b(0) = b(2) Then 線.Add(Math.Round(b(0), 2))
        Next
        For Each 名稱 In {My.Resources.製稿圖層, My.Resources.尺寸標示}
            Dim 層 = 圖層(名稱)
            For i = 1 To 層.Count
                Dim b = 框(層(i))
                If 名稱 = My.Resources.製稿圖層 Then
                    ' Artwork must stay within 0.21 of the page: from 0 to 頁寬, and up to 12.21 at
                    ' the top.
                    Assert.True(b(0) >= -0.21 And b(1) >= -0.21 And b(2) <= 頁寬 + 0.21 And b(3) <= 12.21, String.Join(",", b))
                    框們.Add(b)
                ElseIf b(0) = b(2) Then
                    Assert.True(b(3) - b(1) > 11, "高度標示: " & String.Join(",", b))
                    標示x.Add(Math.Round(b(0), 2))
                End If
            Next
        Next
        For i = 1 To 塊.Count
            Dim p = 框(塊(i))
            ' Each block needs an artwork frame that encloses it within 0.001. That frame must
            ' also be less than 0.5 wider than the block, so a frame around a larger area does not
            ' count.
            Assert.True(框們.Exists(Function(b) b(0) <= p(0) + 0.001 And b(1) <= p(1) + 0.001 And b(2) >= p(2) - 0.001 And b(3) >= p(3) - 0.001 And b(2) - b(0) < p(2) - p(0) + 0.5), "沒有出血框: " & String.Join(",", p))
            Assert.Contains(Math.Round(p(0), 2), 線)
            Assert.Contains(Math.Round(p(2), 2), 線)
        Next
        標示x.Sort()
        ' The sorted x positions of the vertical height marks must equal the expected list
        ' exactly, both in count and in value.
        Assert.Equal(高度x, 標示x)
    End Sub

    <Fact>
    Public Sub 光碟上下標畫出上標底卡與出血框()
        Dim 塊 = 上下標(True, True)
        Assert.Equal(5, 塊.Count)
        檢查上下標(塊, 41.5, {-2, 43.5})
    End Sub

    <Fact>
    Public Sub 光碟上下標只畫雙頁上標()
        Dim 塊 = 上下標(True, False)
        ' Double-page upper labels only give two blocks of 13 cm on a page 26 cm wide.
        Assert.Equal(2, 塊.Count)
        檢查上下標(塊, 26, {-2, 11})
    End Sub

    <Fact>
    Public Sub 光碟圓標畫出填色環與參考圓()
        Dim f = 開啟(Of 光碟圓標frm)(My.Resources.光碟圓標)
        f.TextBox1.Text = "118" : f.TextBox2.Text = "36" : f.TextBox3.Text = "22" : f.CheckBox2.Checked = True
        f.Button1.PerformClick()
        f.Dispose()
        Dim 參考 = 圖層(My.Resources.尺寸台紙), 環 = 圖層(My.Resources.製稿圖層)
        Assert.Equal(3, 參考.Count)
        Assert.False(Draw.ActiveDocument.Pages(1).Layers(My.Resources.尺寸台紙).Printable)
        Dim r = 環(環.Count)
        ' Two subpaths make a ring, an outer and an inner circle, filled with cyan 10.
        Assert.Equal(2, r.Curve.SubPaths.Count)
        ' A 118 mm diameter reads back as 11.8. The bounds from 1.5 to 13.3 place the ring 1.5
        ' from the page origin.
        Assert.Equal(11.8, r.SizeWidth, 3)
        Assert.Equal({1.5, 1.5, 13.3, 13.3}, 框(r).Select(Function(v) Math.Round(v, 2)))
        Assert.Equal(10, r.Fill.UniformColor.CMYKCyan)
        Assert.Equal(1, 環.Count)
        Assert.Equal(14, Draw.ActiveDocument.Pages(1).GuidesLayer.Shapes.Count)
        Assert.True(File.Exists(Path.Combine(輸出資料夾, Draw.ActiveDocument.Name & ".svg")))
    End Sub

    <Fact>
    Public Sub 系統選項設定儲存後下一張稿用新顏色()
        Dim f = 開啟(Of 系統設定frm)(My.Resources.系統選項設定)
        ' The knife cyan that the constructor set shows up as the form's initial value.
        Assert.Equal("100", f.Knife_Cbox.Text)
        f.Knife_Cbox.Text = "0" : f.Knife_Mbox.Text = "100" : f.Knife_Ybox.Text = "0" : f.Knife_LineWidth.Text = "0.5"
        f.KLine_Cbox.Text = "100" : f.KLine_Kbox.Text = "0" : f.Line_LineWidth.Text = "0.4"
        f.Button1.PerformClick()
        Assert.Equal(100, My.Settings.Knife_M)
        Assert.Equal(0.4!, My.Settings.Kline_LineWidth)
        f.Dispose()
        Dim 塊 = 上下標(False, False)
        Dim c = 塊(1).Outline.Color
        Assert.Equal({0, 100, 0, 0}, {c.CMYKCyan, c.CMYKMagenta, c.CMYKYellow, c.CMYKBlack})
        ' The width of 0.5 typed into the form comes back as 0.05 on the next drawing.
        Assert.Equal(0.05, 塊(1).Outline.Width, 4)
        ' Passing 1 switches the block to the crease colour and width that were just saved: cyan
        ' 100, and 0.4 becomes 0.04.
        SetOutLineColor(1, 塊(1))
        Assert.Equal(100, 塊(1).Outline.Color.CMYKCyan)
        Assert.Equal(0.04, 塊(1).Outline.Width, 4)
    End Sub

    ' 系統設定的壓線顏色與線寬也用在盒型的壓線 (袖套)
    <Fact>
    Public Sub 盒型壓線用設定的壓線顏色()
        ' Setting the crease globals directly, without the settings form, must also reach the
        ' crease line of a box drawing.
        KlineC = 0 : KlineM = 100 : KlineY = 0 : KlineK = 0 : KlineWidth = 0.4
        Using f = 開啟(Of BA010_Frm_袖套)(My.Resources.袖套)
            繪製(f)
        End Using
        Dim k = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Shapes("Dstr_Boxk_Line").Outline
        Assert.Equal({0, 100, 0, 0}, {k.Color.CMYKCyan, k.Color.CMYKMagenta, k.Color.CMYKYellow, k.Color.CMYKBlack})
        Assert.Equal(0.04, k.Width, 4)
    End Sub
End Class

Imports System.Windows.Forms
' 盒型 (一): 雙蓋盒, 上蓋插底/糊底盒, 上掀式展示盒, 上掀式襯底盒, 及基底表單 分析 的規則 (經由雙蓋盒).
' 尺寸以 mm 輸入, 替身的圖以 cm 記錄.
Public Class BoxFormsATests
    ''' <summary>
    ''' 輸入 types the three sizes as mm strings and clicks ButtonNext twice, which leaves the form on
    ''' the analysis step with ListBox1 filled. It draws nothing, so tests that change the selection
    ''' or read the list call it instead of 繪製.
    ''' </summary>
    Shared Sub 輸入(f As DrawMakerFrmBas1, 左右$, 深度$, 高度$)
        C(f, "txt_SizeRL").Text = 左右 : C(f, "txt_SizeDep").Text = 深度 : C(f, "txt_SizeHieght").Text = 高度
        C(f, "ButtonNext").PerformClick()
        C(f, "ButtonNext").PerformClick()
    End Sub

    ' 下一步 (分析) 之後再按一次 = 繪製稿件; 傳回圖層 尺寸台紙
    Shared Function 繪製(f As DrawMakerFrmBas1, 左右$, 深度$, 高度$) As Object
        輸入(f, 左右, 深度, 高度)
        ' The third click draws whichever layout ListBox1 has selected at that moment. Without
        ' intervention, that is the item marked (建議), as 分析建議最便宜 checks.
        C(f, "ButtonNext").PerformClick()
        Return Draw.ActiveDocument.ActivePage.Layers("尺寸台紙")
    End Function

    ''' <summary>
    ''' The items come back as strings in list order, so the regex, StartsWith and Single checks in
    ''' the analysis tests read exactly the texts the form shows.
    ''' </summary>
    Shared Function 清單(f As Form) As String()
        Return CType(C(f, "ListBox1"), ListBox).Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray
    End Function

    ' 線段 (每個子路徑的起點與終點)
    Shared Function 段(s As Object) As List(Of Double())
        段 = New List(Of Double())
        ' SubPaths and Nodes are 1-based, so n(n.Count) is the last node. Each entry is {startX,
        ' startY, endX, endY}, and inner nodes are ignored, so a bent subpath is read as its
        ' chord.
        For i = 1 To s.Curve.SubPaths.Count
            Dim n = s.Curve.SubPaths(i).Nodes
            段.Add({n(1).PositionX, n(1).PositionY, n(n.Count).PositionX, n(n.Count).PositionY})
        Next
    End Function

    <Fact>
    Sub 雙蓋盒()
        Using f = 開啟(Of BA001_Frm_雙蓋盒)("雙蓋盒1")
            Dim L = 繪製(f, "100", "50", "150")
            ' 寬: 兩面 (左右 100 + 深度 50) 加糊邊 (深度 50 → 15); 高: 高度 150 加上下兩蓋 (深度 50 + 插舌 15)
            Dim g = L.Shapes("Dstr_BoxGroup")
            ' For 100x50x150 in cm, the width is 2 × (10 + 5) + 1.5 = 31.5. The height is 15 + 2 ×
            ' (5 + 1.5) = 28. The third argument rounds both values to 2 decimals.
            Assert.Equal(31.5, g.SizeWidth, 2)
            Assert.Equal(28.0, g.SizeHeight, 2)
            ' 建議的模數全部畫出 (另一個沒有名字的是使用者名稱文字)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), L.Shapes.Count - 1)
        End Using
    End Sub

    ' 雙蓋盒1 上下兩蓋在同一面, 雙蓋盒2 在不同面: 比較刀線最上與最下的邊
    <Theory, InlineData("雙蓋盒1", True), InlineData("雙蓋盒2", False)>
    Sub 雙蓋盒蓋子位置(項目 As String, 同邊 As Boolean)
        Using f = 開啟(Of BA001_Frm_雙蓋盒)(項目)
            ' Every segment is split into its two endpoints, so the top and bottom edges are
            ' searched over all node ends of the knife line.
            Dim p = 段(繪製(f, "100", "50", "150").Shapes("Dstr_BoxGroup").Shapes("Dstr_BoxTM_Line")).SelectMany(Function(s) {({s(0), s(1)}), ({s(2), s(3)})}).ToList
            Dim 上 = p.Max(Function(q) q(1)), 下 = p.Min(Function(q) q(1))
            ' Among the points on the highest and the lowest Y, the leftmost X marks where each
            ' lid starts. If the two X values match within 0.01, both lids sit on the same panel.
            Dim x上 = p.Where(Function(q) q(1) = 上).Min(Function(q) q(0)), x下 = p.Where(Function(q) q(1) = 下).Min(Function(q) q(0))
            Assert.Equal(同邊, Math.Abs(x上 - x下) < 0.01)
        End Using
    End Sub

    ' 每列相鄰兩模的距離都是一模寬加橫向間隙 (第一列曾少算間隙)
    <Fact>
    Sub 上蓋插底盒()
        Using f = 開啟(Of BA002_Frm_插底糊底盒)("上蓋插底盒")
            ' A 5 mm gap between copies means that neighbours in a row must be 21.5 + 0.5 = 22 cm
            ' apart, which the loop below checks.
            C(f, "txtGap_W").Text = "5"
            輸入(f, "60", "40", "80")
            Dim lb As ListBox = C(f, "ListBox1")
            ' The First predicate sets SelectedIndex as a side effect. The search therefore stops
            ' with the list already on the first layout that shows 3 across, and the assignment
            ' re-selects that same index.
            lb.SelectedIndex = Enumerable.Range(0, lb.Items.Count).First(Function(i)
                                                                           lb.SelectedIndex = i
                                                                           Return C(f, "labModel_W").Text = "3"
                                                                       End Function)
            C(f, "ButtonNext").PerformClick()
            Dim L = Draw.ActiveDocument.ActivePage.Layers("尺寸台紙")
            ' 一模寬: 兩面 (左右 60 + 深度 40) 加糊邊 (深度 40 → 15)
            Assert.Equal(21.5, L.Shapes("Dstr_BoxGroup").SizeWidth, 2)
            ' Filtering out the unnamed shape (the user-name text) leaves only the copies of the
            ' box.
            Dim 模 = Enumerable.Range(1, L.Shapes.Count).Select(Function(i) L.Shapes(i)).Where(Function(s) s.Name <> "").ToList
            Assert.Equal(3 * Val(C(f, "labModel_H").Text), 模.Count)
            ' Rows are copies that share a top Y rounded to 2 decimals. Each row must hold exactly
            ' 3 copies, spaced 22 cm apart left edge to left edge.
            For Each 列 In 模.GroupBy(Function(s) Math.Round(s.TopY, 2))
                Dim x = 列.Select(Function(s) CDbl(s.LeftX)).OrderBy(Function(v) v).ToList
                Assert.Equal(3, x.Count)
                Assert.Equal(22.0, x(1) - x(0), 2)
                Assert.Equal(22.0, x(2) - x(1), 2)
            Next
        End Using
    End Sub

    ' 上蓋糊底盒畫自己的糊底 (斜的壓線), 上蓋插底盒沒有
    <Theory, InlineData("上蓋插底盒", False), InlineData("上蓋糊底盒", True)>
    Sub 插底糊底(項目 As String, 斜線 As Boolean)
        Using f = 開啟(Of BA002_Frm_插底糊底盒)(項目)
            Dim k = 繪製(f, "100", "50", "150").Shapes("Dstr_BoxGroup").Shapes("Dstr_Boxk_Line")
            ' A segment counts as diagonal only when both |dx| and |dy| exceed 0.01, so horizontal
            ' and vertical creases never match.
            Assert.Equal(斜線, 段(k).Any(Function(s) Math.Abs(s(2) - s(0)) > 0.01 And Math.Abs(s(3) - s(1)) > 0.01))
        End Using
    End Sub

    ' 左右 200, 深度 150, 高度 40, 摺邊 5, 紙厚 1: 寬 = 左右 + 兩側各 (側高 40 + 內摺 37.5 + 摺邊 5 + 兩層紙厚), 平面型高度少一層紙厚;
    ' 長 = 三個高度 + 兩個深度 (差幾層紙厚). 排版轉向時整模轉 90 度, 所以比較短邊與長邊
    Shared Sub 寬長(g As Object, 寬#, 長#)
        Dim a# = g.SizeWidth, b# = g.SizeHeight
        Assert.Equal(寬, Math.Min(a, b), 2)
        ' The short side must equal the width, for example 20 + 2 × (4 + 3.75 + 0.5 + 0.2) = 36.9
        ' for the standard type. The long side may fall up to 0.35 below or 0.05 above 3 × 4 + 2 ×
        ' 15 = 42, because of the paper layers.
        Assert.InRange(Math.Max(a, b), 長 - 0.35, 長 + 0.05)
    End Sub
    <Theory, InlineData("上掀式展示盒標準型", 36.9), InlineData("上掀式展示盒內插型", 36.9), InlineData("上掀式展示盒平面型", 36.5)>
    Sub 上掀式展示盒(項目 As String, 寬 As Double)
        Using f = 開啟(Of BA003_Frm_上掀式展示盒)(項目)
            寬長(繪製(f, "200", "150", "40").Shapes("Dstr_BoxGroup"), 寬, 42)
        End Using
    End Sub

    ' 加舌扣時舌扣孔 (InsertBox3) 在一模的群組內, 每一模都有. 內插型沒有舌扣: 不畫舌扣孔, 摺線也沒有舌扣那一段 (沒有長 0 的線)
    <Theory, InlineData("上掀式展示盒標準型", True), InlineData("上掀式展示盒內插型", False)>
    Sub 上掀式展示盒舌扣孔(項目 As String, 舌扣 As Boolean)
        Using f = 開啟(Of BA003_Frm_上掀式展示盒)(項目)
            ' The checkbox is ticked for both items, so the inner-tuck type must ignore it rather
            ' than draw tongue holes.
            C(f, "TongBuckChkBox").Checked = True
            Dim L = 繪製(f, "200", "150", "40")
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), L.Shapes.Count - 1)
            Dim g = L.Shapes("Dstr_BoxGroup")
            Assert.Equal(舌扣, Enumerable.Range(1, g.Shapes.Count).Any(Function(i) g.Shapes(i).Name = "InsertBox3"))
            ' A subpath whose start equals its end is a zero-length line, and none may appear in
            ' the crease line.
            Assert.DoesNotContain(段(g.Shapes("Dstr_Boxk_Line")), Function(s) s(0) = s(2) And s(1) = s(3))
        End Using
    End Sub

    ' 轉向拼版 (一模直放, 排成 3 列 2 直), 橫向間隙 3cm, 直向間隙 0, 紙張間隙與咬口 0: 各模合起來剛好是紙寬, 紙高少底摺紙邊 0.5
    <Fact>
    Sub 上掀式展示盒轉向拼版間隙()
        Using f = 開啟(Of BA003_Frm_上掀式展示盒)("上掀式展示盒標準型")
            C(f, "txt_SizeRL").Text = "100" : C(f, "txt_SizeDep").Text = "60" : C(f, "txt_SizeHieght").Text = "30"
            ' A 30 mm horizontal gap and a 0 vertical gap with layout 2x3 must give 6 copies, plus
            ' the name text.
            Dim L = 間隙拼版(f, "30", "0", "2x3")
            Assert.Equal(6, L.Shapes.Count - 1)
            排滿紙(L, 0.5)
        End Using
    End Sub

    ' 同上, 長再加襯底: 內高 30 與內襯 (深度 − 3 層紙厚 − (高度 − 內高)) = 3 + 13.7
    <Theory, InlineData("上掀式襯底盒標準型", 36.9), InlineData("上掀式襯底盒內插型", 36.9), InlineData("上掀式襯底盒平面型", 36.5)>
    Sub 上掀式襯底盒(項目 As String, 寬 As Double)
        Using f = 開啟(Of BA004_Frm_上掀式襯底盒)(項目)
            C(f, "Txt_SizeInHeight").Text = "30"
            寬長(繪製(f, "200", "150", "40").Shapes("Dstr_BoxGroup"), 寬, 42 + 16.7)
        End Using
    End Sub

    ' 分析: 每台印刷機以自己的單位列出排版, 紙大都在機台最小與最大尺寸之間 (含).
    ' 雙蓋盒 100x50x150 一模 31.5 x 28 cm, 加咬口: 四開機 (公分, 咬口 1) 可印一模 31.5 X 29; 全開機 (寸) 的一模小於最小尺寸
    <Theory, InlineData("全開機", "寸", False), InlineData("菊全機", "吋", False), InlineData("四開機", "公分", True)>
    Sub 分析印刷機尺寸(機台 As String, 單位 As String, 一模 As Boolean)
        Using f = 開啟(Of BA001_Frm_雙蓋盒)("雙蓋盒1")
            ' The machine is chosen before analysis because the list entries use that machine's
            ' unit and its size limits.
            C(f, "combPrintName").Text = 機台
            輸入(f, "100", "50", "150")
            Dim 項 = 清單(f)
            Assert.NotEmpty(項)
            For Each s In 項
                ' The regex captures width, height and unit from entries such as "31.5 X 29公分 1
                ' 模". The unit group is every non-digit between the height and the copy count.
                Dim m = Text.RegularExpressions.Regex.Match(s, "^([\d.]+) X ([\d.]+)(\D+) \d+ 模")
                Assert.Equal(單位, m.Groups(3).Value)
                Assert.InRange(Val(m.Groups(1).Value), Val(C(f, "TexPrintMinWd").Text), Val(C(f, "TexPrintMaxWd").Text))
                Assert.InRange(Val(m.Groups(2).Value), Val(C(f, "TexPrintMinHd").Text), Val(C(f, "TexPrintMaxHd").Text))
            Next
            ' A height of 29 is the 28 cm copy plus the grip of 1 on the four-page machine.
            Assert.Equal(一模, 項.Any(Function(s) s.StartsWith("31.5 X 29公分 1 模")))
        End Using
    End Sub

    ' 建議 (印刷費用最低): 印 1000 張時模數少的最省 (版費), 印 200000 張時模數多的最省 (紙張與印工)
    <Theory, InlineData("1000", "4 模"), InlineData("200000", "8 模")>
    Sub 分析建議最便宜(印量 As String, 模數 As String)
        Using f = 開啟(Of BA001_Frm_雙蓋盒)("雙蓋盒1")
            ' The print quantity must be set before analysis, because the cheapest suggestion
            ' depends on it.
            C(f, "txtAppraiseNumber").Text = 印量
            輸入(f, "100", "50", "150")
            Dim 建議 = 清單(f).Single(Function(s) s.EndsWith("(建議)"))
            Assert.Contains(模數, 建議)
            ' After analysis the suggested entry is already selected, and the model labels agree
            ' with its copy count.
            Assert.Equal(CType(C(f, "ListBox1"), ListBox).Text, 建議)
            Assert.Equal(模數, Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text) & " 模")
        End Using
    End Sub

    <Fact>
    Sub 分析無符合尺寸()
        Using f = 開啟(Of BA001_Frm_雙蓋盒)("雙蓋盒1")
            輸入(f, "3000", "3000", "3000")
            ' A box of 3 m on every side fits no machine, so the list holds exactly these two
            ' message lines and no layouts.
            Assert.Equal({"無符合印刷機可印尺寸", "請確認印刷機尺寸"}, 清單(f))
        End Using
    End Sub
End Class

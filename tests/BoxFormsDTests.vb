' 盒型 (第二部分): 吊掛斜邊盒, 方形中摺盒, 三角盒, 六面盒, 心形鎖盒, 吊掛盒型二. 依開始畫面的方式開啟, 在表單的欄位輸入尺寸 (mm),
' 下一步兩次, 繪製稿件, 再量 CorelDRAW 替身記下的圖形 (公分).
Public Class BoxFormsDTests
    Shared Function 畫(f As DrawMakerFrmBas1, 版 As String, ParamArray v() As String) As Object
        For i = 0 To v.Length - 1 Step 2
            ' Arguments come in pairs of control name and value. The value "√" ticks a checkbox;
            ' any other value is typed in as text.
            If v(i + 1) = "√" Then C(f, v(i)).Checked = True Else C(f, v(i)).Text = v(i + 1)
        Next
        C(f, "ButtonNext").PerformClick()
        C(f, "ButtonNext").PerformClick()
        '分析頁上點選版數 (幾直 x 幾橫)
        Dim lb = C(f, "ListBox1")
        ' The check runs before each selection. The first pass tests the layout that analysis
        ' chose, and a Nothing 版 keeps that layout. Otherwise items are selected in order until
        ' the W x H labels read 版. If no item matches, the last item stays selected.
        For k = 0 To lb.Items.Count - 1
            If 版 Is Nothing OrElse C(f, "labModel_W").Text & "x" & C(f, "labModel_H").Text = 版 Then Exit For
            lb.SelectedIndex = k
        Next
        ' 訊息 must return Nothing for the drawing click; a message there fails the test.
        Assert.Null(訊息(Sub() C(f, "ButtonNext").PerformClick()))
        Return Draw.ActivePage.Layers(My.Resources.尺寸台紙)
    End Function

    ' 原稿群組內的圖形: 長邊, 短邊 (轉向拼版時原稿轉了 90 度)
    Shared Function 邊(ly As Object, n As String) As Double()
        Dim s = ly.Shapes("Dstr_BoxGroup").Shapes()(n)
        ' Returning {long, short} makes the checks hold whether or not layout rotated the original
        ' by 90 degrees.
        Return {Math.Max(s.SizeWidth, s.SizeHeight), Math.Min(s.SizeWidth, s.SizeHeight)}
    End Function

    ' 拼版的份數, 並檢查每份都在紙上 (左下角為 0,0)
    Shared Function 份數(ly As Object) As Integer
        For i = 1 To ly.Shapes.Count
            Dim s = ly.Shapes(i)
            ' Like with * matches the original group and every numbered copy. The function name
            ' accumulates the count from 0.
            If s.Name Like "Dstr_BoxGroup*" Then
                份數 += 1
                ' The bottom edge is TopY − SizeHeight, and 0.01 cm below zero is tolerated on
                ' both axes.
                Assert.True(s.LeftX > -0.01 AndAlso s.TopY - s.SizeHeight > -0.01, s.Name & " 在紙外")
            End If
        Next
    End Function

    Shared Sub 近(a As Double, b As Double)
        Assert.InRange(a, b - 0.02, b + 0.02)
    End Sub

    <Fact>
    Public Sub 吊掛斜邊盒()
        Using f = 開啟(Of BA017_Frm_吊掛斜邊盒)("吊掛斜邊盒插底型")
            Dim ly = 畫(f, Nothing, "txt_SizeRL", "100", "txt_SizeDep", "150", "txt_SizeHieght", "50")
            '壓線: 四面 2(寬+高) 乘 斜邊高 + 長
            Dim k = 邊(ly, "Dstr_Boxk_Line")
            近(k(0), 30) : 近(k(1), 20)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), 份數(ly))
        End Using
    End Sub

    <Fact>
    Public Sub 方形中摺盒()
        Using f = 開啟(Of BA018_Frm_方型中折盒)("方形中摺盒")
            Dim ly = 畫(f, Nothing, "txt_SizeRL", "150", "txt_SizeDep", "50", "TongBuckChkBox", "√", "TxtTonWd", "15", "TxtTonHd", "20")
            '方形展開: 兩邊都是 2(邊長+深度), 刀線再加一個舌高 (少 PLY)
            Dim t = 邊(ly, "Dstr_BoxTM_Line")
            近(t(0), 40 + 1.5 - 0.1) : 近(t(1), 40 + 1.5 - 0.1)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), 份數(ly))
        End Using
    End Sub

    <Fact>
    Public Sub 三角盒()
        Using f = 開啟(Of BA019_Frm_三角盒)("三角盒")
            Dim ly = 畫(f, Nothing, "txt_SizeRL", "100", "txt_SizeDep", "200")
            '三面加 1.5 黏邊; 高加上下兩個正三角形
            Dim t = 邊(ly, "Dstr_BoxTM_Line")
            近(t(0), 20 + 10 * Math.Sqrt(3)) : 近(t(1), 31.5)
            ' The group must hold exactly 6 shapes.
            Assert.Equal(4, ly.Shapes("Dstr_BoxGroup").Shapes().Count - 2)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), 份數(ly))
        End Using
    End Sub

    <Fact>
    Public Sub 六面盒()
        Using f = 開啟(Of BA020_Frm_六面盒)("六面盒")
            Dim ly = 畫(f, Nothing, "txt_SizeRL", "100", "txt_SizeDep", "150", "txt_SizeHieght", "50")
            Dim k = 邊(ly, "Dstr_Boxk_Line")
            近(k(0), 2 * (10 + 5) - 2.5) : 近(k(1), 15 + 2 * 5)
            '刀線: 2(寬+高)+糊邊 乘 長+2(高+糊邊); 兩邊的糊邊一樣, 圓角不外凸
            Dim t = 邊(ly, "Dstr_BoxTM_Line")
            近(t(0) - 30, (t(1) - 25) / 2)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), 份數(ly))
        End Using
    End Sub

    <Fact>
    Public Sub 心形鎖盒蓋底型()
        Using f = 開啟(Of BA021_Frm_心型鎖盒)("心形鎖盒蓋底型")
            Dim ly = 畫(f, Nothing, "txt_SizeRL", "100", "txt_SizeDep", "150")
            ' Opening the item 心形鎖盒蓋底型 must preselect RadioButton8.
            Assert.True(C(f, "RadioButton8").Checked)
            Dim k = 邊(ly, "Dstr_Boxk_Line")
            '寬高同為 寬, 四面 40; 心鎖摺線到底 寬/2 + 長, 再到蓋子的插舌摺線約 寬
            近(k(0), 40) : Assert.InRange(k(1), 5 + 15 + 10 - 0.2, 5 + 15 + 10)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), 份數(ly))
        End Using
    End Sub

    ' 插底的第 3 列與第 1 列同向, 只往上一列 (不多跳一列)
    <Fact>
    Public Sub 心形鎖盒插底型多列()
        Using f = 開啟(Of BA021_Frm_心型鎖盒)("心形鎖盒插底型")
            Dim ly = 畫(f, "3x4", "txt_SizeRL", "50", "txt_SizeDep", "30")
            Assert.Equal(12, 份數(ly))
            Dim y As New List(Of Double)
            For i = 1 To ly.Shapes.Count
                ' Top Y values are rounded to 3 decimals, so copies in one row collapse to a
                ' single value and 4 rows give 4 distinct values.
                If ly.Shapes(i).Name Like "Dstr_BoxGroup*" Then y.Add(Math.Round(ly.Shapes(i).TopY, 3))
            Next
            Dim r = y.Distinct.OrderBy(Function(v) v).ToList
            Assert.Equal(4, r.Count)
            '列與列相疊: 每列只往上不到一份的高
            Dim h As Double = ly.Shapes("Dstr_BoxGroup").SizeHeight
            For i = 1 To 3
                ' Each row starts between half and a whole copy height above the previous one, so
                ' the rows nest into each other.
                Assert.InRange(r(i) - r(i - 1), h / 2, h)
            Next
        End Using
    End Sub

    ' 插底一直兩列: 第二列轉 180 度並移開 插舌 - H7, 紙也要加上這一段 (紙張間隙與咬口 0: 各模合起來剛好是紙寬, 紙高少底摺紙邊 0.5)
    <Fact>
    Public Sub 心形鎖盒插底型一直兩列()
        Using f = 開啟(Of BA021_Frm_心型鎖盒)("心形鎖盒插底型")
            C(f, "txt_SizeRL").Text = "120" : C(f, "txt_SizeDep").Text = "150"
            排滿紙(間隙拼版(f, "0", "0", "1x2"), 0.5)
        End Using
    End Sub

    ' 心形鎖盒糊底型比插底型多畫自己糊底的兩條 45 度摺線 (寬 10: 各長 5 x 5)
    <Fact>
    Public Sub 心形鎖盒糊底摺線()
        Dim 斜線 = Function(項目 As String)
                     Using f = 開啟(Of BA021_Frm_心型鎖盒)(項目)
                         Dim k = 畫(f, Nothing, "txt_SizeRL", "100", "txt_SizeDep", "150").Shapes("Dstr_BoxGroup").Shapes("Dstr_Boxk_Line")
                         ' The lambda counts crease segments whose chord is 5 × 5 cm after
                         ' rounding. Using disposes the form before the count is returned.
                         Return BoxFormsATests.段(k).Where(Function(s) Math.Round(Math.Abs(s(2) - s(0)), 2) = 5 And Math.Round(Math.Abs(s(3) - s(1)), 2) = 5).Count
                     End Using
                 End Function
        Assert.Equal(斜線("心形鎖盒插底型") + 2, 斜線("心形鎖盒糊底型"))
    End Sub

    <Fact>
    Public Sub 吊掛盒型二()
        Using f = 開啟(Of BA022_Frm_吊掛盒型二)("吊掛盒型二插底型")
            Dim ly = 畫(f, Nothing, "txt_SizeRL", "110", "txt_SizeDep", "50", "txt_SizeHieght", "150")
            '刀線: 2(寬+深)+糊邊 乘 2 深 + 1 + 高 + 插底
            Dim t = 邊(ly, "Dstr_BoxTM_Line")
            近(t(0), 32 + 1.5) : 近(t(1), 10 + 1 + 15 + 5 * 2 / 3)
            Assert.Equal(Val(C(f, "labModel_W").Text) * Val(C(f, "labModel_H").Text), 份數(ly))
            '底摺線跨過四面 (同一直線上的壓線共 2(寬+深) 少兩個 B_Size)
            Dim k = ly.Shapes("Dstr_BoxGroup").Shapes()("Dstr_Boxk_Line"), 線 As New Dictionary(Of String, Double)
            For q = 1 To k.Curve.SubPaths.Count
                Dim n = k.Curve.SubPaths(q).Nodes, a = n(1), b = n(n.Count)
                ' A segment is keyed by the line it lies on: vertical ones by x, all others by y,
                ' both rounded to 2 decimals. Lengths are summed as |dx| + |dy|, which is exact
                ' for axis-aligned segments.
                Dim id = If(Math.Abs(a.PositionX - b.PositionX) < 0.001, "x" & Math.Round(a.PositionX, 2), "y" & Math.Round(a.PositionY, 2))
                線(id) = If(線.ContainsKey(id), 線(id), 0) + Math.Abs(a.PositionX - b.PositionX) + Math.Abs(a.PositionY - b.PositionY)
            Next
            ' The longest collinear total must lie between 31.5 and 32, where 32 = 2 × (11 + 5).
            Assert.InRange(線.Values.Max, 32 - 0.5, 32)
        End Using
    End Sub

    ' 雙蓋型加舌扣: 底邊畫舌扣 (TonugLine)
    <Fact>
    Public Sub 吊掛盒型二雙蓋型舌扣()
        Using f = 開啟(Of BA022_Frm_吊掛盒型二)("吊掛盒型二雙蓋型")
            Assert.True(C(f, "GroupBoxTon1").Visible)
            Dim ly = 畫(f, Nothing, "TongBuckChkBox", "√", "TxtTonWd", "15", "TxtTonHd", "20")
            ' The number of knife subpaths with the tongue is recorded here. Unticking the box and
            ' clicking once redraws, and that redraw must have fewer subpaths.
            Dim n = ly.Shapes("Dstr_BoxGroup").Shapes()("Dstr_BoxTM_Line").Curve.SubPaths.Count
            C(f, "TongBuckChkBox").Checked = False
            C(f, "ButtonNext").PerformClick()
            ly = Draw.ActivePage.Layers(My.Resources.尺寸台紙)
            Assert.True(ly.Shapes("Dstr_BoxGroup").Shapes()("Dstr_BoxTM_Line").Curve.SubPaths.Count < n)
        End Using
    End Sub
End Class

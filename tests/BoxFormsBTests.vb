' 盒型 (二): 上掀盒母子扣, 手提盒一體成型, 手提盒一體成型II, 手提盒塑膠提把, 斜蓋盒. 經由開始畫面的方式開啟, 輸入尺寸 (mm),
' 下一步兩次, 繪製稿件; 再量 CorelDRAW 替身裡的原模 "Dstr_BoxGroup" (刀線外框, 公分; 拼版轉向時轉了 90 度, 故不分長寬).
Public Class BoxFormsBTests
    ' 選 >= 0: 在拼版分析清單點選該項
    Shared Function 繪製(f As DrawMakerFrmBas1, 長$, 寬$, 高$, Optional 選% = -1) As String
        C(f, "txt_SizeRL").Text = 長
        C(f, "txt_SizeDep").Text = 寬
        C(f, "txt_SizeHieght").Text = 高
        Return 訊息(Sub()
                      C(f, "ButtonNext").PerformClick()
                      C(f, "ButtonNext").PerformClick()
                      If 選 >= 0 Then C(f, "ListBox1").SelectedIndex = 選
                      C(f, "ButtonNext").PerformClick()
                  End Sub)
    End Function

    Shared Function 原模() As Object
        Return Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup")
    End Function

    Shared Sub 外框(a#, b#)
        Dim g = 原模(), w# = g.SizeWidth, h# = g.SizeHeight
        Assert.Equal(Math.Min(a, b), Math.Min(w, h), 2)
        Assert.Equal(Math.Max(a, b), Math.Max(w, h), 2)
    End Sub

    ' 上掀盒: 寬 = 長 + 兩側 (外牆 高 + 內牆 高+2紙厚-0.25 + 摺邊 0.5); 長 = 前牆 高-紙厚, 底 寬, 後牆 高, 上蓋 寬+紙厚, 前蓋 高, 舌 2-紙厚
    <Fact>
    Public Sub 上掀盒母子扣標準型()
        Using f = 開啟(Of BA005_Frm_上掀盒母子扣)("上掀盒母子扣標準型")
            Assert.Null(繪製(f, "240", "150", "45"))
            外框(24 + 2 * (4.5 + 4.5 + 0.2 - 0.25 + 0.5), 4.4 + 15 + 4.5 + 15.1 + 4.5 + 1.9)
        End Using
    End Sub

    ' 平面型: 高度扣一層紙厚 (0.1)
    <Fact>
    Public Sub 上掀盒母子扣平面型高度扣紙厚()
        Using f = 開啟(Of BA005_Frm_上掀盒母子扣)("上掀盒母子扣平面型")
            Assert.Null(繪製(f, "240", "150", "45"))
            Assert.Equal(24 + 2 * (4.4 + 4.4 + 0.2 - 0.25 + 0.5), Math.Min(原模().SizeWidth, 原模().SizeHeight), 2)
        End Using
    End Sub

    <Fact>
    Public Sub 上掀盒母子扣空白長度()
        Using f = 開啟(Of BA005_Frm_上掀盒母子扣)("上掀盒母子扣標準型")
            Assert.Equal(My.Resources.長寬的尺寸不可小於40mm高度不可小於20mm, 繪製(f, "", "150", "45"))
        End Using
    End Sub

    ' 寬 = 2(長+寬) + 糊邊 1.5; 高 = 插底 2/3 寬 + 高 + 上蓋 寬 + 1.8
    <Fact>
    Public Sub 手提盒一體成型插底型()
        Using f = 開啟(Of BA006_Frm_一體成型手提盒型一)("手提盒一體成型插底型")
            Assert.Null(繪製(f, "250", "80", "180"))
            外框(2 * (25 + 8) + 1.5, 8 * 2 / 3 + 18 + 8 + 1.8)
        End Using
    End Sub

    ' 糊底: 底片 2/3 寬 (取到 0.01)
    <Fact>
    Public Sub 手提盒一體成型糊底型底片()
        Using f = 開啟(Of BA006_Frm_一體成型手提盒型一)("手提盒一體成型糊底型")
            Assert.Null(繪製(f, "250", "80", "180"))
            外框(2 * (25 + 8) + 1.5, 5.32 + 18 + 8 + 1.8)
        End Using
    End Sub

    <Fact>
    Public Sub 手提盒一體成型過短()
        Using f = 開啟(Of BA006_Frm_一體成型手提盒型一)("手提盒一體成型插底型")
            Assert.Equal(" 手提盒長度不可小於20cm ..", 繪製(f, "190", "80", "180"))
        End Using
    End Sub

    ' II 糊底: 高 = 底片 2/3 寬 + 高 + 上蓋 寬 + 舌 (長/3)/3 - 紙厚 0.2
    <Fact>
    Public Sub 手提盒一體成型II糊底型()
        Using f = 開啟(Of BA007_Frm_一體成型手提盒型二)("手提盒一體成型II糊底型")
            Assert.Null(繪製(f, "100", "80", "250"))
            外框(2 * (10 + 8) + 1.5, 5.32 + 25 + 8 + 10 / 9 - 0.2)
        End Using
    End Sub

    ' 兩模 (第二列轉 180 度): 每一模都要有提把孔、兩個鉚釘孔和提把舌的插孔. 高 = 插底 2/3 寬 + 高 + 上蓋 寬 + 提把 2 - 紙厚 0.2
    <Fact>
    Public Sub 手提盒塑膠提把插底型每模有孔()
        Using f = 開啟(Of BA008_Frm_塑膠提把手提盒)("手提盒塑膠提把插底型")
            Assert.Null(繪製(f, "250", "80", "180", 1))
            外框(2 * (25 + 8) + 1.5, 8 * 2 / 3 + 18 + 8 + 1.8)
            Dim s = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes, n = 0
            For i = 1 To s.Count
                If s(i).Name Like "Dstr_BoxGroup*" Then n += 1 : Assert.Equal(6, s(i).Count)
            Next
            Assert.Equal(2, n)
        End Using
    End Sub

    ' 橫向間隙 3cm, 直向間隙 0, 紙張間隙留空 (當 0): 紙寬照拼版用的橫向間隙算, 兩模並排也都在紙內
    <Fact>
    Public Sub 手提盒一體成型II間隙不同()
        Using f = 開啟(Of BA007_Frm_一體成型手提盒型二)("手提盒一體成型II糊底型")
            C(f, "txtGap_W").Text = "30"
            C(f, "txtPaper_Gap").Text = ""
            C(f, "txt_SizeRL").Text = "100" : C(f, "txt_SizeDep").Text = "80" : C(f, "txt_SizeHieght").Text = "250"
            C(f, "ButtonNext").PerformClick()
            C(f, "ButtonNext").PerformClick()
            Dim lb = C(f, "ListBox1")
            lb.SelectedIndex = Enumerable.Range(0, lb.Items.Count).First(Function(i)
                                                                             lb.SelectedIndex = i
                                                                             Return C(f, "labModel_W").Text = "2" AndAlso C(f, "labModel_H").Text = "1"
                                                                         End Function)
            Assert.Null(訊息(Sub() C(f, "ButtonNext").PerformClick()))
            Dim 頁寬 = 紙()(0)
            Dim s = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes, 右 = 0.0
            For i = 1 To s.Count
                If s(i).Name Like "Dstr_BoxGroup*" Then 右 = Math.Max(右, s(i).LeftX + s(i).SizeWidth)
            Next
            Assert.InRange(右, 2 * 37.5 + 3 - 0.01, 頁寬 + 0.01)
        End Using
    End Sub

    ' 寬 = 2(長+寬) + 糊邊 2; 高 = 底片 2/3 寬 + 高 + 斜蓋 √((寬/2)²+(寬/2)²) + 插舌 2
    <Fact>
    Public Sub 斜蓋盒糊底型()
        Using f = 開啟(Of BA009_Frm_斜蓋盒)("斜蓋盒糊底型")
            Assert.Null(繪製(f, "120", "86", "98"))
            外框(2 * (12 + 8.6) + 2, 5.72 + 9.8 + Math.Sqrt(4.3 ^ 2 + 4.3 ^ 2) + 2)
        End Using
    End Sub

    ' 1mm 紙: B_Size 0.1. 長 0.1 的直線段: 兩耳旁各一, 上蓋摺線兩端的缺口各一 (UP_lid1 讀共用的 B_Size)
    <Fact>
    Public Sub 斜蓋盒上蓋缺口為紙厚()
        B_Size = 0
        Using f = 開啟(Of BA009_Frm_斜蓋盒)("斜蓋盒插底型")
            C(f, "RadioButton1").Checked = True
            Assert.Null(繪製(f, "120", "86", "98"))
            Dim k = 原模()("Dstr_BoxTM_Line").Curve.SubPaths, n = 0
            For i = 1 To k.Count
                Dim p = k(i).Nodes
                For j = 2 To p.Count
                    Dim dx = Math.Abs(p(j).PositionX - p(j - 1).PositionX), dy = Math.Abs(p(j).PositionY - p(j - 1).PositionY)
                    If Math.Min(dx, dy) < 0.001 AndAlso Math.Abs(dx + dy - 0.1) < 0.001 Then n += 1
                Next
            Next
            Assert.Equal(4, n)
        End Using
    End Sub
End Class

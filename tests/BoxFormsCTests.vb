' 盒型 (BA010-BA015): 經由開始畫面的方式開啟, 輸入尺寸 (mm), 下一步兩次, 繪製稿件, 再量 CorelDRAW 替身畫出的刀線外框 (公分)
Public Class BoxFormsCTests
    Shared Function 繪製(f As DrawMakerFrmBas1, ParamArray 值() As String) As Object
        For i = 0 To 值.Length - 1 Step 2
            C(f, 值(i)).Text = 值(i + 1)
        Next
        C(f, "ButtonNext").PerformClick()
        C(f, "ButtonNext").PerformClick()
        C(f, "ButtonNext").PerformClick()
        Return Draw.ActivePage.Layers(My.Resources.尺寸台紙)
    End Function

    ' 原稿 (拼版時可能轉 90 度) 刀線的短邊與長邊
    Shared Sub 外框(ly As Object, 短 As Double, 長 As Double)
        Dim s = ly.Shapes("Dstr_BoxGroup").Shapes("Dstr_BoxTM_Line")
        Assert.Equal(短, Math.Min(s.SizeWidth, s.SizeHeight), 2)
        Assert.Equal(長, Math.Max(s.SizeWidth, s.SizeHeight), 2)
    End Sub

    <Fact>
    Public Sub 袖套()
        Using f = 開啟(Of BA010_Frm_袖套)("袖套")
            ' 長 15 寬 8 高 4: 寬高寬高四面加 1.5 糊邊, 高為長
            外框(繪製(f, "txt_SizeRL", "150", "txt_SizeDep", "80", "txt_SizeHieght", "40"), 15, 2 * (8 + 4) + 1.5)
        End Using
    End Sub

    ' 印量比整數張多一份: 每張 21 模以上時多出的不到 0.05 張, 也要多印一張
    <Fact>
    Public Sub 袖套張數有餘數就進位()
        Using f = 開啟(Of BA010_Frm_袖套)("袖套")
            繪製(f, "txt_SizeRL", "50", "txt_SizeDep", "30", "txt_SizeHieght", "20")
            Dim lb = C(f, "ListBox1")
            Dim k = Enumerable.Range(0, lb.Items.Count).First(Function(i) Val(lb.Items(i).Split(" "c)(3)) >= 21)
            Dim n = Val(lb.Items(k).Split(" "c)(3))
            C(f, "txtAppraiseNumber").Text = CStr(n * 100 + 1)
            lb.SelectedIndex = -1
            lb.SelectedIndex = k
            Assert.Equal({"0", "101"}, {C(f, "labLin").Text, C(f, "LabPaper").Text})
        End Using
    End Sub

    <Fact>
    Public Sub 裝瓶盒()
        Using f = 開啟(Of BA011_Frm_裝瓶盒)("裝瓶盒")
            ' 長 5 寬 5 高 12, 插舌深 1, 預設 2mm 紙厚 (B_Size 0.15): 四面加 1.5 糊邊; 高加兩端內襯 (插舌 + 寬 - 紙厚 + 插舌)
            外框(繪製(f, "txt_SizeRL", "50", "txt_SizeDep", "50", "txt_SizeHieght", "120", "Txt_SizeInHeight", "10"), 2 * (5 + 5) + 1.5, 12 + 2 * (1 + 5 - 0.15 + 1))
        End Using
    End Sub

    <Fact>
    Public Sub 立體摺邊盒()
        Using f = 開啟(Of BA012_Frm_立體摺邊盒)("立體摺邊盒")
            ' 長 20 寬 14 高 5 摺邊 1, 預設 2mm 紙厚 (0.2): 寬向為 (1.5 斜角 + 高 - 2 紙厚 + 摺邊 + 高 - 紙厚) * 2 + 長
            Dim ly = 繪製(f, "txt_SizeRL", "200", "txt_SizeDep", "140", "txt_SizeHieght", "50", "txt_Size2Side", "10")
            Dim s = ly.Shapes("Dstr_BoxGroup").Shapes("Dstr_BoxTM_Line")
            Assert.Equal((1.5 + 4.6 + 1 + 4.8) * 2 + 20, Math.Min(s.SizeWidth, s.SizeHeight), 2)
        End Using
    End Sub

    ' 咬口以印刷機的單位 (寸) 設定: 稿件上緣到紙邊要留下整個咬口
    <Fact>
    Public Sub 立體摺邊盒留咬口()
        Using f = 開啟(Of BA012_Frm_立體摺邊盒)("立體摺邊盒")
            Dim ly = 繪製(f)
            Dim svg = IO.File.ReadAllText(IO.Path.Combine(輸出資料夾, Draw.ActiveDocument.Name & ".svg"))
            Dim 頁高 = Val(Text.RegularExpressions.Regex.Match(svg, "<rect y='-([\d.]+)'").Groups(1).Value)
            Assert.Equal(My.Resources.寸, C(f, "labPrintUnit2").Text)
            Assert.True(頁高 - ly.Shapes.All.TopY >= Val(C(f, "txtGrip_Size").Text) * 10 / 3.3)
        End Using
    End Sub

    <Fact>
    Public Sub 開窗蓋盒()
        Using f = 開啟(Of BA013_Frm_開窗蓋盒)("開窗蓋盒")
            ' 長 13 寬 5 高 20, 預設 2mm 紙厚 (B_Size 0.15), 糊邊 1.5:
            ' 橫向 舌扣 + 半蓋 + 長 + 寬 + (長 - B) + (寬 - B) + (長 - 2B) + 糊邊; 直向 高 + 兩端上蓋 (寬 - B + 糊邊)
            Dim B = 0.15, H2 = 5 / 2 - B
            外框(繪製(f, "txt_SizeRL", "130", "txt_SizeDep", "50", "txt_SizeHieght", "200"), 20 + 2 * (5 - B + 1.5), H2 / 2 + H2 + 13 + 5 + (13 - B) + (5 - B) + (13 - 2 * B) + 1.5)
        End Using
    End Sub

    <Fact>
    Public Sub 吊掛盒雙蓋型()
        Using f = 開啟(Of BA014_Frm_吊掛盒)("吊掛盒雙蓋型")
            ' 長 10 寬 5 高 15, 預設 2mm 紙厚 (YC 0.2), 糊邊 1.5: 四面加糊邊; 高加吊卡 (2 寬 + 1) 與底蓋 (寬 - YC + 糊邊)
            外框(繪製(f, "txt_SizeRL", "100", "txt_SizeDep", "50", "txt_SizeHieght", "150"), 2 * (10 + 5) + 1.5, 15 + (2 * 5 + 1) + (5 - 0.2 + 1.5))
        End Using
    End Sub

    ' 開始畫面的項目決定底型: 插底型畫插底, 不畫底蓋, 比雙蓋型短
    <Fact>
    Public Sub 吊掛盒插底型()
        Using f = 開啟(Of BA014_Frm_吊掛盒)("吊掛盒插底型")
            Assert.True(C(f, "RadioButton7").Checked)
            Dim s = 繪製(f, "txt_SizeRL", "100", "txt_SizeDep", "50", "txt_SizeHieght", "150").Shapes("Dstr_BoxGroup").Shapes("Dstr_BoxTM_Line")
            Assert.True(Math.Max(s.SizeWidth, s.SizeHeight) < 15 + (2 * 5 + 1) + (5 - 0.2 + 1.5) - 0.5)
        End Using
    End Sub

    ' 雙蓋型加舌扣: 舌片 (寬 35) 的根部與中間各有一條壓線
    <Fact>
    Public Sub 吊掛盒舌扣壓線()
        Using f = 開啟(Of BA014_Frm_吊掛盒)("吊掛盒雙蓋型")
            C(f, "TongBuckChkBox").Checked = True
            Dim k = 繪製(f, "TxtTonWd", "15", "TxtTonHd", "35").Shapes("Dstr_BoxGroup").Shapes("Dstr_Boxk_Line").Curve.SubPaths
            Dim n = 0
            For i = 1 To k.Count
                Dim a = k(i).Nodes(1), b = k(i).Nodes(k(i).Nodes.Count)
                If Math.Abs(Math.Abs(a.PositionX - b.PositionX) + Math.Abs(a.PositionY - b.PositionY) - 3.5) < 0.01 Then n += 1
            Next
            Assert.Equal(2, n)
        End Using
    End Sub

    <Fact>
    Public Sub 上掀式黏貼盒()
        Using f = 開啟(Of BA015_Frm_上掀式黏貼盒1)("上掀式黏貼盒")
            ' 長 18 寬 12 高 4 邊 2.5: 橫向 (高 + 寬) * 2 + 2 糊邊, 直向 (高 + 邊) * 2 + 長
            外框(繪製(f, "txt_SizeRL", "180", "txt_SizeDep", "120", "txt_SizeHieght", "40", "txt_Size2Side", "25"), (4 + 2.5) * 2 + 18, (4 + 12) * 2 + 2)
        End Using
    End Sub

    ' 2 列 2 直, 橫向間隙 3cm, 直向間隙 0, 紙張間隙與咬口 0: 各模合起來剛好是紙寬, 紙高少底摺紙邊 0.5 (長 30 寬 5 的一模直放, 轉向拼版)
    <Theory, InlineData("180", "120", "40", "25"), InlineData("300", "50", "30", "20")>
    Public Sub 上掀式黏貼盒間隙不同(長 As String, 寬 As String, 高 As String, 邊 As String)
        Using f = 開啟(Of BA015_Frm_上掀式黏貼盒1)("上掀式黏貼盒")
            C(f, "txt_SizeRL").Text = 長 : C(f, "txt_SizeDep").Text = 寬 : C(f, "txt_SizeHieght").Text = 高 : C(f, "txt_Size2Side").Text = 邊
            排滿紙(間隙拼版(f, "30", "0", "2x2"), 0.5)
        End Using
    End Sub

    ' 轉向拼版: 每一模只有一份 (原稿不再多複製一份疊在自己上面)
    <Fact>
    Public Sub 上掀式黏貼盒轉向拼版()
        Using f = 開啟(Of BA015_Frm_上掀式黏貼盒1)("上掀式黏貼盒")
            Dim ly = 繪製(f)
            Dim n = 0
            For i = 1 To ly.Shapes.Count
                If ly.Shapes(i).Name Like "Dstr_BoxGroup*" Then n += 1
            Next
            Assert.Equal("1", C(f, "labModel_W").Text)
            Assert.Equal(Val(C(f, "labModel_H").Text), n)
        End Using
    End Sub
End Class

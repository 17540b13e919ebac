' 手提袋: 開始畫面開啟手提袋frm (不設 SoftTitle), 輸入尺寸, 分析, 開始繪製; 由 CorelDRAW 替身讀回刀模外框.
Public Class BagFormTests
    <Fact>
    Sub 手提袋刀模外框依長寬高()
        開始()
        Using f As New 手提袋frm
            f.Show()
            C(f, "txt_SizeRL").Text = "200" : C(f, "txt_SizeDep").Text = "80" : C(f, "txt_SizeHieght").Text = "250" : C(f, "txt_Size2Side").Text = "30"
            繪製(f)
            ' 全開機上 1 x 1 最省; 寬: 糊邊 2 + 2 x (長 20 + 寬 8), 高: 反摺 3 + 高 25 + 底摺 6 (公分)
            Assert.Equal({"1", "1"}, {C(f, "labModel_W").Text, C(f, "labModel_H").Text})
            Dim g = Draw.ActiveDocument.ActivePage.Layers("尺寸台紙").Shapes("Dstr_BoxGroup")
            Assert.Equal({58.0, 34.0}, {Math.Round(g.SizeWidth, 3), Math.Round(g.SizeHeight, 3)})
        End Using
    End Sub
End Class

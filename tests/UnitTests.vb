' 單位換算與紙張費用: mod_單位轉換 與 mod_GetDoll 的規則
Public Class UnitTests
    <Fact>
    Public Sub 單位轉換依係數並捨入()
        Assert.Equal(30.303, 台寸轉公分(10, 3), 3)
        Assert.Equal(3.937, 公分轉英吋(10, 3), 3)
        Assert.Equal(8.4, 英吋轉台寸(10, 3), 3)
        Assert.Equal(30, 台寸轉公分(9.9, 0), 3)
    End Sub

    <Fact>
    Public Sub 紙張費用以台寸計算()
        ' 10 x 10 台寸 a sheet weighs 320.51 / 500 kg; a sheet in 公分 is first converted
        Assert.Equal(320.512820512821 / 500 * 1000, 取得紙張費用(10, 10, "寸", 1000), 6)
        Assert.Equal(取得紙張費用(3.3, 3.3, "寸", 1), 取得紙張費用(10, 10, "公分", 1), 4)
    End Sub

    ' 開始畫面依清單文字分派, 盒型表單以單位文字換算 (預設 UnitSet 為寸): 資源字串要和這些文字相同; 圖片資源載得到
    <Fact>
    Public Sub 資源字串與清單和單位相同()
        開始()
        Assert.Contains(My.Resources.袖套, StartTests.開始畫面.ListBox1.Items.Cast(Of String))
        Using f = 開啟(Of BA010_Frm_袖套)(My.Resources.袖套)
            Assert.Equal({My.Resources.公分, My.Resources.吋, My.Resources.寸}, CType(C(f, "comPaperUnit"), Windows.Forms.ComboBox).Items.Cast(Of String))
            Assert.Equal(My.Resources.寸, C(f, "comPaperUnit").Text)
            Assert.NotNull(CType(C(f, "PictureBox1"), Windows.Forms.PictureBox).Image)
        End Using
    End Sub
End Class

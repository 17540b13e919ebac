' 盒型: 每個表單經由開始畫面的方式開啟, 輸入尺寸, 下一步兩次, 繪製稿件, 再讀 CorelDRAW 替身畫出的結果
Public Class BoxFormsTests
    Shared Function 繪製(f As DrawMakerFrmBas1) As Object
        C(f, "ButtonNext").PerformClick()
        C(f, "ButtonNext").PerformClick()
        C(f, "ButtonNext").PerformClick()
        Return Draw.ActiveDocument
    End Function

    <Fact>
    Public Sub 袖套()
        Using f = 開啟(Of BA010_Frm_袖套)("袖套")
            Dim d = 繪製(f)
            Assert.True(IO.File.Exists(IO.Path.Combine(輸出資料夾, d.Name & ".svg")))
        End Using
    End Sub
End Class

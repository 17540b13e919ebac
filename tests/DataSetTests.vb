' DrawMakerDataSet 與其 TableAdapter：以建置產生的 DrawMaker.db 的暫存複本測試。
Imports System.IO
Imports DrawMarker.DrawMakerDataSetTableAdapters
Imports Xunit

Namespace DrawMarker.Tests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own database copy, deleted
    ''' again by Dispose.
    ''' </summary>
    Public Class DataSetTests
        Inherits 資料庫複本

        <Fact>
        Public Sub 填入印刷機與印工()
            Dim ds As New DrawMakerDataSet
            ' Fill returns the number of rows loaded, so a positive count shows the copied
            ' database already holds data.
            Assert.True(New 印刷機TableAdapter().Fill(ds.印刷機) > 0)
            Assert.True(New 印工TableAdapter().Fill(ds.印工) > 0)
            Assert.Same(ds.印刷機, ds.Tables("印刷機"))
            For Each r As DataRow In ds.印刷機.Rows
                Assert.Contains(CStr(r("單位")), New String() {"寸", "吋", "公分"})
            Next
            '級距須由 1000 張以下起連續不斷，否則印工會被算成 0
            Dim 下一級 As Double = 0
            ' An empty filter with the sort 起印數 returns every tier by start count. With tiers
            ' 0–999 and 1000–2999, the next expected start goes 0, then 1000, then 3000.
            For Each r As DataRow In ds.印工.Select("", "起印數")
                Assert.Equal(下一級, r("起印數"))
                下一級 = CDbl(r("止印數")) + 1
            Next
        End Sub

        <Fact>
        Public Sub 取得印數級距單價()
            Dim a As New 印工TableAdapter
            ' 1030 and 2999 fall in the same tier and 3000 opens the next one. A count of -1
            ' matches no tier, so the nullable result is empty.
            Assert.Equal(350D, a.GetPrintNumberDoll(1030, 1030))
            Assert.Equal(350D, a.GetPrintNumberDoll(2999, 2999))
            Assert.Equal(300D, a.GetPrintNumberDoll(3000, 3000))
            Assert.False(a.GetPrintNumberDoll(-1, -1).HasValue)
        End Sub

        <Fact>
        Public Sub 更新印刷機後重新讀回()
            Dim a As New 印刷機TableAdapter, ds As New DrawMakerDataSet
            a.Fill(ds.印刷機)
            ' Rows.Find looks up the primary key, which is the machine name here. One changed row
            ' plus one added row makes Update report 2.
            ds.印刷機.Rows.Find("對開機")("最大寬") = 25.5
            ds.印刷機.Rows.Add("新機", "公分", 60, 40, 20, 15, 1.2)
            Assert.Equal(2, a.Update(ds.印刷機))
            ' A new dataset forces the values to be read back from the database, not from the rows
            ' edited above.
            Dim ds2 As New DrawMakerDataSet
            a.Fill(ds2.印刷機)
            Assert.Equal(25.5, ds2.印刷機.Rows.Find("對開機")("最大寬"))
            Assert.Equal("公分", ds2.印刷機.Rows.Find("新機")("單位"))
        End Sub
    End Class
End Namespace

Imports System.IO
Imports System.Windows.Forms

' 工具: 單位換算, 開數模數計算, 印刷機台設定, 經由表單本身; 資料庫用 DrawMaker.db 的暫存複本
Public Class ToolFormsTests
    Inherits 資料庫複本

    <Fact>
    Public Sub 單位換算()
        Using f = 開啟(Of 單位換算frm)(My.Resources.單位換算)
            C(f, "txtValue").Text = "10"
            C(f, "comFromUnit").Text = "寸"
            C(f, "comToUnit").Text = "公分"
            Assert.Null(訊息(Sub() C(f, "Button1").PerformClick()))
            ' Traced: 10 寸 × 3.0303 = 30.303 cm.
            Assert.Equal("30.303", C(f, "labResult").Text)
            ' 非數字: 訊息, 結果不變
            C(f, "txtValue").Text = "abc"
            Assert.Equal("請輸入數字", 訊息(Sub() C(f, "Button1").PerformClick()))
            ' Non-numeric input leaves the previous result on screen.
            Assert.Equal("30.303", C(f, "labResult").Text)
        End Using
    End Sub

    <Fact>
    Public Sub 開數模數計算()
        Using f = 開啟(Of 開數模數換算機FRM)(My.Resources.開數模數計算)
            ' 四開機: 52 x 37 公分, 咬口 1: 100 x 120 mm 橫 5 直 (37 - 1) / 12 = 3
            C(f, "combPrintName").Text = "四開機"
            C(f, "txt_SizeW").Text = "100"
            C(f, "txt_SizeH").Text = "120"
            Assert.Null(訊息(Sub() C(f, "Button1").PerformClick()))
            Assert.Equal({"5", "3", "15"}, {C(f, "labModel_W").Text, C(f, "labModel_H").Text, C(f, "labTotal").Text})
            ' 全開機以寸計, 先換成公分: 33.6 寸 = 101.818, (23.7 - 0.35) 寸 = 70.757
            C(f, "combPrintName").Text = "全開機"
            C(f, "Button1").PerformClick()
            ' Traced: floor(101.818 / 10) = 10 across and floor(70.757 / 12) = 5 down, 10 × 5 =
            ' 50.
            Assert.Equal("50", C(f, "labTotal").Text)
            C(f, "txt_SizeH").Text = ""
            Assert.Equal("請輸入成品尺寸", 訊息(Sub() C(f, "Button1").PerformClick()))
            C(f, "txt_SizeH").Text = "800"
            ' A height of 800 mm is 80 cm, which exceeds the 70.757 cm usable length of the
            ' selected machine.
            Assert.Equal("無符合印刷機可印尺寸", 訊息(Sub() C(f, "Button1").PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub 印刷機台設定儲存後盒型表單讀到()
        Using f = 開啟(Of S001_Frm印刷機台設定)("印刷機台設定")
            ' Button4 must leave a new, editable row current in the grid's binding source.
            C(f, "Button4").PerformClick()
            Dim r = C(f, "DataGridView1").DataSource.Current
            r("機器名稱") = "測試機" : r("單位") = "公分"
            For Each n In {"最大寬", "最大長", "最小寬", "最小長", "咬口尺寸"} : r(n) = 10 : Next
            ' Button1 saves the row to the temporary database copy. It must do so without any
            ' message.
            Assert.Null(訊息(Sub() C(f, "Button1").PerformClick()))
        End Using
        ' A newly opened calculator reloads the machine list from the database, so the saved
        ' machine appears.
        Using b = 開啟(Of 開數模數換算機FRM)(My.Resources.開數模數計算)
            Assert.True(C(b, "combPrintName").FindStringExact("測試機") >= 0)
        End Using
        Using f = 開啟(Of S001_Frm印刷機台設定)("印刷機台設定")
            Dim g As DataGridView = C(f, "DataGridView1")
            ' Find returns the row's index, and setting Position selects that row before Button3
            ' removes it.
            g.DataSource.Position = g.DataSource.Find("機器名稱", "測試機")
            C(f, "Button3").PerformClick()
            Assert.Null(訊息(Sub() C(f, "Button1").PerformClick()))
        End Using
        Using b = 開啟(Of 開數模數換算機FRM)(My.Resources.開數模數計算)
            Assert.Equal(-1, C(b, "combPrintName").FindStringExact("測試機"))
        End Using
    End Sub
End Class

Imports System.IO
Imports System.Windows.Forms

' 手提袋: 開始畫面的「手提袋」項目開啟手提袋frm, 輸入尺寸, 分析, 開始繪製; 由 CorelDRAW 替身讀回刀模外框。
' 開始畫面未載入, 故不做試用檢查: 它的 Load 所設的值由測試給 (SoftFunction 1 試用版, 預設的 CorelDraw 12),
' AgreeFlag 為已按過「我接受」; 結束時還原。
Public Class BagFormTests
    <Fact>
    Public Sub 手提袋刀模外框依長寬高()
        Dim 資料夾 = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim 原 As Object() = {mod_DrawStar1.SoftFunction, AgreeFlag, CorelVer}
        Directory.CreateDirectory(資料夾)
        Environment.SetEnvironmentVariable("CORELDRAW_STANDIN_OUT", 資料夾)
        mod_DrawStar1.SoftFunction = 1
        AgreeFlag = True
        CorelVer = "CorelDraw.Application.12"
        Try
            Dim s As New StarUp_frm
            s.TabControl1.SelectedTab = s.TabControl1.TabPages.Cast(Of TabPage).First(Function(p) p.Text = "手提袋")
            s.ListBox4.SelectedIndex = 0
            s.執行()

            Dim f = CType(Application.OpenForms("手提袋frm"), 手提袋frm)
            f.txt_SizeRL.Text = "200"      '長
            f.txt_SizeDep.Text = "80"      '寬
            f.txt_SizeHieght.Text = "250"  '高
            f.txt_Size2Side.Text = "30"    '反摺
            f.ButtonNext.PerformClick()
            f.ButtonNext.PerformClick()    '分析: 全開機上 1 x 1 最省
            Assert.Equal({"1", "1"}, {f.labModel_W.Text, f.labModel_H.Text})
            f.ButtonNext.PerformClick()    '開始繪製

            ' 寬: 糊邊 2 + 2 x (長 20 + 寬 8); 高: 反摺 3 + 高 25 + 底摺 6 (公分)
            Dim d = CorelDRAW.StandIn.Application.ActiveDocument
            Dim g = d.ActivePage.Layers("尺寸台紙").Shapes("Dstr_BoxGroup")
            Assert.Equal({58.0, 34.0}, {Math.Round(g.SizeWidth, 3), Math.Round(g.SizeHeight, 3)})
            Assert.True(File.Exists(Path.Combine(資料夾, d.Name & ".svg")))
        Finally
            mod_DrawStar1.SoftFunction = 原(0) : AgreeFlag = 原(1) : CorelVer = 原(2)
            Environment.SetEnvironmentVariable("CORELDRAW_STANDIN_OUT", Nothing)
            Directory.Delete(資料夾, True)
        End Try
    End Sub
End Class

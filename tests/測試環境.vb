Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' 測試共用. 測試指令把 HOME 指向新的暫存資料夾 (Mono 的登錄檔在 ~/.mono/registry), 所以每次測試都像新使用者:
' 程式像平常一樣由開始畫面起動 (它的 Load 讀設定並跑試用檢查, 體驗版), 工作資料夾是暫存的; 再像開始畫面一樣開啟表單.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module 測試環境
    ''' <summary>
    ''' Set once per test process. Every later test reuses the same folder and skips the start-up.
    ''' </summary>
    Public 輸出資料夾 As String

    Public Sub 開始()
        ' Main and the folder setup run only the first time, because the field stays set
        ' afterwards.
        If 輸出資料夾 IsNot Nothing Then Return
        輸出資料夾 = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(輸出資料夾)
        Environment.CurrentDirectory = 輸出資料夾
        ' The drawing host writes its SVG output to this folder, where 紙 reads it.
        Environment.SetEnvironmentVariable("CORELDRAW_STANDIN_OUT", 輸出資料夾)
        Main()
    End Sub

    ' 開始畫面先設 SoftTitle 為項目文字, 再 Show 表單
    Public Function 開啟(Of T As {Form, New})(ByVal 項目 As String) As T
        開始()
        SoftTitle = 項目
        Dim f As New T
        f.Show()
        ' DoEvents lets Load and queued messages finish before the test touches the controls.
        Application.DoEvents()
        Return f
    End Function

    ' 盒型精靈: 下一步, 下一步 (分析), 繪製稿件
    Public Sub 繪製(ByVal f As Form)
        For i = 1 To 3
            C(f, "ButtonNext").PerformClick()
        Next
    End Sub

    ' 紙張的寬與高 (公分): CorelDRAW 替身寫出的 SVG 的頁框
    Public Function 紙() As Double()
        ' Takes the first page rect. Its y is minus the page height, so group 1 is the height and
        ' group 2 the width.
        Dim m = Text.RegularExpressions.Regex.Match(File.ReadAllText(Path.Combine(輸出資料夾, Draw.ActiveDocument.Name & ".svg")), "<rect y='-([\d.]+)' width='([\d.]+)'")
        ' Returns the width first and then the height, both in cm.
        Return {Val(m.Groups(2).Value), Val(m.Groups(1).Value)}
    End Function

    ' 印刷設定頁填入橫向與直向間隙 (mm), 紙張間隙與咬口清為 0 (咬口在下一步帶入機台之後才改), 分析後點選 "橫x直" 的排版, 繪製稿件
    Public Function 間隙拼版(ByVal f As Form, ByVal 橫 As String, ByVal 直 As String, ByVal 模 As String) As Object
        ' The first click reaches the print settings page. The second runs the analysis that fills
        ' ListBox1.
        C(f, "ButtonNext").PerformClick()
        C(f, "txtGap_W").Text = 橫 : C(f, "txtGap_H").Text = 直 : C(f, "txtPaper_Gap").Text = "0" : C(f, "txtGrip_Size").Text = "0"
        C(f, "ButtonNext").PerformClick()
        Dim lb As ListBox = C(f, "ListBox1")
        ' First selects each item in turn until the labels read the wanted "WxH", leaving the
        ' match selected. If no item matches, First throws.
        lb.SelectedIndex = Enumerable.Range(0, lb.Items.Count).First(Function(i)
                                                                         lb.SelectedIndex = i
                                                                         Return C(f, "labModel_W").Text & "x" & C(f, "labModel_H").Text = 模
                                                                     End Function)
        ' Drawing must finish without any message box.
        Assert.Null(訊息(Sub() C(f, "ButtonNext").PerformClick()))
        Return Draw.ActivePage.Layers(My.Resources.尺寸台紙)
    End Function

    ' 拼版各模 (Dstr_BoxGroup*) 合起來的外框: 左, 下, 右, 上
    Public Function 拼版外框(ByVal ly As Object) As Double()
        ' Starts from inverted extremes so the first mold replaces them. With no matching shape
        ' the extremes are returned unchanged.
        Dim b = {Double.MaxValue, Double.MaxValue, Double.MinValue, Double.MinValue}
        For i = 1 To ly.Shapes.Count
            Dim s = ly.Shapes(i)
            If s.Name Like "Dstr_BoxGroup*" Then b = {Math.Min(b(0), s.LeftX), Math.Min(b(1), s.TopY - s.SizeHeight), Math.Max(b(2), s.LeftX + s.SizeWidth), Math.Max(b(3), s.TopY)}
        Next
        Return b
    End Function

    ' 紙張間隙與咬口 0 時, 各模合起來從紙的左下角起, 剛好是紙寬, 紙高只少下邊留白 (底摺紙邊)
    Public Sub 排滿紙(ByVal ly As Object, ByVal 留白 As Double)
        Dim p = 紙()
        ' Both sides are rounded to 2 decimals. The molds must start at (0, 0) and reach the
        ' sheet's width and its height less the margin.
        Assert.Equal({0, 0, Math.Round(p(0), 2), Math.Round(p(1) - 留白, 2)}, 拼版外框(ly).Select(Function(v) Math.Round(v, 2)))
    End Sub

    Public Function C(ByVal f As Form, ByVal n As String) As Object
        ' Searches nested controls too. A name with no match makes (0) throw.
        Return f.Controls.Find(n, True)(0)
    End Function

    ' MsgBox 是模式對話框: 計時器讀出它的文字 (Mono 的 MessageBoxForm.msgbox_text) 再關掉它
    Public Function 訊息(ByVal 動作 As Action) As String
        Dim s As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each w As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   ' The timer ticks on the UI thread inside the modal loop. It
                                   ' reads Mono's private text field and closes the box. If
                                   ' several boxes appear, the last text read is kept.
                                   If w.Modal Then s = w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w) : w.Close()
                               Next
                           End Sub
        t.Start()
        動作()
        t.Dispose()
        ' The result is Nothing when the action raised no modal dialog.
        Return s
    End Function
End Module

' 會寫入資料庫的測試用建置產生的 DrawMaker.db 的暫存複本: 連線字串的 |DataDirectory| 取自 AppDomain 的 "DataDirectory"
Public Class 資料庫複本
    Implements IDisposable
    ''' <summary>
    ''' Each instance gets its own randomly named temporary folder.
    ''' </summary>
    ReadOnly 資料夾 As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(資料夾)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DrawMaker.db"), Path.Combine(資料夾, "DrawMaker.db"))
        ' Connection strings resolve |DataDirectory| from this AppDomain value, so every adapter
        ' uses the copy.
        AppDomain.CurrentDomain.SetData("DataDirectory", 資料夾)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The setting is cleared before the folder is deleted, so no later code resolves to a
        ' removed path.
        AppDomain.CurrentDomain.SetData("DataDirectory", Nothing)
        Directory.Delete(資料夾, True)
    End Sub
End Class

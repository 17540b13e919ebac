Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32

' 開始畫面: 試用檢查 (第一次與第二次啟動), 使用許可的接受在下次啟動讀回, 序號不通過不留下.
' HOME 是這次測試的暫存資料夾: 刪掉登錄機碼與工作資料夾的試用檔, 就像新使用者第一次啟動.
Public Class StartTests
    ' 預設執行個體 (My.Forms.StarUp_frm), 程式裡的 StarUp_frm.Button1 等都指向它
    Shared ReadOnly Property 開始畫面 As StarUp_frm
        Get
            ' My.MyProject is not public, so reflection reaches My.Forms. Its StarUp_frm property
            ' gives the default instance and makes a new one when the old one was disposed.
            Return CObj(GetType(StarUp_frm).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)).StarUp_frm
        End Get
    End Property

    ' 新的行程: 沒有開始畫面, AgreeFlag 為 False
    Shared Function 啟動() As StarUp_frm
        開始()
        ' Disposing the form makes the next access build a fresh form, so Show reruns Load and its
        ' trial check as a new launch would.
        If Not 開始畫面.IsDisposed Then 開始畫面.Dispose()
        AgreeFlag = False
        ' Show runs Load. The launch must finish without any message box.
        Assert.Null(訊息(Sub() 開始畫面.Show()))
        Return 開始畫面
    End Function

    Shared Sub 新使用者()
        開始()
        Registry.CurrentUser.DeleteSubKeyTree("Software\DrawMaker", False)
        ' Appending "\" and then collapsing "\\" leaves exactly one separator, whether or not
        ' SystemDirectory already ends with one.
        File.Delete(Replace(Environment.SystemDirectory & "\", "\\", "\") & "CorRec.inf")
    End Sub

    Shared Function 值(ByVal n As String) As Object
        Return Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", n, Nothing)
    End Function

    <Fact>
    Public Sub 第一次與第二次啟動()
        新使用者()
        ' Both the first and the second launch must show the full trial period and the whole
        ' edition.
        For i = 1 To 2
            Dim f = 啟動()
            Assert.Equal("體驗版剩餘15天", f.Text)
            Assert.Equal(SoftFunction.WhoeEdition, mod_DrawStar1.SoftFunction)
            Assert.True(f.Button1.Visible)
        Next
        開始畫面.Dispose()
    End Sub

    <Fact>
    Public Sub 接受使用許可後下次啟動讀回()
        新使用者()
        Dim f = 啟動()
        ' 第一次執行盒型項目前先出現使用許可文件: 勾「我接受」按確定
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' ToArray takes a snapshot because confirming closes the form and
                               ' changes OpenForms during the loop.
                               For Each w In Application.OpenForms.OfType(Of 授權使用frm).ToArray()
                                   C(w, "CheckBox2").Checked = True
                                   C(w, "Button1").PerformClick()
                               Next
                           End Sub
        t.Start()
        f.Button1.PerformClick()
        t.Dispose()
        Assert.Equal("True", 值("AgreeFlag"))
        ' Exactly one 雙蓋盒 form must have opened. Closing it must bring the start screen back.
        Application.OpenForms.OfType(Of BA001_Frm_雙蓋盒).Single().Close()
        Assert.True(f.Visible)
        啟動()
        Assert.True(AgreeFlag)
        開始畫面.Dispose()
    End Sub

    <Fact>
    Public Sub 序號不通過不留下()
        Dim f = 啟動()
        ' The last tab with the 註冊資訊 item makes Button1 open the registration form.
        f.TabControl1.SelectedIndex = f.TabControl1.TabPages.Count - 1
        f.ListBox10.Text = "註冊資訊"
        f.Button1.PerformClick()
        Dim r = Application.OpenForms.OfType(Of 註冊frm).Single()
        C(r, "TextBox1").Text = "ABC-4-QWERTYUIOP12"
        Assert.Equal("序號錯誤", 訊息(Sub() C(r, "Button1").PerformClick()))
        ' A rejected serial must leave no SNValue in the registry.
        Assert.Null(值("SNValue"))
        C(r, "Button2").PerformClick()
        Assert.True(f.Visible And f.Button1.Visible)
        ' After a relaunch the main button is still shown, so the failed serial changed nothing.
        Assert.True(啟動().Button1.Visible)
        開始畫面.Dispose()
    End Sub
End Class

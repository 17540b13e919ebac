Namespace DrawMarker
''' <summary>
''' 輸入序號：寫入登錄檔 SNValue 後重新執行 CheckSernumber。序號不通過時收回，回復原來的值，
''' 否則以後每次啟動都會停在序號檢查。
''' </summary>
Public Class 註冊frm
    ' 開啟時 StarUp_frm 還看得見，這時記下 Button1 是否顯示 (序號不通過時 CheckSernumber 會把它藏起來)。
    Dim Button1Visible As Boolean

    Private Sub 註冊frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1Visible = StarUp_frm.Button1.Visible
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Const RegKey As String = "HKEY_CURRENT_USER\Software\DrawMaker"
        Dim Sno As String = Trim(TextBox1.Text)
        ' 格式 TTT-F-密文，F 為版本 2、3、4；不合格式的值會讓 CheckSernumber 結束程式，所以不寫入。
        If Len(Sno) < 7 Or Not Mid(Sno, 5, 1) Like "[234]" Then
            ' Or evaluates both sides, which does no harm here: Mid past the end of a short string
            ' gives an empty string, and that fails the Like test instead of throwing. For
            ' example, "ABC-3-X" passes and "ABC-5-X" is rejected.
            MsgBox("序號錯誤")
            Exit Sub
        End If
        ' The old value is read before it is overwritten, with Nothing as the default, so the
        ' failure branch can tell a missing value from an earlier one and delete it instead of
        ' writing it back.
        Dim OldSno As Object = My.Computer.Registry.GetValue(RegKey, "SNValue", Nothing)
        My.Computer.Registry.SetValue(RegKey, "SNValue", Sno)
        If CheckSernumber() Then
            MsgBox(StarUp_frm.Text)
            Me.Close()
        Else
            If OldSno Is Nothing Then
                ' OpenSubKey with True opens the key for writing, which DeleteValue needs; the
                ' False argument stops DeleteValue from throwing if the value is already gone.
                My.Computer.Registry.CurrentUser.OpenSubKey("Software\DrawMaker", True).DeleteValue("SNValue", False)
            Else
                My.Computer.Registry.SetValue(RegKey, "SNValue", OldSno)
            End If
            StarUp_frm.Button1.Visible = Button1Visible
            MsgBox("序號錯誤")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub 註冊frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        StarUp_frm.Show()
    End Sub
End Class
End Namespace

Namespace DrawMarker
''' <summary>
''' 使用許可文件。StarUp_frm 在第一次執行項目前以 ShowDialog 開啟；資訊 → 使用許可文件 以 Show 開啟 (只供閱讀：
''' CheckBox2 已勾，Button1 與 CheckBox1 隱藏)。按「我接受」並確定時設 AgreeFlag，並寫入登錄檔，下次啟動時 StarUp_frm 讀回。
''' </summary>
Public Class 授權使用frm

    ''' <summary>
    ''' 閱讀用的視窗還開著時，把它關掉，另開一個新的對話方塊。
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        ' WinForms does not allow ShowDialog on a form that is already visible, so an open reading
        ' window is closed and a new instance is shown modally instead.
        If Me.Visible Then
            Me.Close()
            Return New 授權使用frm().ShowDialog()
        End If
        Return MyBase.ShowDialog()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Agreement is saved only when CheckBox2 is ticked; otherwise the form just closes. The
        ' registry value is the string "True".
        If CheckBox2.Checked Then
            AgreeFlag = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "AgreeFlag", "True")
        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The two boxes exclude each other. Unchecking the other box does not enter this branch
        ' again, so the two handlers do not loop.
        If CheckBox1.Checked Then CheckBox2.Checked = False
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then CheckBox1.Checked = False
    End Sub
End Class
End Namespace

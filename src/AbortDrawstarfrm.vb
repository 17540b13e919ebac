Namespace DrawMarker
''' <summary>
''' 啟動畫面 (由應用程式架構顯示，StarUp_frm 載入後自動關閉)，
''' 也是 資訊 → 關於這個程式 的對話方塊 (按「確定」關閉)。
''' </summary>
Public Class AbortDrawstarfrm

    Private Sub AbortDrawstarfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.Text = "Version " & My.Application.Info.Version.ToString
        ' 當啟動畫面時沒有按鈕和標題列，也不讀 StarUp_frm (啟動畫面在另一個執行緒)。
        If Not Me.Modal Then
            Button1.Visible = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End If
    End Sub
End Class
End Namespace

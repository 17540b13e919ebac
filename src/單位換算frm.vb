Namespace DrawMarker
''' <summary>
''' The source unit starts from the saved UnitSet setting and the target unit from 公分.
''' </summary>
Public Class 單位換算frm

    Private Sub 單位換算frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        ' 單位與 顯示紙張尺寸 比對的字串相同
        comFromUnit.Items.AddRange(New Object() {My.Resources.寸, My.Resources.吋, My.Resources.公分})
        comToUnit.Items.AddRange(New Object() {My.Resources.寸, My.Resources.吋, My.Resources.公分})
        comFromUnit.Text = My.Settings.UnitSet
        comToUnit.Text = My.Resources.公分
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val would read text such as "abc" as 0, so input that IsNumeric rejects is stopped here
        ' with a message instead of being converted as zero.
        If Not IsNumeric(txtValue.Text) Then
            MsgBox("請輸入數字")
            Exit Sub
        End If
        ' 換算與捨入 (3 位小數) 同 mod_單位轉換
        顯示紙張尺寸(comFromUnit.Text, comToUnit.Text, Val(txtValue.Text), Val(txtValue.Text), labResult, labResult)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub 單位換算frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Whether this form is closed by Button2 or by the window's close box, StarUp_frm is shown
        ' again.
        StarUp_frm.Show()
    End Sub
End Class
End Namespace

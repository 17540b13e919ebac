Namespace DrawMarker
''' <summary>
''' Lets the user edit the printing machine table in a grid. On load the table adapter fills the
''' dataset, and only then is the grid bound through the binding source. Add and delete act on that
''' binding source, and save sends the dataset back through the same adapter. Rows that are added,
''' edited or removed stay only in the dataset until save. Closing the form by any route shows the
''' startup form again.
''' </summary>
Public Class S001_Frm印刷機台設定

    Private Sub S001_Frm印刷機台設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title image is taken from the startup form, so that form must already have its
        ' picture set.
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        ' 單位只能選這三個, 與盒型表單比對的字串相同
        單位Column.Items.AddRange(New Object() {My.Resources.寸, My.Resources.吋, My.Resources.公分})
        印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)
        ' 填入後才接上, Mono 的 DataGridView 才列出每一台
        DataGridView1.DataSource = 印刷機BindingSource
    End Sub

    '儲存: 盒型表單下次開啟時 Fill 讀到
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The order matters. Validate commits the cell being typed in, and EndEdit commits the
            ' current row. Without these steps, Update would miss the last edit.
            Me.Validate()
            印刷機BindingSource.EndEdit()
            印刷機TableAdapter.Update(Me.DrawMakerDataSet.印刷機)
        Catch ex As Exception
            ' If the save fails, only the message is shown, and the unsaved changes stay in the
            ' dataset.
            MsgBox(ex.Message)
        End Try
    End Sub

    '新增
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        印刷機BindingSource.AddNew()
    End Sub

    '刪除
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' This guard skips the call when the list is empty and there is no current row.
        If 印刷機BindingSource.Current IsNot Nothing Then 印刷機BindingSource.RemoveCurrent()
    End Sub

    ' 非數字的尺寸或空白的欄位
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' The handler replaces the grid's default error dialog with one message, whatever the
        ' column or cause.
        MsgBox(My.Resources.確認印刷機尺寸)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub S001_Frm印刷機台設定_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs for both Button2 and the window's close box.
        StarUp_frm.Show()
    End Sub
End Class
End Namespace

Namespace DrawMarker
Public Class 開數模數換算機FRM

    Private Sub 開數模數換算機FRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)
    End Sub

    ''' <summary>
    ''' 成品以 mm 輸入, 印刷機尺寸以其單位計, 都換成公分. 咬口佔印紙的長 (同 計算A), 橫排 最大寬 / 成品寬,
    ''' 直排 (最大長 - 咬口) / 成品長, 各取整數.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim W, H As Integer
        ' IsNumeric alone accepts 0 and negative sizes, and those would make the divisions below
        ' divide by zero or give negative counts, so the Val checks are needed as well.
        If Not IsNumeric(txt_SizeW.Text) OrElse Not IsNumeric(txt_SizeH.Text) OrElse Val(txt_SizeW.Text) <= 0 OrElse Val(txt_SizeH.Text) <= 0 Then
            MsgBox("請輸入" & My.Resources.成品尺寸)
            Exit Sub
        End If
        If 印刷機BindingSource.Current Is Nothing Then
            MsgBox(My.Resources.確認印刷機尺寸)
            Exit Sub
        End If
        ' The product size is entered in mm, so dividing it by 10 gives cm, and Int rounds down.
        ' For example, a 52 cm sheet width and a 210 mm product width give Int(52 / 21) = 2.
        W = Int(轉公分(TexPrintMaxWd.Text) / (Val(txt_SizeW.Text) / 10))
        H = Int((轉公分(TexPrintMaxHd.Text) - 轉公分(txtGrip_Size.Text)) / (Val(txt_SizeH.Text) / 10))
        ' A grip larger than the sheet length makes H negative; setting it to 0 keeps the counts
        ' from going below zero and makes the warning below appear.
        If H < 0 Then H = 0
        labModel_W.Text = W
        labModel_H.Text = H
        labTotal.Text = W * H
        If W * H = 0 Then MsgBox(My.Resources.無符合印刷機可印尺寸)
    End Sub

    Function 轉公分(ByVal T As String) As Double
        ' Any unit other than the two resource strings, centimetres included, leaves the number as
        ' it is; Val turns text that is not a number into 0.
        Select Case labPrintUnit.Text
            Case My.Resources.吋
                Return 英吋轉公分(Val(T), 3)
            Case My.Resources.寸
                Return 台寸轉公分(Val(T), 3)
        End Select
        Return Val(T)
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub 開數模數換算機FRM_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        StarUp_frm.Show()
    End Sub
End Class
End Namespace

' Settings form that shows the knife and line CMYK colour values and widths held in shared
' variables, and on save parses its inputs back into those variables and into My.Settings. Closing
' the form, directly or through the back button, shows the startup form again, whose title image
' is copied here on load.
Namespace DrawMarker
Public Class 系統設定frm

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        ' Close raises FormClosing, whose handler calls StarUp_frm.Show once more.
        Me.Close()
    End Sub

    Private Sub 系統設定frm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StarUp_frm.Show()
    End Sub

    Private Sub 系統設定frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        Knife_Cbox.Text = KnifeC
        Knife_Mbox.Text = KnifeM
        Knife_Ybox.Text = KnifeY
        Knife_Kbox.Text = KnifeK
        Knife_LineWidth.Text = KnifeWidth
        KLine_Cbox.Text = KlineC
        KLine_Mbox.Text = KlineM
        KLine_Ybox.Text = KlineY
        KLine_Kbox.Text = KlineK
        Line_LineWidth.Text = KlineWidth


    End Sub

    ''' <summary>
    ''' With no Handles clause, no click reaches this through its declaration; it lets the user pick
    ''' a colour through late-bound CorelDRAW and shows each CMYK part and the name.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pColor As Object
        pColor = CreateObject("CorelDRAW.Color")
        pColor.UserAssign
        MsgBox(pColor.CMYKCyan)
        MsgBox(pColor.CMYKMagenta)
        MsgBox(pColor.CMYKYellow)
        MsgBox(pColor.CMYKBlack)
        MsgBox(pColor.Name)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val keeps only a leading number, so "12abc" gives 12 and empty text gives 0.
        KnifeC = Val(Knife_Cbox.Text)
        KnifeM = Val(Knife_Mbox.Text)
        KnifeY = Val(Knife_Ybox.Text)
        KnifeK = Val(Knife_Kbox.Text)
        ' The widths are read from Value rather than parsed from text.
        KnifeWidth = Knife_LineWidth.Value

        My.Settings.Knife_C = KnifeC
        My.Settings.Knife_M = KnifeM
        My.Settings.Knife_Y = KnifeY
        My.Settings.Knife_K = KnifeK
        My.Settings.Knife_LineWidth = KnifeWidth

        KlineC = Val(KLine_Cbox.Text)
        KlineM = Val(KLine_Mbox.Text)
        KlineY = Val(KLine_Ybox.Text)
        KlineK = Val(KLine_Kbox.Text)
        KlineWidth = Line_LineWidth.Value

        My.Settings.KLine_C = KlineC
        My.Settings.KLine_M = KlineM
        My.Settings.KLine_Y = KlineY
        My.Settings.KLine_K = KlineK
        My.Settings.Kline_LineWidth = KlineWidth

    End Sub
End Class
End Namespace

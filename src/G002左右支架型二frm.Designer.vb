Namespace DrawMarker
Partial Public Class G002左右支架型二frm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents combPrintName As System.Windows.Forms.ComboBox
    Friend WithEvents 印刷機BindingSource As System.Windows.Forms.BindingSource

    '把 c 放進 p 的 (x, y)，寬 w，高 h (0 = 預設)，t 為文字
    Private Shared Function 放(ByVal p As Control, ByVal c As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, Optional ByVal h As Integer = 0, Optional ByVal t As String = Nothing) As Control
        c.Location = New Point(x, y)
        c.Width = w
        If h > 0 Then c.Height = h
        If t IsNot Nothing Then c.Text = t
        p.Controls.Add(c)
        Return c
    End Function

    Private Sub InitializeComponent()
        Dim i As Integer
        TitlePictureBox = New PictureBox : TabControl1 = New TabControl
        Button1 = New Button : Button2 = New Button
        TextBox1 = New TextBox : TextBox2 = New TextBox : TextBox3 = New TextBox : TextBox4 = New TextBox
        TextBox5 = New TextBox : TextBox6 = New TextBox : TextBox7 = New TextBox
        RadioButton1 = New RadioButton : RadioButton2 = New RadioButton : RadioButton3 = New RadioButton : RadioButton4 = New RadioButton
        CheckBox9 = New CheckBox
        combPrintName = New ComboBox : comPaperUnit = New ComboBox
        TexPrintMaxWd = New TextBox : TexPrintMaxHd = New TextBox : TexPrintMinWd = New TextBox : TexPrintMinHd = New TextBox
        txtGrip_Size = New TextBox : txtGap_W = New TextBox : txtGap_H = New TextBox : txtPaper_Gap = New TextBox
        txtAppraiseNumber = New TextBox : ListBox1 = New ListBox
        labPrintUnit = New Label : LabSuggestionMessage = New Label : labModel_W = New Label : labModel_H = New Label
        labLin = New Label : labPaper = New Label : LabPaperWd = New Label : LabPaperHd = New Label
        DrawMakerDataSet = New DrawMakerDataSet : 印刷機BindingSource = New BindingSource
        印刷機TableAdapter = New DrawMakerDataSetTableAdapters.印刷機TableAdapter
        印工TableAdapter = New DrawMakerDataSetTableAdapters.印工TableAdapter
        SuspendLayout()

        Dim 頁(2) As TabPage
        For i = 0 To 2
            頁(i) = New TabPage(New String() {"1.盒型尺寸", "2.印刷設定", "3.拼版分析"}(i))
            TabControl1.TabPages.Add(頁(i))
        Next
        Dim 凹槽 As Control = 放(頁(0), New GroupBox, 10, 10, 200, 110, "凹槽尺寸")
        Dim 成品 As Control = 放(頁(0), New GroupBox, 10, 130, 200, 110, "成品尺寸")
        Dim 紙厚 As Control = 放(頁(0), New GroupBox, 220, 10, 150, 130, "紙厚")
        Dim 印刷機 As Control = 放(頁(1), New GroupBox, 10, 10, 330, 145, "印刷機")
        Dim 間隙 As Control = 放(頁(1), New GroupBox, 10, 165, 330, 110, "間隙設定")
        Dim 選項 As Control = 放(頁(1), New GroupBox, 350, 10, 170, 60, "排版選項")
        Dim 建議 As Control = 放(頁(2), New GroupBox, 10, 290, 510, 75, "建議")
        Dim 印量 As Control = 放(頁(2), New GroupBox, 320, 30, 200, 55, "印量")
        Dim 模數 As Control = 放(Me, New GroupBox, 556, 62, 163, 75, "模數")
        Dim 用紙量 As Control = 放(Me, New GroupBox, 556, 143, 163, 55, "用紙量")
        Dim 紙張 As Control = 放(Me, New GroupBox, 556, 204, 163, 80, "紙張尺寸")

        '尺寸 (mm)：凹槽 TextBox1-3，成品 TextBox5-7
        Dim 名 As String() = {"左右", "深度", "高度"}
        Dim 框 As TextBox() = {TextBox1, TextBox2, TextBox3, TextBox5, TextBox6, TextBox7}
        Dim 值 As String() = {"60", "30", "20", "100", "50", "40"}
        For i = 0 To 5
            Dim g As Control = IIf(i < 3, 凹槽, 成品)
            放(g, New Label, 10, 25 + (i Mod 3) * 28, 50, , 名(i Mod 3))
            放(g, 框(i), 65, 22 + (i Mod 3) * 28, 70, , 值(i))
            放(g, New Label, 140, 25 + (i Mod 3) * 28, 30, , "mm")
        Next
        放(紙厚, RadioButton1, 10, 20, 100, , "1mm")
        放(紙厚, RadioButton2, 10, 45, 100, , "2mm")
        放(紙厚, RadioButton3, 10, 70, 100, , "3mm")
        放(紙厚, RadioButton4, 10, 95, 60, , "自訂")
        放(紙厚, TextBox4, 72, 94, 40, , "1")
        放(紙厚, New Label, 115, 97, 30, , "mm")
        RadioButton1.Checked = True
        TextBox4.Enabled = False

        '印刷機 (資料繫結 印刷機 資料表)
        印刷機BindingSource.DataSource = DrawMakerDataSet
        印刷機BindingSource.DataMember = "印刷機"
        combPrintName.DataSource = 印刷機BindingSource
        combPrintName.DisplayMember = "機器名稱"
        combPrintName.ValueMember = "機器名稱"
        放(印刷機, New Label, 10, 25, 70, , "機台名稱")
        放(印刷機, combPrintName, 80, 22, 150)
        放(印刷機, New Label, 10, 55, 70, , "最大尺寸")
        放(印刷機, TexPrintMaxWd, 80, 52, 55)
        放(印刷機, New Label, 140, 55, 15, , "X")
        放(印刷機, TexPrintMaxHd, 158, 52, 55)
        放(印刷機, labPrintUnit, 218, 70, 40)
        放(印刷機, New Label, 10, 85, 70, , "最小尺寸")
        放(印刷機, TexPrintMinWd, 80, 82, 55)
        放(印刷機, New Label, 140, 85, 15, , "X")
        放(印刷機, TexPrintMinHd, 158, 82, 55)
        放(印刷機, New Label, 10, 115, 70, , "咬口尺寸")
        放(印刷機, txtGrip_Size, 80, 112, 55)
        Dim 繫結 As TextBox() = {TexPrintMaxWd, TexPrintMaxHd, TexPrintMinWd, TexPrintMinHd, txtGrip_Size}
        Dim 欄 As String() = {"最大寬", "最大長", "最小寬", "最小長", "咬口尺寸"}
        For i = 0 To 4
            繫結(i).DataBindings.Add("Text", 印刷機BindingSource, 欄(i), True)
            繫結(i).ReadOnly = True
        Next
        labPrintUnit.DataBindings.Add("Text", 印刷機BindingSource, "單位", True)

        '間隙 (mm)
        Dim 間 As TextBox() = {txtGap_W, txtGap_H, txtPaper_Gap}
        Dim 間名 As String() = {"橫向間隙", "直向間隙", "紙張間隙"}
        For i = 0 To 2
            放(間隙, New Label, 10, 25 + i * 28, 70, , 間名(i))
            放(間隙, 間(i), 80, 22 + i * 28, 55, , "0")
            放(間隙, New Label, 140, 25 + i * 28, 30, , "mm")
        Next
        放(選項, CheckBox9, 10, 22, 150, , "糊邊入咬口")

        '拼版分析
        放(頁(2), New Label, 10, 10, 300, , "可印刷的紙張尺寸：")
        放(頁(2), ListBox1, 10, 30, 300, 250)
        放(建議, LabSuggestionMessage, 10, 20, 490, 45, "")
        LabSuggestionMessage.ForeColor = Color.Red
        放(印量, txtAppraiseNumber, 10, 20, 100, , "1000")
        放(印量, New Label, 115, 23, 30, , "張")

        '模數、用紙量、紙張尺寸
        放(模數, New Label, 10, 22, 30, , "橫")
        放(模數, labModel_W, 40, 22, 100, , "0")
        放(模數, New Label, 10, 47, 30, , "直")
        放(模數, labModel_H, 40, 47, 100, , "0")
        放(用紙量, labLin, 10, 25, 40, , "0")
        放(用紙量, New Label, 52, 25, 20, , "令")
        放(用紙量, labPaper, 75, 25, 45, , "0")
        放(用紙量, New Label, 122, 25, 20, , "張")
        放(紙張, New Label, 10, 22, 40, , "單位")
        放(紙張, comPaperUnit, 50, 19, 100)
        comPaperUnit.Items.AddRange(New Object() {My.Resources.公分, My.Resources.吋, My.Resources.寸})
        放(紙張, LabPaperWd, 10, 52, 60, , "0")
        放(紙張, New Label, 72, 52, 15, , "X")
        放(紙張, LabPaperHd, 90, 52, 60, , "0")

        放(Me, TitlePictureBox, 0, 0, 727, 56)
        TitlePictureBox.BackColor = Color.White
        放(Me, TabControl1, 8, 62, 540, 402)
        放(Me, Button1, 556, 380, 163, 36, "下一步")
        放(Me, Button2, 556, 424, 163, 36, "離開")
        ClientSize = New Size(727, 472)
        FormBorderStyle = FormBorderStyle.Fixed3D
        MaximizeBox = False
        Text = "左右支架型二"
        ResumeLayout(False)
    End Sub
End Class
End Namespace

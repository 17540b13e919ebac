Namespace DrawMarker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B016天地蓋盒frm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TitlePictureBox = New System.Windows.Forms.PictureBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.combPrintName = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TexPrintMaxWd = New System.Windows.Forms.TextBox
        Me.TexPrintMaxHd = New System.Windows.Forms.TextBox
        Me.labPrintUnit = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TexPrintMinWd = New System.Windows.Forms.TextBox
        Me.TexPrintMinHd = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtGrip_Size = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtPaper_Gap = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtGap_W = New System.Windows.Forms.TextBox
        Me.txtGap_H = New System.Windows.Forms.TextBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtAppraiseNumber = New System.Windows.Forms.TextBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.LabSuggestionMessage = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.labModel_W = New System.Windows.Forms.Label
        Me.labModel_H = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.labLin = New System.Windows.Forms.Label
        Me.labPaper = New System.Windows.Forms.Label
        Me.comPaperUnit = New System.Windows.Forms.ComboBox
        Me.LabPaperWd = New System.Windows.Forms.Label
        Me.LabPaperHd = New System.Windows.Forms.Label
        Me.DrawMakerDataSet = New DrawMarker.DrawMakerDataSet
        Me.印刷機BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.印刷機TableAdapter = New DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
        Me.印工BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.印工TableAdapter = New DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.印工BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitlePictureBox
        '
        Me.TitlePictureBox.BackColor = System.Drawing.Color.White
        Me.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TitlePictureBox.Location = New System.Drawing.Point(8, 8)
        Me.TitlePictureBox.Name = "TitlePictureBox"
        Me.TitlePictureBox.Size = New System.Drawing.Size(584, 56)
        Me.TitlePictureBox.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(584, 290)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "盒型尺寸"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton5)
        Me.GroupBox10.Controls.Add(Me.RadioButton6)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(160, 110)
        Me.GroupBox10.Text = "繪製"
        '
        'RadioButton5
        '
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(130, 22)
        Me.RadioButton5.Text = "上蓋"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(12, 56)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(130, 22)
        Me.RadioButton6.Text = "底盒"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(176, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 110)
        Me.GroupBox1.Text = "上蓋尺寸 (mm)"
        '
        'Label1, Label13, Label14, TextBox1-3
        '
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "長"
        Me.TextBox1.Location = New System.Drawing.Point(80, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(90, 22)
        Me.TextBox1.Text = "202"
        Me.Label13.Location = New System.Drawing.Point(12, 52)
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.Text = "寬"
        Me.TextBox2.Location = New System.Drawing.Point(80, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(90, 22)
        Me.TextBox2.Text = "152"
        Me.Label14.Location = New System.Drawing.Point(12, 80)
        Me.Label14.Size = New System.Drawing.Size(60, 20)
        Me.Label14.Text = "高"
        Me.TextBox3.Location = New System.Drawing.Point(80, 78)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(90, 22)
        Me.TextBox3.Text = "30"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.TextBox4)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.TextBox5)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(374, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(190, 110)
        Me.GroupBox5.Text = "底盒尺寸 (mm)"
        '
        'Label15, Label16, Label17, TextBox4-6
        '
        Me.Label15.Location = New System.Drawing.Point(12, 24)
        Me.Label15.Size = New System.Drawing.Size(60, 20)
        Me.Label15.Text = "長"
        Me.TextBox4.Location = New System.Drawing.Point(80, 22)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(90, 22)
        Me.TextBox4.Text = "200"
        Me.Label16.Location = New System.Drawing.Point(12, 52)
        Me.Label16.Size = New System.Drawing.Size(60, 20)
        Me.Label16.Text = "寬"
        Me.TextBox5.Location = New System.Drawing.Point(80, 50)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(90, 22)
        Me.TextBox5.Text = "150"
        Me.Label17.Location = New System.Drawing.Point(12, 80)
        Me.Label17.Size = New System.Drawing.Size(60, 20)
        Me.Label17.Text = "高"
        Me.TextBox6.Location = New System.Drawing.Point(80, 78)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(90, 22)
        Me.TextBox6.Text = "50"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton4)
        Me.GroupBox4.Controls.Add(Me.TextBox8)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 126)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(358, 84)
        Me.GroupBox4.Text = "紙厚"
        '
        'RadioButton1-4, TextBox8
        '
        Me.RadioButton1.Location = New System.Drawing.Point(12, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 22)
        Me.RadioButton1.Text = "1 mm"
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(110, 22)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(90, 22)
        Me.RadioButton2.Text = "1.5 mm"
        Me.RadioButton3.Location = New System.Drawing.Point(208, 22)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(90, 22)
        Me.RadioButton3.Text = "2.5 mm"
        Me.RadioButton4.Location = New System.Drawing.Point(12, 52)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(110, 22)
        Me.RadioButton4.Text = "自訂 (mm)"
        Me.TextBox8.Location = New System.Drawing.Point(130, 50)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(70, 22)
        Me.TextBox8.Text = "2"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox6)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.TextBox7)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Location = New System.Drawing.Point(374, 126)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(190, 84)
        Me.GroupBox6.Text = "底盒摺邊"
        '
        'CheckBox6, Label10, TextBox7, Label11
        '
        Me.CheckBox6.Location = New System.Drawing.Point(12, 22)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(160, 22)
        Me.CheckBox6.Text = "摺邊 (漏襯底)"
        Me.Label10.Location = New System.Drawing.Point(12, 54)
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.Text = "摺邊寬"
        Me.TextBox7.Location = New System.Drawing.Point(80, 50)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 22)
        Me.TextBox7.Text = "5"
        Me.Label11.Location = New System.Drawing.Point(146, 54)
        Me.Label11.Size = New System.Drawing.Size(36, 20)
        Me.Label11.Text = "mm"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.combPrintName)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.TexPrintMaxWd)
        Me.TabPage2.Controls.Add(Me.TexPrintMaxHd)
        Me.TabPage2.Controls.Add(Me.labPrintUnit)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.TexPrintMinWd)
        Me.TabPage2.Controls.Add(Me.TexPrintMinHd)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtGrip_Size)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.txtPaper_Gap)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.txtGap_W)
        Me.TabPage2.Controls.Add(Me.txtGap_H)
        Me.TabPage2.Controls.Add(Me.CheckBox9)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "印刷設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'combPrintName
        '
        Me.Label24.Location = New System.Drawing.Point(12, 18)
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        Me.Label24.Text = "印刷機"
        Me.combPrintName.DataSource = Me.印刷機BindingSource
        Me.combPrintName.DisplayMember = "機器名稱"
        Me.combPrintName.ValueMember = "機器名稱"
        Me.combPrintName.FormattingEnabled = True
        Me.combPrintName.Location = New System.Drawing.Point(140, 14)
        Me.combPrintName.Name = "combPrintName"
        Me.combPrintName.Size = New System.Drawing.Size(200, 22)
        '
        'TexPrintMaxWd, TexPrintMaxHd, labPrintUnit
        '
        Me.Label25.Location = New System.Drawing.Point(12, 50)
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        Me.Label25.Text = "最大 寬 X 長"
        Me.TexPrintMaxWd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最大寬", True))
        Me.TexPrintMaxWd.Location = New System.Drawing.Point(140, 46)
        Me.TexPrintMaxWd.Name = "TexPrintMaxWd"
        Me.TexPrintMaxWd.ReadOnly = True
        Me.TexPrintMaxWd.Size = New System.Drawing.Size(70, 22)
        Me.TexPrintMaxHd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最大長", True))
        Me.TexPrintMaxHd.Location = New System.Drawing.Point(220, 46)
        Me.TexPrintMaxHd.Name = "TexPrintMaxHd"
        Me.TexPrintMaxHd.ReadOnly = True
        Me.TexPrintMaxHd.Size = New System.Drawing.Size(70, 22)
        Me.labPrintUnit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "單位", True))
        Me.labPrintUnit.Location = New System.Drawing.Point(300, 50)
        Me.labPrintUnit.Name = "labPrintUnit"
        Me.labPrintUnit.Size = New System.Drawing.Size(50, 20)
        '
        'TexPrintMinWd, TexPrintMinHd
        '
        Me.Label28.Location = New System.Drawing.Point(12, 78)
        Me.Label28.Size = New System.Drawing.Size(120, 20)
        Me.Label28.Text = "最小 寬 X 長"
        Me.TexPrintMinWd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最小寬", True))
        Me.TexPrintMinWd.Location = New System.Drawing.Point(140, 74)
        Me.TexPrintMinWd.Name = "TexPrintMinWd"
        Me.TexPrintMinWd.ReadOnly = True
        Me.TexPrintMinWd.Size = New System.Drawing.Size(70, 22)
        Me.TexPrintMinHd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最小長", True))
        Me.TexPrintMinHd.Location = New System.Drawing.Point(220, 74)
        Me.TexPrintMinHd.Name = "TexPrintMinHd"
        Me.TexPrintMinHd.ReadOnly = True
        Me.TexPrintMinHd.Size = New System.Drawing.Size(70, 22)
        '
        'txtGrip_Size
        '
        Me.Label29.Location = New System.Drawing.Point(12, 106)
        Me.Label29.Size = New System.Drawing.Size(120, 20)
        Me.Label29.Text = "咬口尺寸"
        Me.txtGrip_Size.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "咬口尺寸", True))
        Me.txtGrip_Size.Location = New System.Drawing.Point(140, 102)
        Me.txtGrip_Size.Name = "txtGrip_Size"
        Me.txtGrip_Size.ReadOnly = True
        Me.txtGrip_Size.Size = New System.Drawing.Size(70, 22)
        '
        'txtPaper_Gap, txtGap_W, txtGap_H, CheckBox9
        '
        Me.Label32.Location = New System.Drawing.Point(12, 146)
        Me.Label32.Size = New System.Drawing.Size(120, 20)
        Me.Label32.Text = "紙邊間隔 (mm)"
        Me.txtPaper_Gap.Location = New System.Drawing.Point(140, 142)
        Me.txtPaper_Gap.Name = "txtPaper_Gap"
        Me.txtPaper_Gap.Size = New System.Drawing.Size(70, 22)
        Me.txtPaper_Gap.Text = "5"
        Me.Label35.Location = New System.Drawing.Point(12, 174)
        Me.Label35.Size = New System.Drawing.Size(120, 20)
        Me.Label35.Text = "模距 寬 X 高 (mm)"
        Me.txtGap_W.Location = New System.Drawing.Point(140, 170)
        Me.txtGap_W.Name = "txtGap_W"
        Me.txtGap_W.Size = New System.Drawing.Size(70, 22)
        Me.txtGap_W.Text = "3"
        Me.txtGap_H.Location = New System.Drawing.Point(220, 170)
        Me.txtGap_H.Name = "txtGap_H"
        Me.txtGap_H.Size = New System.Drawing.Size(70, 22)
        Me.txtGap_H.Text = "3"
        Me.CheckBox9.Location = New System.Drawing.Point(12, 204)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(280, 22)
        Me.CheckBox9.Text = "紙高不加 0.5 公分"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.txtAppraiseNumber)
        Me.TabPage3.Controls.Add(Me.ListBox1)
        Me.TabPage3.Controls.Add(Me.LabSuggestionMessage)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.labModel_W)
        Me.TabPage3.Controls.Add(Me.labModel_H)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.labLin)
        Me.TabPage3.Controls.Add(Me.labPaper)
        Me.TabPage3.Controls.Add(Me.comPaperUnit)
        Me.TabPage3.Controls.Add(Me.LabPaperWd)
        Me.TabPage3.Controls.Add(Me.LabPaperHd)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "拼版分析"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtAppraiseNumber, ListBox1, LabSuggestionMessage
        '
        Me.Label38.Location = New System.Drawing.Point(12, 18)
        Me.Label38.Size = New System.Drawing.Size(80, 20)
        Me.Label38.Text = "印量"
        Me.txtAppraiseNumber.Location = New System.Drawing.Point(100, 14)
        Me.txtAppraiseNumber.Name = "txtAppraiseNumber"
        Me.txtAppraiseNumber.Size = New System.Drawing.Size(90, 22)
        Me.txtAppraiseNumber.Text = "1000"
        Me.ListBox1.Location = New System.Drawing.Point(12, 44)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(330, 172)
        Me.LabSuggestionMessage.Location = New System.Drawing.Point(12, 226)
        Me.LabSuggestionMessage.Name = "LabSuggestionMessage"
        Me.LabSuggestionMessage.Size = New System.Drawing.Size(550, 20)
        '
        'labModel_W, labModel_H, labLin, labPaper
        '
        Me.Label40.Location = New System.Drawing.Point(356, 44)
        Me.Label40.Size = New System.Drawing.Size(200, 20)
        Me.Label40.Text = "模數 寬 X 高"
        Me.labModel_W.Location = New System.Drawing.Point(356, 68)
        Me.labModel_W.Name = "labModel_W"
        Me.labModel_W.Size = New System.Drawing.Size(60, 20)
        Me.labModel_H.Location = New System.Drawing.Point(430, 68)
        Me.labModel_H.Name = "labModel_H"
        Me.labModel_H.Size = New System.Drawing.Size(60, 20)
        Me.Label41.Location = New System.Drawing.Point(356, 100)
        Me.Label41.Size = New System.Drawing.Size(200, 20)
        Me.Label41.Text = "令 / 張"
        Me.labLin.Location = New System.Drawing.Point(356, 124)
        Me.labLin.Name = "labLin"
        Me.labLin.Size = New System.Drawing.Size(60, 20)
        Me.labPaper.Location = New System.Drawing.Point(430, 124)
        Me.labPaper.Name = "labPaper"
        Me.labPaper.Size = New System.Drawing.Size(60, 20)
        '
        'comPaperUnit, LabPaperWd, LabPaperHd
        '
        Me.comPaperUnit.FormattingEnabled = True
        Me.comPaperUnit.Items.AddRange(New Object() {My.Resources.公分, My.Resources.吋, My.Resources.寸})
        Me.comPaperUnit.Location = New System.Drawing.Point(356, 156)
        Me.comPaperUnit.Name = "comPaperUnit"
        Me.comPaperUnit.Size = New System.Drawing.Size(80, 22)
        Me.LabPaperWd.Location = New System.Drawing.Point(356, 188)
        Me.LabPaperWd.Name = "LabPaperWd"
        Me.LabPaperWd.Size = New System.Drawing.Size(70, 20)
        Me.LabPaperHd.Location = New System.Drawing.Point(430, 188)
        Me.LabPaperHd.Name = "LabPaperHd"
        Me.LabPaperHd.Size = New System.Drawing.Size(70, 20)
        '
        'Button1, Button2
        '
        Me.Button1.Location = New System.Drawing.Point(400, 368)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 28)
        Me.Button1.Text = "下一步"
        Me.Button2.Location = New System.Drawing.Point(500, 368)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 28)
        Me.Button2.Text = "回主畫面"
        '
        'DrawMakerDataSet, BindingSource, TableAdapter
        '
        Me.DrawMakerDataSet.DataSetName = "DrawMakerDataSet"
        Me.DrawMakerDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.印刷機BindingSource.DataMember = "印刷機"
        Me.印刷機BindingSource.DataSource = Me.DrawMakerDataSet
        Me.印刷機TableAdapter.ClearBeforeFill = True
        Me.印工BindingSource.DataMember = "印工"
        Me.印工BindingSource.DataSource = Me.DrawMakerDataSet
        Me.印工TableAdapter.ClearBeforeFill = True
        '
        'B016天地蓋盒frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 404)
        Me.Controls.Add(Me.TitlePictureBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "B016天地蓋盒frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.印工BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents combPrintName As System.Windows.Forms.ComboBox
    Friend WithEvents LabSuggestionMessage As System.Windows.Forms.Label
    Friend WithEvents 印刷機BindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace

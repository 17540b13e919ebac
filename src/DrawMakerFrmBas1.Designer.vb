Namespace DrawMarker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrawMakerFrmBas1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrawMakerFrmBas1))
        Dim 咬口尺寸Label As System.Windows.Forms.Label
        Me.TitlePicture = New System.Windows.Forms.PictureBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupWinSize = New System.Windows.Forms.GroupBox
        Me.Chk_AutoWindSize = New System.Windows.Forms.CheckBox
        Me.TextBoxSR = New System.Windows.Forms.TextBox
        Me.TextBoxSW = New System.Windows.Forms.TextBox
        Me.TextBoxSL = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.GroupBoxEarStyle = New System.Windows.Forms.GroupBox
        Me.EarRadioButton2 = New System.Windows.Forms.RadioButton
        Me.EarRadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBoxton = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TxtTonHd2 = New System.Windows.Forms.TextBox
        Me.TxtTonWd2 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtUserDefPaperDep = New System.Windows.Forms.TextBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBoxTon1 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtTonHd = New System.Windows.Forms.TextBox
        Me.TxtTonWd = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TongBuckChkBox = New System.Windows.Forms.CheckBox
        Me.GroupBoxStyle = New System.Windows.Forms.GroupBox
        Me.PastRight_Check = New System.Windows.Forms.RadioButton
        Me.PastLeft_Check = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckBoxInDep = New System.Windows.Forms.CheckBox
        Me.Txt_SizeInHeight = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txt_Size2Side = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txt_SizeDep = New System.Windows.Forms.TextBox
        Me.txt_SizeRL = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txt_SizeHieght = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.combPrintName = New System.Windows.Forms.ComboBox
        Me.印刷機BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DrawMakerDataSet = New DrawMarker.DrawMakerDataSet
        Me.labPrintUnit1 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TexPrintMinHd = New System.Windows.Forms.TextBox
        Me.TexPrintMinWd = New System.Windows.Forms.TextBox
        Me.labPrintUnit2 = New System.Windows.Forms.Label
        Me.TexPrintMaxHd = New System.Windows.Forms.TextBox
        Me.TexPrintMaxWd = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtGrip_Size = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.CheckBoxChangeSide = New System.Windows.Forms.CheckBox
        Me.ChkMale_Female = New System.Windows.Forms.CheckBox
        Me.ChkTonToGrp = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.txtGap_W = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtGap_H = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtPaper_Gap = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LabSuggestionMessage = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtAppraiseNumber = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.labModel_H = New System.Windows.Forms.Label
        Me.labModel_W = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.labLin = New System.Windows.Forms.Label
        Me.LabPaper = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.comPaperUnit = New System.Windows.Forms.ComboBox
        Me.LabPaperHd = New System.Windows.Forms.Label
        Me.LabPaperWd = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.印刷機TableAdapter = New DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
        Me.印工BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.印工TableAdapter = New DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter
        Me.Button1 = New System.Windows.Forms.Button
        咬口尺寸Label = New System.Windows.Forms.Label
        CType(Me.TitlePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupWinSize.SuspendLayout()
        Me.GroupBoxEarStyle.SuspendLayout()
        Me.GroupBoxton.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBoxTon1.SuspendLayout()
        Me.GroupBoxStyle.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.印工BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '咬口尺寸Label
        '
        resources.ApplyResources(咬口尺寸Label, "咬口尺寸Label")
        咬口尺寸Label.Name = "咬口尺寸Label"
        '
        'TitlePicture
        '
        Me.TitlePicture.BackColor = System.Drawing.Color.White
        Me.TitlePicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TitlePicture, "TitlePicture")
        Me.TitlePicture.Name = "TitlePicture"
        Me.TitlePicture.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupWinSize)
        Me.TabPage1.Controls.Add(Me.GroupBoxEarStyle)
        Me.TabPage1.Controls.Add(Me.GroupBoxton)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBoxTon1)
        Me.TabPage1.Controls.Add(Me.GroupBoxStyle)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupWinSize
        '
        Me.GroupWinSize.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupWinSize.Controls.Add(Me.Chk_AutoWindSize)
        Me.GroupWinSize.Controls.Add(Me.TextBoxSR)
        Me.GroupWinSize.Controls.Add(Me.TextBoxSW)
        Me.GroupWinSize.Controls.Add(Me.TextBoxSL)
        Me.GroupWinSize.Controls.Add(Me.Label46)
        Me.GroupWinSize.Controls.Add(Me.Label47)
        Me.GroupWinSize.Controls.Add(Me.Label48)
        Me.GroupWinSize.Controls.Add(Me.Label49)
        Me.GroupWinSize.Controls.Add(Me.Label50)
        Me.GroupWinSize.Controls.Add(Me.Label51)
        resources.ApplyResources(Me.GroupWinSize, "GroupWinSize")
        Me.GroupWinSize.Name = "GroupWinSize"
        Me.GroupWinSize.TabStop = False
        '
        'Chk_AutoWindSize
        '
        resources.ApplyResources(Me.Chk_AutoWindSize, "Chk_AutoWindSize")
        Me.Chk_AutoWindSize.Name = "Chk_AutoWindSize"
        Me.Chk_AutoWindSize.UseVisualStyleBackColor = True
        '
        'TextBoxSR
        '
        resources.ApplyResources(Me.TextBoxSR, "TextBoxSR")
        Me.TextBoxSR.Name = "TextBoxSR"
        '
        'TextBoxSW
        '
        resources.ApplyResources(Me.TextBoxSW, "TextBoxSW")
        Me.TextBoxSW.Name = "TextBoxSW"
        '
        'TextBoxSL
        '
        resources.ApplyResources(Me.TextBoxSL, "TextBoxSL")
        Me.TextBoxSL.Name = "TextBoxSL"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'GroupBoxEarStyle
        '
        Me.GroupBoxEarStyle.Controls.Add(Me.EarRadioButton2)
        Me.GroupBoxEarStyle.Controls.Add(Me.EarRadioButton1)
        resources.ApplyResources(Me.GroupBoxEarStyle, "GroupBoxEarStyle")
        Me.GroupBoxEarStyle.Name = "GroupBoxEarStyle"
        Me.GroupBoxEarStyle.TabStop = False
        '
        'EarRadioButton2
        '
        resources.ApplyResources(Me.EarRadioButton2, "EarRadioButton2")
        Me.EarRadioButton2.Checked = True
        Me.EarRadioButton2.Name = "EarRadioButton2"
        Me.EarRadioButton2.TabStop = True
        Me.EarRadioButton2.UseVisualStyleBackColor = True
        '
        'EarRadioButton1
        '
        resources.ApplyResources(Me.EarRadioButton1, "EarRadioButton1")
        Me.EarRadioButton1.Name = "EarRadioButton1"
        Me.EarRadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBoxton
        '
        Me.GroupBoxton.Controls.Add(Me.Label42)
        Me.GroupBoxton.Controls.Add(Me.Label43)
        Me.GroupBoxton.Controls.Add(Me.TxtTonHd2)
        Me.GroupBoxton.Controls.Add(Me.TxtTonWd2)
        Me.GroupBoxton.Controls.Add(Me.Label44)
        Me.GroupBoxton.Controls.Add(Me.Label45)
        resources.ApplyResources(Me.GroupBoxton, "GroupBoxton")
        Me.GroupBoxton.Name = "GroupBoxton"
        Me.GroupBoxton.TabStop = False
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'TxtTonHd2
        '
        resources.ApplyResources(Me.TxtTonHd2, "TxtTonHd2")
        Me.TxtTonHd2.Name = "TxtTonHd2"
        '
        'TxtTonWd2
        '
        resources.ApplyResources(Me.TxtTonWd2, "TxtTonWd2")
        Me.TxtTonWd2.Name = "TxtTonWd2"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Name = "Label37"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Name = "Label28"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.TxtUserDefPaperDep)
        Me.GroupBox7.Controls.Add(Me.RadioButton4)
        Me.GroupBox7.Controls.Add(Me.RadioButton3)
        Me.GroupBox7.Controls.Add(Me.RadioButton2)
        Me.GroupBox7.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'TxtUserDefPaperDep
        '
        resources.ApplyResources(Me.TxtUserDefPaperDep, "TxtUserDefPaperDep")
        Me.TxtUserDefPaperDep.Name = "TxtUserDefPaperDep"
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBoxTon1
        '
        Me.GroupBoxTon1.Controls.Add(Me.Label11)
        Me.GroupBoxTon1.Controls.Add(Me.Label10)
        Me.GroupBoxTon1.Controls.Add(Me.TxtTonHd)
        Me.GroupBoxTon1.Controls.Add(Me.TxtTonWd)
        Me.GroupBoxTon1.Controls.Add(Me.Label9)
        Me.GroupBoxTon1.Controls.Add(Me.Label8)
        Me.GroupBoxTon1.Controls.Add(Me.TongBuckChkBox)
        resources.ApplyResources(Me.GroupBoxTon1, "GroupBoxTon1")
        Me.GroupBoxTon1.Name = "GroupBoxTon1"
        Me.GroupBoxTon1.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TxtTonHd
        '
        resources.ApplyResources(Me.TxtTonHd, "TxtTonHd")
        Me.TxtTonHd.Name = "TxtTonHd"
        '
        'TxtTonWd
        '
        resources.ApplyResources(Me.TxtTonWd, "TxtTonWd")
        Me.TxtTonWd.Name = "TxtTonWd"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TongBuckChkBox
        '
        resources.ApplyResources(Me.TongBuckChkBox, "TongBuckChkBox")
        Me.TongBuckChkBox.Name = "TongBuckChkBox"
        Me.TongBuckChkBox.UseVisualStyleBackColor = True
        '
        'GroupBoxStyle
        '
        Me.GroupBoxStyle.Controls.Add(Me.PastRight_Check)
        Me.GroupBoxStyle.Controls.Add(Me.PastLeft_Check)
        resources.ApplyResources(Me.GroupBoxStyle, "GroupBoxStyle")
        Me.GroupBoxStyle.Name = "GroupBoxStyle"
        Me.GroupBoxStyle.TabStop = False
        '
        'PastRight_Check
        '
        resources.ApplyResources(Me.PastRight_Check, "PastRight_Check")
        Me.PastRight_Check.Checked = True
        Me.PastRight_Check.Name = "PastRight_Check"
        Me.PastRight_Check.TabStop = True
        Me.PastRight_Check.UseVisualStyleBackColor = True
        '
        'PastLeft_Check
        '
        resources.ApplyResources(Me.PastLeft_Check, "PastLeft_Check")
        Me.PastLeft_Check.Name = "PastLeft_Check"
        Me.PastLeft_Check.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBoxInDep)
        Me.GroupBox6.Controls.Add(Me.Txt_SizeInHeight)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.txt_Size2Side)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.txt_SizeDep)
        Me.GroupBox6.Controls.Add(Me.txt_SizeRL)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.txt_SizeHieght)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'CheckBoxInDep
        '
        resources.ApplyResources(Me.CheckBoxInDep, "CheckBoxInDep")
        Me.CheckBoxInDep.Name = "CheckBoxInDep"
        Me.CheckBoxInDep.UseVisualStyleBackColor = True
        '
        'Txt_SizeInHeight
        '
        resources.ApplyResources(Me.Txt_SizeInHeight, "Txt_SizeInHeight")
        Me.Txt_SizeInHeight.Name = "Txt_SizeInHeight"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'txt_Size2Side
        '
        resources.ApplyResources(Me.txt_Size2Side, "txt_Size2Side")
        Me.txt_Size2Side.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Size2Side.Name = "txt_Size2Side"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'txt_SizeDep
        '
        resources.ApplyResources(Me.txt_SizeDep, "txt_SizeDep")
        Me.txt_SizeDep.Name = "txt_SizeDep"
        '
        'txt_SizeRL
        '
        resources.ApplyResources(Me.txt_SizeRL, "txt_SizeRL")
        Me.txt_SizeRL.Name = "txt_SizeRL"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'txt_SizeHieght
        '
        Me.txt_SizeHieght.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txt_SizeHieght, "txt_SizeHieght")
        Me.txt_SizeHieght.Name = "txt_SizeHieght"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Name = "Label18"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.combPrintName)
        Me.GroupBox10.Controls.Add(Me.labPrintUnit1)
        Me.GroupBox10.Controls.Add(咬口尺寸Label)
        Me.GroupBox10.Controls.Add(Me.Label33)
        Me.GroupBox10.Controls.Add(Me.Label32)
        Me.GroupBox10.Controls.Add(Me.TexPrintMinHd)
        Me.GroupBox10.Controls.Add(Me.TexPrintMinWd)
        Me.GroupBox10.Controls.Add(Me.labPrintUnit2)
        Me.GroupBox10.Controls.Add(Me.TexPrintMaxHd)
        Me.GroupBox10.Controls.Add(Me.TexPrintMaxWd)
        Me.GroupBox10.Controls.Add(Me.Label27)
        Me.GroupBox10.Controls.Add(Me.Label23)
        Me.GroupBox10.Controls.Add(Me.Label22)
        Me.GroupBox10.Controls.Add(Me.txtGrip_Size)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'combPrintName
        '
        Me.combPrintName.DataSource = Me.印刷機BindingSource
        Me.combPrintName.DisplayMember = "機器名稱"
        Me.combPrintName.FormattingEnabled = True
        resources.ApplyResources(Me.combPrintName, "combPrintName")
        Me.combPrintName.Name = "combPrintName"
        Me.combPrintName.ValueMember = "機器名稱"
        '
        '印刷機BindingSource
        '
        Me.印刷機BindingSource.DataMember = "印刷機"
        Me.印刷機BindingSource.DataSource = Me.DrawMakerDataSet
        '
        'DrawMakerDataSet
        '
        Me.DrawMakerDataSet.DataSetName = "DrawMakerDataSet"
        Me.DrawMakerDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'labPrintUnit1
        '
        resources.ApplyResources(Me.labPrintUnit1, "labPrintUnit1")
        Me.labPrintUnit1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "單位", True))
        Me.labPrintUnit1.Name = "labPrintUnit1"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'TexPrintMinHd
        '
        Me.TexPrintMinHd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最小長", True))
        resources.ApplyResources(Me.TexPrintMinHd, "TexPrintMinHd")
        Me.TexPrintMinHd.Name = "TexPrintMinHd"
        Me.TexPrintMinHd.ReadOnly = True
        '
        'TexPrintMinWd
        '
        Me.TexPrintMinWd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最小寬", True))
        resources.ApplyResources(Me.TexPrintMinWd, "TexPrintMinWd")
        Me.TexPrintMinWd.Name = "TexPrintMinWd"
        Me.TexPrintMinWd.ReadOnly = True
        '
        'labPrintUnit2
        '
        Me.labPrintUnit2.AllowDrop = True
        resources.ApplyResources(Me.labPrintUnit2, "labPrintUnit2")
        Me.labPrintUnit2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "單位", True))
        Me.labPrintUnit2.Name = "labPrintUnit2"
        '
        'TexPrintMaxHd
        '
        Me.TexPrintMaxHd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最大長", True))
        resources.ApplyResources(Me.TexPrintMaxHd, "TexPrintMaxHd")
        Me.TexPrintMaxHd.Name = "TexPrintMaxHd"
        Me.TexPrintMaxHd.ReadOnly = True
        '
        'TexPrintMaxWd
        '
        Me.TexPrintMaxWd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最大寬", True))
        resources.ApplyResources(Me.TexPrintMaxWd, "TexPrintMaxWd")
        Me.TexPrintMaxWd.Name = "TexPrintMaxWd"
        Me.TexPrintMaxWd.ReadOnly = True
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtGrip_Size
        '
        Me.txtGrip_Size.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "咬口尺寸", True))
        resources.ApplyResources(Me.txtGrip_Size, "txtGrip_Size")
        Me.txtGrip_Size.Name = "txtGrip_Size"
        Me.txtGrip_Size.ReadOnly = True
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Name = "Label36"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CheckBoxChangeSide)
        Me.GroupBox12.Controls.Add(Me.ChkMale_Female)
        Me.GroupBox12.Controls.Add(Me.ChkTonToGrp)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'CheckBoxChangeSide
        '
        resources.ApplyResources(Me.CheckBoxChangeSide, "CheckBoxChangeSide")
        Me.CheckBoxChangeSide.Checked = True
        Me.CheckBoxChangeSide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxChangeSide.Name = "CheckBoxChangeSide"
        Me.CheckBoxChangeSide.UseVisualStyleBackColor = True
        '
        'ChkMale_Female
        '
        resources.ApplyResources(Me.ChkMale_Female, "ChkMale_Female")
        Me.ChkMale_Female.Checked = True
        Me.ChkMale_Female.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMale_Female.Name = "ChkMale_Female"
        Me.ChkMale_Female.UseVisualStyleBackColor = True
        '
        'ChkTonToGrp
        '
        resources.ApplyResources(Me.ChkTonToGrp, "ChkTonToGrp")
        Me.ChkTonToGrp.Name = "ChkTonToGrp"
        Me.ChkTonToGrp.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtGap_W)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.txtGap_H)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.txtPaper_Gap)
        Me.GroupBox9.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'txtGap_W
        '
        resources.ApplyResources(Me.txtGap_W, "txtGap_W")
        Me.txtGap_W.Name = "txtGap_W"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtGap_H
        '
        resources.ApplyResources(Me.txtGap_H, "txtGap_H")
        Me.txtGap_H.Name = "txtGap_H"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtPaper_Gap
        '
        resources.ApplyResources(Me.txtPaper_Gap, "txtPaper_Gap")
        Me.txtPaper_Gap.Name = "txtPaper_Gap"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.ListBox1)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Name = "Label39"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Name = "Label19"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabSuggestionMessage)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'LabSuggestionMessage
        '
        resources.ApplyResources(Me.LabSuggestionMessage, "LabSuggestionMessage")
        Me.LabSuggestionMessage.ForeColor = System.Drawing.Color.Red
        Me.LabSuggestionMessage.Name = "LabSuggestionMessage"
        '
        'ListBox1
        '
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Name = "ListBox1"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Controls.Add(Me.txtAppraiseNumber)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'txtAppraiseNumber
        '
        Me.txtAppraiseNumber.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.txtAppraiseNumber, "txtAppraiseNumber")
        Me.txtAppraiseNumber.Name = "txtAppraiseNumber"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.labModel_H)
        Me.GroupBox14.Controls.Add(Me.labModel_W)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'labModel_H
        '
        resources.ApplyResources(Me.labModel_H, "labModel_H")
        Me.labModel_H.CausesValidation = False
        Me.labModel_H.Name = "labModel_H"
        '
        'labModel_W
        '
        resources.ApplyResources(Me.labModel_W, "labModel_W")
        Me.labModel_W.Name = "labModel_W"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Controls.Add(Me.Label31)
        Me.GroupBox13.Controls.Add(Me.Label29)
        Me.GroupBox13.Controls.Add(Me.labLin)
        Me.GroupBox13.Controls.Add(Me.LabPaper)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'labLin
        '
        resources.ApplyResources(Me.labLin, "labLin")
        Me.labLin.Name = "labLin"
        '
        'LabPaper
        '
        resources.ApplyResources(Me.LabPaper, "LabPaper")
        Me.LabPaper.Name = "LabPaper"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.comPaperUnit)
        Me.GroupBox8.Controls.Add(Me.LabPaperHd)
        Me.GroupBox8.Controls.Add(Me.LabPaperWd)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'comPaperUnit
        '
        resources.ApplyResources(Me.comPaperUnit, "comPaperUnit")
        Me.comPaperUnit.FormattingEnabled = True
        Me.comPaperUnit.Items.AddRange(New Object() {resources.GetString("comPaperUnit.Items"), resources.GetString("comPaperUnit.Items1"), resources.GetString("comPaperUnit.Items2")})
        Me.comPaperUnit.Name = "comPaperUnit"
        '
        'LabPaperHd
        '
        resources.ApplyResources(Me.LabPaperHd, "LabPaperHd")
        Me.LabPaperHd.Name = "LabPaperHd"
        '
        'LabPaperWd
        '
        resources.ApplyResources(Me.LabPaperWd, "LabPaperWd")
        Me.LabPaperWd.Name = "LabPaperWd"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'ButtonNext
        '
        resources.ApplyResources(Me.ButtonNext, "ButtonNext")
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 2
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        '印刷機TableAdapter
        '
        Me.印刷機TableAdapter.ClearBeforeFill = True
        '
        '印工BindingSource
        '
        Me.印工BindingSource.DataMember = "印工"
        Me.印工BindingSource.DataSource = Me.DrawMakerDataSet
        '
        '印工TableAdapter
        '
        Me.印工TableAdapter.ClearBeforeFill = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DrawMakerFrmBas1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TitlePicture)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "DrawMakerFrmBas1"
        CType(Me.TitlePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupWinSize.ResumeLayout(False)
        Me.GroupWinSize.PerformLayout()
        Me.GroupBoxEarStyle.ResumeLayout(False)
        Me.GroupBoxEarStyle.PerformLayout()
        Me.GroupBoxton.ResumeLayout(False)
        Me.GroupBoxton.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBoxTon1.ResumeLayout(False)
        Me.GroupBoxTon1.PerformLayout()
        Me.GroupBoxStyle.ResumeLayout(False)
        Me.GroupBoxStyle.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.印工BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitlePicture As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxEarStyle As System.Windows.Forms.GroupBox
    Friend WithEvents EarRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents EarRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUserDefPaperDep As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxTon1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtTonHd As System.Windows.Forms.TextBox
    Friend WithEvents TxtTonWd As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TongBuckChkBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxStyle As System.Windows.Forms.GroupBox
    Friend WithEvents PastRight_Check As System.Windows.Forms.RadioButton
    Friend WithEvents PastLeft_Check As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SizeDep As System.Windows.Forms.TextBox
    Friend WithEvents txt_SizeRL As System.Windows.Forms.TextBox
    Friend WithEvents txt_SizeHieght As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxChangeSide As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMale_Female As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTonToGrp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGap_W As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtGap_H As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPaper_Gap As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabSuggestionMessage As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtAppraiseNumber As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents labModel_H As System.Windows.Forms.Label
    Friend WithEvents labModel_W As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents labLin As System.Windows.Forms.Label
    Friend WithEvents LabPaper As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents comPaperUnit As System.Windows.Forms.ComboBox
    Friend WithEvents LabPaperHd As System.Windows.Forms.Label
    Friend WithEvents LabPaperWd As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DrawMakerDataSet As DrawMarker.DrawMakerDataSet
    Friend WithEvents 印刷機BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 印刷機TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
    Friend WithEvents 印工BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents combPrintName As System.Windows.Forms.ComboBox
    Private WithEvents labPrintUnit1 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TexPrintMinHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMinWd As System.Windows.Forms.TextBox
    Private WithEvents labPrintUnit2 As System.Windows.Forms.Label
    Friend WithEvents TexPrintMaxHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMaxWd As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtGrip_Size As System.Windows.Forms.TextBox
    Friend WithEvents 印工TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_Size2Side As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Txt_SizeInHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxton As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TxtTonHd2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTonWd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxInDep As System.Windows.Forms.CheckBox
    Friend WithEvents GroupWinSize As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxSR As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSW As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSL As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Chk_AutoWindSize As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace

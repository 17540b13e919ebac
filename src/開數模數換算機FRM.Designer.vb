Namespace DrawMarker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 開數模數換算機FRM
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TitlePictureBox = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_SizeW = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_SizeH = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.combPrintName = New System.Windows.Forms.ComboBox()
        Me.labPrintUnit = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TexPrintMaxWd = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TexPrintMaxHd = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGrip_Size = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.labModel_W = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labModel_H = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.labTotal = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.印刷機BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DrawMakerDataSet = New DrawMarker.DrawMakerDataSet()
        Me.印刷機TableAdapter = New DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter()
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitlePictureBox
        '
        Me.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TitlePictureBox.Location = New System.Drawing.Point(0, 0)
        Me.TitlePictureBox.Size = New System.Drawing.Size(520, 60)
        Me.TitlePictureBox.TabStop = False
        Me.TitlePictureBox.Name = "TitlePictureBox"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_SizeW)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_SizeH)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 72)
        Me.GroupBox1.Size = New System.Drawing.Size(244, 112)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "成品尺寸"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Text = "寬 (mm)"
        Me.Label1.Name = "Label1"
        '
        'txt_SizeW
        '
        Me.txt_SizeW.Location = New System.Drawing.Point(80, 28)
        Me.txt_SizeW.Size = New System.Drawing.Size(80, 22)
        Me.txt_SizeW.TabIndex = 0
        Me.txt_SizeW.Name = "txt_SizeW"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 65)
        Me.Label2.Text = "長 (mm)"
        Me.Label2.Name = "Label2"
        '
        'txt_SizeH
        '
        Me.txt_SizeH.Location = New System.Drawing.Point(80, 62)
        Me.txt_SizeH.Size = New System.Drawing.Size(80, 22)
        Me.txt_SizeH.TabIndex = 1
        Me.txt_SizeH.Name = "txt_SizeH"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.combPrintName)
        Me.GroupBox2.Controls.Add(Me.labPrintUnit)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TexPrintMaxWd)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TexPrintMaxHd)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtGrip_Size)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 72)
        Me.GroupBox2.Size = New System.Drawing.Size(244, 112)
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "印刷機"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'combPrintName
        '
        Me.combPrintName.DataSource = Me.印刷機BindingSource
        Me.combPrintName.DisplayMember = "機器名稱"
        Me.combPrintName.ValueMember = "機器名稱"
        Me.combPrintName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combPrintName.Location = New System.Drawing.Point(12, 22)
        Me.combPrintName.Size = New System.Drawing.Size(150, 22)
        Me.combPrintName.TabIndex = 2
        Me.combPrintName.Name = "combPrintName"
        '
        'labPrintUnit
        '
        Me.labPrintUnit.AutoSize = True
        Me.labPrintUnit.Location = New System.Drawing.Point(170, 25)
        Me.labPrintUnit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "單位", True))
        Me.labPrintUnit.Name = "labPrintUnit"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 55)
        Me.Label3.Text = "最大寬"
        Me.Label3.Name = "Label3"
        '
        'TexPrintMaxWd
        '
        Me.TexPrintMaxWd.Location = New System.Drawing.Point(60, 52)
        Me.TexPrintMaxWd.Size = New System.Drawing.Size(50, 22)
        Me.TexPrintMaxWd.ReadOnly = True
        Me.TexPrintMaxWd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最大寬", True))
        Me.TexPrintMaxWd.Name = "TexPrintMaxWd"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(120, 55)
        Me.Label4.Text = "最大長"
        Me.Label4.Name = "Label4"
        '
        'TexPrintMaxHd
        '
        Me.TexPrintMaxHd.Location = New System.Drawing.Point(168, 52)
        Me.TexPrintMaxHd.Size = New System.Drawing.Size(50, 22)
        Me.TexPrintMaxHd.ReadOnly = True
        Me.TexPrintMaxHd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "最大長", True))
        Me.TexPrintMaxHd.Name = "TexPrintMaxHd"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 83)
        Me.Label5.Text = "咬口尺寸"
        Me.Label5.Name = "Label5"
        '
        'txtGrip_Size
        '
        Me.txtGrip_Size.Location = New System.Drawing.Point(72, 80)
        Me.txtGrip_Size.Size = New System.Drawing.Size(50, 22)
        Me.txtGrip_Size.ReadOnly = True
        Me.txtGrip_Size.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.印刷機BindingSource, "咬口尺寸", True))
        Me.txtGrip_Size.Name = "txtGrip_Size"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.labModel_W)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.labModel_H)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.labTotal)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 192)
        Me.GroupBox3.Size = New System.Drawing.Size(496, 56)
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "模數"
        Me.GroupBox3.Name = "GroupBox3"
        '
        'labModel_W
        '
        Me.labModel_W.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labModel_W.Location = New System.Drawing.Point(12, 22)
        Me.labModel_W.Size = New System.Drawing.Size(60, 22)
        Me.labModel_W.Name = "labModel_W"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(80, 25)
        Me.Label6.Text = "X"
        Me.Label6.Name = "Label6"
        '
        'labModel_H
        '
        Me.labModel_H.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labModel_H.Location = New System.Drawing.Point(100, 22)
        Me.labModel_H.Size = New System.Drawing.Size(60, 22)
        Me.labModel_H.Name = "labModel_H"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(168, 25)
        Me.Label7.Text = "="
        Me.Label7.Name = "Label7"
        '
        'labTotal
        '
        Me.labTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labTotal.Location = New System.Drawing.Point(188, 22)
        Me.labTotal.Size = New System.Drawing.Size(60, 22)
        Me.labTotal.Name = "labTotal"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(256, 25)
        Me.Label8.Text = "模"
        Me.Label8.Name = "Label8"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(312, 258)
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "計算"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(412, 258)
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "離開"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Name = "Button2"
        '
        '印刷機BindingSource
        '
        Me.印刷機BindingSource.DataMember = "印刷機"
        Me.印刷機BindingSource.DataSource = Me.DrawMakerDataSet
        '
        'DrawMakerDataSet
        '
        Me.DrawMakerDataSet.DataSetName = "DrawMakerDataSet"
        '
        '印刷機TableAdapter
        '
        Me.印刷機TableAdapter.ClearBeforeFill = True
        '
        '開數模數換算機FRM
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(520, 302)
        Me.Controls.Add(Me.TitlePictureBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "開數模數換算機FRM"
        Me.Text = "開數模數計算"
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_SizeW As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_SizeH As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents combPrintName As System.Windows.Forms.ComboBox
    Friend WithEvents labPrintUnit As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TexPrintMaxWd As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TexPrintMaxHd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGrip_Size As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents labModel_W As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents labModel_H As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents labTotal As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents 印刷機BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DrawMakerDataSet As DrawMarker.DrawMakerDataSet
    Friend WithEvents 印刷機TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
End Class
End Namespace

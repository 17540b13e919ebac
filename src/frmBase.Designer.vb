Namespace DrawMarker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TitlePictureBox = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBoxPaperDep = New System.Windows.Forms.GroupBox
        Me.Lab_Depmm = New System.Windows.Forms.Label
        Me.Tex_PaperDepthA = New System.Windows.Forms.TextBox
        Me.RadioButtonA4 = New System.Windows.Forms.RadioButton
        Me.RadioButtonA3 = New System.Windows.Forms.RadioButton
        Me.RadioButtonA2 = New System.Windows.Forms.RadioButton
        Me.RadioButtonA1 = New System.Windows.Forms.RadioButton
        Me.GroupBoxZ = New System.Windows.Forms.GroupBox
        Me.Chk_Dimension = New System.Windows.Forms.CheckBox
        Me.Chk_Buld = New System.Windows.Forms.CheckBox
        Me.Chk_GuideLine = New System.Windows.Forms.CheckBox
        Me.Chk_CutLine = New System.Windows.Forms.CheckBox
        Me.Comb_CorelVer = New System.Windows.Forms.ComboBox
        Me.Lab_PictureSoftWare = New System.Windows.Forms.Label
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPaperDep.SuspendLayout()
        Me.GroupBoxZ.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.AccessibleDescription = Nothing
        Me.Button2.AccessibleName = Nothing
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackgroundImage = Nothing
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 2
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Font = Nothing
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AccessibleDescription = Nothing
        Me.Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackgroundImage = Nothing
        Me.Button1.Font = Nothing
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TitlePictureBox
        '
        Me.TitlePictureBox.AccessibleDescription = Nothing
        Me.TitlePictureBox.AccessibleName = Nothing
        resources.ApplyResources(Me.TitlePictureBox, "TitlePictureBox")
        Me.TitlePictureBox.BackColor = System.Drawing.Color.White
        Me.TitlePictureBox.BackgroundImage = Nothing
        Me.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TitlePictureBox.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TitlePictureBox.Font = Nothing
        Me.TitlePictureBox.ImageLocation = Nothing
        Me.TitlePictureBox.Name = "TitlePictureBox"
        Me.TitlePictureBox.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'GroupBoxPaperDep
        '
        Me.GroupBoxPaperDep.AccessibleDescription = Nothing
        Me.GroupBoxPaperDep.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBoxPaperDep, "GroupBoxPaperDep")
        Me.GroupBoxPaperDep.BackgroundImage = Nothing
        Me.GroupBoxPaperDep.Controls.Add(Me.Lab_Depmm)
        Me.GroupBoxPaperDep.Controls.Add(Me.Tex_PaperDepthA)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA4)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA3)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA2)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA1)
        Me.GroupBoxPaperDep.Font = Nothing
        Me.GroupBoxPaperDep.Name = "GroupBoxPaperDep"
        Me.GroupBoxPaperDep.TabStop = False
        '
        'Lab_Depmm
        '
        Me.Lab_Depmm.AccessibleDescription = Nothing
        Me.Lab_Depmm.AccessibleName = Nothing
        resources.ApplyResources(Me.Lab_Depmm, "Lab_Depmm")
        Me.Lab_Depmm.Font = Nothing
        Me.Lab_Depmm.Name = "Lab_Depmm"
        '
        'Tex_PaperDepthA
        '
        Me.Tex_PaperDepthA.AcceptsTab = True
        Me.Tex_PaperDepthA.AccessibleDescription = Nothing
        Me.Tex_PaperDepthA.AccessibleName = Nothing
        resources.ApplyResources(Me.Tex_PaperDepthA, "Tex_PaperDepthA")
        Me.Tex_PaperDepthA.BackgroundImage = Nothing
        Me.Tex_PaperDepthA.Font = Nothing
        Me.Tex_PaperDepthA.Name = "Tex_PaperDepthA"
        '
        'RadioButtonA4
        '
        Me.RadioButtonA4.AccessibleDescription = Nothing
        Me.RadioButtonA4.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButtonA4, "RadioButtonA4")
        Me.RadioButtonA4.BackgroundImage = Nothing
        Me.RadioButtonA4.Font = Nothing
        Me.RadioButtonA4.Name = "RadioButtonA4"
        Me.RadioButtonA4.UseVisualStyleBackColor = True
        '
        'RadioButtonA3
        '
        Me.RadioButtonA3.AccessibleDescription = Nothing
        Me.RadioButtonA3.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButtonA3, "RadioButtonA3")
        Me.RadioButtonA3.BackgroundImage = Nothing
        Me.RadioButtonA3.Font = Nothing
        Me.RadioButtonA3.Name = "RadioButtonA3"
        Me.RadioButtonA3.UseVisualStyleBackColor = True
        '
        'RadioButtonA2
        '
        Me.RadioButtonA2.AccessibleDescription = Nothing
        Me.RadioButtonA2.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButtonA2, "RadioButtonA2")
        Me.RadioButtonA2.BackgroundImage = Nothing
        Me.RadioButtonA2.Font = Nothing
        Me.RadioButtonA2.Name = "RadioButtonA2"
        Me.RadioButtonA2.UseVisualStyleBackColor = True
        '
        'RadioButtonA1
        '
        Me.RadioButtonA1.AccessibleDescription = Nothing
        Me.RadioButtonA1.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButtonA1, "RadioButtonA1")
        Me.RadioButtonA1.BackgroundImage = Nothing
        Me.RadioButtonA1.Checked = True
        Me.RadioButtonA1.Font = Nothing
        Me.RadioButtonA1.Name = "RadioButtonA1"
        Me.RadioButtonA1.TabStop = True
        Me.RadioButtonA1.UseVisualStyleBackColor = True
        '
        'GroupBoxZ
        '
        Me.GroupBoxZ.AccessibleDescription = Nothing
        Me.GroupBoxZ.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBoxZ, "GroupBoxZ")
        Me.GroupBoxZ.BackgroundImage = Nothing
        Me.GroupBoxZ.Controls.Add(Me.Chk_Dimension)
        Me.GroupBoxZ.Controls.Add(Me.Chk_Buld)
        Me.GroupBoxZ.Controls.Add(Me.Chk_GuideLine)
        Me.GroupBoxZ.Controls.Add(Me.Chk_CutLine)
        Me.GroupBoxZ.Font = Nothing
        Me.GroupBoxZ.Name = "GroupBoxZ"
        Me.GroupBoxZ.TabStop = False
        '
        'Chk_Dimension
        '
        Me.Chk_Dimension.AccessibleDescription = Nothing
        Me.Chk_Dimension.AccessibleName = Nothing
        resources.ApplyResources(Me.Chk_Dimension, "Chk_Dimension")
        Me.Chk_Dimension.BackgroundImage = Nothing
        Me.Chk_Dimension.Checked = True
        Me.Chk_Dimension.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Dimension.Font = Nothing
        Me.Chk_Dimension.Name = "Chk_Dimension"
        Me.Chk_Dimension.UseVisualStyleBackColor = True
        '
        'Chk_Buld
        '
        Me.Chk_Buld.AccessibleDescription = Nothing
        Me.Chk_Buld.AccessibleName = Nothing
        resources.ApplyResources(Me.Chk_Buld, "Chk_Buld")
        Me.Chk_Buld.BackgroundImage = Nothing
        Me.Chk_Buld.Checked = True
        Me.Chk_Buld.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Buld.Font = Nothing
        Me.Chk_Buld.Name = "Chk_Buld"
        Me.Chk_Buld.UseVisualStyleBackColor = True
        '
        'Chk_GuideLine
        '
        Me.Chk_GuideLine.AccessibleDescription = Nothing
        Me.Chk_GuideLine.AccessibleName = Nothing
        resources.ApplyResources(Me.Chk_GuideLine, "Chk_GuideLine")
        Me.Chk_GuideLine.BackgroundImage = Nothing
        Me.Chk_GuideLine.Checked = True
        Me.Chk_GuideLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_GuideLine.Font = Nothing
        Me.Chk_GuideLine.Name = "Chk_GuideLine"
        Me.Chk_GuideLine.UseVisualStyleBackColor = True
        '
        'Chk_CutLine
        '
        Me.Chk_CutLine.AccessibleDescription = Nothing
        Me.Chk_CutLine.AccessibleName = Nothing
        resources.ApplyResources(Me.Chk_CutLine, "Chk_CutLine")
        Me.Chk_CutLine.BackgroundImage = Nothing
        Me.Chk_CutLine.Checked = True
        Me.Chk_CutLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_CutLine.Font = Nothing
        Me.Chk_CutLine.Name = "Chk_CutLine"
        Me.Chk_CutLine.UseVisualStyleBackColor = True
        '
        'Comb_CorelVer
        '
        Me.Comb_CorelVer.AccessibleDescription = Nothing
        Me.Comb_CorelVer.AccessibleName = Nothing
        resources.ApplyResources(Me.Comb_CorelVer, "Comb_CorelVer")
        Me.Comb_CorelVer.BackgroundImage = Nothing
        Me.Comb_CorelVer.FormattingEnabled = True
        Me.Comb_CorelVer.Items.AddRange(New Object() {resources.GetString("Comb_CorelVer.Items"), resources.GetString("Comb_CorelVer.Items1"), resources.GetString("Comb_CorelVer.Items2")})
        Me.Comb_CorelVer.Name = "Comb_CorelVer"
        '
        'Lab_PictureSoftWare
        '
        Me.Lab_PictureSoftWare.AccessibleDescription = Nothing
        Me.Lab_PictureSoftWare.AccessibleName = Nothing
        resources.ApplyResources(Me.Lab_PictureSoftWare, "Lab_PictureSoftWare")
        Me.Lab_PictureSoftWare.ForeColor = System.Drawing.Color.Maroon
        Me.Lab_PictureSoftWare.Name = "Lab_PictureSoftWare"
        '
        'frmBase
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.Lab_PictureSoftWare)
        Me.Controls.Add(Me.Comb_CorelVer)
        Me.Controls.Add(Me.GroupBoxZ)
        Me.Controls.Add(Me.GroupBoxPaperDep)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TitlePictureBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MinimizeBox = False
        Me.Name = "frmBase"
        Me.ShowIcon = False
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPaperDep.ResumeLayout(False)
        Me.GroupBoxPaperDep.PerformLayout()
        Me.GroupBoxZ.ResumeLayout(False)
        Me.GroupBoxZ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxPaperDep As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_Depmm As System.Windows.Forms.Label
    Friend WithEvents Tex_PaperDepthA As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonA4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxZ As System.Windows.Forms.GroupBox
    Friend WithEvents Chk_Dimension As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Buld As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_GuideLine As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_CutLine As System.Windows.Forms.CheckBox
    Friend WithEvents Comb_CorelVer As System.Windows.Forms.ComboBox
    Friend WithEvents Lab_PictureSoftWare As System.Windows.Forms.Label
End Class
End Namespace

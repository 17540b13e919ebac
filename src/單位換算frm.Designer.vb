Namespace DrawMarker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 單位換算frm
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
        Me.TitlePictureBox = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.comFromUnit = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labResult = New System.Windows.Forms.Label()
        Me.comToUnit = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitlePictureBox
        '
        Me.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TitlePictureBox.Location = New System.Drawing.Point(0, 0)
        Me.TitlePictureBox.Name = "TitlePictureBox"
        Me.TitlePictureBox.Size = New System.Drawing.Size(520, 60)
        Me.TitlePictureBox.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtValue)
        Me.GroupBox1.Controls.Add(Me.comFromUnit)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.labResult)
        Me.GroupBox1.Controls.Add(Me.comToUnit)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 70)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "單位換算"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(16, 30)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(100, 22)
        Me.txtValue.TabIndex = 0
        '
        'comFromUnit
        '
        Me.comFromUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comFromUnit.Location = New System.Drawing.Point(122, 30)
        Me.comFromUnit.Name = "comFromUnit"
        Me.comFromUnit.Size = New System.Drawing.Size(70, 22)
        Me.comFromUnit.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(206, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "="
        '
        'labResult
        '
        Me.labResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labResult.Location = New System.Drawing.Point(230, 30)
        Me.labResult.Name = "labResult"
        Me.labResult.Size = New System.Drawing.Size(100, 22)
        '
        'comToUnit
        '
        Me.comToUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comToUnit.Location = New System.Drawing.Point(336, 30)
        Me.comToUnit.Name = "comToUnit"
        Me.comToUnit.Size = New System.Drawing.Size(70, 22)
        Me.comToUnit.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(312, 154)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "換算"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(412, 154)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "離開"
        Me.Button2.UseVisualStyleBackColor = True
        '
        '單位換算frm
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(520, 198)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TitlePictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "單位換算frm"
        Me.Text = "單位換算"
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents comFromUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labResult As System.Windows.Forms.Label
    Friend WithEvents comToUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
End Namespace

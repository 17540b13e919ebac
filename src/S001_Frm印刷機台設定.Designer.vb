Namespace DrawMarker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S001_Frm印刷機台設定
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.機器名稱Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.單位Column = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.最大寬Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.最大長Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.最小寬Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.最小長Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.咬口尺寸Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.印刷機BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DrawMakerDataSet = New DrawMarker.DrawMakerDataSet()
        Me.印刷機TableAdapter = New DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter()
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitlePictureBox
        '
        Me.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TitlePictureBox.Location = New System.Drawing.Point(0, 0)
        Me.TitlePictureBox.Size = New System.Drawing.Size(600, 60)
        Me.TitlePictureBox.TabStop = False
        Me.TitlePictureBox.Name = "TitlePictureBox"
        '
        'DataGridView1
        '
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.機器名稱Column, Me.單位Column, Me.最大寬Column, Me.最大長Column, Me.最小寬Column, Me.最小長Column, Me.咬口尺寸Column})
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 72)
        Me.DataGridView1.Size = New System.Drawing.Size(576, 220)
        Me.DataGridView1.TabIndex = 0
        Me.DataGridView1.Name = "DataGridView1"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(192, 304)
        Me.Button4.Size = New System.Drawing.Size(96, 32)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "新增"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Name = "Button4"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(292, 304)
        Me.Button3.Size = New System.Drawing.Size(96, 32)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "刪除"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Name = "Button3"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(392, 304)
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "儲存"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(492, 304)
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "離開"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Name = "Button2"
        '
        '機器名稱Column
        '
        Me.機器名稱Column.DataPropertyName = "機器名稱"
        Me.機器名稱Column.HeaderText = "機器名稱"
        Me.機器名稱Column.Name = "機器名稱Column"
        Me.機器名稱Column.Width = 100
        '
        '單位Column
        '
        Me.單位Column.DataPropertyName = "單位"
        Me.單位Column.HeaderText = "單位"
        Me.單位Column.Name = "單位Column"
        Me.單位Column.Width = 60
        '
        '最大寬Column
        '
        Me.最大寬Column.DataPropertyName = "最大寬"
        Me.最大寬Column.HeaderText = "最大寬"
        Me.最大寬Column.Name = "最大寬Column"
        Me.最大寬Column.Width = 70
        '
        '最大長Column
        '
        Me.最大長Column.DataPropertyName = "最大長"
        Me.最大長Column.HeaderText = "最大長"
        Me.最大長Column.Name = "最大長Column"
        Me.最大長Column.Width = 70
        '
        '最小寬Column
        '
        Me.最小寬Column.DataPropertyName = "最小寬"
        Me.最小寬Column.HeaderText = "最小寬"
        Me.最小寬Column.Name = "最小寬Column"
        Me.最小寬Column.Width = 70
        '
        '最小長Column
        '
        Me.最小長Column.DataPropertyName = "最小長"
        Me.最小長Column.HeaderText = "最小長"
        Me.最小長Column.Name = "最小長Column"
        Me.最小長Column.Width = 70
        '
        '咬口尺寸Column
        '
        Me.咬口尺寸Column.DataPropertyName = "咬口尺寸"
        Me.咬口尺寸Column.HeaderText = "咬口尺寸"
        Me.咬口尺寸Column.Name = "咬口尺寸Column"
        Me.咬口尺寸Column.Width = 70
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
        'S001_Frm印刷機台設定
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(600, 348)
        Me.Controls.Add(Me.TitlePictureBox)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "S001_Frm印刷機台設定"
        Me.Text = "印刷機台設定"
        CType(Me.TitlePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.印刷機BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawMakerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents 機器名稱Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 單位Column As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents 最大寬Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 最大長Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 最小寬Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 最小長Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 咬口尺寸Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 印刷機BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DrawMakerDataSet As DrawMarker.DrawMakerDataSet
    Friend WithEvents 印刷機TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
End Class
End Namespace

' Collects box dimensions and paper options for a lid-and-base box, then drives CorelDRAW through
' the shared Draw object to draw the dieline and impose it on a sheet. Load fills the
' printing-method and press tables, sets up the fold-edge controls from SoftTitle and runs 分析.
' Button1 steps through the three tabs, re-running 分析, and on the last tab calls 開始繪製. 開始繪製 opens
' a document for each selected part through SetNewPage, runs a calculation routine that fills
' shared sizes (SL, SW, SH, Wid_size, Heig_size), sizes the page, draws, then imposes, with doc1
' carrying the document between these calls.
Namespace DrawMarker
Partial Public Class B016天地蓋盒frm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents 印刷機TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
    Friend WithEvents DrawMakerDataSet As DrawMarker.DrawMakerDataSet
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TexPrintMinHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMinWd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMaxHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMaxWd As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents comPaperUnit As System.Windows.Forms.ComboBox
    Friend WithEvents LabPaperHd As System.Windows.Forms.Label
    Friend WithEvents LabPaperWd As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents 印工BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 印工TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter

    ''' <summary>
    ''' Untyped, so every call on it is late-bound. SetNewPage(0) replaces it with a new document,
    ''' and SetNewPage(1) needs it to be set already.
    ''' </summary>
    Dim doc1

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub

    Private Sub 天地蓋盒frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '載入軟體時一併載入印刷工法到Combox控制項內
        Me.印工TableAdapter.Fill(Me.DrawMakerDataSet.印工)
        ' Kept False while the tables, unit and fold-edge controls are set up, and turned True
        ' only just before 分析 runs.
        InitFlage = False
        comPaperUnit.Text = My.Settings.UnitSet
        '載入印刷機大小
        Me.印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)

        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image()
        Me.Text = SoftTitle
        ' If SoftTitle matches neither resource, the fold-edge controls keep their designer state.
        Select Case SoftTitle
            Case My.Resources.天地蓋盒標準型
                CheckBox6.Checked = False
                CheckBox6.Visible = False
                TextBox7.Visible = False
                Label10.Visible = False
                Label11.Visible = False
            Case My.Resources.天地蓋盒摺邊型
                CheckBox6.Checked = True
                CheckBox6.Visible = True
                TextBox7.Visible = True
                Label10.Visible = True
                Label11.Visible = True
        End Select
        InitFlage = True
        分析()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Moves from tab 0 to 1 and from 1 to 2, recomputing with 分析 each time; only a click on
        ' tab 2 draws. The action follows the current tab index, so a tab picked by hand changes
        ' what the click does.
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedIndex = 1
                Button1.Text = My.Resources.下一步
                分析()
            Case 1
                TabControl1.SelectedIndex = 2
                Button1.Text = My.Resources.繪製稿件
                分析()
            Case 2
                開始繪製()
        End Select
    End Sub
    Sub 開始繪製()
        Try
            ' Drawing stops without a message when OpenCorelDraw returns False.
            If OpenCorelDraw() = False Then
                Exit Sub
            End If
            Me.WindowState = FormWindowState.Minimized


            ' Draws the lid. The sizes are in centimetres, so the label multiplies them by 10 for
            ' mm; for example, SL 12 prints as 120.
            If RadioButton5.Checked Then
                SetNewPage(0, "上蓋")
                計算2(0)
                doc1.MasterPage.SetSize(Wid_size, Heig_size)
                UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
                HeavenEarthBox()
                If TurnTo_Flage = True Then

                    拼版轉向()

                Else

                    拼版()

                End If
            End If

            ' Both branches call SetNewPage with 0, so the base always gets its own new document.
            ' When both parts are selected, doc1 then points at the base's document.
            If RadioButton6.Checked Then
                If RadioButton5.Checked = True Then
                    SetNewPage(0, "底盒")
                Else
                    SetNewPage(0, "底盒")
                End If
                ' With fold edges, 計算1 and HeavenEarthHEMBox are used. Without them, the lid's
                ' 計算2/HeavenEarthBox path runs with argument 1.
                If CheckBox6.Checked = True Then
                    '按摺邊方式計算
                    計算1()
                    doc1.MasterPage.SetSize(Wid_size, Heig_size)
                    UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
                    HeavenEarthHEMBox()

                    If TurnTo_Flage = True Then

                        拼版轉向()

                    Else

                        拼版()

                    End If
                Else
                    計算2(1)
                    doc1.MasterPage.SetSize(Wid_size, Heig_size)
                    UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)
                    HeavenEarthBox()
                    If TurnTo_Flage = True Then

                        拼版轉向()

                    Else

                        拼版()

                    End If
                End If
            End If
            ' Activates the layer that SetNewPage creates on the first page of a new document.
            Draw.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
            全螢幕預覽()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the mm entries to centimetres, the document unit. If no thickness option is
    ''' checked, PaperSize and PaperSizeA keep their earlier values.
    ''' </summary>
    Sub 計算()
        SL = Val(TextBox4.Text()) / 10
        SW = Val(TextBox5.Text()) / 10
        SH = Val(TextBox6.Text()) / 10
        If RadioButton1.Checked = True Then
            PaperSize = 0.1
            PaperSizeA = 0
        ElseIf RadioButton2.Checked = True Then
            PaperSize = 0.15
            PaperSizeA = 0.15
        ElseIf RadioButton3.Checked = True Then
            PaperSize = 0.25
            PaperSizeA = 0.25
        ElseIf RadioButton4.Checked = True Then
            PaperSize = Val(TextBox8.Text()) / 10
            PaperSizeA = PaperSize
        End If
        ' For example, with option 3 (0.25), fold edge checked and TextBox7 = 8, IstCarSize is
        ' 0.625. With TextBox7 = 4 it is 0.4, the entry converted to cm.
        If CheckBox6.Checked = True And Val(TextBox7.Text()) > 5 Then
            IstCarSize = PaperSize * 2.5
        Else
            IstCarSize = Val(TextBox7.Text()) / 10
        End If
    End Sub
    ''' <summary>
    ''' RL 0 opens a new centimetre-based document; RL 1 adds one page to doc1. Any other RL does
    ''' nothing. An empty PageName leaves the page name unchanged.
    ''' </summary>
    Sub SetNewPage(ByVal RL As Integer, Optional ByVal PageName As String = "")
        Select Case RL
            Case 0
                Draw.Unit = cdrCentimeter
                doc1 = Draw.CreateDocument
                If PageName <> "" Then Draw.ActivePage.Name = PageName
                doc1.Unit = cdrCentimeter
                ' The layer is created only on page 1, so pages added with RL 1 do not get it.
                doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
            Case 1
                doc1.AddPages(1)
                If PageName <> "" Then Draw.ActivePage.Name = PageName
        End Select

    End Sub

End Class
End Namespace

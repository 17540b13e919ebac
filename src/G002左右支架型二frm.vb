' Reads box and sheet dimensions from the form, works out the size of one piece and of the whole
' sheet, and draws the result through the shared Draw object. Button1 walks the tab control
' forward one page at a time, calling 分析 after each step, and on the last page runs 開始繪製. 開始繪製
' calls 計算, which fills the class-level size fields in centimetres. It then creates a page of that
' size, draws and groups three shapes, and tiles the group with 拼版 or 拼版轉向 according to
' TurnTo_Flage. Closing the form stores the chosen unit and shows the start form again.
Namespace DrawMarker
Partial Public Class G002左右支架型二frm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TitlePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPaper_Gap As System.Windows.Forms.TextBox
    Friend WithEvents txtGap_W As System.Windows.Forms.TextBox
    Friend WithEvents txtGap_H As System.Windows.Forms.TextBox
    Friend WithEvents comPaperUnit As System.Windows.Forms.ComboBox
    Friend WithEvents LabPaperHd As System.Windows.Forms.Label
    Friend WithEvents LabPaperWd As System.Windows.Forms.Label
    Friend WithEvents txtAppraiseNumber As System.Windows.Forms.TextBox
    Friend WithEvents DrawMakerDataSet As DrawMarker.DrawMakerDataSet
    Friend WithEvents 印刷機TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
    Private WithEvents labPrintUnit As System.Windows.Forms.Label
    Friend WithEvents txtGrip_Size As System.Windows.Forms.TextBox
    Friend WithEvents labModel_H As System.Windows.Forms.Label
    Friend WithEvents labModel_W As System.Windows.Forms.Label
    Friend WithEvents 印工TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter

#Region "宣告變數"
    '=================================================================
    '宣告變數
    '=================================================================
    Private Paper_Depth, O_Size, SL, SW, SH, SLa, Swa, ShA, SLa2, Sh2 As Single                     '台紙

    ''' <summary>
    ''' RLwd is the width left on one side of the groove; Wid_Size and Heig_Size become the page
    ''' size passed to SetSize, in centimetres.
    ''' </summary>
    Private RLwd, Wid_Size, MoveX As Single               '寬
    Private Heig_Size, MoveY As Single
    ''' <summary>
    ''' Gaps between neighbouring pieces across (Gap_W) and down (Gap_H), converted from millimetres
    ''' by 計算.
    ''' </summary>
    Private Gap_W, Gap_H As Single
    Private AppraiseNumber As Long

    Private InitFlage As Boolean
    ''' <summary>
    ''' Set by 計算 when the tiled layout is taller than it is wide; 開始繪製 then tiles with 拼版轉向 instead
    ''' of 拼版.
    ''' </summary>
    Private TurnTo_Flage As Boolean
    ''' <summary>
    ''' One piece's width and height, plus the strip that two adjacent rows share and so overlap by.
    ''' </summary>
    Private SingModel_Wd, singModel_Hd, UseCommon_distance As Single
    Private Paper_Gap As Single
    Private Grip_Size As Single            '夾頭
    ''' <summary>
    ''' Column and row counts of the tiled layout, read from labModel_W and labModel_H.
    ''' </summary>
    Private Model_W, Model_H As Integer               '寬
    Private Sub 左右支架型二frm_Load(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles MyBase.Load
        '==================================================================================
        ''''開啟檔案時 所執行 的程式
        '==================================================================================
        印工TableAdapter.Fill(DrawMakerDataSet.印工)

        ' InitFlage stays False while the tables and the unit box are filled, and is set True just
        ' before the first 分析 call.
        InitFlage = False
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        comPaperUnit.Text = My.Settings.UnitSet
        印刷機TableAdapter.Fill(DrawMakerDataSet.印刷機)

        InitFlage = True
        分析()
    End Sub
#End Region

    Private Sub 左右支架型二frm_FormClosing(ByVal eventSender As System.Object,
                                             ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Persists the unit choice so the next Load restores it into comPaperUnit.
        My.Settings.UnitSet = comPaperUnit.Text
        StarUp_frm.Show()
    End Sub

    Private Sub 左右支架型二frm_FormClosed(ByVal eventSender As System.Object,
                                            ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed
    End Sub

#Region "執行1"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub

#End Region
    Private Sub Button1_Click(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles Button1.Click
        ' Pages 0 and 1 only advance the tab and relabel the button; drawing happens only when the
        ' last page is already selected.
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
        Dim S0 As Object
        Try
            ' Nothing is drawn if the drawing application cannot be opened.
            If Not OpenCorelDraw() Then Exit Sub

            Me.WindowState = FormWindowState.Minimized


            計算()
            ' 計算 warns and leaves early on a too-narrow groove, but that exit only ends 計算, so the
            ' same test is repeated here to restore the window and stop drawing.
            If SW - Swa < 2 Then
                Me.WindowState = FormWindowState.Normal
                Exit Sub
            End If

            ' All sizes are in centimetres because 計算 divides millimetre inputs by 10; for example
            ' 100 in TextBox5 gives SW = 10.
            Draw.Unit = cdrCentimeter
            S0 = Draw.CreateDocument

            S0.Unit = cdrCentimeter

            S0.MasterPage.SetSize(Wid_Size, Heig_Size)


            LR1 = S0.Pages(1).CreateLayer(My.Resources.尺寸台紙)


            UsersName(0.3, -1, SL * 10 & " X " & SW * 10 & " X " & SH * 10 _
                      & "mm  紙大: " & Val(LabPaperWd.Text) & " X " & Val(LabPaperHd.Text) & comPaperUnit.Text)

            支架型二(MoveX, MoveY + SH)

            ' 主片由 y = -(MoveY + SH) 起畫, 固定片接在主片上方 (單模高所留的一條)
            固定片(0, (SL - Paper_Depth + (SH - Paper_Depth) + SL) * 2 + SH - (MoveY + SH), "Dstr_Box0002")
            固定片(-O_Size * 4, (SL - Paper_Depth + (SH - Paper_Depth) + SL) * 2 + SH - (MoveY + SH), "Dstr_Box0003")

            ' The three shapes are found by name in the size layer and grouped as Dstr_BoxGroup,
            ' which both tiling routines look up by that name.
            With Draw.ActivePage.Layers(My.Resources.尺寸台紙)
                Draw.ActiveDocument.CreateSelection(.SelectableShapes("Dstr_Box0001"),
                                                    .SelectableShapes("Dstr_Box0002"),
                                                    .SelectableShapes("Dstr_Box0003"))
            End With

            S1 = Draw.ActiveSelection.Group
            S1.Name = "Dstr_BoxGroup"
            If TurnTo_Flage Then
                拼版轉向()
            Else
                拼版()
            End If


            全螢幕預覽()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out Model_H rows by Model_W columns; the original group stays as row 1, column 1, and
    ''' each other cell is a renamed duplicate of it.
    ''' </summary>
    Sub 拼版()
        Dim i, j As Integer
        Dim MovX, MovY As Single

        MovX = 0
        MovY = 0

        For i = 1 To Model_H
            If j = 1 And i = 1 Then
                MovX = 0
            Else
                If i = 1 Then
                    MovX = 0
                Else
                    ' Each new row moves up by one piece height plus Gap_H minus the shared strip,
                    ' so adjacent rows overlap by UseCommon_distance.
                    MovY = MovY + singModel_Hd + Gap_H - UseCommon_distance
                    MovX = 0
                End If

            End If
            For j = 1 To Model_W
                If i = 1 Then
                    If j > 1 Then
                        ' Copies are always taken from the original group, so MovX and MovY are
                        ' offsets from the first cell, not from the previous copy.
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙).Shapes("Dstr_BoxGroup").Duplicate

                        S1.Name = "Dstr_BoxGroup" & j

                        MovX = MovX + SingModel_Wd + Gap_W
                        S1.Move(MovX, MovY)


                    End If
                Else

                    If j > 1 Then
                        MovX = MovX + SingModel_Wd + Gap_W
                    End If


                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙) _
                         .Shapes("Dstr_BoxGroup").Duplicate

                    S1.Name = "Dstr_BoxGroup" & j


                    If i Mod 2 = 0 Then
                    End If

                    S1.Move(MovX, MovY)
                End If
            Next
        Next i
    End Sub
    ''' <summary>
    ''' Same grid as 拼版 but with the group turned a quarter turn, so row offsets go along x and
    ''' column offsets along y in the Move calls.
    ''' </summary>
    Sub 拼版轉向()
        Dim i, j As Integer
        Dim MovY As Single
        Dim MovX As Single
        MovX = 0
        MovY = 0
        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙) _
                 .Shapes("Dstr_BoxGroup")


        S1.Rotate(-90.0#)
        ' Shifts by half the difference of height and width; for example Wd 10 and Hd 31.8 give
        ' 10.9 right and 10.9 down.
        S1.Move((singModel_Hd - SingModel_Wd) / 2, -(singModel_Hd - SingModel_Wd) / 2)

        For i = 1 To Model_H
            If i = 1 Then
                MovY = 0
            Else
                MovY = MovY + singModel_Hd + Gap_H - UseCommon_distance
            End If

            ' Both branches reset MovX, so each row starts its column offsets at zero.
            If i Mod 2 = 0 Then

                MovX = 0

            Else
                MovX = 0

            End If
            For j = 1 To Model_W
                If i = 1 Then

                    If j <> 1 Then
                        S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙) _
                             .Shapes("Dstr_BoxGroup").Duplicate

                        S1.Name = "Dstr_BoxGroup" & i

                        If i Mod 2 = 0 Then
                            S1.Rotate(180)
                            MovX = MovX + singModel_Hd + Gap_W - UseCommon_distance
                        Else
                            If j Mod 2 = 0 Then
                                MovX = MovX + SingModel_Wd + Gap_W
                            Else
                                MovX = MovX + SingModel_Wd + Gap_W
                            End If
                        End If
                        S1.Move(MovY, MovX)
                    End If
                Else


                    S1 = Draw.ActivePage.Layers(My.Resources.尺寸台紙) _
                         .Shapes("Dstr_BoxGroup").Duplicate

                    S1.Name = "Dstr_BoxGroup" & i

                    If i Mod 2 = 0 Then

                        ' Pieces in even rows are turned half a turn relative to odd rows.
                        S1.Rotate(180.0#)
                    End If
                    If j > 1 Then
                        MovX = MovX + SingModel_Wd + Gap_W
                    End If
                    S1.Move(MovY, MovX)

                End If
            Next
        Next


    End Sub
#Region "計算寬度和高度-----------------------------------"
    Sub 計算()
        ' Groove sizes come from TextBox1 to TextBox3 and outer sizes from TextBox5 to TextBox7,
        ' all in millimetres divided by 10.
        Swa = Val(TextBox1.Text) / 10
        SLa = Val(TextBox2.Text) / 10
        ShA = Val(TextBox3.Text) / 10


        SW = Val(TextBox5.Text) / 10
        SL = Val(TextBox6.Text) / 10
        SH = Val(TextBox7.Text) / 10

        Model_H = Val(labModel_H.Text)
        Model_W = Val(labModel_W.Text)

        Paper_Gap = Val(txtPaper_Gap.Text) / 10        '紙間隙

        ' Grip size is not divided by 10; it is converted from the printer unit, and if no unit
        ' matches, the previous Grip_Size is kept.
        Select Case labPrintUnit.Text
            Case My.Resources.公分
                Grip_Size = Val(txtGrip_Size.Text)
            Case My.Resources.吋
                Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
            Case My.Resources.寸
                Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
        End Select

        Gap_W = Val(txtGap_W.Text) / 10        '一模分距或兩模邊緣
        Gap_H = Val(txtGap_H.Text) / 10        '模上下邊緣
        AppraiseNumber = Val(txtAppraiseNumber.Text)


        If SW - Swa < 2 Then
            MsgBox(My.Resources.凹槽寬度)
            Exit Sub
        End If
        ' Height and depth problems only warn; calculation continues with the entered values.
        If SH - ShA < 1 Then MsgBox(My.Resources.凹槽高度)
        If SL - SLa < 0.5 Then MsgBox(My.Resources.凹槽深度)

        Sh2 = SH / 2
        SLa2 = SL / 2
        RLwd = (SW - Swa) / 2           '一邊凹槽寬度
        ' If no radio button is checked, Paper_Depth keeps its earlier value.
        If RadioButton1.Checked = True Then            '選擇台紙厚度
            Paper_Depth = 0.1
        ElseIf RadioButton2.Checked = True Then
            Paper_Depth = 0.2
        ElseIf RadioButton3.Checked = True Then
            Paper_Depth = 0.3
        ElseIf RadioButton4.Checked = True Then
            Paper_Depth = Val(TextBox4.Text) / 10
        End If
        ' For example SW 10 and Swa 6 give RLwd 2, so with 0.2 thickness O_Size = (2 - 0.2) / 2 =
        ' 0.9.
        If RLwd <= 3 Then
            O_Size = (RLwd - Paper_Depth) / 2
        Else
            O_Size = RLwd / 3          '爪子寬度
        End If

        '高

        SingModel_Wd = SW
        ' With SL 3, SH 5 and thickness 0.2 this is (2.8 + 4.8 + 3) * 2 + 5 + 2.8 * 2 = 31.8, and
        ' UseCommon_distance is 5.6.
        singModel_Hd = (SL - Paper_Depth + (SH - Paper_Depth) + SL) * 2 + SH + (SL - Paper_Depth) * 2
        UseCommon_distance = (SL - Paper_Depth) * 2

        Wid_Size = SingModel_Wd * Model_W + Gap_W * (Model_W - 1)
        ' Continuing the example with 2 rows and Gap_H 0.5 gives 63.6 + 0.5 - 5.6 = 58.5; with 3
        ' columns of 10 and Gap_W 0.3 the width is 30.6, so the sizes are swapped and TurnTo_Flage
        ' is set.
        Heig_Size = singModel_Hd * Model_H + Gap_H * (Model_H - 1) - UseCommon_distance * (Model_H - 1)
        Dim Temp As Single
        If Heig_Size > Wid_Size Then                    '轉向
            Temp = Heig_Size
            Heig_Size = Wid_Size
            Wid_Size = Temp
            TurnTo_Flage = True
        Else
            TurnTo_Flage = False
        End If


        MoveX = 0
        MoveY = -(SL + SL)
        ' Margins are added after any swap: paper gap on both sides of the width, and paper gap
        ' plus grip on the height only.
        Wid_Size = Wid_Size + (Paper_Gap * 2)
        Heig_Size = Heig_Size + Paper_Gap
        Heig_Size = Heig_Size + Grip_Size

        If CheckBox9.Checked Then
            ' When CheckBox9 is checked, the height is reduced by a fixed 0.5 cm.
            Heig_Size = Heig_Size - 0.5
        End If

    End Sub
#End Region

End Class
End Namespace

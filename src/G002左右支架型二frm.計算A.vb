' Sizes a printed sheet for a grid of left/right bracket die models and splits a required quantity
' into 500-unit lots plus a remainder. It reads the form's text boxes, checks groove clearances,
' builds one model's width and length, and tiles Model_W by Model_H copies. It then orients the
' sheet, adds margins and grip, and converts the result to the selected unit. Class fields such as
' Sh2, RLwd, O_Size, TurnTo_Flage and MoveY are set here for use elsewhere in the class.
Namespace DrawMarker
    Partial Public Class G002左右支架型二frm
        Inherits System.Windows.Forms.Form

        ''DIM 變數區

        Friend WithEvents labLin As System.Windows.Forms.Label
        Friend WithEvents labPaper As System.Windows.Forms.Label

        Public Function 計算A(ByVal Model_W As Single, ByVal Model_H As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single) As Integer
            Dim PaperHeigSize As Double
            ' Dimension entries are divided by ten, while the grip entry is only unit-converted.
            Swa = Val(TextBox1.Text) / 10
            SLa = Val(TextBox2.Text) / 10
            ShA = Val(TextBox3.Text) / 10
            SW = Val(TextBox5.Text) / 10
            SL = Val(TextBox6.Text) / 10
            SH = Val(TextBox7.Text) / 10
            ' Like the other boxes, Val reads empty or non-numeric text as zero.
            Paper_Gap = Val(txtPaper_Gap.Text) / 10
            Select Case labPrintUnit.Text
                Case My.Resources.公分
                    Grip_Size = Val(txtGrip_Size.Text)
                Case My.Resources.吋
                    Grip_Size = 英吋轉公分(Val(txtGrip_Size.Text), 3)
                Case My.Resources.寸
                    Grip_Size = 台寸轉公分(Val(txtGrip_Size.Text), 3)
            End Select
            Gap_W = Val(txtGap_W.Text) / 10
            Gap_H = Val(txtGap_H.Text) / 10
            AppraiseNumber = Val(txtAppraiseNumber.Text)

            ' Too little width clearance only shows a message, so the function returns 0 and
            ' leaves every ByRef output unchanged; the height and depth checks below only warn and
            ' carry on.
            If SW - Swa < 2 Then
                MsgBox(My.Resources.凹槽寬度)
            Else

                If SH - ShA < 1 Then
                    MsgBox(My.Resources.凹槽高度)
                End If
                If SL - SLa < 0.5 Then
                    MsgBox(My.Resources.凹槽深度)
                End If

                Sh2 = SH / 2
                SLa2 = SL / 2

                RLwd = (SW - Swa) / 2

                ' If no radio button is checked, Paper_Depth keeps its earlier value.
                If RadioButton1.Checked = True Then
                    Paper_Depth = 0.1
                ElseIf RadioButton2.Checked = True Then
                    Paper_Depth = 0.2
                ElseIf RadioButton3.Checked = True Then
                    Paper_Depth = 0.3
                ElseIf RadioButton4.Checked = True Then
                    Paper_Depth = Val(TextBox4.Text) / 10
                End If

                ' For example, RLwd 2 with depth 0.2 gives (2 - 0.2) / 2 = 0.9, and RLwd 6 gives 6
                ' / 3 = 2.
                If RLwd <= 3 Then
                    O_Size = (RLwd - Paper_Depth) / 2
                Else
                    O_Size = RLwd / 3
                End If

                SingModel_Wd = SW
                ' With SL 3, SH 2 and depth 0.2: (2.8 + 1.8 + 3) * 2 + 2 + 5.6 = 22.8.
                singModel_Hd = (((SL - Paper_Depth) + (SH - Paper_Depth)) + SL) * 2 + SH + ((SL - Paper_Depth) * 2) ' 單模長度
                UseCommon_distance = (SL - Paper_Depth) * 2

                Wid_Size = SingModel_Wd * Model_W + (Gap_W * (Model_W - 1))


                ' Adjacent rows overlap by UseCommon_distance, so it is subtracted once for each
                ' of the Model_H - 1 joins.
                Heig_Size = (singModel_Hd * Model_H + (Gap_H * (Model_H - 1)) - (UseCommon_distance * (Model_H - 1)))

                '先判斷方向
                If Heig_Size > Wid_Size Then
                    Dim Temp As Single
                    Temp = Heig_Size
                    Heig_Size = Wid_Size
                    Wid_Size = Temp
                    TurnTo_Flage = True
                Else
                    TurnTo_Flage = False
                End If

                MoveX = 0
                MoveY = -(SL + SL)
                '紙寬

                Wid_Size = Wid_Size + Paper_Gap * 2

                Heig_Size = Heig_Size + Paper_Gap

                Heig_Size = Heig_Size + Grip_Size

                If CheckBox9.Checked = True Then
                    Heig_Size = Heig_Size - 0.5
                End If

                pmw = Wid_Size
                pmh = Heig_Size
                Select Case labPrintUnit.Text
                    Case My.Resources.公分
                        pmw = Wid_Size
                        pmh = Heig_Size
                    Case My.Resources.吋
                        pmw = 公分轉英吋(Wid_Size, 3)
                        pmh = 公分轉英吋(Heig_Size, 3)
                    Case My.Resources.寸
                        pmw = 公分轉台寸(Wid_Size, 3)
                        pmh = 公分轉台寸(Heig_Size, 3)
                    ' An unknown unit label falls back to the same conversion as 寸.
                    Case Else
                        pmw = 公分轉台寸(Wid_Size, 3)
                        pmh = 公分轉台寸(Heig_Size, 3)
                End Select
                '將每版數量除上模具列數與行數 得到理論值 有餘數即無條件進位 得到刀數
                PaperHeigSize = Math.Ceiling((AppraiseNumber / (Model_W * Model_H)))

                If (PaperHeigSize * 10) Mod 10 <> 0 Then
                    PaperHeigSize = PaperHeigSize - ((PaperHeigSize * 10) Mod 10) / 10 + 1
                End If

                ' For example, 1250 gives a remainder of 250 and (1250 - 250) / 500 = 2 lots.
                labPaper.Text = Int(PaperHeigSize Mod 500)

                If PaperHeigSize >= 500 Then
                    labLin.Text = (PaperHeigSize - Val(labPaper.Text)) / 500
                Else
                    labLin.Text = 0
                End If

                LIN1 = Val(labLin.Text)
                PAPER1 = Val(labPaper.Text)

                計算A = Model_W * Model_H
            End If
        End Function

    End Class
End Namespace

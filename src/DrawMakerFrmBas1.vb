' Drives a wizard form that searches a 10 × 10 grid of sheet and model indices for printable
' layouts. For each pair, 計算A returns a printed sheet size and a model count, and only pairs that
' fit the printer's min/max size boxes are kept. Those are listed, and the one with the lowest
' computed cost is suggested. Kept results go into parallel 1-based arrays whose index is one more
' than the matching ListBox1 row, so list clicks and unit changes read them back with
' SelectedIndex + 1. Most input changes re-run 分析, which does nothing while InitFlage is False.
' ShowPicture, 計算A and 開始繪製 are empty overridable hooks here, so preview, size calculation and
' drawing depend on overrides.
Namespace DrawMarker
Public Class DrawMakerFrmBas1

    Dim bInitFlage As Boolean
    Dim TurnTo_Flage As Boolean
    Dim Pg, Layer, collPages, col, lr1 As Object
    Dim Wid_Size As Single       'Earsize
    Dim Heig_size As Single
    Dim InsertSize As Single
    Dim EarSize As Single
    Dim TonWD As Single
    Dim TonHe As Single
    Dim Ax(50) As Single
    Dim Ay(50) As Single
    Dim BX(5) As Single
    Dim BY(5) As Single
    Dim CX(30) As Single
    Dim CY(30) As Single
    Dim DX(50) As Single
    Dim DY(50) As Single
    Dim Yb As Single
    Dim Startindex As Boolean
    Dim KLineX(30) As Single
    Dim KLINEY(30) As Single
    Dim Gap_W As Single 'StyleGAP
    Dim Gap_H As Single
    Dim Model_W As Integer
    Dim Model_H As Integer
    Dim Paper_Gap As Single
    Dim Grip_Size As Single
    Dim MoveX As Single
    Dim MoveY As Single
    Dim AppraiseNumber As Int64 '估價單號
    Dim CoveMoveSize As Single
    Dim TonMoveSize As Single
    Dim UseCommon_distance As Single
    Dim UseCommon_distanceX As Single
    Dim singModel_Hd As Single
    Dim singModel_Wd As Single
    Dim PrintWdSize As Single
    Dim PrintHdSize As Single
    Dim modl As Integer
    ''' <summary>
    ''' ModpW, ModpH, Modw, ModH, Lin2 and Paper2 are parallel arrays that 分析 fills from index 1
    ''' upward, in the order entries are added to ListBox1; 分析 never writes slot 0.
    ''' </summary>
    Dim ModpW(230) As Single
    Dim ModpH(230) As Single
    Dim Modw(230) As Integer
    Dim ModH(230) As Integer
    ''' <summary>
    ''' Holds the model count of the cheapest candidate so far during 分析, and is shown in the
    ''' suggestion message afterwards.
    ''' </summary>
    Dim Totalmod As Integer = 0
    ''' <summary>
    ''' Lin1 and Paper1 receive the ByRef outputs of each 計算A call and are copied into Lin2 and
    ''' Paper2.
    ''' </summary>
    Dim Lin1 As Single
    Dim Paper1 As Single
    Dim Lin2(230) As Single
    Dim Paper2(230) As Single


    Private Sub DrawMakerFrmBas1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub


    ''' <summary>
    ''' Both table adapters are filled before any analysis, because 分析 prices through
    ''' 印工TableAdapter. InitFlage is cleared so that handlers fired while controls are set up find
    ''' 分析 a no-op.
    ''' </summary>
    Private Sub DrawMakerFrmBas1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        印工TableAdapter.Fill(Me.DrawMakerDataSet.印工)
        InitFlage = False
        ' Setting the text raises comPaperUnit_TextChanged, which reads array slot SelectedIndex +
        ' 1, and that is slot 0 while the list is empty.
        Me.comPaperUnit.Text = My.Settings.UnitSet

        印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)
        Me.TitlePicture.Image = My.Forms.StarUp_frm.TitlePicture.Image
        Startindex = True
        ShowPicture()
    End Sub

    ''' <summary>
    ''' Closing this form by any route shows StarUp_frm again; eventArgs.Cancel is not changed, so
    ''' the close is not cancelled.
    ''' </summary>
    Private Sub DrawMakerFrmBas1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        My.Forms.StarUp_frm.Show()
    End Sub

    ''' <summary>
    ''' Empty hook; Load and the PastLeft_Check and TongBuckChkBox handlers call it to refresh the
    ''' preview.
    ''' </summary>
    Public Overridable Sub ShowPicture()

    End Sub

    ''' <summary>
    ''' Called by 分析 with sheet index i and model index MM (1–10 each). It must return the model
    ''' count and set pmw, pmh, LIN1 and PAPER1 through ByRef; the empty body here returns 0 and
    ''' leaves them unchanged.
    ''' </summary>
    Public Overridable Function 計算A(ByVal Model_W1 As Single, ByVal Model_H1 As Single, ByRef pmw As Single, ByRef pmh As Single, ByRef LIN1 As Single, ByRef PAPER1 As Single, ByVal isPicture As Boolean) As Integer

    End Function

    ''' <summary>
    ''' Empty hook run when ButtonNext is pressed on the third tab.
    ''' </summary>
    Public Overridable Sub 開始繪製()

    End Sub

    ''' <summary>
    ''' Sets Draw's unit before CreateDocument and the new document's unit after it, then adds a
    ''' layer named by the 尺寸台紙 resource to page 1.
    ''' </summary>
    Sub SetNewPage()
        '--------改變輸出單位
        Draw.Unit = cdrCentimeter
        DOC1 = Draw.CreateDocument
        DOC1.Unit = cdrCentimeter
        DOC1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
    End Sub


    Sub 分析()
        Dim Pmw, Pmh As Single
        Dim str As String
        Dim TotalModel As Integer
        Dim i, MM, LinModel As Integer
        Dim PosPrint As Integer
        Dim Mflage As Boolean = False
        Dim PricesModel As Double = 0
        Dim PrintWCost, DollPrice, printDoll As Double
        Dim LIN3 As Double
        Dim HdCost As Double
        ' No analysis runs until InitFlage is True.
        If InitFlage = False Then Exit Sub

        ' Val reads the leading number of each box, so blank or non-numeric text becomes 0, and a
        ' max of 0 then rejects every positive size.
        Dim MaxPrintWdSize As Single = Val(TexPrintMaxWd.Text)
        Dim MaxPrintHdSize As Single = Val(TexPrintMaxHd.Text)
        Dim MinPrintWdSize As Single = Val(TexPrintMinWd.Text)
        Dim MinPrintHdSize As Single = Val(TexPrintMinHd.Text)

        ListBox1.Items.Clear()
        TotalModel = 0        '實際最大可印數
        modl = 0
        Totalmod = 0
        ' 100 combinations are tried, so TotalModel reaches at most 100, well inside the 230-slot
        ' arrays.
        For i = 1 To 10    '印紙
            For MM = 1 To 10   '模
                modl = 計算A(i, MM, Pmw, Pmh, Lin1, Paper1, False)
                ' The fit test uses the unrounded sizes from 計算A; rounding happens only
                ' afterwards, and the rounded values are what get stored and priced.
                If Pmw <= MaxPrintWdSize And Pmh <= MaxPrintHdSize And Pmw >= MinPrintWdSize And Pmh >= MinPrintHdSize Then
                    TotalModel = TotalModel + 1
                    Mflage = True
                    ' LinModel is the second argument to RoundA: 3 for the 寸 or 吋 unit text, 1 for
                    ' 公分; any other text keeps the previous match's value, or 0 on the first.
                    Select Case labPrintUnit2.Text
                        Case My.Resources.寸
                            LinModel = 3
                        Case My.Resources.吋
                            LinModel = 3
                        Case My.Resources.公分
                            LinModel = 1
                    End Select

                    Pmw = RoundA(Pmw, LinModel)
                    Pmh = RoundA(Pmh, LinModel)
                    str = Pmw & " X " & Pmh & labPrintUnit2.Text & " " & modl & " " & My.Resources.模
                    ListBox1.Items.Add(str)

                    ' Stored at TotalModel, which equals this entry's ListBox1 row plus one.
                    ModpW(TotalModel) = Pmw
                    ModpH(TotalModel) = Pmh
                    Modw(TotalModel) = i
                    ModH(TotalModel) = MM
                    Lin2(TotalModel) = Lin1
                    Paper2(TotalModel) = Paper1

                    ' Worked example: Lin1 = 2 and Paper1 = 100 give LIN3 = 1100, and modl = 3
                    ' gives HdCost = 800 + 2 × 300 = 1400.
                    LIN3 = Lin1 * 500 + Paper1
                    PrintWCost = 取得印工價格(LIN3)
                    DollPrice = 取得紙張費用(Pmw, Pmh, labPrintUnit2.Text, LIN3)
                    HdCost = 800 + (modl - 1) * 300

                    printDoll = PrintWCost + DollPrice + HdCost '取得實際印刷費

                    ' The first fitting candidate seeds the minimum, since PricesModel starts at
                    ' 0. A later one replaces it if cheaper, or if equal in cost with fewer
                    ' models. Setting ListBox1.Text selects the row whose text matches str.
                    If PricesModel = 0 Then
                        Totalmod = modl
                        ListBox1.Text = str
                        PricesModel = printDoll
                        PosPrint = TotalModel
                    ElseIf printDoll = PricesModel Then
                        '印刷費用相同.選用模數低的模
                        If modl < Totalmod Then
                            Totalmod = modl  '模數
                            ListBox1.Text = str
                            PricesModel = printDoll
                            PosPrint = TotalModel
                        End If
                    ElseIf printDoll < PricesModel Then
                        Totalmod = modl  '模數
                        ListBox1.Text = str
                        PosPrint = TotalModel
                        PricesModel = printDoll '最低的印刷費
                    End If

                End If
            Next
        Next

        ' If nothing fit, PosPrint stays 0 and these labels show slot 0.
        labModel_W.Text = Modw(PosPrint)
        labModel_H.Text = ModH(PosPrint)

        labLin.Text = Lin2(PosPrint)
        LabPaper.Text = Paper2(PosPrint)
        顯示紙張尺寸(labPrintUnit2.Text, comPaperUnit.Text, ModpW(PosPrint), ModpH(PosPrint), LabPaperWd, LabPaperHd)

        LabSuggestionMessage.Text = My.Resources.印刷紙大 & ": " & ModpW(PosPrint) & " X " & ModpH(PosPrint) & " " & labPrintUnit2.Text & My.Resources.模數 & ": " & Modw(PosPrint) & " X " & ModH(PosPrint) & " = " & Totalmod & " " & My.Resources.模

        If Mflage = False Then

            ListBox1.Items.Add(My.Resources.無符合印刷機可印尺寸)
            ListBox1.Items.Add(My.Resources.確認印刷機尺寸)
        Else
            ' The earlier ListBox1.Text assignment selected the suggested row, so SelectedIndex
            ' points at it and that row gets the "(建議)" suffix.
            ListBox1.Items(ListBox1.SelectedIndex) = ListBox1.Text & "(建議)"
        End If
    End Sub

    ''' <summary>
    ''' Returns to the start form and closes this one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Forms.StarUp_frm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Forward button: tab 0 goes to 1, tab 1 goes to 2 with a fresh analysis, and on tab 2 it
    ''' starts drawing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedIndex = 1
                ButtonNext.Text = My.Resources.下一步
                Button1.Visible = True
            Case 1
                TabControl1.SelectedIndex = 2
                ButtonNext.Text = My.Resources.繪製稿件
                分析()
            Case 2
                開始繪製()
        End Select
    End Sub

    ''' <summary>
    ''' Clamps the quantity to at least 1000, looks up a price for it in the 印工 table, and scales
    ''' that by quantity per thousand times 4.
    ''' </summary>
    Function 取得印工價格(ByVal printNumber As Double) As Double
        Dim p1 As Double
        Dim value As Decimal?
        If printNumber < 1000 Then printNumber = 1000
        value = 印工TableAdapter.GetPrintNumberDoll(printNumber, printNumber)
        p1 = Val(value.ToString)
        ' Example: quantity 1100 with a looked-up 50 gives 50 × 1.1 × 4 = 220; a quantity of 500
        ' is priced as 1000.
        Return p1 * (printNumber / 1000) * 4

    End Function

    Private Sub labPrintUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labPrintUnit2.Click

    End Sub

    ''' <summary>
    ''' Exposes labPrintUnit2.Text, the unit in which the list entries and arrays hold sizes.
    ''' </summary>
    Public Property bLabPrintUnit() As String
        Get
            Return labPrintUnit2.Text
        End Get
        Set(ByVal value As String)
            labPrintUnit2.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Gate for 分析, ListBox1_Click and ListBox1_SelectedIndexChanged, each of which returns at once
    ''' while it is False.
    ''' </summary>
    Public Property InitFlage() As Boolean
        Get
            Return bInitFlage
        End Get
        Set(ByVal value As Boolean)
            bInitFlage = value
        End Set
    End Property

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        分析()
    End Sub

    ''' <summary>
    ''' This and the similar handlers below re-run 分析 when a size, radio, option or tab input
    ''' changes, so the list and suggestion stay current.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SizeDep.TextChanged, TxtTonWd.TextChanged, txt_SizeRL.TextChanged, txt_SizeHieght.TextChanged, TxtTonHd.TextChanged, TxtUserDefPaperDep.TextChanged

        分析()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        分析()
    End Sub

    Private Sub EarRadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarRadioButton1.CheckedChanged

    End Sub

    Private Sub PastLeft_Check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastLeft_Check.CheckedChanged
        Dim k As Boolean
        k = PastLeft_Check.Checked
        ShowPicture()
        分析()
    End Sub

    Private Sub PastRight_Check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastRight_Check.CheckedChanged
    End Sub

    ''' <summary>
    ''' The tab width and height boxes are editable only while TongBuckChkBox is checked.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TongBuckChkBox.CheckedChanged
        ShowPicture()
        TxtTonWd.Enabled = TongBuckChkBox.Checked
        TxtTonHd.Enabled = TongBuckChkBox.Checked
        分析()
    End Sub

    Private Sub txtGap_W_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGap_H.TextChanged, txtGap_W.TextChanged, txtGrip_Size.TextChanged, txtPaper_Gap.TextChanged
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxChangeSide.CheckedChanged, ChkTonToGrp.CheckedChanged, ChkMale_Female.CheckedChanged
        分析()
    End Sub

    ''' <summary>
    ''' Converts the selected candidate's sheet size into the newly chosen unit for LabPaperWd and
    ''' LabPaperHd.
    ''' </summary>
    Private Sub comPaperUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.SelectedIndexChanged
        顯示紙張尺寸(bLabPrintUnit, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    Private Sub comPaperUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPaperUnit.TextChanged
        顯示紙張尺寸(bLabPrintUnit, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    Private Sub TexPrintMaxWd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexPrintMinWd.TextChanged, TexPrintMinHd.TextChanged, TexPrintMaxWd.TextChanged, TexPrintMaxHd.TextChanged, txtGrip_Size.TextChanged
    End Sub

    ''' <summary>
    ''' Keeps Button1 (back) and the ButtonNext caption in step with the clicked tab; entering tab 1
    ''' re-analyzes.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click

        Select Case TabControl1.SelectedIndex
            Case 0
                ButtonNext.Text = My.Resources.下一步
                Button1.Visible = False
            Case 1
                Button1.Visible = True
                ButtonNext.Text = My.Resources.下一步
                分析()
            Case 2
                Button1.Visible = True
                ButtonNext.Text = My.Resources.繪製稿件
        End Select
    End Sub

    ''' <summary>
    ''' Shows the clicked candidate's model grid, converted sheet size and Lin/Paper values from the
    ''' arrays at SelectedIndex + 1.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click

        If InitFlage = False Then Exit Sub
        labModel_W.Text = Modw(ListBox1.SelectedIndex + 1)
        labModel_H.Text = ModH(ListBox1.SelectedIndex + 1)
        顯示紙張尺寸(bLabPrintUnit, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
        labLin.Text = Lin2(ListBox1.SelectedIndex + 1)
        LabPaper.Text = Paper2(ListBox1.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same lookup as ListBox1_Click; it also fires when 分析 selects the suggested row through
    ''' ListBox1.Text.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        If InitFlage = False Then Exit Sub

        labModel_W.Text = Modw(ListBox1.SelectedIndex + 1)
        labModel_H.Text = ModH(ListBox1.SelectedIndex + 1)
        顯示紙張尺寸(bLabPrintUnit, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
        labLin.Text = Lin2(ListBox1.SelectedIndex + 1)
        LabPaper.Text = Paper2(ListBox1.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' The custom window-size boxes are editable only while Chk_AutoWindSize is checked.
    ''' </summary>
    Private Sub Chk_AutoWindSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_AutoWindSize.CheckedChanged
        TextBoxSW.Enabled = Chk_AutoWindSize.Checked
        TextBoxSL.Enabled = Chk_AutoWindSize.Checked
        TextBoxSR.Enabled = Chk_AutoWindSize.Checked
    End Sub

    ''' <summary>
    ''' Back button: moves one tab left, never below 0, and hides itself on the first tab.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim s As Integer = TabControl1.SelectedIndex
        s = s - 1
        If s < 0 Then s = 0
        If s = 0 Then
            Button1.Visible = False
        Else
            Button1.Visible = True
            ButtonNext.Text = My.Resources.下一步
        End If
        TabControl1.SelectedIndex = s

    End Sub

    ''' <summary>
    ''' Changing the quote number also re-runs 分析.
    ''' </summary>
    Private Sub txtAppraiseNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAppraiseNumber.TextChanged
        分析()
    End Sub

    Private Sub Label51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label51.Click

    End Sub
End Class
End Namespace

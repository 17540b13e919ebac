' Picks a sheet layout for a left-right bracket design and draws one outline curve for it. 分析
' tries column and row counts from 1 to 15 through 計算A and keeps each result that fits within the
' minimum and maximum print sizes typed into the form. It lists each kept result and prices it as
' press cost from 取得印工價格, plus paper cost, plus a per-mold charge. It then selects the cheapest,
' preferring fewer molds on a tie. Results go into parallel arrays starting at index 1, so the
' list box's zero-based SelectedIndex + 1 finds the matching entry. Load sets InitFlage only after
' setup and then runs 分析 once, and the input-change handlers run it again.
Imports System.Math

Namespace DrawMarker
Partial Public Class G003_左右_支架型三frm
    Inherits DrawMakerfrmBase

    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents labLin As System.Windows.Forms.Label
    Friend WithEvents labPaper As System.Windows.Forms.Label
    Friend WithEvents comPaperUnit As System.Windows.Forms.ComboBox
    Friend WithEvents LabPaperHd As System.Windows.Forms.Label
    Friend WithEvents LabPaperWd As System.Windows.Forms.Label
    Friend WithEvents LabSuggestionMessage As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents DrawMakerDataSet As DrawMarker.DrawMakerDataSet
    Friend WithEvents 印刷機TableAdapter As DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter
    Friend WithEvents TexPrintMinHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMinWd As System.Windows.Forms.TextBox
    Private WithEvents labPrintUnit As System.Windows.Forms.Label
    Friend WithEvents TexPrintMaxHd As System.Windows.Forms.TextBox
    Friend WithEvents TexPrintMaxWd As System.Windows.Forms.TextBox

    ''' <summary>
    ''' 分析 and ListBox1_Click both exit early while this is False, so neither runs before Load has
    ''' filled the tables and set the paper unit.
    ''' </summary>
    Private InitFlage As Boolean

    ''' <summary>
    ''' Mold count from the latest 計算A call; a value of 0 stops the whole search.
    ''' </summary>
    Private modl As Integer
    ''' <summary>
    ''' These candidate arrays run in parallel and are written from index 1 upward. The 15 x 15
    ''' search gives at most 225 candidates, which fits in bounds 0..225. Slot 0 is never written,
    ''' so a lookup at index 0 reads zeros.
    ''' </summary>
    Private ModpW(225) As Single
    Private ModpH(225) As Single
    Private Modw(225) As Integer
    Private ModH(225) As Integer
    Private Totalmod As Integer

    ''' <summary>
    ''' Lin1 and Paper1 are passed to 計算A on each call, and their values are copied into Lin2 and
    ''' Paper2 for every kept candidate.
    ''' </summary>
    Private Lin1 As Single
    Private Paper1 As Single
    Private Lin2(225) As Single
    Private Paper2(225) As Single

    ''' <summary>
    ''' Loads six pairs of AX/AY points into LX/LY and passes each pair to LineGO1. Only after all
    ''' six calls is crv copied into sX's curve. The shape then gets no fill and outline color 1,
    ''' and is named so it can be found later.
    ''' </summary>
    Public Sub 格板K線()
        Dim LX(35) As Single
        Dim LY(35) As Single
        LX(0) = AX(3)
        LY(0) = AY(3)          '定出主要點LX,LY

        LX(1) = AX(30)
        LY(1) = AY(30)

        crv = Draw.ActiveDocument.CreateCurve
        sX = Draw.ActiveLayer.CreateLineSegment(LX(0), LY(0), LX(1), LY(1))
        LineGO1(LX, LY, 0, 1, 1)

        LX(2) = AX(37)
        LY(2) = AY(37)
        LX(3) = AX(18)
        LY(3) = AY(18)
        LineGO1(LX, LY, 2, 3, 1)

        LX(4) = AX(4)
        LY(4) = AY(4)
        LX(5) = AX(33)
        LY(5) = AY(33)
        LineGO1(LX, LY, 4, 5, 1)

        LX(6) = AX(34)
        LY(6) = AY(34)
        LX(7) = AX(17)
        LY(7) = AY(17)
        LineGO1(LX, LY, 6, 7, 1)

        LX(8) = AX(36)
        LY(8) = AY(36)
        LX(9) = AX(33)
        LY(9) = AY(33)
        LineGO1(LX, LY, 8, 9, 1)

        LX(10) = AX(37)
        LY(10) = AY(37)
        LX(11) = AX(34)
        LY(11) = AY(34)
        LineGO1(LX, LY, 10, 11, 1)

        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(1, sX)
        sX.Name = "Dstr_Boxk_Line2"
    End Sub


    Public Sub 分析()
        Dim Index As Integer
        Dim Y As Integer
        Dim Xx As Integer
        Dim FirstM As Boolean
        FirstM = False

        Dim Str1 As String

        Dim MW, MH, MT, MTP As Double
        Dim MP As Double
        Dim MPNow As Double = 0
        Dim ListBoxIndex As Integer

        Dim graphic As Single
        Dim paper As Single
        Dim Maxgraphic As Single
        Dim Maxpaper As Single

        Dim Minpaper As Single

        Dim Mimpagw As Single

        ' Val turns non-numeric text into 0, so a blank maximum box rejects any positive size.
        Maxgraphic = Val(TexPrintMaxWd.Text)
        Maxpaper = Val(TexPrintMaxHd.Text)

        Mimpagw = Val(TexPrintMinWd.Text)
        Minpaper = Val(TexPrintMinHd.Text)

        ' The limits are read before this check, but nothing is changed until it passes.
        If InitFlage = False Then Exit Sub


        ListBox1.Items.Clear()
        Index = 0

        modl = 0
        Totalmod = 0

        ' The first call that returns 0 molds leaves the inner loop with modl still 0, and the
        ' check after the inner loop then ends the outer loop too.
        For Xx = 1 To 15
            For Y = 1 To 15
                modl = 計算A(Xx, Y, graphic, paper, Lin1, Paper1)
                If modl = 0 Then Exit For
                If graphic <= Maxgraphic And paper <= Maxpaper And graphic >= Mimpagw And paper >= Minpaper Then
                    Index = Index + 1
                    FirstM = True
                    Str1 = graphic & " X " & paper & labPrintUnit.Text & " " & modl & " " & My.Resources.模
                    ListBox1.Items.Add(Str1)

                    ModpW(Index) = graphic
                    ModpH(Index) = paper
                    Modw(Index) = Xx
                    ModH(Index) = Y

                    Lin2(Index) = Lin1
                    Paper2(Index) = Paper1
                    ' Worked number: Lin1 = 2 and Paper1 = 100 give MT = 1100, which feeds both
                    ' the press price and the paper cost.
                    MT = Lin1 * 500 + Paper1

                    MW = 取得印工價格(MT)
                    MTP = mod_GetDoll.取得紙張費用(graphic, paper, labPrintUnit.Text, MT)
                    ' Each mold adds 100, so 4 molds add 400 to the total.
                    MH = modl * 100
                    MP = MW + MTP + MH

                    ' An MPNow of 0 means no candidate has been priced yet, so the first fitting
                    ' one becomes the current choice.
                    If MPNow = 0 Then
                        Totalmod = modl
                        ListBox1.Text = Str1
                        MPNow = MP
                        ListBoxIndex = Index
                    Else
                        If MP = MPNow Then
                            If modl < Totalmod Then   '當價格相同時，選取比較少的模數
                                Totalmod = modl
                                ListBox1.Text = Str1
                                MPNow = MP
                                ListBoxIndex = Index
                            End If
                        ElseIf MP < MPNow Then
                            Totalmod = modl
                            ListBox1.Text = Str1
                            ListBoxIndex = Index
                            MPNow = MP
                        End If
                    End If
                End If
            Next
            If modl = 0 Then Exit For
        Next

        ' If nothing fitted, ListBoxIndex stays 0 and these labels show the unwritten slot 0.
        labModel_W.Text = Modw(ListBoxIndex)
        labModel_H.Text = ModH(ListBoxIndex)
        labLin.Text = Lin2(ListBoxIndex)
        labPaper.Text = Paper2(ListBoxIndex)

        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBoxIndex), ModpH(ListBoxIndex), LabPaperWd, LabPaperHd)

        LabSuggestionMessage.Text = My.Resources.印刷紙大 & ": " & ModpW(ListBoxIndex) & " X " & ModpH(ListBoxIndex) & " " & labPrintUnit.Text & My.Resources.模數 & ": " & Modw(ListBoxIndex) & " X " & ModH(ListBoxIndex) & " = " & Totalmod & " " & My.Resources.模


        ' The hint lines are only added when no candidate passed the size limits.
        If FirstM = False Then
            ListBox1.Items.Add(My.Resources.無符合印刷機可印尺寸)
            ListBox1.Items.Add(My.Resources.確認印刷機尺寸)
        End If
    End Sub


    ''' <summary>
    ''' Any count below 1000 is raised to 1000, and the same value is used as both lookup arguments.
    ''' The unit price is then scaled per thousand and multiplied by 4. For example, 2500 gives
    ''' price × 2.5 × 4 = 10 × price, and 600 gives 4 × price.
    ''' </summary>
    Public Function 取得印工價格(ByVal printNumber As Double) As Double
        If printNumber < 1000 Then
            printNumber = 1000
        End If
        Dim content As Nullable(Of Decimal) = 印工TableAdapter.GetPrintNumberDoll(CDec(printNumber), CDec(printNumber))
        Return Val(content.ToString) * (printNumber / 1000) * 4
    End Function

    ''' <summary>
    ''' Fills the 印工 table first, because 分析 prices candidates through it. InitFlage is set only
    ''' after the printer table, title and picture are loaded, so the final 分析 call is the first one
    ''' that does any work.
    ''' </summary>
    Private Sub G003_左右_支架型三frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.印工TableAdapter.Fill(Me.DrawMakerDataSet.印工)
        InitFlage = False

        comPaperUnit.Text = My.Settings.UnitSet

        Me.印刷機TableAdapter.Fill(Me.DrawMakerDataSet.印刷機)
        Me.Text = My.Resources.左右支架型三

        PictureBox2.Image = My.Resources.支架格版3平面圖

        InitFlage = True
        分析()

    End Sub

    ''' <summary>
    ''' This and the next two handlers redisplay the selected candidate's paper size in the newly
    ''' chosen unit. A SelectedIndex of -1 maps to slot 0.
    ''' </summary>
    Private Sub comPaperUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comPaperUnit.Click
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    Private Sub comPaperUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comPaperUnit.SelectedIndexChanged
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    Private Sub comPaperUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comPaperUnit.TextChanged
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)
    End Sub

    ''' <summary>
    ''' Copies the clicked candidate's mold counts, paper size and MT inputs into the labels, using
    ''' SelectedIndex + 1 to match the arrays that start at 1.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        If InitFlage = False Then Exit Sub
        labModel_W.Text = Modw(ListBox1.SelectedIndex + 1)
        labModel_H.Text = ModH(ListBox1.SelectedIndex + 1)
        顯示紙張尺寸(labPrintUnit.Text, comPaperUnit.Text, ModpW(ListBox1.SelectedIndex + 1), ModpH(ListBox1.SelectedIndex + 1), LabPaperWd, LabPaperHd)

        labLin.Text = Lin2(ListBox1.SelectedIndex + 1)
        labPaper.Text = Paper2(ListBox1.SelectedIndex + 1)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each change to these inputs reruns the whole search, which rebuilds the list and the
    ''' suggestion.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, TextBox3.TextChanged, TextBox4.TextChanged, TextBox5.TextChanged, TextBox6.TextChanged, TextBox7.TextChanged
        分析()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        分析()
    End Sub

    Private Sub combPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPrintName.Click
        分析()
    End Sub

    Private Sub combPrintName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPrintName.LostFocus
        分析()
    End Sub

    Private Sub combPrintName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPrintName.SelectedIndexChanged
        分析()
    End Sub

    Private Sub txtGap_W_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGap_H.TextChanged, txtPaper_Gap.TextChanged, txtGap_W.TextChanged
        分析()
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged, CheckBox8.CheckedChanged, CheckBox7.CheckedChanged
        分析()
    End Sub

End Class
End Namespace

' A start-up launcher form that groups design tools into tab pages, each holding a list box of
' items and a preview picture box. Changing a list selection swaps in that item's preview image
' and enables Button1. Button1, or a double-click in the tool and info lists, calls 執行, which
' checks the agreement flag and then picks the form to open from the selected tab caption and list
' text. The chosen item text is stored in SoftTitle and the launcher then hides itself. Load reads
' colour, line-width and version settings into shared variables and trims the tab set before the
' user sees the form.
Imports System.Globalization
Imports System.Threading

Namespace DrawMarker
Public Class StarUp_frm

    ''' <summary>
    ''' ANSI entry point of the shell API, used by 資訊item to open web pages with the form as owner
    ''' window; its return value is ignored.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    '=============================================================================
    Public Sub New()
        LanguageID = ""
        '如果有設定語系 則轉換
        If LanguageID <> "" Then
            ' The UI culture has to be set before InitializeComponent, because the designer code
            ' loads localized resources under the culture current at that moment.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
        End If

        ' 此為設計工具所需的呼叫。
        InitializeComponent()


        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Runs whichever item is selected on the current tab; 執行 works out the target from the tab
    ''' caption, not from this button.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '盒型執行
        Call 執行()
    End Sub

    ''' <summary>
    ''' Maps the selected box type to its preview image by comparing the list text with localized
    ''' resource strings, so list items must match those strings exactly in the active culture.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim ResourceManager As System.Resources.ResourceManager = _
                     My.Resources.ResourceManager
        ' Text that matches no case leaves the previous image in place. Some different entries
        ' share one image, for example both plastic-handle variants.
        Select Case ListBox1.Text

            Case My.Resources.袖套
                PictureBox1.Image = My.Resources.袖套立體白底

            Case My.Resources.雙蓋盒1, My.Resources.雙蓋盒2
                PictureBox1.Image = My.Resources.雙頭插標準立體盒

            Case My.Resources.上蓋插底盒
                PictureBox1.Image = My.Resources.上蓋插底盒立體圖

            Case My.Resources.上蓋糊底盒
                PictureBox1.Image = My.Resources.上蓋糊底盒立體圖


            Case My.Resources.斜蓋盒插底型
                PictureBox1.Image = My.Resources.斜蓋盒插底立體圖

            Case My.Resources.斜蓋盒糊底型
                PictureBox1.Image = My.Resources.斜蓋盒糊底立體圖

            Case My.Resources.上掀式展示盒標準型
                PictureBox1.Image = My.Resources.上掀式展示盒標準型立體圖

            Case My.Resources.上掀式展示盒內插型
                PictureBox1.Image = My.Resources.上掀式展示盒內插型立體圖

            Case My.Resources.上掀式展示盒平面型
                PictureBox1.Image = My.Resources.上掀式展示盒平面型立體圖

            Case My.Resources.上掀盒母子扣平面型
                PictureBox1.Image = My.Resources.上掀盒母子扣平面型立體圖

            Case My.Resources.上掀盒母子扣標準型
                PictureBox1.Image = My.Resources.上掀盒母子扣標準型立體圖

            Case My.Resources.上掀式襯底盒標準型
                PictureBox1.Image = My.Resources.上掀式襯底盒標準型立體圖

            Case My.Resources.上掀式襯底盒內插型
                PictureBox1.Image = My.Resources.上掀式襯底盒內插型立體圖


            Case My.Resources.上掀式襯底盒平面型
                PictureBox1.Image = My.Resources.上掀式襯底盒平面型立體圖


            Case My.Resources.手提盒塑膠提把插底型
                PictureBox1.Image = My.Resources.塑膠提把手提盒立體

            Case My.Resources.手提盒塑膠提把糊底型
                PictureBox1.Image = My.Resources.塑膠提把手提盒立體

            Case My.Resources.手提盒一體成型插底型
                PictureBox1.Image = My.Resources.一體成型手提盒插底立體圖

            Case My.Resources.手提盒一體成型糊底型
                PictureBox1.Image = My.Resources.一體成型手提盒糊底立體圖

            Case My.Resources.手提盒一體成型II插底型
                PictureBox1.Image = My.Resources.手提盒II一體成型插底

            Case My.Resources.手提盒一體成型II糊底型
                PictureBox1.Image = My.Resources.手提盒II一體成型糊底

            Case My.Resources.吊掛盒插底型
                PictureBox1.Image = My.Resources.吊掛盒插底立體圖

            Case My.Resources.吊掛盒糊底型
                PictureBox1.Image = My.Resources.吊掛盒糊底立體圖

            Case My.Resources.吊掛盒雙蓋型
                PictureBox1.Image = My.Resources.吊掛盒雙蓋立體圖

            Case My.Resources.吊掛盒型二插底型
                PictureBox1.Image = My.Resources.吊掛盒插底立體圖

            Case My.Resources.吊掛盒型二糊底型
                PictureBox1.Image = My.Resources.吊掛盒糊底立體圖

            Case My.Resources.吊掛盒型二雙蓋型
                PictureBox1.Image = My.Resources.吊掛盒雙蓋立體圖

            Case My.Resources.吊掛斜邊盒插底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒插底立體圖

            Case My.Resources.吊掛斜邊盒糊底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒糊底立體圖

            Case My.Resources.吊掛斜邊盒蓋底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒蓋底立體圖


            Case My.Resources.上掀式黏貼盒
                PictureBox1.Image = My.Resources.上掀式黏貼盒立體圖

            Case My.Resources.天地蓋盒標準型
                PictureBox1.Image = My.Resources.天地蓋盒標準型立體圖

            Case My.Resources.天地蓋盒摺邊型
                PictureBox1.Image = My.Resources.天地蓋盒摺邊型立體圖

            Case My.Resources.開窗蓋盒
                PictureBox1.Image = My.Resources.開窗蓋盒立體圖

            Case My.Resources.立體摺邊盒
                PictureBox1.Image = My.Resources.立體摺邊蓋盒

            Case My.Resources.裝瓶盒
                PictureBox1.Image = My.Resources.裝瓶盒立體圖

            Case My.Resources.三角盒
                PictureBox1.Image = My.Resources.三角盒立體圖

            Case My.Resources.心形鎖盒插底型
                PictureBox1.Image = My.Resources.心鎖盒插底型立體圖

            Case My.Resources.心形鎖盒蓋底型
                PictureBox1.Image = My.Resources.心鎖盒蓋底型立體圖

            Case My.Resources.心形鎖盒糊底型
                PictureBox1.Image = My.Resources.心鎖盒糊底型立體圖

            Case My.Resources.六面盒
                PictureBox1.Image = My.Resources.六面盒立體圖

            Case My.Resources.方形中摺盒
                PictureBox1.Image = My.Resources.方形中摺盒立體圖1
        End Select
        ' With SoftFunction 0 any box-type selection hides Button1 rather than disabling it.
        ' Otherwise the button is re-enabled, which reverses nothing hidden earlier.
        If SoftFunction = 0 Then
            If Button1 IsNot Nothing Then
                Button1.Visible = False
            End If
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Close raises FormClosing, so the exit confirmation there still applies to this button.
        Me.Close()
    End Sub

    Private Sub StarUp_frm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub

    ''' <summary>
    ''' The order of steps matters: colours and widths are read first, then the version mapping,
    ''' then Main, then the tab trimming, and the title logic that depends on SoftFunction runs
    ''' after Main.
    ''' </summary>
    Private Sub StarUp_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '讀取刀模顏色
        Me.Text = SoftTitle
        '取出設定檔數值
        KnifeC = My.Settings.Knife_C
        KnifeM = My.Settings.Knife_M
        KnifeY = My.Settings.Knife_Y
        KnifeK = My.Settings.Knife_K
        KnifeWidth = My.Settings.Knife_LineWidth
        ' A numeric compared with Nothing in VB compares against 0, so a stored width of 0 becomes
        ' 0.2 while any non-zero width is kept.
        If KnifeWidth = Nothing Then
            KnifeWidth = 0.2
        End If
        ' This fallback applies only when all four CMYK components are 0. It sets Y and C to 100,
        ' and M and K stay 0.
        If KnifeC = Nothing And KnifeM = Nothing And KnifeY = Nothing And KnifeK = Nothing Then
            '設定檔的值都是0時，預設黃色
            KnifeY = 100
            KnifeC = 100
        End If


        '設定軟體版本

        ComboBox1.Text = My.Settings.CorelVer

        ' Maps the saved display name to an automation ProgID suffix, for example "CorelDraw X3"
        ' gives ".13". Any unknown or empty text falls back to the ".12" ProgID.
        ' ComboBox1_SelectedIndexChanged holds the same table, so both must change together.
        Select Case ComboBox1.Text
            Case "CorelDraw 12"
                CorelVer = "CorelDraw.Application.12"


            Case "CorelDraw X3"
                CorelVer = "CorelDraw.Application.13"

            Case "CorelDraw X4"
                CorelVer = "CorelDraw.Application.14"

            Case Else
                CorelVer = "CorelDraw.Application.12"

        End Select

        '讀取導刀線顏色
        KlineC = My.Settings.KLine_C
        KlineM = My.Settings.KLine_M
        KlineY = My.Settings.KLine_Y
        KlineK = My.Settings.KLine_K
        KlineWidth = My.Settings.Kline_LineWidth
        If KlineWidth = Nothing Then
            KlineWidth = 0.2
        End If

        ' The same all-zero test as the knife colour, here giving K = 100 and leaving C, M and Y
        ' at 0.
        If KlineC = Nothing And KlineM = Nothing And KlineY = Nothing And KlineK = Nothing Then
            '設定檔的值都是0時，預設黑色的導刀線
            KlineK = 100
        End If
        ' Only the first 23 characters of the label text become the clickable region.
        ' LinkLabel1_LinkClicked_2 passes the attached LinkData to Process.Start.
        LinkLabel1.Links.Add(0, 23, "http://www.maker.example")

        ' SoftFunction and BlanceTime are read only after this call returns.
        Main()
        With Me.TabControl1.TabPages

            ' Pages are removed from the highest index downward, so each RemoveAt still refers to
            ' the original page; going upward would shift later pages and remove the wrong ones.
            ' The form therefore needs at least seven pages at load.
            .RemoveAt(6)
            .RemoveAt(5)
            .RemoveAt(4)
            .RemoveAt(3)

        End With


        ' The title starts as SoftTitle. Value 0 replaces it with the expiry text, and value 1
        ' builds it from the remaining-days text, for example with BlanceTime 5: prefix & "5" &
        ' suffix. Value 2 keeps SoftTitle.
        Select Case SoftFunction
            Case 0
                Me.Text = My.Resources.體驗版到期

            Case 1
                Me.Text = My.Resources.體驗版剩餘 & BlanceTime & My.Resources.天

            Case 2

        End Select


        '取得登錄檔版本資訊是否按過我接受
        Dim StrFlag As String
        ' GetValue returns Nothing when the key or value is absent, and Trim turns that into an
        ' empty string, so a missing entry falls through the cases below.
        StrFlag = Trim(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "AgreeFlag", Nothing))

        ' Only the exact strings "True" and "False" change AgreeFlag; any other stored text leaves
        ' its current value.
        Select Case StrFlag
            Case "True"
                AgreeFlag = True

            Case "False"
                AgreeFlag = False

        End Select
        ' Selecting index 0 raises ListBox1_SelectedIndexChanged, which shows the first preview
        ' and applies the Button1 rule before the form appears.
        ListBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Unlike the box-type list, this and the other category lists always re-enable Button1. They
    ''' never hide it, whatever SoftFunction holds.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Select Case ListBox2.Text

            Case My.Resources.封面
                PictureBox2.Image = My.Resources.書本封面立體圖

            Case My.Resources.書衣
                PictureBox2.Image = My.Resources.書衣立體圖

        End Select

        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each envelope entry has its own preview; unmatched text keeps the old image.
    ''' </summary>
    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        Select Case ListBox3.Text
            Case My.Resources.西式信封
                PictureBox3.Image = My.Resources.西式信封立體
            Case My.Resources.歐式信封
                PictureBox3.Image = My.Resources.歐式信封立體圖
            Case My.Resources.中式信封
                PictureBox3.Image = My.Resources.中式信封立體圖
        End Select
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged
        Select Case ListBox4.Text

            Case My.Resources.手提袋
                PictureBox4.Image = My.Resources.手提袋立體圖1

        End Select
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    Private Sub ListBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox5.SelectedIndexChanged
        Select Case ListBox5.Text

            Case My.Resources.卷宗夾標準型
                PictureBox5.Image = My.Resources.卷宗夾立體1
            Case My.Resources.卷宗夾摺邊型
                PictureBox5.Image = My.Resources.卷宗夾型二
        End Select
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

    End Sub

    ''' <summary>
    ''' This preview table has no image case for the entry that 執行 lists under the same tab, so
    ''' selecting that entry leaves the earlier picture showing.
    ''' </summary>
    Private Sub ListBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox9.SelectedIndexChanged
        Select Case ListBox9.Text

            Case My.Resources.光碟圓標
                PictureBox9.Image = My.Resources.光碟圓標立體圖
            Case My.Resources.光碟上下標
                PictureBox9.Image = My.Resources.光碟上下標1
            Case My.Resources.物件裁切線
                PictureBox9.Image = My.Resources.物件裁切線picture

            Case My.Resources.表格產生器
                PictureBox9.Image = My.Resources.表格立體圖

            Case My.Resources.水晶按鈕
                PictureBox9.Image = My.Resources.水晶按鈕立體圖
        End Select
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    Private Sub ListBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox7.SelectedIndexChanged
        Dim ResourceManager As System.Resources.ResourceManager = _
                    My.Resources.ResourceManager
        Select Case ListBox7.Text


            Case My.Resources.左右支架型一
                PictureBox7.Image = My.Resources.格版支架1立體圖
            Case My.Resources.左右支架型二
                PictureBox7.Image = My.Resources.格版支架2立體圖
            Case My.Resources.左右支架型三
                PictureBox7.Image = My.Resources.格版支架3立體圖
            Case My.Resources.盒內襯底
                PictureBox7.Image = My.Resources.格版襯底立體圖A
        End Select
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If

    End Sub

    Private Sub Button1_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    ''' <summary>
    ''' The version choice is saved before the confirmation prompt, so it is kept in My.Settings
    ''' even when closing is cancelled.
    ''' </summary>
    Private Sub StarUp_frm_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '結束程式
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        My.Settings.CorelVer = ComboBox1.Text

        ' Answering No cancels the close. Any close request, including Button2, passes through
        ' this prompt.
        If MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            eventArgs.Cancel = True
        End If

    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub ListBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox8.SelectedIndexChanged
        Select Case ListBox8.Text

            Case My.Resources.摺頁型錄
                PictureBox8.Image = My.Resources.摺頁型錄1

        End Select
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking an info item runs it directly, the same as pressing Button1 on that tab.
    ''' </summary>
    Private Sub ListBox10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox10.DoubleClick
        '資訊項目雙點
        Call 執行()  '執行資訊
    End Sub

    Private Sub ListBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox10.SelectedIndexChanged
        If Button1 IsNot Nothing Then
            Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Central dispatcher. It reads the selected tab caption, sets SoftTitle to the chosen list
    ''' text for most categories, shows the matching form and hides the launcher. If the list text
    ''' matches nothing, it exits early and the launcher stays visible.
    ''' </summary>
    Public Sub 執行()

        ' The info tab is exempt from the agreement check, so help, about and registration stay
        ' reachable before acceptance.
        If TabControl1.SelectedTab.Text <> My.Resources.資訊 Then
            If AgreeFlag = False Then
                授權使用frm.ShowDialog()
            End If

            ' AgreeFlag is read again after the modal dialog closes, because that dialog is what
            ' may set it. If it is still False, nothing is opened.
            If AgreeFlag = False Then     '需要警告視窗嗎？
                Exit Sub
            End If
        End If

        ' Tab captions are compared with resource strings, so a renamed tab or a culture whose
        ' caption differs falls to Case Else.
        Select Case TabControl1.SelectedTab.Text

            Case My.Resources.資訊    '執行資訊
                Call 資訊item()

            Case My.Resources.工具
                SoftTitle = ListBox6.Text
                Select Case ListBox6.Text
                    Case My.Resources.開數模數計算
                        開數模數換算機FRM.Show()
                        Me.Hide()
                    Case My.Resources.單位換算
                        單位換算frm.Show()
                        Me.Hide()
                    ' A literal rather than a resource string, so this entry matches only while
                    ' the list shows exactly this text.
                    Case "印刷機台設定"
                        S001_Frm印刷機台設定.Show()
                    Case Else
                        Exit Sub
                End Select
                ' Runs for every ListBox6 text that matched a case above.
                Me.Hide()

            Case My.Resources.盒型

                Call 盒型item()

            Case My.Resources.書本

                SoftTitle = ListBox2.Text
                Select Case ListBox2.Text
                    Case My.Resources.封面
                        書本封面frm.Show()
                    Case My.Resources.書衣
                        書衣frm.Show()
                    ' An unmatched entry exits before Me.Hide, so the launcher never hides without
                    ' opening a form.
                    Case Else
                        Exit Sub
                End Select
                Me.Hide()


            Case My.Resources.信封

                SoftTitle = ListBox3.Text
                Select Case ListBox3.Text
                    Case My.Resources.西式信封
                        C001西式信封frm.Show()
                    Case My.Resources.歐式信封
                        C002歐式信封frm.Show()

                    Case My.Resources.中式信封
                        C003中式信封frm.Show()
                    Case Else
                        Exit Sub
                End Select
                Me.Hide()

            Case My.Resources.手提袋

                ' This branch does not update SoftTitle, so the previous value remains. Unmatched
                ' text does nothing, and the launcher stays shown.
                Select Case ListBox4.Text
                    Case My.Resources.手提袋
                        手提袋frm.Show()
                        Me.Hide()
                End Select

            Case My.Resources.緩衝包材
                '緩衝包材執行
                SoftTitle = ListBox7.Text
                Select Case ListBox7.Text
                    Case My.Resources.左右支架型一
                        GA001_Frm_左右支架型一.Show()
                    Case My.Resources.左右支架型二
                        G002左右支架型二frm.Show()
                    Case My.Resources.左右支架型三
                        G003_左右_支架型三frm.Show()
                    Case My.Resources.盒內襯底
                        GA003_Frm_隔板襯底.Show()
                    Case Else
                        Exit Sub
                End Select
                Me.Hide()

            Case My.Resources.卷宗夾
                SoftTitle = ListBox5.Text
                Select Case ListBox5.Text
                    Case My.Resources.卷宗夾標準型
                        卷宗夾標準型frm.Show()
                    Case My.Resources.卷宗夾摺邊型
                        卷宗夾摺邊型frm.Show()
                    Case Else
                        Exit Sub
                End Select
                Me.Hide()

            Case My.Resources.型錄
                '  型錄執行 
                Select Case ListBox8.Text
                    Case My.Resources.摺頁型錄
                        N摺型錄frm.Show()
                        Me.Hide()

                End Select
            Case My.Resources.其他
                SoftTitle = ListBox9.Text

                Select Case ListBox9.Text

                    Case My.Resources.光碟圓標
                        光碟圓標frm.Show()
                    Case My.Resources.光碟上下標
                        CDfrm1.Show()
                    ' An entry with an empty case body still avoids Case Else, so it reaches
                    ' Me.Hide with no form opened.
                    Case My.Resources.書眉頁碼     '請勿刪除
                    Case My.Resources.物件裁切線
                        OA002_Frm_物件裁切線.Show()

                    Case My.Resources.表格產生器
                        O004_Frm_表格產生器.Show()

                    Case My.Resources.水晶按鈕
                        O005水晶按鈕frm.Show()
                    Case Else
                        Exit Sub
                End Select
                Me.Hide()

            ' An unknown caption reports the missing item and keeps the launcher shown.
            Case Else
                MsgBox(My.Resources.無此項目)
                Me.Show()
        End Select


    End Sub

    ''' <summary>
    ''' Several variant entries open the same form, for example the three hanging-box variants.
    ''' SoftTitle keeps the exact variant text, which is the only value set here that tells those
    ''' variants apart.
    ''' </summary>
    Public Sub 盒型item()
        ' 盒型執行
        SoftTitle = ListBox1.Text
        Select Case ListBox1.Text
            Case My.Resources.雙蓋盒1
                BA001_Frm_雙蓋盒.Show()
            Case My.Resources.雙蓋盒2
                BA001_Frm_雙蓋盒.Show()
            Case My.Resources.上蓋插底盒
                BA002_Frm_插底糊底盒.Show()
            Case My.Resources.上蓋糊底盒
                BA002_Frm_插底糊底盒.Show()
            Case My.Resources.斜蓋盒插底型
                BA009_Frm_斜蓋盒.Show()
            Case My.Resources.斜蓋盒糊底型
                BA009_Frm_斜蓋盒.Show()
            Case My.Resources.上掀式展示盒標準型, My.Resources.上掀式展示盒內插型, My.Resources.上掀式展示盒平面型
                BA003_Frm_上掀式展示盒.Show()
            Case My.Resources.上掀式襯底盒標準型, My.Resources.上掀式襯底盒內插型, My.Resources.上掀式襯底盒平面型
                BA004_Frm_上掀式襯底盒.Show()
            Case My.Resources.上掀盒母子扣標準型, My.Resources.上掀盒母子扣平面型
                BA005_Frm_上掀盒母子扣.Show()
            Case My.Resources.上掀式黏貼盒 '黏貼盒1
                BA015_Frm_上掀式黏貼盒1.Show()
            Case My.Resources.手提盒塑膠提把插底型, My.Resources.手提盒塑膠提把糊底型
                BA008_Frm_塑膠提把手提盒.Show()
            Case My.Resources.手提盒一體成型插底型, My.Resources.手提盒一體成型糊底型
                BA006_Frm_一體成型手提盒型一.Show()
            Case My.Resources.手提盒一體成型II插底型, My.Resources.手提盒一體成型II糊底型
                BA007_Frm_一體成型手提盒型二.Show()
            Case My.Resources.袖套
                BA010_Frm_袖套.Show()
            Case My.Resources.吊掛盒插底型, My.Resources.吊掛盒糊底型, My.Resources.吊掛盒雙蓋型
                BA014_Frm_吊掛盒.Show()
            Case My.Resources.吊掛盒型二插底型, My.Resources.吊掛盒型二糊底型, My.Resources.吊掛盒型二雙蓋型
                BA022_Frm_吊掛盒型二.Show()
            Case My.Resources.吊掛斜邊盒插底型, My.Resources.吊掛斜邊盒糊底型, My.Resources.吊掛斜邊盒蓋底型
                BA017_Frm_吊掛斜邊盒.Show()
            Case My.Resources.天地蓋盒摺邊型, My.Resources.天地蓋盒標準型
                B016天地蓋盒frm.Show()
            Case My.Resources.開窗蓋盒
                BA013_Frm_開窗蓋盒.Show()

            Case My.Resources.立體摺邊盒
                BA012_Frm_立體摺邊盒.Show()

            Case My.Resources.裝瓶盒
                BA011_Frm_裝瓶盒.Show()
            Case My.Resources.三角盒
                BA019_Frm_三角盒.Show()
            Case My.Resources.心形鎖盒插底型
                BA021_Frm_心型鎖盒.Show()
            Case My.Resources.心形鎖盒蓋底型
                BA021_Frm_心型鎖盒.Show()
            Case My.Resources.心形鎖盒糊底型
                BA021_Frm_心型鎖盒.Show()
            Case My.Resources.六面盒
                BA020_Frm_六面盒.Show()
            Case My.Resources.方形中摺盒
                BA018_Frm_方型中折盒.Show()

            ' An unknown entry shows a message and exits before Me.Hide, so the launcher stays on
            ' screen.
            Case Else
                MsgBox(My.Resources.無此項目)

                Exit Sub

        End Select
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Handles the info list. Some entries open modal or modeless forms and some launch web pages;
    ''' only the settings and registration entries hide the launcher.
    ''' </summary>
    Public Sub 資訊item()
        Select Case ListBox10.Text
            Case My.Resources.關於這個程式
                ' A fresh about form is created on each call. ShowDialog blocks until it closes,
                ' and then the launcher is shown again.
                Dim AbortSoft As New AbortDrawstarfrm
                Me.Hide()
                AbortSoft.ShowDialog()
                Me.Show()

            Case My.Resources.使用許可文件
                ' Reuses the agreement form as a read-only view: box 2 is pre-checked and the
                ' accept button and box 1 are hidden. Because it is shown modelessly, the launcher
                ' stays visible.
                With 授權使用frm

                    .Show()
                    .CheckBox2.Checked = True
                    .Button1.Visible = False
                    .CheckBox1.Visible = False
                End With

            Case My.Resources.線上技術支援 '技術支援論壇
                Dim targetSite As String = "http://maker.example/confab/html/modules/newbb/"
                ' Show command 5 is SW_SHOW. The handle is passed as the owner window for any
                ' message the shell displays.
                ShellExecute(Me.Handle.ToInt32, "open", targetSite, "", "", 5)

            Case My.Resources.有什麼新消息
                Dim targetSite As String = "http://maker.example/confab/html/modules/news/"
                ShellExecute(Me.Handle.ToInt32, "open", targetSite, "", "", 5)

            Case My.Resources.線上使用手冊
                Dim targetSite As String = "http://maker.example/html/drawmaker.html/"
                ShellExecute(Me.Handle.ToInt32, "open", targetSite, "", "", 5)

            Case My.Resources.系統選項設定
                系統設定frm.Show()
                Me.Hide()

            Case My.Resources.註冊資訊
                ' A SoftFunction above 1 counts as already registered; 0 and 1 open the
                ' registration form.
                If SoftFunction > 1 Then
                    MsgBox(My.Resources.已經註冊過了)
                Else
                    註冊frm.Show()
                    Me.Hide()
                End If
        End Select
    End Sub

    Private Sub LinkLabel1_LinkClicked_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens whatever target was attached as LinkData in Load, using the default handler for
        ' it.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    Public Sub 切換語系()
        '切換語系
        Select Case LanguageID
            Case 0
            Case 1

            Case 2

        End Select

    End Sub

    Private Sub 盒型_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 盒型.Click

    End Sub

    Private Sub 其他_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 其他.Click

    End Sub

    Private Sub ListBox6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox6.DoubleClick
        '工具雙擊
        Call 執行()
    End Sub

    ''' <summary>
    ''' Both branches enable Button1; the null guard is applied only in the SoftFunction 0 branch.
    ''' </summary>
    Private Sub ListBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox6.SelectedIndexChanged
        If SoftFunction = 0 Then
            If Button1 IsNot Nothing Then
                Button1.Enabled = True
            End If
        Else
            Button1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Clicking a tab header selects the first item of that tab's list when nothing is selected.
    ''' Doing so raises the list's change handler, which loads its preview and enables Button1.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        '當TAB控制項按下時=如果索引值是-1時，自動選擇第一項為先顯示項目
        Dim Num As Integer

        Select Case TabControl1.SelectedTab.Text

            Case My.Resources.盒型
                Num = ListBox1.SelectedIndex
                If Num = -1 Then
                    ListBox1.SelectedIndex = 0
                End If

            Case My.Resources.緩衝包材
                Num = ListBox7.SelectedIndex
                If Num = -1 Then
                    ListBox7.SelectedIndex = 0
                End If

            Case My.Resources.手提袋
                Num = ListBox4.SelectedIndex
                If Num = -1 Then
                    ListBox4.SelectedIndex = 0
                End If


            Case My.Resources.卷宗夾
                Num = ListBox5.SelectedIndex
                If Num = -1 Then
                    ListBox5.SelectedIndex = 0
                End If


            Case My.Resources.書本
                Num = ListBox2.SelectedIndex
                If Num = -1 Then
                    ListBox2.SelectedIndex = 0
                End If

            Case My.Resources.信封
                Num = ListBox3.SelectedIndex
                If Num = -1 Then
                    ListBox3.SelectedIndex = 0
                End If

            Case My.Resources.型錄
                Num = ListBox8.SelectedIndex
                If Num = -1 Then
                    ListBox8.SelectedIndex = 0
                End If

            Case My.Resources.其他
                Num = ListBox9.SelectedIndex
                If Num = -1 Then
                    ListBox9.SelectedIndex = 0
                End If

            Case My.Resources.工具
                Num = ListBox6.SelectedIndex
                If Num = -1 Then
                    ListBox6.SelectedIndex = 0
                End If

            Case My.Resources.資訊
                Num = ListBox10.SelectedIndex
                If Num = -1 Then
                    ListBox10.SelectedIndex = 0
                End If

        End Select
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub 資訊_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資訊.Click

    End Sub

    ''' <summary>
    ''' Hidden counter: every tenth click on Label2 resets g to 0 and offers the registration form.
    ''' For example, clicks one to nine do nothing, and the tenth prompts whether the answer is Yes
    ''' or No.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        g = g + 1
        If g = 10 Then
            g = 0
            If MsgBox("您要重設序號嗎? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                註冊frm.Show()
                Me.Hide()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Click counter for Label2, kept between 0 and 9 outside the click that prompts; it starts at
    ''' 0 for each new form instance.
    ''' </summary>
    Dim g As Int16

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' Overwrites the pressed character, so the combo text changes only by picking from the
        ' list of version names that the mapping below recognises.
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Keeps CorelVer in step with the user's choice right away. The saved text is written back to
    ''' My.Settings only in FormClosing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Select Case ComboBox1.Text
            Case "CorelDraw 12"
                CorelVer = "CorelDraw.Application.12"


            Case "CorelDraw X3"
                CorelVer = "CorelDraw.Application.13"

            Case "CorelDraw X4"
                CorelVer = "CorelDraw.Application.14"

            Case Else
                CorelVer = "CorelDraw.Application.12"

        End Select

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

End Class

End Namespace

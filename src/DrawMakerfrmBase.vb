' Base drawing window: on load it borrows the title image from the startup form, and closing it,
' by any route, shows the startup form again. The first button runs Go開始繪製, an empty overridable
' hook, while SetNewPage opens a fresh document in centimeters with a named layer on its first
' page.
Namespace DrawMarker
Public Class DrawMakerfrmBase

    Private Sub frmBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
    End Sub

    Private Sub frmbase_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        StarUp_frm.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        ' Close still raises FormClosing, which shows the startup form a second time.
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Go開始繪製()
    End Sub


    Overridable Sub Go開始繪製()
    End Sub
    Overridable Sub EndGo()
    End Sub


    Public Sub New()
        ' The culture must be set before InitializeComponent so localized resources load in the
        ' chosen language; an empty ID keeps the thread's current culture.
        If mod_DrawStar1.LanguageID <> "" Then
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(mod_DrawStar1.LanguageID)
        End If

        ' 這項呼叫是設計工具所需的。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub

    Sub SetNewPage()
        ''''''''圖層'''''
        With Draw
            .Unit = cdrCentimeter
            DOC1 = .CreateDocument()  ''''需改變尺吋時，必須有此句
            DOC1.Unit = cdrCentimeter ''一定要有
            ' The layer name comes from resources, so it follows the UI culture set in the
            ' constructor.
            LR1 = DOC1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
        End With
    End Sub



End Class
End Namespace

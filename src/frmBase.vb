' Base form that subclasses fill in with their own drawing logic. On load it copies the title
' image from the startup form, sets the caption, restores the saved CorelDRAW version text and
' calls the overridable ShowPicture. Button1 runs the overridable Go開始繪製. Picking or typing a
' version maps it to a COM ProgID in CorelVer. Closing returns to the startup form and saves the
' combo text.
Namespace DrawMarker
Public Class frmBase
    Dim bInitFlage As Boolean

    Private Sub frmBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        TitlePictureBox.Image = StarUp_frm.TitlePicture.Image
        ' InitFlage exposes this flag to subclasses; it starts false on every load.
        bInitFlage = False
        Me.Text = SoftTitle
        ' Only the combo handlers below update CorelVer.
        Comb_CorelVer.Text = My.Settings.CorelVer
        ShowPicture()
    End Sub

    Private Sub frmbase_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason


        StarUp_frm.Show()
        ' Stores the display text, not the ProgID.
        My.Settings.CorelVer = Comb_CorelVer.Text
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StarUp_frm.Show()
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Go開始繪製()

    End Sub

    ''' <summary>
    ''' Empty hook that derived forms override with the actual drawing; Button1 is its only caller
    ''' here.
    ''' </summary>
    Public Overridable Sub Go開始繪製()
    End Sub

    Public Overridable Sub EndGo()


    End Sub

    Sub New()

        ' Set before InitializeComponent so localized form resources load in that culture.
        If LanguageID <> "" Then Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(LanguageID)

        InitializeComponent()


    End Sub

    Public Overridable Sub ShowPicture()

    End Sub

    Property InitFlage() As Boolean
        Get
            Return bInitFlage
        End Get
        Set(ByVal value As Boolean)
            bInitFlage = value
        End Set
    End Property


    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.Click

    End Sub

    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.LostFocus


        ' Text that matches no case leaves CorelVer unchanged; e.g. "CorelDraw X3" gives
        ' "CorelDRAW.Application.13".
        Select Case Comb_CorelVer.Text
            Case "CorelDraw 12"
                CorelVer = "CorelDRAW.Application.12"
            Case "CorelDraw X3"
                CorelVer = "CorelDRAW.Application.13"
            Case "CorelDraw X4"
                CorelVer = "CorelDRAW.Application.14"
        End Select
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.SelectedIndexChanged
        ' Repeats the LostFocus mapping so a picked item takes effect without leaving the box.
        Select Case Comb_CorelVer.Text
            Case "CorelDraw 12"
                CorelVer = "CorelDRAW.Application.12"
            Case "CorelDraw X3"
                CorelVer = "CorelDRAW.Application.13"
            Case "CorelDraw X4"
                CorelVer = "CorelDRAW.Application.14"
        End Select
    End Sub
End Class
End Namespace

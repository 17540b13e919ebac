' Helpers for drawing and sizing in CorelDRAW, all working through the Draw application object.
' They create an outlined ellipse, trace an inset front-flap outline from the module-level sizes
' SL and SH, add a horizontal centimetre dimension line, show paper width and height in labels
' converted between units, and pick a glue-flap width from a depth. The methods do not call one
' another, so they can be used in any order.
Option Strict Off
Option Explicit On
Namespace DrawMarker
Partial Module mainModule
    Function 畫圓圈(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal D As Single, ByVal ColorP As Integer) As Object
        畫圓圈 = mod_Module1.Draw.ActiveLayer.CreateEllipse2(A, B, C - A, D - B, 90.0, 90.0, False)
        Call SetOutLineColor(ColorP, 畫圓圈)
    End Function
    '---進行內插型前蓋
    Sub 內插型前蓋(ByVal X As Single, ByVal Y As Single, ByVal Ply As Single)
        ' Every point is derived from the base point (X,Y). For example, SL=20, SH=10 and Ply=0.5
        ' give LenX=17, LenC=2 and LR=4/7.5≈0.533.
        Dim LenX As Single = SL - Ply * 6
        Dim LenC As Single
        Dim PointX(10), PointY(10) As Single
        LenC = (SH * 0.2)
        ' The denominator is the rise from point 5 to point 6. It reaches zero when Ply equals
        ' 0.8·SH.
        Dim LR As Single = LenC * LenC / (SH - (Ply + LenC))
        PointX(5) = (X) '基準點
        PointY(5) = (Y)
        PointX(6) = PointX(5) + LenC
        PointY(6) = PointY(5) - (SH - (Ply + LenC))
        PointX(3) = PointX(5) + LenC * 2
        ' PointY(3) works out to Y-(SH-Ply), so the flap's top edge sits SH-Ply above the base.
        PointY(3) = PointY(6) - LenC
        PointX(4) = PointX(5) + LenX - LenC * 2
        PointY(4) = PointY(3)

        PointX(1) = PointX(5) + LenX
        PointY(1) = PointY(5)
        PointX(2) = PointX(4) + LenC
        PointY(2) = PointY(4) + LenC

        LineGO1(PointX, PointY, 1, 2, 0)

        ' This starts at point 2's coordinates and uses the same radius formula as LR.
        LeftRadianNew(PointX(4) + LenC, PointY(4) + LenC, LenC, LenC * LenC / (SH - Ply - LenC), 5, 1)

        LineGO1(PointX, PointY, 3, 4, 0)

        LeftRadianNew(PointX(6), PointY(6), LenC, LR, 4, 1)
        LineGO1(PointX, PointY, 5, 6, 0)
    End Sub
    Public Sub SizelineW1(ByVal x1 As Double, ByVal Y As Double, ByVal x2 As Double, ByVal TxtX As Single, Optional ByVal Txty As Single = 0)
        Dim snapP1, snapP2 As Object
        Dim shpDimLinear As Object
        Dim Arrowhead1 As Object
        snapP1 = CreateObject("CorelDRAW.SnapPoint")
        snapP2 = CreateObject("CorelDRAW.SnapPoint")
        ' Both snap points share Y, which keeps the dimension horizontal between x1 and x2.
        snapP1 = Draw.CreateSnapPoint(x1, Y)
        snapP2 = Draw.CreateSnapPoint(x2, Y)
        Arrowhead1 = CreateObject("CorelDRAW.ArrowHead")
        Arrowhead1 = Draw.ArrowHeads(4)
        shpDimLinear = Draw.ActiveLayer. _
            CreateLinearDimension(cdrDimensionHorizontal, snapP1, snapP2, True, Txty, TxtX, cdrDimensionStyleDecimal, _
                        Units:=cdrDimensionUnitCentimeters, Placement:=cdrDimensionWithinLine, _
                        OutlineWidth:=-1, OutlineColor:=Draw.CreateCMYKColor(100, 0, 0, 0), _
                        Arrows:=Arrowhead1, TextFont:="Arial", TextSize:=10)
    End Sub
    '顯示紙張尺寸
    Sub 顯示紙張尺寸(ByVal PrintUnit As String, ByVal PaperUnit As String, ByVal ModpW As Double, ByVal ModpH As Double, ByVal LabPaperWd As Label, ByVal LabPaperHd As Label)
        ' The values are taken in PrintUnit and shown in PaperUnit, rounded to 3 places by the
        ' converters. When the two units match, the raw value is shown. When a unit matches no
        ' case, both labels are left unchanged.
        Select Case PrintUnit
            Case My.Resources.公分
                Select Case PaperUnit
                    Case My.Resources.公分
                        LabPaperWd.Text = ModpW
                        LabPaperHd.Text = ModpH
                    Case My.Resources.吋
                        LabPaperWd.Text = 公分轉英吋(ModpW, 3)
                        LabPaperHd.Text = 公分轉英吋(ModpH, 3)
                    Case My.Resources.寸
                        LabPaperWd.Text = 公分轉台寸(ModpW, 3)
                        LabPaperHd.Text = 公分轉台寸(ModpH, 3)
                End Select
            Case My.Resources.吋
                Select Case PaperUnit
                    Case My.Resources.公分
                        LabPaperWd.Text = 英吋轉公分(ModpW, 3)
                        LabPaperHd.Text = 英吋轉公分(ModpH, 3)

                    Case My.Resources.吋
                        LabPaperWd.Text = ModpW
                        LabPaperHd.Text = ModpH
                    Case My.Resources.寸
                        LabPaperWd.Text = 英吋轉台寸(ModpW, 3)
                        LabPaperHd.Text = 英吋轉台寸(ModpH, 3)
                End Select
            Case My.Resources.寸
                Select Case PaperUnit
                    Case My.Resources.公分
                        LabPaperWd.Text = 台寸轉公分(ModpW, 3)
                        LabPaperHd.Text = 台寸轉公分(ModpH, 3)
                    Case My.Resources.吋
                        LabPaperWd.Text = 台寸轉英吋(ModpW, 3)
                        LabPaperHd.Text = 台寸轉英吋(ModpH, 3)
                    Case My.Resources.寸
                        LabPaperWd.Text = ModpW
                        LabPaperHd.Text = ModpH
                End Select
        End Select
    End Sub
    '08-05-28
    Function 取得糊邊尺寸(ByVal Dep As Single) As Single
        ' The bands are: 15 and up gives 3, 8 to under 15 gives 2, above 5 to under 8 gives 1.7,
        ' and 2 to 5 gives 1.5.
        If Dep >= 15 Then
            Return 3
        ElseIf Dep < 15 And Dep >= 8 Then
            Return 2
        ElseIf Dep < 8 And Dep > 5 Then
            Return 1.7
        ElseIf Dep <= 5 And Dep >= 2 Then
            Return 1.5
        Else
            ' Depths below 2 give Dep-0.2, so Dep=1.5 returns 1.3, and a negative depth gives a
            ' negative width.
            Return Dep - 0.2
        End If
    End Function
End Module
End Namespace

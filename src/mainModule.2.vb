' Draws CorelDRAW linear dimensions between two snap points on the active layer, using decimal
' style and centimetre units, with late-bound COM calls. SizelineWdown makes a horizontal
' dimension and then repositions its text below the midpoint. SizelineH makes a vertical dimension
' with a CMYK 100,0,100,0 outline, arrowhead 4 and Arial 12 text.
Option Strict Off
Option Explicit On
Namespace DrawMarker
Partial Module mainModule
    Public Sub SizelineWdown(ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal lineheight As Single)

        Dim ShapeDim, ShapeDimPunkt1, ShapeDimPunkt2
        Dim xp2 As Double, yP2 As Double
        Dim ShapeDimText As Object

        ShapeDimPunkt1 = CreateObject("CorelDRAW.SnapPoint")
        ShapeDimPunkt2 = CreateObject("CorelDRAW.SnapPoint")

        ' The second point keeps y, so h is the end x coordinate, not a width.
        xp2 = h : yP2 = y
        ShapeDimPunkt1 = Draw.CreateSnapPoint(x, y)
        ShapeDimPunkt2 = Draw.CreateSnapPoint(xp2, yP2)

        Draw.ActiveLayer.CreateLinearDimension(cdrDimensionHorizontal, ShapeDimPunkt1, ShapeDimPunkt2, True, x, y, cdrDimensionStyleDecimal, Units:=cdrDimensionUnitCentimeters) 'erzeugt Bemaßung



        ' Centres the text between both points, one unit below the measured line.
        ShapeDimText = Draw.Dimension.TextShape.SetPosition((x + xp2) / 2, y - 1)

    End Sub

    Public Sub SizelineH(ByVal y As Double, ByVal x As Double, ByVal w As Single, ByVal lineheight As Single, Optional ByVal RL As Integer = 0)


        Dim ShapeDim, ShapeDimPunkt1, ShapeDimPunkt2
        Dim xp2 As Double, yP2 As Double, lineheightloc As Single

        Dim ShapeDimText As Object
        Dim dimArrow As Object = CreateObject("CorelDRAW.ArrowHead")
        dimArrow = Draw.ArrowHeads(4)
        Try
            ShapeDimPunkt1 = CreateObject("CorelDRAW.SnapPoint")
            ShapeDimPunkt2 = CreateObject("CorelDRAW.SnapPoint")

            ' The second point keeps x, so w is the end y coordinate.
            xp2 = x : yP2 = w
            ShapeDimPunkt1 = Draw.CreateSnapPoint(x, y)
            ShapeDimPunkt2 = Draw.CreateSnapPoint(xp2, yP2)
            ' With RL 0 the line sits lineheight left of x (x=10, lineheight=2 gives 8); any other
            ' RL uses lineheight as the absolute position.
            Select Case RL
                Case 0
                    lineheightloc = x - lineheight
                Case Else
                    lineheightloc = lineheight
            End Select
            ShapeDim = Draw.ActiveLayer.CreateLinearDimension(cdrDimensionVertical, ShapeDimPunkt1, ShapeDimPunkt2, True, lineheightloc, , cdrDimensionStyleDecimal, _
            Units:=cdrDimensionUnitCentimeters, Placement:=cdrDimensionWithinLine, OutlineWidth:=-1, OutlineColor:=Draw.CreateCMYKColor(100, 0, 100, 0), Arrows:=dimArrow, TextFont:="Arial", TextSize:=12)

        Catch ex As Exception
            ' A bare Throw keeps the original stack trace.
            Throw
        End Try

    End Sub


End Module
End Namespace

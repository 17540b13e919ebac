Namespace DrawMarker
''' <summary>
''' Converts sheet width and height given in centimetres or inches to 台寸, then returns a weight
''' proportional to sheet area and sheet count.
''' </summary>
Module mod_GetDoll
    Public Function 取得紙張費用(ByVal Paper_W As Single, ByVal Paper_H As Single, ByVal UnitA As String, ByVal TotalPaper As Double) As Double
        Dim GetDollOK As Double = 3000
        Dim UnitPaper As Double '每單位紙張重量
        ' Any other unit is used unconverted.
        Select Case UnitA
            Case My.Resources.公分
                Paper_W = 公分轉台寸(Paper_W, 3)
                Paper_H = 公分轉台寸(Paper_H, 3)
            Case My.Resources.吋
                Paper_W = 英吋轉台寸(Paper_W, 3)
                Paper_H = 英吋轉台寸(Paper_H, 3)
        End Select
        '每台寸 0.32051282051282 公斤
        UnitPaper = (320.51282051282055 * (Paper_W / 10) * (Paper_H / 10)) / 500 * TotalPaper

        Return UnitPaper
    End Function

End Module
End Namespace

' Converts lengths between three units by multiplying by a fixed factor and passing the product to
' RoundA, which rounds it to DecimalLocal places. Every converter here calls RoundA with Pos1 = 0.
Namespace DrawMarker
Module mod_單位轉換

   ''' <summary>
   ''' For example, T = 10 with DecimalLocal = 2 gives 30.303, which RoundA formats as "30.30" and
   ''' returns as 30.3.
   ''' </summary>
   Public Function 台寸轉公分(ByVal T As Double, ByVal DecimalLocal As Integer) As Double
       台寸轉公分 = RoundA(T * 3.0303, DecimalLocal, 0)
   End Function
   Public Function 公分轉英吋(ByVal T As Double, ByVal DecimalLocal As Integer) As Double
       公分轉英吋 = RoundA(T * 0.39371, DecimalLocal, 0)
   End Function
   Public Function 公分轉台寸(ByVal T As Double, ByVal DecimalLocal As Integer) As Double
       公分轉台寸 = RoundA(T * 0.33, DecimalLocal, 0)
   End Function
   Public Function 台寸轉英吋(ByVal T As Double, ByVal DecimalLocal As Integer) As Double
       台寸轉英吋 = RoundA(T * 1.19305, DecimalLocal, 0)
   End Function
   Public Function 英吋轉公分(ByVal T As Double, ByVal DecimalLocal As Integer) As Double
       英吋轉公分 = RoundA(T * 2.54, DecimalLocal, 0)
   End Function
   Public Function 英吋轉台寸(ByVal T As Double, ByVal DecimalLocal As Integer) As Double
       英吋轉台寸 = RoundA(T * 0.84, DecimalLocal, 0)
   End Function

   ''' <summary>
   ''' Rounds by building a format pattern and reading the formatted text back with Val; a Pos of
   ''' zero or less gives a whole number.
   ''' </summary>
   Function RoundA(ByVal num As Double, ByVal Pos As Integer, Optional ByVal Pos1 As Integer = 0) As Double
       Dim Formula As String, I As Integer, T As Integer, L As Integer, L1 As Integer

       If num = 0 Then RoundA = 0
       If Pos <= 0 Then
           If InStr(num, ".") <> 0 Then
               '找到整數部分長度
               L = Len(Left(Str(num), InStr(Str(num), ".") - 1))
               num = Val(Format(num, "########.00"))
               '找到小數部分長度
               L1 = Len(Right(Trim(num), Len(Trim(num)) - InStr(num, ".")))
               num = Left(num, L + Pos1 + 1)
               If L1 > Pos1 Then L1 = Pos1
               ' Reformats num with T decimals, then fewer; with Pos1 = 0 the cap above makes L1
               ' zero, so the loop does not run.
               For T = L1 To 1 Step -1
                   Formula = "#."
                   For I = 1 To T
                       Formula = Formula & "0"
                   Next
                   num = Format(num, Formula)
               Next
           End If
           ' The "#" pattern rounds to a whole number, so 30.3 becomes 30.
           RoundA = Val(Format(num, "#"))
       Else
           ' Pos = 3 builds "#.000".
           Formula = "#."
           For I = 1 To Pos
               Formula = Formula & "0"
           Next
           RoundA = Val(Format(num, Formula))
       End If
    
   End Function
End Module
End Namespace

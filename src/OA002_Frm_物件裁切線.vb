' Draws crop marks around the shape selected in CorelDRAW, which is reached through automation.
' Go開始繪製 reads the selection's bounds in centimetres and the gap and length entered in two text
' boxes. It then computes eight short horizontal and vertical marks, two at each corner, outside
' the box. Each mark's end points are passed to LineGO1, and the result is named and outlined as
' one shape. The Load handler sets the form's picture and title and hides some controls.
Namespace DrawMarker
Public Class OA002_Frm_物件裁切線

  Public Overrides Sub Go開始繪製()
    Try
      '----物件裁切線----

      '--- 取得圖素物件資料
      Dim oShapeRange As Object
      Dim myShape()

      ReDim myShape(20)

      Draw = CreateObject(CorelVer)
      Draw.VISIBLE = True

      oShapeRange = Draw.ActiveSelectionRange()

      If oShapeRange Is Nothing Then
        MsgBox("請在DRAW內選取一個要製作裁切線的方塊。")
        Exit Sub
      End If

      '-----取出選取圖素的座標及尺寸
      Dim sXX, sYY, wx, wy As Single
      ' The unit is switched before reading the bounds, so sXX, sYY, wx and wy are in centimetres.
      Draw.ActiveDocument.Unit = cdrCentimeter
      sXX = oShapeRange.LeftX
      sYY = oShapeRange.TopY
      wx = oShapeRange.SizeWidth
      wy = oShapeRange.SizeHeight

      '------取得使用者輸入設定
      Dim X As Single
      Dim Y As Single
      ' X is the gap between the box edge and a mark, and Y is the mark's length. Both are divided
      ' by 10 to match the centimetre bounds.
      X = Val(TextBox2.Text) / 10
      Y = Val(TextBox3.Text) / 10

      Dim Arr1(30) As Single
      Dim Arr2(30) As Single

      If wx = 0 Or wy = 0 Then
        MsgBox("請在DRAW內選取一個要製作裁切線的方塊。")
        Exit Sub
      End If

      '----刪除選取物件
      If ChkDelObj.Checked = True Then
        ' The bounds are already captured, so the marks still frame the deleted box.
        oShapeRange.Delete()
      End If

      '單位
      Draw.Unit = cdrCentimeter

      Dim cDoc
      cDoc = Draw.ActiveDocument

      cDoc.Unit = cdrCentimeter

      '寫入
      '   1
      ' 8 | 2
      '7     3
      '6      4
      '  5  5
      Arr1(1) = sXX - X : Arr2(1) = sYY
      Arr1(2) = Arr1(1) - Y : Arr2(2) = Arr2(1)
      crv = Draw.ActiveDocument.CreateCurve()
      ' sX starts as a zero-length segment, and its curve is later replaced by crv.
      sX = Draw.ActiveLayer.CreateLineSegment(Arr1(1), Arr2(1), Arr1(1), Arr2(1))
      Call LineGO1(Arr1, Arr2, 1, 2, 2)
      Arr1(3) = sXX : Arr2(3) = sYY + X
      Arr1(4) = Arr1(3) : Arr2(4) = Arr2(3) + Y
      Call LineGO1(Arr1, Arr2, 3, 4, 2)
      Arr1(5) = sXX + wx + X : Arr2(5) = sYY
      Arr1(6) = Arr1(5) + Y : Arr2(6) = Arr2(5)
      Call LineGO1(Arr1, Arr2, 5, 6, 2)
      Arr1(7) = sXX + wx : Arr2(7) = sYY + X
      Arr1(8) = Arr1(7) : Arr2(8) = Arr2(7) + Y
      Call LineGO1(Arr1, Arr2, 7, 8, 2)
      Arr1(9) = sXX + wx + X : Arr2(9) = sYY - wy
      Arr1(10) = Arr1(9) + Y : Arr2(10) = Arr2(9)
      Call LineGO1(Arr1, Arr2, 9, 10, 2)
      Arr1(11) = sXX + wx : Arr2(11) = sYY - wy - X
      Arr1(12) = Arr1(11) : Arr2(12) = Arr2(11) - Y
      Call LineGO1(Arr1, Arr2, 11, 12, 2)
      Arr1(13) = sXX - X : Arr2(13) = sYY - wy
      Arr1(14) = Arr1(13) - Y : Arr2(14) = Arr2(13)
      Call LineGO1(Arr1, Arr2, 13, 14, 2)
      Arr1(15) = sXX : Arr2(15) = sYY - wy - X
      Arr1(16) = Arr1(15) : Arr2(16) = Arr2(15) - Y

      Call LineGO1(Arr1, Arr2, 15, 16, 2)
      ' Copying crv into sX turns the single shape sX into the finished marks.
      sX.Curve.CopyAssign(crv)
      sX.Fill.ApplyNoFill()
      Call SetOutLineColor(1, sX)
      sX.Name = "Dstr_Box_Cut_Line"
    Catch ex As Exception
      MsgBox(Err.Description)
    End Try
  End Sub

  Private Sub O001物件裁切線frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    PictureBox1.Image = My.Resources.物件裁切線平面圖
    GroupBoxPaperDep.Visible = False
    Comb_CorelVer.Visible = False
    Lab_PictureSoftWare.Visible = False
    Me.Text = SoftTitle
  End Sub

  Private Sub GroupBox6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

  End Sub
End Class
End Namespace

' Builds box dieline pieces: lid flaps, top handle panels, hand-hold ears, tongue locks, short
' marker lines and a rectangular outline. Each routine computes corner points into a local pair of
' X/Y arrays and passes index ranges to LineGO1, LineGO or LineGOB, with LeftRadianNew or
' LeftRadian supplying the rounded corners between straight runs. Several routines read the
' module-level SL and SW sizes instead of taking them as parameters, and 一體成型手提盒上蓋型2 also writes
' the shared SR. CheckCorel is the only routine that assigns Corelshell.
Option Strict Off
Option Explicit On
Namespace DrawMarker
Partial Module mainModule
	
	''' <summary>
	''' UD = 0 builds the lid upward from (x, y) with x increasing, and UD = 1 mirrors every offset
	''' so y and x decrease. Radianr is never assigned, so the arc helpers always receive 0 for it.
	''' </summary>
	Public Sub UP_lid(ByRef x As Single, ByRef y As Single, ByRef w As Single, ByRef H As Single, ByRef InsertSize As Single, ByRef Tw As Single, ByRef UD As Short) '1為蓋 ,0為蓋從右翻上來
		
		Dim Point_x(30) As Single
		Dim Point_Y(30) As Single
		Dim Radianr As Single
		Dim Radian_x As Single
		
		' Two thirds of InsertSize, truncated to one decimal: InsertSize 2.5 gives 1.666…, times
		' 10 is 16.67, Int gives 16, so Radian_x = 1.6.
		Radian_x = Int(InsertSize / 3 * 2 * 10) / 10
		
		Select Case UD
			Case 0
				Point_x(1) = x
				Point_Y(1) = y
				
				Point_x(2) = Point_x(1)
				Point_Y(2) = Point_Y(1) + H
				
				Point_x(3) = Point_x(1)
				' The insert rises only InsertSize - Radian_x here because the corner arc adds the
				' remaining Radian_x, so points 4 and 5 end exactly InsertSize above point 2.
				Point_Y(3) = Point_Y(2) + (InsertSize - Radian_x)
				
				Point_x(4) = Point_x(3) + Radian_x
				Point_Y(4) = Point_Y(3) + Radian_x
				
				Point_x(5) = Point_x(3) + (w - Radian_x)
				Point_Y(5) = Point_Y(4)
				
				Point_x(6) = Point_x(5) + Radian_x
				Point_Y(6) = Point_Y(5) - Radian_x
				
				Point_x(7) = Point_x(6)
				Point_Y(7) = Point_Y(2)
				
				Point_x(8) = Point_x(6)
				Point_Y(8) = Point_Y(1)
				
				
				' Points 11–13 and 14–16 form 0.8-wide, 0.2-deep notches inward from the two fold
				' corners at height H.
				Point_x(11) = Point_x(2)
				Point_Y(11) = Point_Y(2)
				Point_x(12) = Point_x(11) + 0.8
				Point_Y(12) = Point_Y(11)
				Point_x(13) = Point_x(12)
				Point_Y(13) = Point_Y(12) - 0.2
				
				Point_x(14) = Point_x(7)
				Point_Y(14) = Point_Y(7)
				Point_x(15) = Point_x(14) - 0.8
				Point_Y(15) = Point_Y(14)
				Point_x(16) = Point_x(15)
				Point_Y(16) = Point_Y(12) - 0.2
				
				' Points 9 and 10 depend on 12 and 15, so they must be set after them; they span
				' between the notches, 0.1 below the fold.
				Point_x(9) = Point_x(12)
				Point_Y(9) = Point_Y(11) - 0.1
				Point_x(10) = Point_x(15)
				Point_Y(10) = Point_Y(9)
				
				
				Call LineGO1(Point_x, Point_Y, 1, 3, 0)
				
				LeftRadianNew(Point_x(3), Point_Y(3), Radian_x, Radianr, 0, 0)
				Call LineGO1(Point_x, Point_Y, 4, 5, 0)
				
				Call LeftRadianNew(Point_x(5), Point_Y(5), Radian_x, Radianr, 1, 1)
				Call LineGO1(Point_x, Point_Y, 6, 8, 0)
				
				Call LineGO1(Point_x, Point_Y, 11, 13, 0)
				Call LineGO1(Point_x, Point_Y, 14, 16, 0)
				
				' For w = 10, point 9 sits at x + 0.8 and point 10 at x + 9.2, so ToungLineHolu
				' gets width 8.4; with Tw = 0 a plain line drawn with flag 1 is used instead.
				If Tw = 0 Then
					Call LineGO1(Point_x, Point_Y, 9, 10, 1)
				Else
					ToungLineHolu(Point_x(9), Point_Y(9), Point_x(10) - Point_x(9), Tw, "up")
				End If
				
			Case 1
				'-1點
				Point_x(1) = x
				Point_Y(1) = y
				
				'-2點
				Point_x(2) = Point_x(1)
				Point_Y(2) = Point_Y(1) - H
				
				'-3點
				Point_x(3) = Point_x(1)
				Point_Y(3) = Point_Y(2) - (InsertSize - Radian_x)
				
				'-4點
				Point_x(4) = Point_x(3) - Radian_x
				Point_Y(4) = Point_Y(3) - Radian_x
				
				'-5點
				Point_x(5) = Point_x(3) - (w - Radian_x)
				Point_Y(5) = Point_Y(4)
				
				'-6點
				Point_x(6) = Point_x(5) - Radian_x
				' Equals Point_Y(5) + Radian_x, the mirror of case 0's point 6.
				Point_Y(6) = Point_Y(3)
				
				'-7點
				Point_x(7) = Point_x(6)
				Point_Y(7) = Point_Y(2)
				
				'-8點
				Point_x(8) = Point_x(6)
				Point_Y(8) = Point_Y(1)
				
				'-11點
				Point_x(11) = Point_x(2)
				Point_Y(11) = Point_Y(2)
				
				'-12點
				Point_x(12) = Point_x(11) - 0.8
				Point_Y(12) = Point_Y(11)
				
				'13點：
				Point_x(13) = Point_x(12)
				Point_Y(13) = Point_Y(12) + 0.2
				
				'-14點：
				Point_x(14) = Point_x(7)
				Point_Y(14) = Point_Y(7)
				
				'-15點：
				Point_x(15) = Point_x(14) + 0.8
				Point_Y(15) = Point_Y(14)
				
				'-16點：
				Point_x(16) = Point_x(15)
				Point_Y(16) = Point_Y(12) + 0.2
				
				'-9點：
				Point_x(9) = Point_x(12)
				Point_Y(9) = Point_Y(11) + 0.1
				
				'-10點：
				Point_x(10) = Point_x(15)
				Point_Y(10) = Point_Y(9)
				
				Call LineGO(Point_x, Point_Y, 1, 3, 0)
				
				Call LeftRadian(Point_x(3), Point_Y(3), Radian_x, Radianr, 2, 1)
				Call LineGO(Point_x, Point_Y, 4, 5, 0)
				
				Call LeftRadian(Point_x(5), Point_Y(5), Radian_x, Radianr, 3, 0)
				Call LineGO(Point_x, Point_Y, 6, 8, 0)
				
				Call LineGO(Point_x, Point_Y, 11, 13, 0)
				Call LineGO(Point_x, Point_Y, 14, 16, 0)
				
				If Tw = 0 Then
					Call LineGO(Point_x, Point_Y, 9, 10, 1)
				Else
					' The width is written as 9 minus 10 because x decreases in this case, which
					' keeps it positive.
					ToungLineHolu(Point_x(9), Point_Y(9), Point_x(9) - Point_x(10), Tw, "down")
				End If
		End Select
		
	End Sub
	
	''' <summary>
	''' Returns True only when CreateObject can create the object named by Corelvision and store it
	''' in Corelshell.
	''' </summary>
	Public Function CheckCorel() As Boolean
		'讓程式必須先打開 CorelDraw
		CheckCorel = True
		On Error GoTo ErrTrap
		Corelshell = CreateObject(Corelvision)
		' Resets the error handler before the normal exit so later errors are not routed to
		' ErrTrap.
		On Error GoTo 0
		Exit Function
		
ErrTrap: 
		CheckCorel = False
		MsgBox("啟動 CorelDraw  失敗,請先確認您的系統有安裝這個版本的Coreldraw, 或者,您可以嘗試先啟動Coreldraw 再執行DrawStar " & vbLf & vbCr, 0 + 0 + 0 + 0 + 0, Nothing)
		Exit Function
		
	End Function
	
	''' <summary>
	''' Draws a 0.5-long segment that begins 0.5 away from (x, y) in the direction S selects. For S
	''' = 2 at (10, 5) it runs from (10.5, 5) to (11, 5). Any other S leaves all four values at
	''' zero.
	''' </summary>
	Public Sub DrawLineArt(ByVal x As Single, ByVal y As Single, ByVal S As Single) 'S:是0為上，1為左，2為右，3為下
		Dim CutX As Single
		Dim CutY As Single
		Dim LineX As Single
		Dim LineY As Single
		Dim LineArtX() As Single
		Dim LineArtY() As Single
		Dim ArtPoint As Single = 0.5
		ReDim LineArtX(30)
		ReDim LineArtY(30)
		If S = 0 Then
			CutX = x
			CutY = y - ArtPoint
			LineX = CutX
			LineY = CutY - 0.5
		ElseIf S = 1 Then 
			CutX = x - ArtPoint
			CutY = y
			LineX = CutX - 0.5
			LineY = CutY
		ElseIf S = 2 Then 
			CutX = x + ArtPoint
			CutY = y
			LineX = CutX + 0.5
			LineY = CutY
		ElseIf S = 3 Then 
			CutX = x
			CutY = y + ArtPoint
			LineX = CutX
			LineY = CutY + 0.5
		End If
		LineArtX(1) = CutX
		LineArtY(1) = CutY
		LineArtX(2) = LineX
		LineArtY(2) = LineY
		Call LineGO1(LineArtX, LineArtY, 1, 2, 1)
	End Sub
	
	Public Sub handBoxupr(ByVal x As Single, ByVal y As Single, ByVal EARSIZE1 As Single, ByVal BoxWidthSize As Single, ByVal lr As Integer, ByVal S_tanSize_W As Single, ByVal Typ As Short) '上面拉手
		
		Dim Xlongs(30) As Single
		Dim Ylongs(30) As Single
		Dim r As Single
		Dim AR As Single
		Dim rCheck As Single
		Dim AR_Check As Single
		Dim SCH As String
		Dim handSize2 As Single
		
		Dim ls(30) As Single
		Dim lY(30) As Single
		Dim RightLine_X(30) As Single
		Dim RightLine_Y(30) As Single
		
		Dim tanS As Single
		Dim TanX As Single
		Dim tanY As Single
		
		Dim FF As Single
		Dim FY As Single
		Dim SR As Single
		Dim Radianr As Single
		Dim TanFF As Single
		Dim TanSR As Single
		Dim ls4 As Single
		Dim Xlongs3 As Single
		Dim rright As Single
		Dim rdown As Single
		Dim AR_Left As Single
		Dim AR_Down As Single
		Dim Xlongs0 As Single
		Dim Ylongs0 As Single
		Dim RRCheck0 As Single
		
		' handSize2 is capped at 10; at SL = 12 it is 4.
		If SL > 20 Then
			handSize2 = 10
		Else
			handSize2 = SL / 3
		End If
		
		' The wide branch applies when SL leaves room for SW, the handle and 2 more. For SL = 30
		' and SW = 8: r = 4, AR ≈ 2.667, rCheck ≈ 1.333 and AR_Check = 0.5. For SL = 12 and SW = 8
		' the narrow branch gives r ≈ 2.667, AR ≈ 1.778, rCheck ≈ 0.889 and AR_Check ≈ 0.296.
		If SL >= SW + handSize2 + 2 Then
			r = SW / 2
			AR = r / 3 * 2
			
			rCheck = AR / 2
			If rCheck < 0.5 Then
				' Keeps the corner radius from falling below 0.5 on small boxes.
				rCheck = 0.5
			End If
			AR_Check = 0.5
		Else 
			r = (SL - handSize2) / 2 / 3 * 2
			AR = r / 3 * 2
			rCheck = AR / 2
			If rCheck < 0.5 Then
				rCheck = 0.5
			End If
			AR_Check = rCheck / 3
		End If
		' Half of the length left beside the handle, minus r; with SL 30, handSize2 10 and r 4
		' this is 6. It is stored as text and read back with CDbl at point 9.
		SCH = CStr((SL - handSize2) / 2 - r)
		Xlongs(0) = x
		Ylongs(0) = y
		Xlongs(1) = Xlongs(0)
		Ylongs(1) = Ylongs(0) + BoxWidthSize - rCheck
		
		Call LineGO1(Xlongs, Ylongs, 0, 1, 0)
		
		rright = BoxWidthSize
		AR_Left = rCheck
		rdown = BoxWidthSize
		' With r = SW / 2 this reduces to r - AR, for example 1.333 when SW = 8. It sets how far
		' point 7 rises above the bottom edge.
		AR_Down = SW / 2 / r * (r - AR)
		Xlongs0 = x
		Ylongs0 = y + BoxWidthSize - rCheck
		RRCheck0 = rCheck
		Xlongs(3) = x
		Ylongs(3) = y + BoxWidthSize - rCheck
		' The left edge stops rCheck short of the bottom, so this arc turns the corner onto the
		' bottom run that starts at point 4.
		LeftRadianNew(Xlongs(3), Ylongs(3), rCheck, Radianr, 0, 0)
		
		Xlongs(4) = x + rCheck
		Ylongs(4) = y + BoxWidthSize
		Xlongs(5) = Xlongs(4) + (AR - (rCheck + AR_Check))
		Ylongs(5) = Ylongs(4)
		
		ls4 = x + (AR - (rCheck - AR_Check))
		Call LineGO1(Xlongs, Ylongs, 4, 5, 0)
		
		
		LeftRadianNew(Xlongs(5), Ylongs(5), AR_Check, Radianr, 1, 1)
		
		Xlongs(6) = Xlongs(5) + AR_Check
		Ylongs(6) = Ylongs(5) - AR_Check
		
		Xlongs(7) = Xlongs(6)
		Ylongs(7) = y + BoxWidthSize - AR_Down
		
		FF = ls4 - Xlongs3 + rCheck + RRCheck0
		FY = BoxWidthSize - AR_Down
		SR = AR_Down
		
		tanS = FF * SR / FY + FF
		Xlongs(8) = Xlongs(6) + (r - AR)
		Ylongs(8) = y + BoxWidthSize
		
		Xlongs(9) = Xlongs(8) + CDbl(SCH) - 0.3
		Ylongs(9) = y + BoxWidthSize
		
		'結合件
		If lr = 0 Then
			' Dips 0.3 across and 0.2 up to the handle opening; points 10 and 11 are handSize2
			' apart, and SKOfunction draws the tongue between them.
			Xlongs(10) = Xlongs(9) + 0.3
			Ylongs(10) = y + BoxWidthSize - 0.2
			Call LineGO1(Xlongs, Ylongs, 6, 10, 0)
			
			'鈕釦孔
			ls(10) = x + (SL - handSize2) / 2
			lY(10) = y + BoxWidthSize - 0.2
			ls(11) = (x + (SL - handSize2) / 2) + handSize2
			lY(11) = y + BoxWidthSize - 0.2
			
			
			Call SKOfunction(ls(10), lY(10), handSize2, 1)
			' The opening's two end points are also kept in the module-level Kline_X and Kline_Y
			' arrays at indices 1 and 2.
			Kline_X(1) = ls(10)
			Kline_Y(1) = lY(10)
			Kline_X(2) = ls(11)
			Kline_Y(2) = lY(11)
			Xlongs(11) = Xlongs(10) + handSize2
			Ylongs(11) = Ylongs(10)
			
			Xlongs(12) = Xlongs(11) + 0.3
			Ylongs(12) = y + BoxWidthSize
			Xlongs(13) = x + (SL - r)
			Ylongs(13) = Ylongs(12)
			
			Xlongs(14) = x + (SL - AR)
			Ylongs(14) = Ylongs(7)
			Xlongs(15) = Xlongs(14)
			Ylongs(15) = Ylongs(6)
			Call LineGO1(Xlongs, Ylongs, 11, 15, 0)
			If Typ = 0 Then
				' Centres a hole S_tanSize_W wide under the handle and names the resulting shape.
				S1 = 插孔((ls(10) + handSize2 / 2 - S_tanSize_W / 2), lY(10), S_tanSize_W, 0.2, 1, "InsterHole")
				S1.Name = "HandInsterHoleB"
			End If
		Else 
			' Without the joint, points 9, 10 and 11 coincide, so one polyline from 6 to 15 passes
			' straight through.
			Xlongs(10) = Xlongs(9)
			Ylongs(10) = Ylongs(9)
			Xlongs(11) = Xlongs(10)
			Ylongs(11) = Ylongs(10)
			
			Xlongs(12) = Xlongs(11) + 0.3
			Ylongs(12) = y + BoxWidthSize
			
			Xlongs(13) = x + (SL - r)
			Ylongs(13) = Ylongs(12)
			
			Xlongs(14) = x + (SL - AR)
			Ylongs(14) = Ylongs(7)
			
			Xlongs(15) = Xlongs(14)
			Ylongs(15) = Ylongs(6)
			
			Call LineGO1(Xlongs, Ylongs, 6, 15, 0)
			
		End If
		
		
		Call LeftRadianNew(Xlongs(15), Ylongs(15), AR_Check, Radianr, 0, 0)
		
		Xlongs(16) = Xlongs(15) + AR_Check
		Ylongs(16) = Ylongs(5)
		
		' The right bottom run copies the length of the left run from 4 to 5, keeping the outline
		' symmetric.
		Xlongs(17) = Xlongs(16) + (Xlongs(5) - Xlongs(4))
		Ylongs(17) = Ylongs(16)
		Call LineGO1(Xlongs, Ylongs, 16, 17, 0)
		
		Xlongs0 = x + SL - rCheck
		Ylongs0 = y + BoxWidthSize
		RRCheck0 = rCheck
		Call LeftRadianNew(Xlongs(17), Ylongs(17), RRCheck0, Radianr, 1, 1)
		'另一塊
		
		RightLine_X(0) = x + SL
		' The right edge mirrors the left: from rCheck above the bottom back up to y.
		RightLine_Y(0) = y + BoxWidthSize - rCheck
		RightLine_X(1) = x + SL
		RightLine_Y(1) = y
		Call LineGO1(RightLine_X, RightLine_Y, 0, 1, 0)
		
		TanFF = 2.5
		' Uses a shorter hole height for narrow boxes, SW of 7 or less.
		If SW <= 7 Then TanFF = 2
		TanSR = handSize2
		TanY = y + BoxWidthSize / 2 - TanFF / 2
		' Centres the hole on the panel: with SL = 30 and handSize2 = 10 it starts at x + 10.
		TanX = x + SL / 2 - TanSR / 2
		If Typ = 0 Then
			S1 = 插孔(TanX, TanY, TanSR, TanFF, 0, "InsterHole")
			S1.Name = "HandInsterHoleC"
		Else
			Call SKOfunction(Xlongs(10), Ylongs(0), handSize2, 1)
			S1.Name = "HandInsterHoleC"
		End If
	End Sub
	
	''' <summary>
	''' Shares the geometry of handBoxupr but uses half of SW as the panel depth. It draws the 舌扣一
	''' tongue in place of the button hole and ends with a centred SKOfunction tongue of width
	''' TongWid.
	''' </summary>
	Public Sub 一體成型手提盒上蓋型2(ByVal x As Single, ByVal y As Single, ByVal PapelSize As Single, ByVal Lr As Integer, ByVal tonFlg As Single) '上面拉手
		Dim Xlongs(30) As Single
		Dim Ylongs(30) As Single
		Dim r As Single
		Dim AR As Single
		Dim rCheck As Single
		Dim SCH As String
		Dim handSize2 As Single
		
		Dim ls(30) As Single
		Dim lY(30) As Single
		
		Dim tanS As Single
		Dim TanX As Single
		Dim tanY As Single
		
		Dim FF As Single
		Dim SR1 As Single
		Dim HalfW As Single
		Dim TongWid As Single
		Dim TanFF As Single
		Dim TanSR As Single
		Dim ls4 As Single
		Dim Xlongs3 As Single
		Dim Radianr As Single
		HalfW = SW / 2
		
		' There are three handle sizes: 10 above SL = 20, SL / 4 above 10, otherwise SL / 3; SL =
		' 16 gives 4.
		If SL > 20 Then
			handSize2 = 10
		ElseIf SL > 10 Then 
			handSize2 = SL / 4
		Else
			handSize2 = SL / 3
		End If
		
		If SL >= SW + handSize2 + 2 Then
			r = SW / 2
			AR = r / 3 * 2
			rCheck = AR / 2
			If rCheck < 0.5 Then
				rCheck = 0.5
			End If
			TongWid = 10
			' SR is not declared in this method, so the value set here stays in shared state after
			' the call returns.
			SR = 0.5
		Else 
			r = (SL - handSize2) / 2 / 3 * 2
			AR = r / 3 * 2
			rCheck = AR / 2
			If rCheck < 0.5 Then
				rCheck = 0.5
			End If
			
			SR = rCheck / 3
			' On narrow boxes the tongue fills the length between the two AR insets, capped at 10;
			' SL = 12 with AR ≈ 1.778 gives about 8.44.
			TongWid = SL - AR * 2
			If TongWid > 10 Then TongWid = 10
		End If
		SCH = CStr((SL - handSize2) / 2 - r)
		
		Dim Radian As Single
		Radian = SW / 2 / r * (r - AR)
		
		Dim TongH As Single
		Dim TongL As Single = handSize2
		' The tongue height is one third of its length, so handSize2 = 4 gives about 1.33.
		TongH = TongL / 3
		Xlongs(0) = x
		Ylongs(0) = y
		Xlongs(1) = Xlongs(0)
		Ylongs(1) = Ylongs(0) + HalfW - rCheck
		
		Dim tanY_Fl As Single
		Dim FY As Single
		
		Call LineGO1(Xlongs, Ylongs, 0, 1, 0)
		
		Xlongs(3) = x
		Ylongs(3) = y + HalfW - rCheck
		LeftRadianNew(Xlongs(3), Ylongs(3), rCheck, Radianr, 0, 0)
		
		Xlongs(4) = x + rCheck
		Ylongs(4) = y + HalfW
		Xlongs(5) = Xlongs(4) + (AR - (rCheck + SR))
		Ylongs(5) = Ylongs(4)
		ls4 = x + (AR - (rCheck - SR))
		Call LineGO1(Xlongs, Ylongs, 4, 5, 0)
		
		LeftRadianNew(Xlongs(5), Ylongs(5), SR, Radianr, 1, 1)
		Xlongs(6) = Xlongs(5) + SR
		Ylongs(6) = Ylongs(5) - SR
		
		Xlongs(7) = Xlongs(6)
		Ylongs(7) = y + HalfW - Radian
		
		FF = ls4 - Xlongs3 + rCheck + tanY_Fl
		FY = HalfW - Radian
		SR1 = Radian
		tanS = FF * SR1 / FY + FF
		Xlongs(8) = Xlongs(6) + (r - AR)
		Ylongs(8) = y + HalfW
		
		Xlongs(9) = Xlongs(8) + CDbl(SCH) - 0.3
		Ylongs(9) = y + HalfW
		'結合件
		If Lr = 0 Then
			
			
			Xlongs(10) = Xlongs(9) + 0.3
			Ylongs(10) = Ylongs(9)
			
			Call LineGO1(Xlongs, Ylongs, 6, 10, 0)
			
			'鈕釦孔
			ls(10) = x + (SL - handSize2) / 2
			lY(10) = y + HalfW - 0.2
			ls(11) = (x + (SL - handSize2) / 2) + handSize2
			lY(11) = y + HalfW - 0.2
			
			
			' Draws the tongue from point 10 over handSize2, so point 11 starts the right-hand run
			' at the tongue's far end.
			Call 舌扣一(Xlongs(10), Ylongs(10), handSize2, TongH, PapelSize, 1)
			Xlongs(11) = Xlongs(10) + handSize2
			Ylongs(11) = Ylongs(10)
			
			Xlongs(12) = Xlongs(11) + 0.3
			Ylongs(12) = y + HalfW
			Xlongs(13) = x + (SL - r)
			Ylongs(13) = Ylongs(12)
			
			Xlongs(14) = x + (SL - AR)
			Ylongs(14) = Ylongs(7)
			Xlongs(15) = Xlongs(14)
			Ylongs(15) = Ylongs(6)
			
			Call LineGO1(Xlongs, Ylongs, 11, 15, 0)
		Else 
			Xlongs(10) = Xlongs(9)
			Ylongs(10) = Ylongs(9)
			Xlongs(11) = Xlongs(10)
			Ylongs(11) = Ylongs(10)
			
			Xlongs(12) = Xlongs(11) + 0.3
			Ylongs(12) = y + HalfW
			
			Xlongs(13) = x + (SL - r)
			Ylongs(13) = Ylongs(12)
			
			Xlongs(14) = x + (SL - AR)
			Ylongs(14) = Ylongs(7)
			
			Xlongs(15) = Xlongs(14)
			Ylongs(15) = Ylongs(6)
			
			Call LineGO1(Xlongs, Ylongs, 6, 15, 0)
			
		End If
		LeftRadianNew(Xlongs(15), Ylongs(15), SR, Radianr, 0, 0)
		
		Xlongs(16) = Xlongs(15) + SR
		Ylongs(16) = Ylongs(5)
		
		Xlongs(17) = Xlongs(16) + (Xlongs(5) - Xlongs(4))
		Ylongs(17) = Ylongs(16)
		
		Call LineGO1(Xlongs, Ylongs, 16, 17, 0)
		
		LeftRadianNew(Xlongs(17), Ylongs(17), rCheck, Radianr, 1, 1)
		'另一塊
		
		Xlongs(19) = x + SL
		Ylongs(19) = Ylongs(17) - tanY_Fl - rCheck
		
		Xlongs(20) = x + SL
		Ylongs(20) = y + HalfW - rCheck
		
		Xlongs(21) = x + SL
		Ylongs(20) = y
		
		Call LineGO1(Xlongs, Ylongs, 19, 20, 0)
		
		TanFF = 2.5
		If SW <= 7 Then TanFF = 2
		TanSR = handSize2
		TanY = y + HalfW / 2 - TanFF / 2
		TanX = x + SL / 2 - TanSR / 2
		' Centres the final tongue along SL: with SL = 30 and TongWid = 10 it starts at x + 10.
		Call SKOfunction(Xlongs(1) + (SL - TongWid) / 2, Ylongs(0), TongWid, 1)
	End Sub
	
	''' <summary>
	''' Outlines an ear: a diagonal step P_depth in and up, curved corners, and a top run between
	''' them. The shape is symmetric because the right side ends at x + BoxWidthSize - P_depth, just
	''' as the left starts at x + P_depth.
	''' </summary>
	Public Sub handBoxEar(ByVal x As Single, ByVal y As Single, ByVal EARSIZE1 As Single, ByVal BoxWidthSize As Single, ByVal P_depth As Single) '手掛

		Dim Xlongs(30) As Single
		Dim Ylongs(30) As Single
		Dim AR As Single
		Dim Runsize As Single
		Dim Runsize2 As Single
		
		Runsize = 1
		Runsize2 = 2
		Xlongs(0) = x
		Ylongs(0) = y
		Xlongs(1) = x + P_depth
		Ylongs(1) = y - P_depth
		Xlongs(2) = Xlongs(1) + Runsize
		Ylongs(2) = Ylongs(1) + (EARSIZE1 - P_depth) - Runsize
		' Reduces to 1 / (EARSIZE1 - P_depth - 1); EARSIZE1 = 5 and P_depth = 1 give 1/3, the
		' horizontal control offset for both curves.
		AR = Runsize / ((EARSIZE1 - P_depth - Runsize) / Runsize)
		
		Xlongs(3) = Xlongs(2) + Runsize
		Ylongs(3) = Ylongs(0) + (EARSIZE1 - P_depth)
		
		Call LineGO1(Xlongs, Ylongs, 0, 2, 0)
		
		With crv.CreateSubPath(Xlongs(2), Ylongs(2))
			' Curve from point 2 to 3; the first control point sits AR right of point 2 at the
			' height of point 3, and the second is the end point itself.
			.AppendCurveSegment2(Xlongs(3), Ylongs(3), Xlongs(2) + AR, Ylongs(3), Xlongs(3), Ylongs(3))
		End With
		
		' Subtracting (2 + P_depth) twice leaves the top run; with BoxWidthSize 20 and P_depth 1,
		' points 3 and 4 sit at x + 3 and x + 17.
		Xlongs(4) = Xlongs(3) + BoxWidthSize - (Runsize * 2 + P_depth) * 2
		Ylongs(4) = Ylongs(3)
		
		Call LineGO1(Xlongs, Ylongs, 3, 4, 0)
		
		Xlongs(5) = Xlongs(4) + Runsize
		Ylongs(5) = Ylongs(2)
		
		With crv.CreateSubPath(Xlongs(4), Ylongs(4))
			.AppendCurveSegment2(Xlongs(5), Ylongs(5), Xlongs(5) - AR, Ylongs(4), Xlongs(5), Ylongs(5))
		End With
		
		Xlongs(6) = Xlongs(5) + Runsize
		Ylongs(6) = Ylongs(0) - P_depth
		
		Call LineGO1(Xlongs, Ylongs, 5, 6, 0)
		
		Xlongs(7) = Xlongs(0) + BoxWidthSize
		Ylongs(7) = Ylongs(0)
		
		Call LineGO1(Xlongs, Ylongs, 6, 7, 0)
		
	End Sub
	
	
	''' <summary>
	''' Draws a rounded rectangular tongue of total width L: up r, arc, a top run of L - 2r, arc,
	''' then down to y. For L = 10 and r = 1 the top runs from x + 1 to x + 9.
	''' </summary>
	Public Sub SKOfunction(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal r As Single) '舌扣
		Dim Xlongs(10) As Single
		Dim Ylongs(10) As Single
		
		Xlongs(1) = x
		Ylongs(1) = y
		Xlongs(2) = Xlongs(1)
		Ylongs(2) = Ylongs(1) + r
		Call LineGO1(Xlongs, Ylongs, 1, 2, 0)
		
		LeftRadianNew(Xlongs(2), Ylongs(2), 1, 0, 0, 0)
		
		Xlongs(3) = Xlongs(2) + r
		Ylongs(3) = Ylongs(2) + r
		Xlongs(4) = Xlongs(3) + L - r * 2
		Ylongs(4) = Ylongs(3)
		Call LineGO1(Xlongs, Ylongs, 3, 4, 0)
		
		LeftRadianNew(Xlongs(4), Ylongs(4), r, 0, 1, 1)
		
		Xlongs(5) = Xlongs(4) + r
		Ylongs(5) = Ylongs(4) - r
		Xlongs(6) = Xlongs(5)
		Ylongs(6) = Ylongs(1)
		Call LineGO1(Xlongs, Ylongs, 5, 6, 0)
		
	End Sub
	
	''' <summary>
	''' Draws a rectangle 0.5 taller than EarHeight; when RL is -1 it is also 0.5 wider than SW.
	''' EarHeight 3 gives height 3.5.
	''' </summary>
	Public Sub HandboxLRearOutLine(ByVal LOCATEX As Single, ByVal LocateY As Single, ByVal EarHeight As Single, ByVal RL As Integer)
		Dim X(30) As Single
		Dim Y(30) As Single
		Dim rSize As Single
		If RL = -1 Then
			rSize = 0.5
		Else
			rSize = 0.0
		End If
		X(1) = LOCATEX
		Y(1) = LocateY
		X(2) = LOCATEX
		Y(2) = LocateY + EarHeight + 0.5
		X(3) = LOCATEX + SW + rSize
		Y(3) = LocateY + EarHeight + 0.5
		X(4) = LOCATEX + SW + rSize
		Y(4) = LocateY
		Call LineGOB(X, Y, 1, 4, 10, 10, 0, 0)
		
	End Sub
End Module
End Namespace

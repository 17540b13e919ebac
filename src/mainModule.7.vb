Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace DrawMarker
Partial Module mainModule
    ''' <summary>
    ''' Rewrites one key/value pair in a ".inf" file of quoted pairs. LO picks the folder: 0 is the
    ''' application folder, 1 is the system directory, and any other value keeps the preset root. If
    ''' key A is found, its value becomes B and the other pairs are copied unchanged. If A is not
    ''' found, the pair is appended. File numbers 1 and 2 are fixed, so no other code may hold them
    ''' open during the call.
    ''' </summary>
    Public Sub WriteDrawInf(ByVal A As String, ByVal B As String, ByVal Fn As String, ByVal LO As Integer)
        Dim Dos1 As String
        Dim Dos2 As String
        Dim ErrorHappeded As Boolean
        Dim result As Boolean
        Dim Ret As String
        Dim A1 As String
        Dim B1 As String
        result = False
        A1 = ""
        B1 = ""
        ' Fallback root, used only when LO is neither 0 nor 1.
        Ret = " C:\"
        Select Case LO
            Case 0
                Ret = My.Application.Info.DirectoryPath
            Case 1
                Ret = Replace((System.Environment.SystemDirectory & "\"), "\\", "\")
        End Select
        ' Adds a trailing backslash and then collapses any doubled backslash, so a root that
        ' already ends in "\" gives one separator. The ".new" file in the next line is the scratch
        ' copy that is built alongside.
        Dos1 = Replace(Ret & "\", "\\", "\") & Fn & ".inf"
        Dos2 = Replace(Ret & "\", "\\", "\") & Fn & ".new"
        On Error GoTo ErrorSys
        ' The flag is True only while the input file is being opened, so the handler can tell a
        ' missing ".inf" from any later failure.
        ErrorHappeded = True
        FileOpen(1, Dos1, OpenMode.Input)
        ErrorHappeded = False
        FileOpen(2, Dos2, OpenMode.Output)
        ' Reads two fields per pass, so the file is expected to hold key/value pairs. Every pair
        ' goes to the scratch file, and the matching key is written with the new value B.
        Do Until EOF(1)
            Input(1, A1)
            Input(1, B1)
            If A1 = A Then
                result = True
                WriteLine(2, A, B)
            Else
                WriteLine(2, A1, B1)
            End If
        Loop
        FileClose(1)
        FileClose(2)
        ' On no match the scratch copy holds only old pairs and is thrown away, and the new pair
        ' is appended to the original. On a match the original is deleted and replaced by the
        ' scratch copy.
        If result = False Then
            FileOpen(1, Dos1, OpenMode.Append)
            WriteLine(1, A, B)
            FileClose(1)
            '刪除新增的暫時檔
            Kill(Dos2)
        Else
            Kill(Dos1)
            FileCopy(Dos2, Dos1)
        End If
        ' With no arguments, FileClose closes every file this code opened, including the file the
        ' error handler may have created.
        FileClose()
        Exit Sub
ErrorSys:
        ' Error 53 is file-not-found. When it comes from opening the input, an empty ".inf" is
        ' created, and Resume Next continues at the line after the failed open.
        If ErrorHappeded And Err.Number = 53 Then
            FileOpen(1, Dos1, OpenMode.Output)
            Resume Next
        End If
        ' Any other error shows its text in an Abort/Retry/Ignore box. Retry runs the failing
        ' statement again, and Ignore skips it.
        Select Case MsgBox(ErrorToString, MsgBoxStyle.AbortRetryIgnore, "環境設定")
            Case MsgBoxResult.Abort
                Exit Sub
            Case MsgBoxResult.Retry
                Resume
            Case MsgBoxResult.Ignore
                Resume Next
        End Select

    End Sub

    ''' <summary>
    ''' Looks up key A in fname".inf" in the folder chosen by LO (the same folder rule as
    ''' WriteDrawInf). It returns the trimmed value of the first matching pair. If the key is
    ''' absent, the file is missing, or any read fails, it returns "".
    ''' </summary>
    Public Function GetEnlyinf(ByRef A As String, ByRef fname As String, ByVal LO As Integer) As String
        Dim Dos As String
        Dim Ret As String
        Dim A1 As String
        Dim B1 As String
        Ret = "C:\"
        A1 = ""
        B1 = ""
        GetEnlyinf = ""
        Select Case LO
            Case 0
                ' Unlike WriteDrawInf, the backslash is added here, so the file path below is just
                ' root & name & ".inf".
                Ret = Replace((My.Application.Info.DirectoryPath & "\"), "\\", "\")
            Case 1
                Ret = Replace((System.Environment.SystemDirectory & "\"), "\\", "\")
        End Select
        Try
            FileOpen(1, Ret & fname & ".inf", OpenMode.Input)
            Do Until EOF(1)
                Input(1, A1)
                Input(1, B1)
                If A1 = A Then
                    GetEnlyinf = Trim(B1)
                    Exit Do
                End If
            Loop
            FileClose(1)
        Catch ex As Exception
            ' The file is also closed on failure, so file number 1 stays free for the next caller.
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Decides the licence mode at startup. If a serial is stored in the registry, it is checked
    ''' through ServerInfo. Without one, the date trial and the run-count trial are checked instead.
    ''' The result is left in SoftFunction, and the return value reports the outcome. Any exception
    ''' ends the process.
    ''' </summary>
    Public Function CheckSernumber() As Boolean
        Try
            Dim Sno As String
            Dim DogNo As String
            Dim LettersNo As String
            Dim FunctionLetters As String
            Dim TE As String
            Dim T1 As String
            Sno = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "SNValue", Nothing)
            If Sno <> "" Then
                DogNo = "" : LettersNo = "" : TE = ""
                ' The serial is split by position: characters 1 to 3 form a prefix, character 5 is
                ' a feature digit, and everything after the sixth character is the encrypted body.
                ' For a 10-character serial the body is the last 4 characters. Characters 4 and 6
                ' are not used.
                TE = Left(Sno, 3)
                FunctionLetters = Mid(Sno, 5, 1)
                T1 = Right(Sno, Len(Sno) - 6)
                ' With Option Strict Off, the one-character string is compared with the integer
                ' cases by conversion. The digit chooses which key text decrypts the body.
                Select Case FunctionLetters
                    Case 4
                        LettersNo = "23891877DrawStar"
                    Case 3
                        LettersNo = "16014043Stand"
                    Case 2
                        LettersNo = "32348770tentry-level"
                    Case Else
                        MsgBox("序號錯誤")
                        CheckSernumber = False
                End Select
                ' The key passed on is the chosen text with the digit 3 appended. The rebuilt
                ' "prefix-decoded body" string is what ServerInfo.CheckSerno validates.
                If ServerInfo.CheckSerno(TE & "-" & ServerInfo.TestDecoding(T1, LettersNo & 3)) = True Then
                    SoftFunction = FunctionLetters
                    CheckSernumber = True
                    顯示版本功能()
                    Exit Function
                End If
                CheckSernumber = False
                ' A stored serial that fails validation hides Button1 on StarUp_frm and returns
                ' False.
                StarUp_frm.Button1.Visible = False
                Exit Function
            Else
                SoftFunction = 0
                ' Or does not short-circuit, so both checks run on every call without a serial.
                ' CheckTryNumber therefore advances its counter each time. Each check returns True
                ' only once its own limit is reached.
                If CheckTryTime() Or CheckTryNumber() = True Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            SoftFunction = 0
            End
        End Try
    End Function
    ''' <summary>
    ''' Enforces a 15-day trial. The start date is kept in three places: plain in the registry
    ''' (StarT), encrypted in the registry (StarTE) and encrypted in CorRec.inf under the system
    ''' directory (StartD). The last date seen is kept the same way (LastT, LastTE, LastD). It
    ''' returns True when no days remain and sets BlanceTime to the days left.
    ''' </summary>
    Public Function CheckTryTime() As Boolean

        Dim TestDay As Date
        Dim CorrectDay As Date
        Dim CorrectDayE As String
        Dim ReSult As Boolean
        Dim LastCorrectDayE As String
        Dim EndDay As String
        Dim EnTestDay As String
        Dim DC As String
        Dim DLDC As String
        Dim LDC As String
        Dim LTime As String

        ReSult = False
        Try
            '取得環境設定的起始試用時間
            LTime = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "StarT", Nothing)
            CorrectDayE = LTime
            EnTestDay = ServerInfo.TestDecoding(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "StarTE", Nothing), "23891877DrawStarS")
            ' The plain and decrypted registry copies must agree. Otherwise a message is shown and
            ' the process ends.
            If Trim(CorrectDayE) <> Trim(EnTestDay) Then
                MsgBox("系統遭受更動")
                End
            End If

            DLDC = ServerInfo.TestDecoding(Trim(GetEnlyinf("StartD", "CorRec", 1)), "23891877DrawStarS")

            If Trim(DLDC) <> "" Then
                If Trim(CorrectDayE) = "" Then
                    CorrectDayE = DLDC
                Else
                    ' When both the registry and the file hold a start date, the smaller one by
                    ' Val is kept. Val reads only the leading digits, so on a yyyy/MM/dd string it
                    ' compares the year number.
                    If Val(DLDC) < Val(CorrectDayE) Then
                        CorrectDayE = DLDC
                    End If
                End If
            End If
            ' No start date anywhere means a first run. Today is recorded as both the start date
            ' and the last-seen date in all three stores, and the full 15 days are granted.
            If Trim(CorrectDayE) = "" Then
                My.Computer.Registry.CurrentUser.CreateSubKey("DrawMaker")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "StarT", Format(Now, "yyyy/MM/dd"))
                DC = TestEncoding(Format(Now, "yyyy/MM/dd"), "23891877DrawStarS")
                WriteDrawInf("StartD", DC, "CorRec", 1)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "StarTE", DC)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "LastT", Format(Now, "yyyy/MM/dd"))
                LDC = TestEncoding(Format(Now, "yyyy/MM/dd"), "23891877DrawStarL")
                WriteDrawInf("LastD", LDC, "CorRec", 1)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "LastTE", LDC)
                SoftFunction = 1
                BlanceTime = 15
                Exit Function
            Else
                ' Under Option Strict Off, the stored text is converted to a Date here.
                CorrectDay = CorrectDayE
                '取得環境設定的現在時間
                LastCorrectDayE = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "LastT", Nothing)
                EndDay = ServerInfo.TestDecoding(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "LastTE", Nothing), "23891877DrawStarL")
                If LastCorrectDayE <> EndDay Then
                    MsgBox("系統遭受更動")
                    End
                End If

                ' The later of the registry and file last-seen dates is kept. This way a clean
                ' registry alone does not reset it.
                LDC = ServerInfo.TestDecoding(Trim(GetEnlyinf("LastD", "CorRec", 1)), "23891877DrawStarL")
                If LastCorrectDayE = "" Then
                    LastCorrectDayE = LDC
                Else
                    If LDC <> "" Then
                        If Val(LDC) > Val(LastCorrectDayE) Then
                            LastCorrectDayE = LDC
                        End If
                    End If
                End If
                If LastCorrectDayE = "" Then
                    TestDay = Format(Now, "yyyy/MM/dd")
                Else
                    TestDay = LastCorrectDayE
                    ' If the recorded last-seen date is after today, it is kept instead of today.
                    ' Turning the clock back therefore does not add days.
                    If Format(TestDay, "yyyyMMdd") > Format(Now, "yyyyMMdd") Then
                        TestDay = LastCorrectDayE
                    Else
                        TestDay = Format(Now, "yyyy/MM/dd")
                    End If
                End If

                ' Remaining days are 15 minus whole days from start to TestDay. A start 3 days
                ' before TestDay leaves 12, and 15 or more days leaves 0 or less, which expires
                ' the trial.
                BlanceTime = 15 - DateDiff(DateInterval.Day, CorrectDay, TestDay)
                If BlanceTime <= 0 Then
                    ReSult = True
                    StarUp_frm.Button1.Visible = False
                    BlanceTime = 0
                    SoftFunction = 0
                Else
                    ReSult = False
                    SoftFunction = 1
                End If

                '''''''''''''''''''''寫入註冊表和資料檔
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "LastT", Format(TestDay, "yyyy/MM/dd"))
                LDC = TestEncoding(Format(TestDay, "yyyy/MM/dd"), "23891877DrawStarL")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "LastTE", LDC)
                WriteDrawInf("LastD", LDC, "CorRec", 1)
                DC = TestEncoding(Format(CorrectDay, "yyyy/MM/dd"), "23891877DrawStarS")
                ' Start-date copies missing from the registry or the file are restored from the
                ' date already settled, so a single surviving copy rebuilds the others.
                If LTime = "" Or EnTestDay = "" Then
                    My.Computer.Registry.CurrentUser.CreateSubKey("DrawMaker")
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "StarT", Format(CorrectDay, "yyyy/MM/dd"))
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "StarTE", DC)
                End If
                If DLDC = "" Then WriteDrawInf("StartD", DC, "CorRec", 1)
            End If
        Catch ex As Exception
            SoftFunction = 0
            MsgBox(Err.Description)
            End
        End Try
        Return ReSult
    End Function
    ''' <summary>
    ''' Counts program starts without a serial, using the registry values UserNumber and UserNumberE
    ''' and the DrawUserNumber pair in CorRec.inf. A stored count of zero or none starts from 2000,
    ''' and each call adds 1, so call n stores 2000+n. It returns True once the count reaches 2050,
    ''' which happens on the 50th call.
    ''' </summary>
    Public Function CheckTryNumber() As Boolean
        Dim TestDay As String
        Dim CorrectDayE As String
        Dim NumberE As String
        Dim DC As String
        Try
            CorrectDayE = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "UserNumber", Nothing)
            TestDay = ServerInfo.TestDecoding(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DrawMaker", "UserNumberE", Nothing), "16014043DrawStarS")
            ' The plain and decrypted registry counts must agree by value. The file count must
            ' also agree, or the process ends.
            If Val(CorrectDayE) <> Val(TestDay) Then
                MsgBox("系統遭受更動")
                End
            End If
            NumberE = ServerInfo.TestDecoding(Trim(GetEnlyinf("DrawUserNumber", "CorRec", 1)), "16014043DrawStarS")

            If Val(CorrectDayE) = Val(NumberE) Then
                If Val(CorrectDayE) = 0 Then CorrectDayE = 2000
                CorrectDayE = Val(CorrectDayE) + 1
            Else
                MsgBox("系統遭受更動")
                End
            End If
            ''''''''寫入資料檔
            My.Computer.Registry.CurrentUser.CreateSubKey("DrawMaker")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "UserNumber", CorrectDayE)
            ' The new count is encrypted once and the same text goes to both the file and
            ' UserNumberE. That keeps the next call's three-way comparison consistent.
            DC = TestEncoding(CorrectDayE, "16014043DrawStarS")
            WriteDrawInf("DrawUserNumber", DC, "CorRec", 1)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DrawMaker", "UserNumberE", DC)
            SoftFunction = 1
            If Val(CorrectDayE) >= 2050 Then
                StarUp_frm.Button1.Visible = False
                BlanceTime = 0
                SoftFunction = 0
                Return True
            End If
            SoftFunction = 1
            Return False
        Catch ex As Exception
            SoftFunction = 0
            MsgBox(Err.Description)
            End
        End Try
    End Function
    ''' <summary>
    ''' Encrypts SoftNo with a Simple3Des built from PassWord. Values written here are read back
    ''' through ServerInfo.TestDecoding with the same password text, so each record's key must match
    ''' on both sides.
    ''' </summary>
    Function TestEncoding(ByVal SoftNo As String, ByVal PassWord As String) As String
        Dim PassO As Simple3Des
        PassO = New Simple3Des(PassWord)
        TestEncoding = ""
        TestEncoding = PassO.EncryptData(SoftNo)
    End Function
    ''' <summary>
    ''' Appends one curve subpath to crv, starting at (Rad_X1, Rad_Y1). It ends RadiusLong away on
    ''' both axes, with the signs chosen by the RL corner name. Direction 0 moves the guide point by
    ''' ContralSize along x, and any other value moves it along y. An RL value not listed leaves the
    ''' end and guide points at 0.
    ''' </summary>
    Public Sub 標準弧度(ByVal Rad_X1 As Single, ByVal Rad_Y1 As Single, ByVal RadiusLong As Single, ByVal ContralSize As Single, ByVal RL As String, ByVal Direction As Integer)
        Dim 導引點_x As Single
        Dim 導引點_y As Single '圖形的結束點
        Dim 結束點_x As Single
        Dim 結束點_y As Single
        Dim CX As Single
        Dim CY As Single
        If Direction = 0 Then
            CX = ContralSize
            CY = 0
        Else
            CX = 0
            CY = ContralSize

        End If
        Select Case RL
            Case "左上"
                導引點_x = Rad_X1 + CX
                導引點_y = Rad_Y1 + RadiusLong - CY
                結束點_x = Rad_X1 + RadiusLong
                結束點_y = Rad_Y1 + RadiusLong
            Case "右上"
                結束點_x = Rad_X1 + RadiusLong
                結束點_y = Rad_Y1 - RadiusLong
                導引點_x = 結束點_x + CY
                導引點_y = 結束點_y + RadiusLong + CX
            Case "右下"
                導引點_x = Rad_X1 - CX
                導引點_y = Rad_Y1 - RadiusLong + CY
                結束點_x = Rad_X1 - RadiusLong
                結束點_y = Rad_Y1 - RadiusLong
            Case "左下"
                導引點_x = Rad_X1 - RadiusLong - CX
                導引點_y = Rad_Y1
                結束點_x = Rad_X1 - RadiusLong
                結束點_y = Rad_Y1 + RadiusLong
        End Select
        ' The end point is passed both before and after the guide point. With ContralSize 0 and
        ' "左上", a start of (0,6) and radius 3 gives an end of (3,9) and a guide point of (0,9).
        crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(結束點_x, 結束點_y, 導引點_x, 導引點_y, 結束點_x, 結束點_y)


    End Sub
    ''' <summary>
    ''' Outlines a tab of width w and height h starting at (x, y). It draws three straight runs
    ''' through LineGO1 and joins them with two rounded corners of radius h/3. The tab is mirrored
    ''' or rotated by RL.
    ''' </summary>
    Public Sub 左右方形舌扣(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal RL As Short)
        Dim PX(20) As Single, PY(20) As Single
        Dim C1 As Short, C2 As Short
        Dim NUMBL As Single
        Dim RAD As Short
        ' The corner radius is a third of the height. For the two straight sides to keep a
        ' non-negative length, w must be at least 2*h/3.
        NUMBL = h / 3
        PX(0) = x : PY(0) = y
        Select Case RL '0=向右,1=向左,2=向上,3=向下
            Case 0
                ' Point 1 repeats point 0, so the first run from index 0 to 2 starts at the
                ' origin. For x=0, y=0, w=30, h=9 the points run (0,0), (0,6), (3,9), (27,9),
                ' (30,6), (30,0). The arcs drawn from points 2 and 4 end exactly at points 3 and
                ' 5.
                PX(1) = PX(0) : PY(1) = PY(0)
                PX(2) = PX(1) : PY(2) = PY(1) + (h - NUMBL)
                PX(3) = PX(2) + NUMBL : PY(3) = PY(2) + NUMBL
                PX(4) = PX(3) + (w - NUMBL * 2) : PY(4) = PY(3)
                PX(5) = PX(4) + NUMBL : PY(5) = PY(4) - NUMBL
                PX(6) = PX(5) : PY(6) = PY(5) - (h - NUMBL)
                C1 = 0 : C2 = 2 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(2), PY(2), NUMBL, 0, "左上", 1)
                C1 = 3 : C2 = 4 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(4), PY(4), NUMBL, 0, "右上", 1)
                C1 = 5 : C2 = 6 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
            ' The same outline with every offset negated, so the tab opens the opposite way. The
            ' corner names are swapped so that each arc still lands on the next point.
            Case 1
                PX(1) = PX(0) : PY(1) = PY(0)
                PX(2) = PX(1) : PY(2) = PY(1) - (h - NUMBL)
                PX(3) = PX(2) - NUMBL : PY(3) = PY(2) - NUMBL
                PX(4) = PX(3) - (w - NUMBL * 2) : PY(4) = PY(3)
                PX(5) = PX(4) - NUMBL : PY(5) = PY(4) + NUMBL
                PX(6) = PX(5) : PY(6) = PY(5) + (h - NUMBL)
                C1 = 0 : C2 = 2 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(2), PY(2), NUMBL, 0, "右下", 1)
                C1 = 3 : C2 = 4 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(4), PY(4), NUMBL, 0, "左下", 1)
                C1 = 5 : C2 = 6 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
            ' Height is laid along x and width along y, which turns the tab a quarter turn. Case 3
            ' below is its mirror.
            Case 2
                PX(1) = PX(0) : PY(1) = PY(0)
                PX(2) = PX(1) - (h - NUMBL) : PY(2) = PY(1)
                PX(3) = PX(2) - NUMBL : PY(3) = PY(2) + NUMBL
                PX(4) = PX(3) : PY(4) = PY(3) + (w - NUMBL * 2)
                PX(5) = PX(4) + NUMBL : PY(5) = PY(4) + NUMBL
                PX(6) = PX(5) + (h - NUMBL) : PY(6) = PY(5)
                C1 = 0 : C2 = 2 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(2), PY(2), NUMBL, 0, "左下", 1)
                C1 = 3 : C2 = 4 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(4), PY(4), NUMBL, 0, "左上", 1)
                C1 = 5 : C2 = 6 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
            Case 3
                PX(1) = PX(0) : PY(1) = PY(0)
                PX(2) = PX(1) + (h - NUMBL) : PY(2) = PY(1)
                PX(3) = PX(2) + NUMBL : PY(3) = PY(2) - NUMBL
                PX(4) = PX(3) : PY(4) = PY(3) - (w - NUMBL * 2)
                PX(5) = PX(4) - NUMBL : PY(5) = PY(4) - NUMBL
                PX(6) = PX(5) - (h - NUMBL) : PY(6) = PY(5)
                C1 = 0 : C2 = 2 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(2), PY(2), NUMBL, 0, "右上", 1)
                C1 = 3 : C2 = 4 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
                標準弧度(PX(4), PY(4), NUMBL, 0, "右下", 1)
                C1 = 5 : C2 = 6 : RAD = 0
                Call LineGO1(PX, PY, C1, C2, RAD)
        End Select
    End Sub
End Module
End Namespace

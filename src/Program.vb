''' <summary>
''' Shared state and helpers for a calendar form whose picture box shows an image picked by calendar
''' month, season, hour of day or a rotating day-by-day list, along with a month's diary read from
''' disk. PicDisplay asks PicNumber for an index into PicName, or hands off to SpecialGraphics to
''' use SpecialName instead. It loads that file into Form1.PictureBox1 and records the outcome in
''' FlagNoPicture. PicRatio and PicSize then size the box and the form from the loaded image, so
''' PicFlag and CalMonth must be set before PicDisplay, and PicRatio must run after it. ReadDiary
''' fills Diary and Schedule from a per-month .CAL file in the current directory. DayPicDisplay and
''' MakeDayList keep the rotating pick in DAYCAL.DEF, rewriting it through Dummy.DEF so that names
''' already shown move out of the range still drawn from.
''' </summary>
Module Module1

    Public Npic As Integer
    Public PicFlag As Integer
    Public FormHeight As Integer
    Public FormWidth As Integer
    Public PictureHeight As Integer
    Public PictureWidth As Integer
    Public ClientHeight As Integer
    Public ClientWidth As Integer
    ''' <summary>
    ''' Bottom limit in PicSize: the form's Top plus its new height is never allowed past this
    ''' value.
    ''' </summary>
    Public FormMaxHeight As Int64
    ''' <summary>
    ''' Right-hand limit used the same way for Left plus width in PicSize and FitSize.
    ''' </summary>
    Public FormMaxWidth As Int64
    Public OldPic As Integer
    Public NowYear As Integer
    Public NowMonth As Integer
    Public NowDay As Integer
    Public NowWeek As Integer
    Public CalMonthDays As Integer
    Public CalYear As Integer
    Public CalMonth As Integer
    Public CalDay As Integer
    Public CalWeek As Integer
    Public PanelNum As Integer
    Public PanelDay(43) As String
    Public PanelColor(43) As Int64
    Public CWeek(8) As String
    ''' <summary>
    ''' Indexed by day of month, 1 to 31, in ReadDiary. Index 0 collects any text lines that come
    ''' before the first '@' marker in the file.
    ''' </summary>
    Public Diary(32) As String
    ''' <summary>
    ''' Per-day marker: -1 means nothing, 1 means the .CAL file has an '@' line for that day, and 0
    ''' is consumed and reset to -1 by ScheduleDisplay.
    ''' </summary>
    Public Schedule(32) As Integer
    Public Ctop As Integer
    Public Cleft As Integer
    Public ScreenSize As Integer
    Public FlagDiaryOpen As Integer
    Public FlagMinCalOpen As Integer
    Public WeekdayColor As Int64
    Public FlagTry As Integer
    Public FlagTry2 As Integer
    Public ChangeFlag As Integer
    Public FlagNoPicture As Integer

    Public zWidth As Double
    Public zHeight As Double

    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const SWP_NOSIZE As Integer = &H1
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Declare Sub SetWindowPos Lib "User" (ByVal h1 As Integer, ByVal h2 As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal f As Integer)
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Int64, ByVal hWndInsertAfter As Int64, ByVal X As Int64, ByVal Y As Int64, ByVal cx As Int64, ByVal cy As Int64, ByVal wFlags As Int64) As Int64

    Public Const HORZRES As Integer = 8
    Public Const VERTRES As Integer = 10
    Public WidthDot As Integer
    Public HeightDot As Integer

    Public Const MsgNum As Integer = 50
    ''' <summary>
    ''' Indexes used are those PicNumber returns: 1-12 for months, 13-16 for seasons, 17-20 for hour
    ''' blocks and 21 otherwise, with 0 as its fall-through.
    ''' </summary>
    Public PicName(22) As String
    Public FlagRegist As Integer
    Public ImageTop As Integer
    Public ImageLeft As Integer
    Public Mnum As Integer
    Public maxmsg As Integer
    Public Lnum As Integer
    Public TimeCount As Integer
    Public FlashTime As Integer
    Public FlashFlag As Integer
    Public TimeLimitFlag As Integer
    Public IconFlag As Integer
    Public IconState As Integer
    Public FrontFlag As Integer
    Public MoveFlag As Integer
    Public MoveTime As Integer
    Public xminus As Integer
    Public yminus As Integer
    ''' <summary>
    ''' nDayAll, nday and DayNumber mirror the first three lines of DAYCAL.DEF: the total number of
    ''' names, the size of the pool still drawn from, and the position of the latest pick.
    ''' </summary>
    Public nDayAll As Integer
    Public nday As Integer
    Public DayNumber As Integer
    Public DayFname As String
    Public OldDayNumber As Integer
    Public OldDayFname As String
    Public FlagDay As Integer
    ''' <summary>
    ''' Cap on nDayAll that DayPicDisplay enforces while FlagRegist is negative.
    ''' </summary>
    Public MaxFile As Integer
    Public ShownPicName As String
    Public Declare Function SetCursorPos Lib "user32" (ByVal X As Int64, ByVal Y As Int64) As Int64
    
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Int64) As Int64
    Public Declare Function GetTickCount Lib "kernel32" () As Int64
    Public PYear As String
    Public PMonth As String
    Public MinYear As Integer
    Public MinMonth As Integer
    Public MinDay As Integer
    Public FormMinWidth As Int64
    Public FlagMinCal As Integer
    Public CheckFlag(10) As String
    Public CMmenu As New ContextMenuStrip

    Public Declare Function GetDC Lib "user32" (ByVal hwnd As Int64) As Int64
    Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As Int64, ByVal hDC As Int64) As Int64

    Public Const LF_FACESIZE As Integer = 32

    Public SkeletonSize As Int64
    Public SkeletonDirect As Int64
    Public TimeK As Integer

    Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hDC As Int64, ByVal nIndex As Int64) As Int64
    Public Declare Function StretchBlt Lib "gdi32" (ByVal hDC As Int64, ByVal X As Int64, ByVal Y As Int64, ByVal nWidth As Int64, ByVal nHeight As Int64, ByVal hSrcDC As Int64, ByVal xSrc As Int64, ByVal ySrc As Int64, ByVal nSrcWidth As Int64, ByVal nSrcHeight As Int64, ByVal dwRop As Int64) As Int64
    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Int64, ByVal X As Int64, ByVal Y As Int64, ByVal nWidth As Int64, ByVal nHeight As Int64, ByVal hSrcDC As Int64, ByVal xSrc As Int64, ByVal ySrc As Int64, ByVal dwRop As Int64) As Int64

    Public FlagTimer As Integer
    Public AlarmHour As Integer
    Public AlarmMinute As Integer
    Public AlarmTime As Int64
    Public FlagAlarm As Integer
    Public AlarmYear As Integer
    Public AlarmMonth As Integer
    Public AlarmDay As Integer
    Public AlarmXhour As Integer
    Public AlarmXminute As Integer
    Public AlarmMSG As String

    Public Declare Function GetLogicalDrives Lib "kernel32" () As Int64
    Public Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Int64
    Public Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Int64) As Int64

    Public Const NIM_ADD = 0
    Public Const NIM_MODIFY = 1
    Public Const NIM_DELETE = 2

    Public Const NIF_ICON = &H2
    Public Const NIF_MESSAGE = &H1
    Public Const NIF_TIP = &H4

    Public Const WM_MOUSEMOVE As Integer = &H200
    Public Const WM_LBUTTONDOWN = &H201
    Public Const WM_LBUTTONUP = &H202
    Public Const WM_LBUTTONDBLCLK = &H203
    Public Const WM_RBUTTONDOWN = &H204
    Public Const WM_RBUTTONUP = &H205
    Public Const WM_RBUTTONDBLCLK = &H206

    Public AmsgNumber As Integer
    Public FlagAlarmMSG As Integer
    Public FlagStartup As Integer

    Public CalJapan(15, 50) As JapanCal
    Public HolidayJapan(15, 50) As JapanCal
    Public flagJapanCal As Integer
    Public flagSpecial As Integer
    Public SpecialFile As String
    Public SpecialName(22) As String

    Structure JapanCal
        Dim id As Integer
        Dim oldevent As String
        Dim memo As String
    End Structure

    ''' <summary>
    ''' Returns the number of days in February rather than a flag. For example, 2000 gives 29, 1900
    ''' gives 28, a year divisible by 4 but not by 100 gives 29, and any other year gives 28.
    ''' </summary>
    Public Function LeapYear(ByVal LYear As Integer) As Integer

        ' Every multiple of 100 is also a multiple of 4, so this branch catches exactly the
        ' century years, which need the extra Mod 400 test.
        If (LYear Mod 4 = 0) And (LYear Mod 100 = 0) Then
            ' 4で割り切れ、100で割り切れ400でも割り切れる場合（「うるう年」の条件）は29,そうでない場合は28
            If 0 = LYear Mod 400 Then
                Return 29
            Else
                Return 28
            End If
        Else
            ' 4で割り切れる場合(たとえば2008年)は29
            If 0 = LYear Mod 4 Then
                Return 29
            Else
                Return 28
            End If
        End If

    End Function

    Public Sub PicDisplay()

        ' A failed load, such as an unreadable image, jumps to L0 before the image is assigned.
        ' The box then keeps its previous image, but FlagNoPicture ends up 1, so PicRatio skips
        ' it.
        On Error GoTo L0

        If flagSpecial = 1 Then
            SpecialGraphics()
            Exit Sub
        End If
        Dim picNum As Integer = PicNumber()
        ' OldPic records which index is on show, whether or not the file exists.
        OldPic = picNum
        If Not System.IO.File.Exists(PicName(picNum)) Then
            FlagNoPicture = 1
            Form1.PictureBox1.Image = Nothing
        Else
            FlagNoPicture = 0
            Form1.PictureBox1.Image = System.Drawing.Image.FromFile(PicName(picNum))
            ShownPicName = PicName(picNum)

            ' With StretchImage the box size alone decides how the image is drawn, which is why
            ' PicRatio resizes the box to keep the image's proportions.
            Form1.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If
        Exit Sub
L0:
        ' Resume clears the pending error before the handler is switched off. Without it, the
        ' error state would still be active when the method exits.
        Resume L1
L1:
        FlagNoPicture = 1
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Scales the picture box so it keeps the image's aspect ratio and fully covers PictureWidth x
    ''' PictureHeight, with one side matching exactly. For example, an 800x400 image (ratio 0.5)
    ''' with a 300x200 area: 0.5*300=150 is less than 200, so the height becomes 200 and the width
    ''' becomes 400.
    ''' </summary>
    Public Sub PicRatio()
        Dim ax As Double
        Dim ay As Double

        ' This must come before the Image reads below, because after a missing file the Image is
        ' Nothing.
        If FlagNoPicture = 1 Then Exit Sub

        ax = Form1.PictureBox1.Image.Width
        ay = Form1.PictureBox1.Image.Height

        If PictureWidth = 0 Then
            Exit Sub
        End If

        Dim imageRatio As Double
        imageRatio = ay / ax

        If imageRatio * PictureWidth < PictureHeight Then
            Form1.PictureBox1.Height = PictureHeight
            Form1.PictureBox1.Width = CInt(PictureHeight / imageRatio)

        Else
            Form1.PictureBox1.Width = PictureWidth
            Form1.PictureBox1.Height = CInt(imageRatio * PictureWidth)

        End If

    End Sub

    ''' <summary>
    ''' Under PicFlag 2, a CalMonth outside 1-12 matches no case and falls through to 0. Under
    ''' PicFlag 3, Hour returns 0-23, all of which are listed, so the 24 case is never reached.
    ''' </summary>
    Public Function PicNumber() As Integer
        If PicFlag = 1 Then
            Return CalMonth

        ElseIf PicFlag = 2 Then
            Select Case CalMonth
                Case 3, 4, 5
                    Return 13
                Case 6, 7, 8
                    Return 14
                Case 9, 10, 11
                    Return 15
                Case 12, 1, 2
                    Return 16

            End Select
        ElseIf PicFlag = 3 Then
            ' Example: at 18:30 the hour is 18, which gives index 19.
            Select Case Hour(Now())

                Case 6, 7, 8

                    Return 17

                Case 9, 10, 11, 12, 13, 14, 15, 16

                    Return 18

                Case 17, 18

                    Return 19

                Case 19, 20, 21, 22, 23, 24, 0, 1, 2, 3, 4, 5

                    Return 20
            End Select
        Else

            Return 21

        End If

        Return 0

    End Function

    ''' <summary>
    ''' Fits the form to the picture box: Ctop and Cwidth are the form's start-up size grown by
    ''' what the picture box has grown beyond PictureHeight x PictureWidth.
    ''' </summary>
    Public Sub PicSize()
        Dim Ctop As Integer = FormHeight + Form1.PictureBox1.Height - PictureHeight
        Dim Cwidth As Integer = FormWidth + Form1.PictureBox1.Width - PictureWidth

        ' Example: FormHeight 400, and the box grew from a PictureHeight of 200 to 300, so Ctop is
        ' 500. With Top 100 and FormMaxHeight 700, 600 fits, so Height becomes 500. With
        ' FormMaxHeight 550, Height would be cut to 450.
        If Form1.Top + Ctop > FormMaxHeight Then
            Form1.Height = CInt(FormMaxHeight - Form1.Top)
        ElseIf Form1.Top + Ctop <= FormHeight Then

        Else
            Form1.Height = Ctop
        End If

        ' Checked after the clamp, so a box smaller than the start-up size still leaves the form
        ' at FormHeight.
        If Ctop < FormHeight Then
            Form1.Height = FormHeight
        End If

        ' The width is kept at no less than the start-up width before it is clamped to the right
        ' edge.
        If Cwidth < FormWidth Then
            Cwidth = FormWidth
        End If

        ' The right edge is clamped after the minimum is applied, so the clamp wins when both
        ' apply.
        If Form1.Left + Cwidth > FormMaxWidth Then
            Form1.Width = CInt(FormMaxWidth - Form1.Left)
        Else
            Form1.Width = Cwidth
        End If

    End Sub

    Public Sub FitSize()
        Dim Ctop As Integer
        ' These locals hide the module fields of the same names inside this method.
        Dim PictureWidth As Double
        Dim PictureHeight As Double
        Dim Cwidth As Integer
        Dim formRatio As Double
        formRatio = PictureWidth / PictureHeight

        If Form1.Top + Ctop > FormMaxHeight Then
            Form1.Height = CInt(FormMaxHeight - Form1.Top)
        ElseIf Form1.Top + Ctop <= FormHeight Then

        Else
            Form1.Height = Ctop
        End If

        ' Fixed floor of 4000 on the width, applied before the right-edge clamp.
        If Cwidth < 4000 Then
            Cwidth = 4000
        End If

        If Form1.Left + Cwidth > FormMaxWidth Then
            Form1.Width = CInt(FormMaxWidth - Form1.Left)
        Else
            Form1.Width = Cwidth
        End If


        Dim formRatio2 As Double
        formRatio2 = PictureWidth / PictureHeight

        If formRatio > formRatio2 Then

        Else

        End If


        ' The form's height never ends below the start-up FormHeight, whatever the clamp above
        ' set.
        If Form1.Height < FormHeight Then
            Form1.Height = FormHeight
        End If

    End Sub

    ''' <summary>
    ''' Same load steps as PicDisplay, which calls this when flagSpecial is 1, but the file names
    ''' come from SpecialName and use the same PicNumber index.
    ''' </summary>
    Public Sub SpecialGraphics()

        On Error GoTo L0

        Dim picNum As Integer = PicNumber()
        OldPic = picNum
        If Not System.IO.File.Exists(SpecialName(picNum)) Then
            FlagNoPicture = 1
            Form1.PictureBox1.Image = Nothing
        Else
            FlagNoPicture = 0
            Form1.PictureBox1.Image = System.Drawing.Image.FromFile(SpecialName(picNum))

            ShownPicName = SpecialName(picNum)
            Form1.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If
        Exit Sub
L0:
        Resume L1
L1:
        FlagNoPicture = 1
        On Error GoTo 0
    End Sub

    Public Sub ReadDiary()
        Dim aline As String
        Dim bline As String
        Dim cline As String
        Dim fname As String
        Dim fname2 As String
        Dim fpath As String
        Dim xnum As Integer
        Dim inx As Integer
        ' The file name is the four-digit year followed by a two-digit month, so month 3
        ' contributes "03" and the file is read as yyyy03.CAL.
        fname2 = CStr(CalYear)
        If CalMonth < 10 Then
            fname = "0" & CalMonth
        Else
            fname = CStr(CalMonth)
        End If
        Dim fn As Integer
        fn = FreeFile()
        ' The separator is added only when CurDir lacks one, as at a drive root, to avoid a
        ' doubled backslash.
        If Right(CurDir(), 1) <> "\" Then
            fpath = CurDir() & "\" & fname2 & fname & ".CAL"
        Else
            fpath = CurDir() & fname2 & fname & ".CAL"
        End If

        ' Clearing runs before the open, so a missing file (an error at FileOpen, sent to L0)
        ' leaves every day empty with Schedule -1.
        For inx = 1 To 31
            Diary(inx) = ""
            Schedule(inx) = -1
        Next


        On Error GoTo L0
        FileOpen(fn, fpath, OpenMode.Input)
        Do Until EOF(fn) = True
            aline = LineInput(fn)
            bline = Left(aline, 1)
            ' A line such as "@05" takes characters 2-3, giving day 5, and marks it. Only the
            ' first text line after a marker becomes that day's diary text, and later lines for
            ' the same day are dropped.
            If bline = "@" Then
                cline = Mid(aline, 2, 2)
                xnum = CInt(Val(cline))
                Schedule(xnum) = 1
            Else
                If Diary(xnum) = "" Then
                    Diary(xnum) = aline
                End If
            End If
        Loop
        ' FileClose with no arguments closes every file opened through FileOpen, not just fn.
        FileClose()
        Exit Sub
L0:
        Resume L1
L1:
        FileClose()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' CalMonthDays bounds the loop, so days beyond the current month's length are ignored.
    ''' </summary>
    Public Sub ScheduleDisplay(ByVal code As Integer)

        For inx As Integer = 1 To CalMonthDays
            If Schedule(inx) > 0 Then
                If code = 0 Then
                    If NowYear = CalYear And NowMonth = CalMonth And NowDay = inx Then

                    Else

                    End If
                ElseIf code = 1 Then

                    If NowYear = CalYear And NowMonth = CalMonth And NowDay = inx Then

                    Else

                    End If

                End If

            ElseIf Schedule(inx) = 0 Then
                If NowYear = CalYear And NowMonth = CalMonth And NowDay = inx Then

                Else

                End If

                ' A 0 marker is acted on once and then reset to -1, so the next call skips that
                ' day.
                Schedule(inx) = -1

            End If

        Next
    End Sub

    Public Sub HolidayCheck()

        For inxw As Integer = 1 To 6
            For inxd As Integer = 2 To 7

            Next

        Next
    End Sub

    ''' <summary>
    ''' DAYCAL.DEF holds four header lines (total count, pool size, last pick position, date as
    ''' yyyymmdd) followed by one image file name per line. Picks are drawn at random from positions
    ''' 1..nday, and MakeDayList moves each pick to the end of that range.
    ''' </summary>
    Public Sub DayPicDisplay()
        Dim fn As Integer
        Dim flagFile As Integer
        Dim aMonth As Integer
        Dim aDay As Integer
        Dim aYear As Integer
        Dim bline As String
        Dim cline As String
        Dim dline As Integer
        ' flagFile stays -1 on every path except the normal pick branch, so the L0 handler can
        ' report a missing DAYCAL.DEF separately from a missing image name.
        flagFile = -1

        Dim fpath As String
        Dim ii As Integer
        fn = FreeFile()

        If Right(CurDir(), 1) <> "\" Then
            fpath = CurDir() & "\DAYCAL.DEF"
        Else
            fpath = CurDir() & "DAYCAL.DEF"
        End If

        On Error GoTo L0
        FileOpen(fn, fpath, OpenMode.Input)

        Input(fn, bline)
        nDayAll = CInt(Val(bline))

        Input(fn, bline)
        nday = CInt(Val(bline))

        Input(fn, bline)
        DayNumber = CInt(Val(bline))

        ' The date field is split by position: characters 1-4 give the year, 5-6 the month and 7-8
        ' the day.
        Input(fn, bline)
        cline = Mid(bline, 7, 2)
        aDay = CInt(Val(cline))
        cline = Mid(bline, 5, 2)
        aMonth = CInt(Val(cline))
        cline = Mid(bline, 1, 4)
        aYear = CInt(Val(cline))

        If FlagRegist < 0 And nDayAll > MaxFile Then
            FileClose()
            dline = MsgBox("　　未登録では、日替わり画像は" & MaxFile & "枚までです。", MsgBoxStyle.OkOnly, "メッセージ")
            Exit Sub
        End If

        ' The pool counts as used up when it has shrunk to one or fewer, or when it is smaller
        ' than the stored pick. Answering Yes restores nday to nDayAll, re-reads the name at
        ' DayNumber and rewrites the file with flag 1. Answering No returns without changing the
        ' picture.
        If nday <= 1 Or nday < DayNumber Then
            dline = MsgBox("　　日替わり画像が終了しました。ファイルを回復させますか？", MsgBoxStyle.YesNo, "メッセージ")
            If dline = vbYes Then
                nday = nDayAll

                For ii = 1 To DayNumber
                    Input(fn, DayFname)
                Next
                FileClose()

                Call MakeDayList(1)
            Else
                FileClose()
                Exit Sub
            End If
        Else

            flagFile = 1
            If DayNumber = 0 Then
                Randomize()
                ' Int(nday*Rnd())+1 gives a value from 1 to nday. For example, nday 10 with Rnd
                ' 0.37 gives Int(3.7)+1 = 4.
                DayNumber = CInt(Int(nday * Rnd()) + 1)
                For ii = 1 To DayNumber
                    Input(fn, DayFname)
                Next
                FileClose()

                Call MakeDayList(1)

            Else
                ' A pick already stored for today is reused, so the picture changes only once per
                ' day and the file is not rewritten. MakeDayList moved that pick to position nday.
                If aYear = NowYear And aMonth = NowMonth And aDay = NowDay Then

                    For ii = 1 To nday
                        Input(fn, DayFname)
                    Next
                    FileClose()
                Else
                    ' On a new day the pool shrinks by one first, so the previous pick, which now
                    ' sits at the old nday, can't be drawn again. MakeDayList(2) then swaps the
                    ' new pick into the new position nday and stamps today's date.
                    nday = nday - 1
                    Randomize()
                    DayNumber = CInt(Int(nday * Rnd()) + 1)
                    For ii = 1 To DayNumber
                        Input(fn, DayFname)
                    Next
                    FileClose()

                    Call MakeDayList(2)
                End If

            End If

        End If
        ' From here on, a failure to load the chosen image only ends the method, without a
        ' message.
        On Error GoTo L2
        Form1.PictureBox1.Image = System.Drawing.Image.FromFile(DayFname)
        Form1.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

        ShownPicName = DayFname
        Exit Sub
L0:
        If flagFile < 0 Then
            dline = MsgBox("　　日替わり(DAYCAL.DEF)ファイルがありません。", MsgBoxStyle.OkOnly, "エラー")
        Else
            dline = MsgBox("　　日替わり画像がありません。", MsgBoxStyle.OkOnly, "エラー")
        End If
        Resume L1
L1:
        FileClose()
        On Error GoTo 0
        Exit Sub

L2:
        Resume L3
L3:
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rewrites DAYCAL.DEF through Dummy.DEF using nDayAll, nday, DayNumber and DayFname, which the
    ''' caller must already have set. The first pass only fetches the name at position nday into
    ''' aline, and the second pass copies the file with the lines moved around.
    ''' </summary>
    Public Sub MakeDayList(ByVal flag As Integer)
        Dim fn As Integer
        Dim aline As String
        Dim bline As String
        Dim fpath As String
        Dim fpath2 As String
        Dim fn2 As Integer
        Dim aNum As String

        fn = FreeFile()

        If Right(CurDir(), 1) <> "\" Then
            fpath = CurDir() & "\DAYCAL.DEF"
        Else
            fpath = CurDir() & "DAYCAL.DEF"
        End If

        On Error GoTo L0
        FileOpen(fn, fpath, OpenMode.Input)

        Input(fn, aline)
        Input(fn, aline)
        Input(fn, aline)
        Input(fn, aline)

        ' After the four header reads, the last name read here is the one at position nday, and it
        ' is kept in aline for the swap below.
        For j As Integer = 1 To nday
            Input(fn, aline)
        Next

        FileClose()

        fn = FreeFile()

        If Right(CurDir(), 1) <> "\" Then
            fpath = CurDir() & "\DAYCAL.DEF"
        Else
            fpath = CurDir() & "DAYCAL.DEF"
        End If

        On Error GoTo L0
        FileOpen(fn, fpath, OpenMode.Input)

        fn2 = FreeFile()

        If Right(CurDir(), 1) <> "\" Then
            fpath2 = CurDir() & "\Dummy.DEF"
        Else
            fpath2 = CurDir() & "Dummy.DEF"
        End If

        On Error GoTo L0
        FileOpen(fn2, fpath2, OpenMode.Output)
        Input(fn, bline)
        PrintLine(fn2, CStr(nDayAll))
        Input(fn, bline)
        PrintLine(fn2, CStr(nday))
        Input(fn, bline)
        PrintLine(fn2, CStr(DayNumber))
        Input(fn, bline)

        ' Flag 1 copies the stored date line unchanged. Flag 2 writes today's date as yyyymmdd,
        ' zero-padding the month and day.
        If flag = 1 Then
            PrintLine(fn2, bline)
        ElseIf flag = 2 Then

            aNum = NowYear & Right("0" & NowMonth, 2) & Right("0" & NowDay, 2)

            PrintLine(fn2, aNum)

        End If

        If flag = 1 Then

            ' The name from position nday goes to position DayNumber, and the picked name goes on
            ' the last line in place of whatever was there. When nday equals nDayAll, as after the
            ' recovery in DayPicDisplay, this is a plain swap of the two positions.
            For j As Integer = 1 To nDayAll - 1
                If j = DayNumber Then
                    Input(fn, bline)
                    PrintLine(fn2, aline)
                Else
                    Input(fn, bline)
                    PrintLine(fn2, bline)
                End If
            Next
            Input(fn, bline)
            PrintLine(fn2, DayFname)

        ElseIf flag = 2 Then

            ' This swaps positions DayNumber and nday. If they are equal, the DayNumber branch
            ' writes aline, which is the picked name anyway.
            For j As Integer = 1 To nDayAll
                If j = DayNumber Then
                    Input(fn, bline)
                    PrintLine(fn2, aline)
                ElseIf j = nday Then
                    Input(fn, bline)
                    PrintLine(fn2, DayFname)
                Else
                    Input(fn, bline)
                    PrintLine(fn2, bline)
                End If
            Next
        End If
        FileClose()
        FileClose()
        ' The rewritten list in Dummy.DEF takes the place of DAYCAL.DEF.
        Kill(fpath)
        Rename(fpath2, fpath)

        Exit Sub
' Any read or write failure in either pass shows this message and closes all files, leaving the
' rename undone.
L0:
        MsgBox("　　日替わり(DAYCAL.DEF)ファイルがおかしいよ。", MsgBoxStyle.OkOnly, "エラー")
        Resume L1
L1:
        FileClose()
        On Error GoTo 0

    End Sub

    Public Sub StayTasktray()

    End Sub


End Module

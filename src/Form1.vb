''' <summary>
''' Sets up the main calendar window. On load it fills shared globals with defaults and today's date
''' and records the designed sizes. It reads GCALEN.DEF from the current directory if present, then
''' runs ReadDiary, PicDisplay, PicRatio and PicSize and attaches one context menu. GCALEN.DEF holds
''' a mode line, Npic paths for PicName and six Y/N lines for the check boxes. CheckBox6 switches
''' PicDisplay to a SpecialName list through flagSpecial, and Holiday tests fixed and equinox
''' holidays by year.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer
        Dim GcalenFile As String
        Dim Ftemp As String
        Dim FN As StreamReader
        Dim Boxes() As CheckBox = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6}

        ' 初期設定ファイル・特別画像と同じ既定値
        FlagDay = -1
        FlagMinCal = -1
        FlagAlarm = -1
        FlagStartup = -1
        FlagTry = 0
        FlagTry2 = 0
        flagSpecial = 0
        ChangeFlag = -1
        ' 登録する手段はないので、未登録として始めます。
        FlagRegist = -1
        Npic = 21
        PicFlag = 1
        For k = 1 To 7
            CWeek(k) = Mid("日月火水木金土", k, 1)
        Next

        NowYear = Today.Year
        NowMonth = Today.Month
        NowDay = Today.Day
        CalYear = NowYear
        CalMonth = NowMonth
        CalDay = NowDay
        CalMonthDays = Date.DaysInMonth(CalYear, CalMonth)

        FormHeight = Me.Height
        FormWidth = Me.Width
        FormMaxHeight = Screen.PrimaryScreen.WorkingArea.Height
        FormMaxWidth = Screen.PrimaryScreen.WorkingArea.Width
        PictureWidth = PictureBox1.Width
        PictureHeight = PictureBox1.Height
        zWidth = 1
        zHeight = 1

        ' 確定で保存した設定ファイル: モード、Npic 個の画像パス、チェックボックス6個の Y/N
        If Strings.Right(CurDir(), 1) <> "\" Then
            GcalenFile = CurDir() & "\" & "GCALEN.DEF"
        Else
            GcalenFile = CurDir() & "GCALEN.DEF"
        End If
        If File.Exists(GcalenFile) Then
            FN = New StreamReader(GcalenFile)
            Ftemp = FN.ReadLine()
            For k = 1 To Npic
                ' A file with fewer lines leaves Nothing in the remaining slots, since ReadLine
                ' returns Nothing at end of stream.
                PicName(k) = FN.ReadLine()
            Next
            For k = 1 To 6
                CheckFlag(k) = FN.ReadLine()
                ' Only an exact "Y" checks a box; "y", a blank or a missing line leaves it
                ' unchecked.
                Boxes(k - 1).Checked = (CheckFlag(k) = "Y")
            Next
            FN.Close()
            ' Val yields 0 for a blank or non-numeric line, so such a line, like "5", keeps the
            ' default mode 1.
            If Val(Ftemp) >= 1 And Val(Ftemp) <= 4 Then PicFlag = Val(Ftemp)
        End If

        ' Runs after the file is read, so the first picture shown comes from the loaded PicName
        ' and PicFlag.
        ReadDiary()
        PicDisplay()
        PicRatio()
        PicSize()

        ' These handlers have no Handles clause and are attached here; sharing the menu with the
        ' picture box makes right-click work over the picture.
        CMmenu.Items.Add("設定", Nothing, AddressOf 設定_Click)
        CMmenu.Items.Add("年間カレンダー", Nothing, AddressOf 年間カレンダー_Click)
        CMmenu.Items.Add("終了", Nothing, AddressOf 終了_Click)
        Me.ContextMenuStrip = CMmenu
        PictureBox1.ContextMenuStrip = CMmenu
    End Sub

    ' 特別画像: 設定の「特別画像」で選んだファイル (1行目は目印、続いて Npic 個の画像パス) に切り替えます。
    Private Sub CheckBox6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox6.CheckedChanged
        Dim k As Integer
        Dim FN As StreamReader

        ' Cleared first, so unticking, or ticking with no SpecialFile chosen, falls back to the
        ' normal PicName list.
        flagSpecial = 0
        If CheckBox6.Checked And SpecialFile <> "" Then
            FN = New StreamReader(SpecialFile)
            FN.ReadLine()
            For k = 1 To Npic
                SpecialName(k) = FN.ReadLine()
            Next
            FN.Close()
            flagSpecial = 1
        End If
        PicDisplay()
    End Sub

    Private Sub 設定_Click(sender As System.Object, e As System.EventArgs)
        Form2.Show()
    End Sub

    Private Sub 年間カレンダー_Click(sender As System.Object, e As System.EventArgs)
        Form4.Show()
        Form4.SkeletonDisplay()
    End Sub

    Private Sub 終了_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' 固定日・春分・秋分の祝日なら 1、それ以外は 0。日曜日、ハッピーマンデー、振替休日、
    ''' 祝日に挟まれた日は Form4 が自分で求めます。
    ''' </summary>
    Public Function Holiday(ByVal y As Integer, ByVal m As Integer, ByVal d As Integer) As Integer
        Select Case m * 100 + d
            Case 101, 429, 503, 505, 1103, 1123
                Return 1
            Case 115
                ' When a year test fails, control drops out of the Select to the equinox checks,
                ' which can only match in March or September.
                If y <= 1999 Then Return 1
            Case 211
                If y >= 1967 Then Return 1
            Case 223
                If y >= 2020 Then Return 1
            Case 504
                If y >= 2007 Then Return 1
            Case 720
                If y >= 1996 And y <= 2002 Then Return 1
            Case 811
                If y >= 2016 Then Return 1
            Case 915
                If y >= 1966 And y <= 2002 Then Return 1
            Case 1010
                If y >= 1966 And y <= 1999 Then Return 1
            Case 1223
                If y >= 1989 And y <= 2018 Then Return 1
        End Select
        ' 春分の日・秋分の日
        If m = 3 And d = Int(20.8431 + 0.242194 * (y - 1980) - Int((y - 1980) / 4)) Then Return 1
        If m = 9 And d = Int(23.2488 + 0.242194 * (y - 1980) - Int((y - 1980) / 4)) Then Return 1
        Return 0
    End Function

End Class

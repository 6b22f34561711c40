' Edits the picture assigned to each calendar slot and saves it to a settings file. Load copies
' the shared PicName list into the private PicCopy array. The list box, file dialog and
' Button1/Button2 then change only that copy, through the selected slot Lnum and the last opened
' image Fname. Button3 copies PicCopy back into PicName, redraws through the shared display
' routines and writes GCALEN.DEF. The two .def menu handlers reset the shared flags; 初期設定 also
' reloads PicName from a file Button3 wrote.
Imports System.IO

Public Class Form2

    ''' <summary>
    ''' Working copy of the picture paths, indexed 1 to Npic to match list entries; index 0 is not
    ''' used by the list, since Lnum is SelectedIndex + 1.
    ''' </summary>
    Private PicCopy(22) As String
    ''' <summary>
    ''' Slot currently selected in ListBox1, 1-based, so 1 is the first month and 21 is the fixed
    ''' entry.
    ''' </summary>
    Private Lnum As Integer
    ''' <summary>
    ''' Full path of the image last opened through the file menu; Button1 assigns it to the selected
    ''' slot.
    ''' </summary>
    Private Fname As String
    ''' <summary>
    ''' Display mode chosen by the radio buttons, committed to the shared PicFlag only when Button3
    ''' runs.
    ''' </summary>
    Private Pflag As Integer
    Private FnumDay As Integer
    Private FileCount As Integer

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer
        Me.SetDesktopLocation(880, 50)

        ' The 21 entries are ordered so that entry n is slot n: twelve months, four seasons, four
        ' times of day, then the fixed picture.
        ListBox1.Items.Add("１月")
        ListBox1.Items.Add("２月")
        ListBox1.Items.Add("３月")
        ListBox1.Items.Add("４月")
        ListBox1.Items.Add("５月")
        ListBox1.Items.Add("６月")
        ListBox1.Items.Add("７月")
        ListBox1.Items.Add("８月")
        ListBox1.Items.Add("９月")
        ListBox1.Items.Add("10月")
        ListBox1.Items.Add("11月")
        ListBox1.Items.Add("12月")
        ListBox1.Items.Add("春")
        ListBox1.Items.Add("夏")
        ListBox1.Items.Add("秋")
        ListBox1.Items.Add("冬")
        ListBox1.Items.Add("朝")
        ListBox1.Items.Add("昼")
        ListBox1.Items.Add("夕")
        ListBox1.Items.Add("夜")
        ListBox1.Items.Add("固定")

        ' Edits go to the copy so that closing without Button3 leaves the shared PicName
        ' untouched.
        For k = 1 To Npic
            PicCopy(k) = PicName(k)
        Next

        ' Checking a button here raises its CheckedChanged handler, which also sets Pflag and
        ' FlagDay.
        If PicFlag = 1 Then RadioButton1.Checked = True
        If PicFlag = 2 Then RadioButton2.Checked = True
        If PicFlag = 3 Then RadioButton3.Checked = True
        If PicFlag = 4 Then RadioButton4.Checked = True

    End Sub

    Private Sub ファイル読出しToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ファイル読出しToolStripMenuItem.Click

        Dim FnameLen, I As Integer

        On Error GoTo Err_Olebound1

        OpenFileDialog1.Filter = "画像ファイル (*.jpg)(*.bmp)|*.jpg;*.bmp"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Fname = OpenFileDialog1.FileName 'OpenFileDialogで選択された
        Else
            Exit Sub
        End If

        PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox1.Image = Image.FromFile(Fname)

        'ファイル名だけを取り出す
        Dim Fname_only As String
        FnameLen = Len(Fname)
        I = Fname.LastIndexOf("\")
        Fname_only = Mid(Fname, I + 2, FnameLen - I)
        Label3.Text = Fname_only

        Cursor.Current = Cursors.WaitCursor

        Exit Sub

Err_Olebound1:
        ' Shows the error number and description, then leaves without changing Fname's preview in
        ' the slot.
        I = MsgBox("エラー番号：" & Str(Err.Number) & "　" & Err.Description & vbCr & "読み込みを中断します。", , "エラー報告")

        Cursor.Current = Cursors.Default
        Exit Sub

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub List1_Click()
        On Error GoTo ROUTINE_ERR1
        Exit Sub
ROUTINE_EXIT1:  '（1）
        Exit Sub
ROUTINE_ERR1:   '（2）

    End Sub

    Private Sub SSCommand1_Click()
        Dim K As Integer
        Dim GcalenFile As String
        Dim FN As Integer
        Dim n As Integer
        For K = 1 To Npic
        Next
        If FlagDay = 1 Then
            Call DayPicDisplay()
            Call PicSize()
        Else
            Call PicDisplay()
            Call PicSize()
        End If

        FN = FreeFile()

        If Strings.Right(CurDir(), 1) <> "\" Then
            GcalenFile = CurDir() & "\" & "GCALEN.DEF"
        Else
            GcalenFile = CurDir() & "GCALEN.DEF"
        End If

        On Error GoTo Err_Routine

        For n = 1 To Npic
        Next

        Exit Sub

Err_Routine:
        Resume Next
    End Sub

    Private Sub SSCommand2_Click()

    End Sub

    Private Sub SSCommand3_Click()

    End Sub

    Private Sub SSCommand4_Click()

    End Sub

    Private Sub SSCommand5_Click()

    End Sub

    Private Sub SSOption1_Click(Index As Integer, Value As Integer)
        Pflag = Index
    End Sub

    ''' <summary>
    ''' Commits the edits: copies them back to the shared list, redraws, then writes the settings
    ''' file. Its layout is the mode, Npic paths, and six Y/N lines from Form1's check boxes, the
    ''' layout the 初期設定 handler reads back.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim k As Integer
        Dim GcalenFile As String
        Dim FN As StreamWriter
        For k = 1 To Npic
            PicName(k) = PicCopy(k)
        Next

        ' Takes the mode from the last radio-button handler that ran.
        PicFlag = Pflag
        If FlagDay = 1 Then
            Call DayPicDisplay()
            Call PicSize()
        Else
            Call PicDisplay()
            Call PicSize()
        End If
        ' Adds a separator only when the current directory lacks a trailing one. "C:\Gcalen" gives
        ' "C:\Gcalen\GCALEN.DEF", while a root such as "D:\" gives "D:\GCALEN.DEF".
        If Strings.Right(CurDir(), 1) <> "\" Then
            GcalenFile = CurDir() & "\" & "GCALEN.DEF"
        Else
            GcalenFile = CurDir() & "GCALEN.DEF"
        End If
        On Error GoTo Err_Routine

        FN = New StreamWriter(GcalenFile)
        FN.WriteLine(PicFlag)
        For k = 1 To Npic
            FN.WriteLine(PicName(k))
        Next

        ' Checked is Boolean and False compares equal to 0, so an unchecked box writes "N".
        If Form1.CheckBox1.Checked = 0 Then
            FN.WriteLine("N")
        Else
            FN.WriteLine("Y")
        End If
        If Form1.CheckBox2.Checked = 0 Then
            FN.WriteLine("N")
        Else
            FN.WriteLine("Y")
        End If
        If Form1.CheckBox3.Checked = 0 Then
            FN.WriteLine("N")
        Else
            FN.WriteLine("Y")
        End If
        If Form1.CheckBox4.Checked = 0 Then
            FN.WriteLine("N")
        Else
            FN.WriteLine("Y")
        End If
        If Form1.CheckBox5.Checked = 0 Then
            FN.WriteLine("N")
        Else
            FN.WriteLine("Y")
        End If
        If Form1.CheckBox6.Checked = 0 Then
            FN.WriteLine("N")
        Else
            FN.WriteLine("Y")
        End If

        FN.Close()
        Exit Sub

Err_Routine:
        Resume Next
        FN.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' If nothing was opened yet, Fname is Nothing, which VB treats as equal to "", so the slot
        ' is cleared and the preview emptied.
        PicCopy(Lnum) = Fname
        TextBox1.Text = PicCopy(Lnum)
        ' Marks the shared settings as changed.
        ChangeFlag = 1

        If Fname = "" Then
            PictureBox2.Image = Nothing
        Else
            PictureBox2.Image = Image.FromFile(Fname)
        End If

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Clears only the working copy; the shared list changes when Button3 commits.
        PicCopy(Lnum) = ""
        TextBox1.Text = PicCopy(Lnum)
        ChangeFlag = 1
        PictureBox2.Image = Nothing
    End Sub

    Private Sub ListBox1_Click(sender As System.Object, e As System.EventArgs) Handles ListBox1.Click

        On Error GoTo ROUTINE_ERR1

        ' With no selection SelectedIndex is -1, giving Lnum 0, the slot outside the list range.
        Lnum = ListBox1.SelectedIndex + 1
        If PicCopy(Lnum) = "" Then
            TextBox1.Text = ""
            PictureBox2.Image = Nothing
        Else
            ' A stored path whose file no longer exists shows as blank, but the path stays in
            ' PicCopy and is still saved by Button3.
            If (System.IO.File.Exists(PicCopy(Lnum)) = False) Then
                TextBox1.Text = ""
                PictureBox2.Image = Nothing
            Else
                TextBox1.Text = PicCopy(Lnum)
                PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                PictureBox2.Image = Image.FromFile(PicCopy(Lnum))
            End If
        End If

        Exit Sub

' Any load failure, such as an unreadable image, just clears the preview.
ROUTINE_ERR1:
        PictureBox2.Image = Nothing

    End Sub

    ''' <summary>
    ''' Pflag is set whether this button became checked or unchecked, so the value kept is from
    ''' whichever radio handler runs last. FlagDay is 1 while the button is checked and -1
    ''' otherwise.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Pflag = 1
        If RadioButton1.Checked = True Then
            FlagDay = 1
        Else
            FlagDay = -1
        End If

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged

        Pflag = 2
        If RadioButton2.Checked = True Then
            FlagDay = 1
        Else
            FlagDay = -1
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged

        Pflag = 3
        If RadioButton3.Checked = True Then
            FlagDay = 1
        Else
            FlagDay = -1
        End If

    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged

        Pflag = 4
        If RadioButton4.Checked = True Then
            FlagDay = 1
        Else
            FlagDay = -1
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub マニュアルToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles マニュアルToolStripMenuItem.Click
        Dim Fname As String

        ' Opens the text manual in the current directory with Notepad, using the same separator
        ' rule as the settings file.
        If Strings.Right(CurDir(), 1) <> "\" Then
            Fname = CurDir() & "\" & "Gcalen.txt"
        Else
            Fname = CurDir() & "Gcalen.txt"
        End If
        Call System.Diagnostics.Process.Start("Notepad", Fname)

    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        MessageBox.Show("Gcalen Windows10対応版 ver.4.79", _
                        "バージョン情報\", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

    Private Sub ヘルプToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ヘルプToolStripMenuItem.Click

    End Sub

    Private Sub 初期設定ファイルToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 初期設定ファイルToolStripMenuItem.Click
        Dim PicFile As String
        Dim TmpSize As Size = Me.ClientSize

        OpenFileDialog1.Filter = "テキスト ファイル (*.def)|*.def"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PicFile = OpenFileDialog1.FileName 'OpenFileDialogで選択された
        Else
            Exit Sub
        End If

        Dim Ipos As Integer

        ' The comparison is case-sensitive, so only ".def" or ".DEF" anywhere in the path passes;
        ' a name such as "x.Def" returns silently.
        Ipos = InStr(PicFile, ".def", CompareMethod.Binary)
        If Ipos = 0 Then
            Ipos = InStr(PicFile, ".DEF", CompareMethod.Binary)
            If Ipos = 0 Then
                Exit Sub
            End If
        End If

        ' Resets the shared state to defaults before reading, so these values stand even if the
        ' read fails part way.
        FlagDay = -1
        FlagMinCal = -1
        FlagAlarm = -1
        FlagStartup = -1
        FlagTry = 0
        FlagTry2 = 0
        flagSpecial = 0
        ChangeFlag = -1

        Npic = 21
        PicFlag = 1

        CWeek(1) = "日"
        CWeek(2) = "月"
        CWeek(3) = "火"
        CWeek(4) = "水"
        CWeek(5) = "木"
        CWeek(6) = "金"
        CWeek(7) = "土"

        Dim k As Integer

        Dim Ftemp As String
        Dim FN As StreamReader

        ' On any read error, execution resumes at the next statement, so a short file leaves later
        ' entries with whatever ReadLine returned.
        On Error GoTo ErrRtn1
        FN = New StreamReader(PicFile)

        ' A first line outside the modes 1 to 4 that 確定 saves is treated as a special-picture
        ' file and refused.
        Ftemp = FN.ReadLine()
        If Val(Ftemp) < 1 Or Val(Ftemp) > 4 Then
            FN.Close()
            MsgBox("特別画像は読めません。", , "")
            Exit Sub
        End If
        ' Reads exactly 21 paths because Npic was just set to 21, matching the count Button3
        ' writes for 21 slots.
        For k = 1 To Npic
            PicName(k) = FN.ReadLine()
        Next

        CheckFlag(1) = FN.ReadLine()
        CheckFlag(2) = FN.ReadLine()
        CheckFlag(3) = FN.ReadLine()
        CheckFlag(4) = FN.ReadLine()
        CheckFlag(5) = FN.ReadLine()
        ' The sixth saved Y/N line is read and discarded; CheckFlag(6) is always forced to "N" on
        ' load.
        FN.ReadLine()
        CheckFlag(6) = "N"

        FlagStartup = 1
        FN.Close()

        ' Val parses the first line again; a file starting "3" gives mode 3.
        PicFlag = Val(Ftemp)
        If PicFlag < 1 Or PicFlag > 5 Then
            PicFlag = 1
        End If

        Exit Sub
ErrRtn1:
        Resume Next
        FN.Close()

    End Sub

    Private Sub 特別画像ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 特別画像ToolStripMenuItem.Click
        Dim Ipos As Integer

        On Error GoTo ErrRtn1
        ' Clears the special-picture state and Form1's sixth check box before the dialog, so
        ' cancelling still leaves them off.
        flagSpecial = 0
        Form1.CheckBox6.Checked = False
        OpenFileDialog1.Filter = "テキスト ファイル (*.def)|*.def"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SpecialFile = OpenFileDialog1.FileName 'OpenFileDialogで選択された
        Else
            Exit Sub
        End If
        ' Uses the same case-sensitive extension test as 初期設定; the chosen path stays in the shared
        ' SpecialFile even when the test fails.
        Ipos = InStr(SpecialFile, ".def", CompareMethod.Binary)
        If Ipos = 0 Then
            Ipos = InStr(SpecialFile, ".DEF", CompareMethod.Binary)
            If Ipos = 0 Then
                Exit Sub
            End If
        End If

        ' Resets the same shared flags and defaults as 初期設定 but reads nothing from the chosen file
        ' here.
        FlagDay = -1
        FlagMinCal = -1
        FlagAlarm = -1
        FlagStartup = -1
        FlagTry = 0
        FlagTry2 = 0
        flagSpecial = 0
        ChangeFlag = -1

        Npic = 21
        PicFlag = 1

        CWeek(1) = "日"
        CWeek(2) = "月"
        CWeek(3) = "火"
        CWeek(4) = "水"
        CWeek(5) = "木"
        CWeek(6) = "金"
        CWeek(7) = "土"
        Exit Sub
ErrRtn1:
        Resume Next

    End Sub

    Private Sub 設定ファイルToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 設定ファイルToolStripMenuItem.Click

    End Sub
End Class

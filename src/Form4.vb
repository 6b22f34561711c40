' Draws a whole year as twelve small month grids on this form, and prints or previews a screen
' capture of them. The scroll bar picks the year. SkeletonDisplay lays out a 4-by-3 grid and calls
' CalendarDisplay for each month. CalendarDisplay first runs SkeletonCalendar to refill the shared
' fields nday, SkWeek and MojiColor, then draws the day numbers in those colors. Both print
' buttons hide the border and controls, redraw, copy the form's screen area into img, and
' PrintDocument1_PrintPage draws that bitmap scaled onto a single page.
Imports System.Drawing.Color
Imports System.Drawing.Printing

Public Class Form4
    Dim nday As Integer     '日数
    ''' <summary>
    ''' Win32 color for each day of the month being drawn, indexed by day number: 0 gives black, 255
    ''' gives red and &amp;HFF0000 gives blue once ColorTranslator.FromWin32 reads the bytes in BGR
    ''' order.
    ''' </summary>
    Dim MojiColor(43) As Long '文字色
    ''' <summary>
    ''' Weekday of the 1st of the month, from 1 for Sunday to 7 for Saturday (vbSunday numbering).
    ''' </summary>
    Dim SkWeek As Integer   '曜日数
    Dim SkeletonYear As Integer
    Dim fw As Double 'サイズ変更フォーム幅
    Dim fh As Double 'サイズ変更フォーム高さ
    Dim PaperWidth As Long '用紙幅
    Dim PaperHeight As Long '用紙高さ
    Dim Lheight As Long 
    Dim gForm As Graphics = Me.CreateGraphics
    Dim myPen As New Pen(Color.Red, 1)
    Dim myColor As Color
    Dim rgb1 As Integer
    Dim myBrush As New SolidBrush(Color.Red)
    Dim myFont As New Font("Centry", 24, FontStyle.Bold)
    ''' <summary>
    ''' Toggles between 1 and 0 so Scroll events are handled alternately: one seen with 1 is skipped
    ''' and clears the flag, and the next one redraws and sets it back to 1.
    ''' </summary>
    Dim flagAccess As Integer
    Dim img As Image

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Application.DoEvents()    '-1対策
        SetDesktopLocation(880, 50) '表示位置

        SkeletonYear = CalYear
        HScrollBar1.Value = CalYear
        ' Setting Value in code does not raise Scroll, so starting at 1 makes the first user
        ' Scroll event the skipped one.
        flagAccess = 1
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll

        Application.DoEvents()    '-1対策

        If flagAccess = 1 Then
            flagAccess = 0
        Else
            ' Refresh clears the previous year's drawing before SkeletonDisplay paints directly
            ' onto the form.
            Me.Refresh()

            SkeletonYear = HScrollBar1.Value
            flagAccess = flagAccess + 1
            SkeletonDisplay()
        End If

    End Sub

    Private Sub SkeletonCalendar(ByVal SkYear As Integer, _
                                 ByVal SkMonth As Integer)

        ' Flags per day: +1 for Sunday and +2 for a date Form1.Holiday reports, so 3 means a
        ' holiday falling on Sunday and 2 marks any holiday the later passes add.
        Static j(35) As Integer
        Dim k As Integer
        Dim HD1 As Integer = 0
        
        '月日数
        Select Case SkMonth
            Case 2
                ' February's length is whatever LeapYear returns for the year.
                nday = LeapYear(SkYear)
            Case 4, 6, 9, 11
                nday = 30
            Case Else
                nday = 31
        End Select

        '月曜日数
        SkWeek = Weekday(DateSerial(SkYear, SkMonth, 1), vbSunday)

        '日曜日及び振替休日計算
        For k = 1 To nday
            MojiColor(k) = 0
            j(k) = 0
            ' Maps day k to its weekday, with 1 as Sunday, 0 as Saturday and 2 as Monday; e.g. a
            ' month starting Wednesday has SkWeek 4, so day 5 gives (4+4) Mod 7 = 1, a Sunday.
            If ((k - 1 + SkWeek) Mod 7) = 1 Then
                MojiColor(k) = 255
                j(k) = j(k) + 1
            End If
            If ((k - 1 + SkWeek) Mod 7) = 0 Then
                MojiColor(k) = &HFF0000
            End If
            HD1 = Form1.Holiday(SkYear, SkMonth, k)
            If HD1 > 0 Then
                MojiColor(k) = 255
                j(k) = j(k) + 2
            End If
        Next k

        '特定の場合、第2月曜日を色設定
        If SkYear >= 2000 Then
            ' From 2000 on, the second Monday of January and of October is counted as a holiday.
            If SkMonth = 1 Or SkMonth = 10 Then
                Dim cnt As Integer = 0
                For k = 1 To nday
                    If ((k - 1 + SkWeek) Mod 7) = 2 Then
                        cnt = cnt + 1
                        If cnt = 2 Then
                            j(k) = 2
                            MojiColor(k) = 255
                            Exit For
                        End If
                    End If
                Next k
            End If
        End If

        If SkYear >= 2003 Then
            ' From 2003 on, the third Monday of July and of September is marked the same way.
            If SkMonth = 7 Or SkMonth = 9 Then
                Dim cnt As Integer = 0
                For k = 1 To nday
                    If ((k - 1 + SkWeek) Mod 7) = 2 Then
                        cnt = cnt + 1
                        If cnt = 3 Then
                            j(k) = 2
                            MojiColor(k) = 255
                            Exit For
                        End If
                    End If
                Next k
            End If
        End If

        '休日となる月曜を設定
        For k = 1 To nday
            ' For 1973–2006, a Sunday holiday (j = 3) makes the following day a holiday.
            If SkYear >= 1973 And SkYear <= 2006 Then
                If j(k) = 3 Then
                    j(k + 1) = 2
                    MojiColor(k + 1) = 255
                End If
            ElseIf SkYear >= 2007 Then
                ' From 2007 on, the substitute moves forward past days that are already a Sunday
                ' or a holiday (j >= 1), up to three days after the Sunday.
                If j(k) = 3 Then
                    If j(k + 1) >= 1 Then
                        If j(k + 2) >= 1 Then
                            j(k + 3) = 2
                            MojiColor(k + 3) = 255
                        Else
                            j(k + 2) = 2
                            MojiColor(k + 2) = 255
                        End If
                    Else
                        j(k + 1) = 2
                        MojiColor(k + 1) = 255
                    End If
                End If
            End If
        Next k

        If SkYear >= 1986 Then
            For k = 1 To nday
                ' From 1986 on, a day lying between two holidays (j >= 2 on both sides) becomes a
                ' holiday too.
                If j(k) >= 2 And j(k + 2) >= 2 Then
                    j(k + 1) = 2
                    MojiColor(k + 1) = 255
                End If
            Next
        End If

    End Sub

    Public Sub SkeletonDisplay()

        Dim ly As Long
        Dim lx As Long
        Dim i As Integer
        Dim k As Integer
        Dim m As Integer
        Dim nm As Long
        Dim nx As Long
        Dim w As Long
        Dim h As Long
        Dim mgForm As Graphics = Me.CreateGraphics
        Dim myPen As New Pen(Color.Red, 1)
        Dim myBrush As New SolidBrush(Color.Red)
        Dim myFont As New Font("Centry", 24, FontStyle.Bold)

        Application.DoEvents()    '-1対策

        ' The direction setting only sizes the form and places the scroll bar; the grid geometry
        ' used for drawing is set further down.
        If SkeletonDirect = 1 Then
            Me.Width = 8964
            Me.Height = 7020
            HScrollBar1.Top = 6240
            HScrollBar1.Left = 720
            h = 3
            w = 4
        ElseIf SkeletonDirect = 2 Then
            Me.Width = 7020
            Me.Height = 8964
            If ScreenSize >= 3 Then
                HScrollBar1.Top = 100
                HScrollBar1.Left = 1600
            Else
                HScrollBar1.Top = 8160
                HScrollBar1.Left = 720
            End If
            h = 4
            w = 3
        Else
            '用紙
        End If

        myFont = New Font("Centry", 18, FontStyle.Bold)
        myBrush = New SolidBrush(Color.Red)
        mgForm.DrawString(SkeletonYear, myFont, myBrush, 5, 5)


        If SkeletonDirect = 1 Then
            lx = 100
            ly = 100
        ElseIf SkeletonDirect = 2 Then
            lx = 200
            ly = 100
        End If

        ' These assignments replace the values from the branches above, so months are always drawn
        ' as 4 rows of 3, starting at (20, 20).
        h = 4
        w = 3

        lx = 20
        ly = 20

        For k = 1 To h
            ' Each month cell is 220 wide and 180 tall; row k, column m shows month m + 3*(k-1),
            ' so row 2, column 1 is April.
            nm = ly + 180 * (k - 1)
            For m = 1 To w
                Application.DoEvents()    '-1対策
                nx = lx + 220 * (m - 1)
                i = m + w * (k - 1)
                CalendarDisplay(SkeletonYear, i, nx, nm)
            Next m
        Next k

    End Sub

    Private Sub CalendarDisplay(ByVal CYear As Integer, _
                                ByVal Cmonth As Integer, _
                                ByVal x As Long, _
                                ByVal y As Long)

        Dim k As Integer
        Dim m As Integer
        Dim j As Integer
        Dim n As Integer
        Dim p As Integer
        Dim rgb1 As Integer
        Dim mgForm As Graphics = Me.CreateGraphics
        Dim myBrush As New SolidBrush(Color.Red)
        Dim myFont As New Font("Centry", 20, FontStyle.Bold)
        Dim myColor As Color

        ' Must run first, because the drawing below reads nday, SkWeek and MojiColor as this call
        ' leaves them for this month.
        SkeletonCalendar(CYear, Cmonth)

        j = x + 70
        p = y + 20
        myFont = New Font("Arial", 12, FontStyle.Bold)
        myBrush = New SolidBrush(Color.DarkGreen)
        mgForm.DrawString(Cmonth, myFont, myBrush, j, p)
        myFont = New Font("Arial", 10, FontStyle.Regular)
        WeekDisplay(x, y + 50)

        y = y + 70
    
        For k = 1 To 42

            ' Cell k (1–42) holds day k + 1 - SkWeek; with SkWeek 4, cells 1–3 get 0 or less and
            ' stay blank, and cell 4 shows day 1 in the Wednesday column.
            m = k + 1 - SkWeek
            If m > nday Then Exit For

            ' Single-digit days move 6 pixels right so they line up with two-digit numbers.
            If m < 10 Then n = 6 Else n = 0

            ' Every seventh cell starts a new week row 22 pixels lower; column spacing of 27
            ' matches the headers WeekDisplay draws.
            If (k - 1) Mod 7 = 0 And k <> 1 Then y = y + 22

            p = (k - 1) Mod 7
            j = x + 27 * p + n


            p = y

            If m > 0 Then


                rgb1 = MojiColor(m)
                myColor = ColorTranslator.FromWin32(rgb1)
                myBrush.Color = myColor
                mgForm.DrawString(m, myFont, myBrush, j, p)
            End If

        Next k

    End Sub

    Private Sub WeekDisplay(ByVal x As Long, ByVal y As Long)

        Dim mgForm As Graphics = Me.CreateGraphics
        Dim myBrush As New SolidBrush(Color.Red)
        Dim myFont As New Font("Centry", 20, FontStyle.Bold)

        myFont = New Font("Arial", 10, FontStyle.Regular)
        myBrush = New SolidBrush(Color.Red)
        ' Headers are 27 pixels apart, Sunday in red and Saturday in blue, the same as the day
        ' colors in MojiColor.
        mgForm.DrawString("日", myFont, myBrush, x, y)
        x = x + 27
        myBrush = New SolidBrush(Color.Black)
        mgForm.DrawString("月", myFont, myBrush, x, y)
        x = x + 27
        mgForm.DrawString("火", myFont, myBrush, x, y)
        x = x + 27
        mgForm.DrawString("水", myFont, myBrush, x, y)
        x = x + 27
        mgForm.DrawString("木", myFont, myBrush, x, y)
        x = x + 27
        mgForm.DrawString("金", myFont, myBrush, x, y)
        x = x + 27
        myBrush = New SolidBrush(Color.Blue)
        mgForm.DrawString("土", myFont, myBrush, x, y)

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '変数の宣言
        Dim CapW As Integer '文字キャプション幅
        Dim CapH As Integer '文字キャプション高さ
        Dim SW As Integer '変更前スクリーンの幅
        Dim SH As Integer '変更前スクリーンの高さ

        CapW = SystemInformation.CaptionButtonSize.Width
        CapH = SystemInformation.CaptionButtonSize.Height
        ' The client size is saved before the border is removed, so the form can be shrunk to
        ' exactly the drawn area before capture.
        SW = ClientSize.Width
        SH = ClientSize.Height

        FormBorderStyle = FormBorderStyle.None
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        HScrollBar1.Visible = False

        ' Redrawn with the controls hidden so the capture shows only the calendar.
        SkeletonDisplay()

        img = New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(img)
        Me.Size = New Size(SW, SH)
        ' Copies the form's current screen area, so whatever is on screen there at this moment
        ' ends up in img.
        g.CopyFromScreen(Me.Left, Me.Top, 0, 0, Me.Size)
        ' 描画開始位置x, y
        g.Dispose()

        ' Print raises PrintPage, which reads img, so the capture above must come first.
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If

        ' Restores the border and controls and redraws, since the redraw is not kept by the form.
        FormBorderStyle = FormBorderStyle.Sizable
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        HScrollBar1.Visible = True
        SkeletonDisplay()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim Cx As Integer
        Dim Cy As Integer
        ' Scales the captured bitmap by zWidth and zHeight, truncating the product to Integer, and
        ' draws it 50 units from the page's top-left corner.
        Cx = zWidth * img.Width
        Cy = zHeight * img.Height
        e.Graphics.DrawImage(img, 50, 50, Cx, Cy)
        e.HasMorePages = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The Form6 dialog is shown and closed before the capture is taken.
        Form6.ShowDialog()

        '変数の宣言
        Dim CapW As Integer '文字キャプション幅
        Dim CapH As Integer '文字キャプション高さ
        Dim SW As Integer '変更前スクリーンの幅
        Dim SH As Integer '変更前スクリーンの高さ

        CapW = SystemInformation.CaptionButtonSize.Width
        CapH = SystemInformation.CaptionButtonSize.Height
        SW = ClientSize.Width
        SH = ClientSize.Height

        FormBorderStyle = FormBorderStyle.None
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        HScrollBar1.Visible = False

        SkeletonDisplay()

        img = New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(img)
        Me.Size = New Size(SW, SH)
        g.CopyFromScreen(Me.Left, Me.Top, 0, 0, Me.Size)
        ' 描画開始位置x, y
        g.Dispose()

        PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
        PrintPreviewDialog1.Size = New Size(200, 300)
        ' The preview renders PrintDocument1 through the same PrintPage handler, so it shows the
        ' img captured just above.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()

        FormBorderStyle = FormBorderStyle.Sizable
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        HScrollBar1.Visible = True
        SkeletonDisplay()

    End Sub
End Class

Imports WindowsApplication1.My

Public Class StartTests
    Inherits TestFolder

    <Fact>
    Public Sub HolidayKnowsFixedDatesEquinoxesAndTheYearsOfEachRule()
        Dim f As New WindowsApplication1.Form1()
        Assert.Equal(1, f.Holiday(2026, 1, 1))
        Assert.Equal(1, f.Holiday(2026, 3, 20))
        Assert.Equal(1, f.Holiday(2026, 9, 23))
        ' Int(23.2488 + 0.242194 × 46 − 11) is 23 for 2026, so the 22nd is not the equinox.
        Assert.Equal(0, f.Holiday(2026, 9, 22))
        ' The 2/23 rule starts in 2020 and the 12/23 rule ends in 2018, so each pair straddles a
        ' boundary year.
        Assert.Equal(0, f.Holiday(2019, 2, 23))
        Assert.Equal(1, f.Holiday(2020, 2, 23))
        Assert.Equal(1, f.Holiday(2018, 12, 23))
        Assert.Equal(0, f.Holiday(2019, 12, 23))
        Assert.Equal(0, f.Holiday(2026, 6, 10))
    End Sub

    <Fact>
    Public Sub StartReadsTheSettingsFileAndShowsThisMonthsPicture()
        Dim pic As String = Picture("month.png", 12)
        ' Built in the order Form1_Load reads: mode 1, 21 paths with only this month's slot
        ' filled, then six Y/N flags.
        Dim lines As New List(Of String) From {"1"}
        For k As Integer = 1 To 21
            lines.Add(If(k = Today.Month, pic, ""))
        Next
        lines.AddRange({"Y", "N", "Y", "N", "N", "N"})
        File.WriteAllLines("GCALEN.DEF", lines)

        Main.Show()

        Assert.Equal(1, PicFlag)
        Assert.Equal(pic, PicName(Today.Month))
        Assert.True(Main.CheckBox1.Checked)
        Assert.False(Main.CheckBox2.Checked)
        Assert.True(Main.CheckBox3.Checked)
        Assert.Equal(0, FlagNoPicture)
        Assert.Equal(12, Main.PictureBox1.Image.Width)
        ' The picture box takes the picture's shape, taller than designed, and the form grows to
        ' show it whole with the check boxes below it.
        Assert.Equal(FormWidth, Main.Width)
        Assert.True(Main.PictureBox1.Bottom < Main.CheckBox1.Top)
        Assert.True(Main.CheckBox1.Bottom <= Main.ClientSize.Height)

        PicName(Today.Month) = Path.Combine(Folder, "missing.png")
        PicDisplay()
        Assert.Equal(1, FlagNoPicture)
        Assert.Null(Main.PictureBox1.Image)
    End Sub

    <Fact>
    Public Sub PicNumberFollowsTheMode()
        CalMonth = 5
        PicFlag = 1
        Assert.Equal(5, PicNumber())
        PicFlag = 2
        ' Mode 2 maps months onto slots 13 to 16: May gives 13 and January 16.
        Assert.Equal(13, PicNumber())
        CalMonth = 1
        Assert.Equal(16, PicNumber())
        PicFlag = 3
        ' Mode 3 follows the clock's hour, so the expected slot is worked out from the hour at run
        ' time.
        Dim expected As Integer = 20
        Select Case Hour(Now())
            Case 6 To 8 : expected = 17
            Case 9 To 16 : expected = 18
            Case 17, 18 : expected = 19
        End Select
        Assert.Equal(expected, PicNumber())
        PicFlag = 4
        Assert.Equal(21, PicNumber())
    End Sub

    <Fact>
    Public Sub YearCalendarMarksSundaysHolidaysAndSubstitutes()
        CalYear = 2018
        MyProject.Forms.Form4.Show()
        MyProject.Forms.Form4.SkeletonDisplay()
        ' December is drawn last: 12/23/2018 is a Sunday holiday, so 12/24 is its substitute.
        Dim colors() As Long = MojiColor(MyProject.Forms.Form4)
        ' Indexed by day: the 22nd, a Saturday, gets its own value, the substitute 24th matches
        ' the Sunday 23rd, and the plain 25th gets 0.
        Assert.Equal(&HFF0000L, colors(22))
        Assert.Equal(255L, colors(23))
        Assert.Equal(255L, colors(24))
        Assert.Equal(0L, colors(25))
    End Sub

    <Fact>
    Public Sub SubstituteHolidayAtTheMonthsEndDoesNotDependOnTodaysMonth()
        ' 4/29/2029 is a Sunday; the year is drawn in February, a 28-day month.
        CalMonthDays = 28
        Dim f As New WindowsApplication1.Form4()
        ' Calls the private SkeletonCalendar for April 2029 through reflection, without showing
        ' the form.
        GetType(WindowsApplication1.Form4).GetMethod("SkeletonCalendar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {2029, 4})
        ' Day 30, the substitute for 4/29, lies past CalMonthDays of 28 yet is still marked.
        Assert.Equal(255L, MojiColor(f)(30))
    End Sub

    <Fact>
    Public Sub PrintScaleDialogStartsFromAndStoresTheScale()
        zWidth = 1
        zHeight = 2
        Dim f As WindowsApplication1.Form6 = MyProject.Forms.Form6
        f.Show()
        Assert.Equal("1", f.TextBox1.Text)
        Assert.Equal("2", f.TextBox2.Text)
        f.TextBox1.Text = "0.5"
        f.TextBox2.Text = "3"
        f.Button1.PerformClick()
        ' Val reads "0.5" as a fraction, so the scale is not limited to whole numbers.
        Assert.Equal(0.5, zWidth)
        Assert.Equal(3.0, zHeight)
    End Sub

    Private Shared Function MojiColor(f As WindowsApplication1.Form4) As Long()
        ' MojiColor is a private instance field, read by reflection and indexed by day number in
        ' the tests above.
        Return GetType(WindowsApplication1.Form4).GetField("MojiColor", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

End Class

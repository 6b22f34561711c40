Imports WindowsApplication1.My

''' <summary>
''' Each test writes its files into the fresh current directory from TestFolder, where the code
''' under test finds them.
''' </summary>
Public Class DayPictureTests
    Inherits TestFolder

    <Fact>
    Public Sub ReadDiaryKeepsTheFirstLineAfterEachDayMark()
        CalYear = 2026
        CalMonth = 3
        ' The file name comes from CalYear and CalMonth, and "@05" marks day 5, so 二行目 must be
        ' dropped.
        File.WriteAllLines("202603.CAL", {"@05", "会議", "二行目", "@12", "歯医者"})

        ReadDiary()

        Assert.Equal(1, Schedule(5))
        Assert.Equal("会議", Diary(5))
        Assert.Equal(1, Schedule(12))
        Assert.Equal("歯医者", Diary(12))
        ' A day with no mark reads as -1 and an empty string.
        Assert.Equal(-1, Schedule(6))
        Assert.Equal("", Diary(6))
    End Sub

    <Fact>
    Public Sub DailyPictureIsPickedKeptForTheDayAndSwappedOutOnTheNextDay()
        ' Entry k has width 10 + k, so the loaded image's width shows which path was used.
        Dim pics() As String = {Picture("a.png", 11), Picture("b.png", 12), Picture("c.png", 13)}
        Dim stamp As String = Format(Now(), "yyyyMMdd")
        NowYear = Today.Year
        NowMonth = Today.Month
        NowDay = Today.Day
        FlagRegist = 1
        ' Header lines as the asserts read them: entry count, entries still to draw, last picked
        ' number and a yyyyMMdd stamp, then entry k at index 3 + k.
        File.WriteAllLines("DAYCAL.DEF", {"3", "3", "0", "20000101", pics(0), pics(1), pics(2)})

        ' The first pick moves to the end of the list; the date line is kept.
        DayPicDisplay()
        Dim first As Integer = DayNumber
        Assert.Equal(pics(first - 1), DayFname)
        Assert.Equal(10 + first, Main.PictureBox1.Image.Width)
        Dim list() As String = File.ReadAllLines("DAYCAL.DEF")
        Assert.Equal({"3", "3", CStr(first), "20000101"}, list.Take(4).ToArray())
        ' The last entry takes the picked slot, e.g. picking 1 moves c.png to index 4 and a.png to
        ' index 6.
        Assert.Equal(pics(2), list(3 + first))
        Assert.Equal(DayFname, list(6))

        ' The same day again shows the same picture and leaves the list alone.
        list(3) = stamp
        File.WriteAllLines("DAYCAL.DEF", list)
        Dim picked As String = DayFname
        DayPicDisplay()
        Assert.Equal(picked, DayFname)
        Assert.Equal(list, File.ReadAllLines("DAYCAL.DEF"))

        ' The next day draws from the first nday - 1 entries and swaps the pick with entry nday.
        list(3) = "20000101"
        File.WriteAllLines("DAYCAL.DEF", list)
        DayPicDisplay()
        Assert.Equal(2, nday)
        Assert.Equal(list(3 + DayNumber), DayFname)
        Assert.Equal(Array.IndexOf(pics, DayFname) + 11, Main.PictureBox1.Image.Width)
        Dim after() As String = File.ReadAllLines("DAYCAL.DEF")
        Assert.Equal({"3", "2", CStr(DayNumber), stamp}, after.Take(4).ToArray())
        Assert.Equal(DayFname, after(5))
        Assert.Equal(list(5), after(3 + DayNumber))
        ' Entry 3, the previous day's pick, lies outside this draw and keeps its place.
        Assert.Equal(list(6), after(6))
    End Sub

    <Fact>
    Public Sub ConfirmSavesTheSettingsAndShowsTheNewChoice()
        Dim pic As String = Picture("season.png", 40)
        Main.Show()
        PicFlag = 2
        PicName(PicNumber()) = pic
        Main.CheckBox2.Checked = True
        MyProject.Forms.Form2.Show()
        FlagDay = -1

        MyProject.Forms.Form2.Button3.PerformClick()

        Assert.Equal(40, Main.PictureBox1.Image.Width)
        Dim saved() As String = File.ReadAllLines("GCALEN.DEF")
        ' One mode line, 21 paths and six flags make 28 lines; the chosen slot's path is at index
        ' PicNumber because index 0 holds the mode.
        Assert.Equal(28, saved.Length)
        Assert.Equal("2", saved(0))
        Assert.Equal(pic, saved(PicNumber()))
        Assert.Equal({"N", "Y", "N", "N", "N", "N"}, saved.Skip(22).ToArray())
    End Sub

End Class

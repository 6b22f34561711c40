''' <summary>
''' Checks that ticking CheckBox6 loads the list from SpecialFile and shows its slot-7 picture
''' (width 50), and unticking returns to the normal PicName entry (width 20).
''' </summary>
Public Class SpecialPictureTests
    Inherits TestFolder

    <Fact>
    Public Sub SpecialPictureCheckBoxSwitchesBetweenTheTwoLists()
        Dim normal As String = Picture("normal.png", 20)
        Dim special As String = Picture("special.png", 50)
        Npic = 21
        PicFlag = 1
        CalMonth = 7
        PicName(7) = normal
        ' The leading "0" is the line the loader skips; only slot 7 holds a path.
        Dim lines As New List(Of String) From {"0"}
        For k As Integer = 1 To 21
            lines.Add(If(k = 7, special, ""))
        Next
        SpecialFile = Path.Combine(Folder, "special.def")
        File.WriteAllLines(SpecialFile, lines)

        Main.CheckBox6.Checked = True
        Assert.Equal(1, flagSpecial)
        Assert.Equal(50, Main.PictureBox1.Image.Width)

        Main.CheckBox6.Checked = False
        Assert.Equal(0, flagSpecial)
        Assert.Equal(20, Main.PictureBox1.Image.Width)
    End Sub

End Class

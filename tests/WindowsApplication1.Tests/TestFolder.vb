Imports WindowsApplication1.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test runs in a new temporary current directory, as the program runs in its own folder.
Public MustInherit Class TestFolder
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly OldDir As String = CurDir()

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        ChDir(Folder)
    End Sub

    Protected ReadOnly Property Main As WindowsApplication1.Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    ' A picture file of the given size, so a test can tell pictures apart by their width.
    Protected Function Picture(name As String, width As Integer) As String
        Dim p As String = Path.Combine(Folder, name)
        Using b As New Bitmap(width, 10)
            b.Save(p)
        End Using
        Return p
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        MyProject.Forms.Form1 = Nothing
        ChDir(OldDir)
        Directory.Delete(Folder, True)
    End Sub

End Class

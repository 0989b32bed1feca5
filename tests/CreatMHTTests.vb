Imports ConsoleApplication1

''' <summary>
''' Each test gets a new instance and so a new random folder under the temp path, which Dispose
''' deletes with everything in it. Page and Output both live in that folder, so tests cannot see
''' each other's files.
''' </summary>
Public Class CreatMHTTests
    Implements IDisposable

    Private ReadOnly Dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)).FullName
    Private ReadOnly Page As New Uri(IO.Path.Combine(Dir, "page.html"))
    Private ReadOnly Output As String = IO.Path.Combine(Dir, "page.mht")

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Dir, True)
    End Sub

    <Fact>
    Public Sub PageAndWhatItEmbedsBecomeOneMessage()
        ' These arbitrary bytes are written as i.png and must reappear base64-encoded in the
        ' output.
        Dim image As Byte() = {137, 80, 78, 71, 1, 2, 3}
        ' The page holds a stylesheet link, a rel=icon link, an image that exists and an image
        ' that does not, so each inclusion and exclusion rule is exercised once.
        IO.File.WriteAllText(Page.LocalPath, "<html><head><link rel=""stylesheet"" href=""s.css""><link rel=icon href=f.ico>" &
                             "</head><body><img src='i.png'><img src=""gone.png""></body></html>")
        IO.File.WriteAllText(IO.Path.Combine(Dir, "s.css"), "body{}")
        IO.File.WriteAllBytes(IO.Path.Combine(Dir, "i.png"), image)
        ' f.ico does exist, so its absence below comes from the rel filter and not from a failed
        ' fetch.
        IO.File.WriteAllText(IO.Path.Combine(Dir, "f.ico"), "")

        Assert.True(Module1.MHT.CreateMHT(Page.AbsoluteUri, Output))

        Dim mht As String = IO.File.ReadAllText(Output)
        Assert.StartsWith("MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/related;", mht)
        Dim locations = Text.RegularExpressions.Regex.Matches(mht, "Content-Location: (.*)\r\n").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value)
        ' Parts are expected in document order: the page first, then s.css and i.png. The icon and
        ' the missing gone.png produce no part.
        Assert.Equal({Page.AbsoluteUri, New Uri(Page, "s.css").AbsoluteUri, New Uri(Page, "i.png").AbsoluteUri}, locations)
        Assert.Contains("Content-Type: text/css" & vbCrLf & "Content-Transfer-Encoding: base64", mht)
        ' Seven bytes encode to 12 characters, well under a base64 line, so no inserted line break
        ' can split the searched text.
        Assert.Contains(Convert.ToBase64String(image), mht)
    End Sub

    <Fact>
    Public Sub PageThatCannotBeFetchedWritesNoFile()
        ' No page.html was written, so fetching the page fails; CreateMHT must return False and
        ' leave no output file.
        Assert.False(Module1.MHT.CreateMHT(Page.AbsoluteUri, Output))
        Assert.False(IO.File.Exists(Output))
    End Sub
End Class

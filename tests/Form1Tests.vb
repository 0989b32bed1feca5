Imports MHTLibraly

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test shows Form1 as the program does, in a new empty current folder, so Lib is made
''' there.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly OldDir As String = IO.Directory.GetCurrentDirectory
    Private ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
    Private ReadOnly Form As Form1

    Public Sub New()
        IO.Directory.CreateDirectory(Dir)
        IO.Directory.SetCurrentDirectory(Dir)
        Form = New Form1
    End Sub

    Private Sub Show()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        IO.Directory.SetCurrentDirectory(OldDir)
        IO.Directory.Delete(Dir, True)
    End Sub

    <Fact>
    Public Sub StartMakesWorksAndListsItsPages()
        IO.Directory.CreateDirectory(IO.Path.Combine(Dir, "Lib", "Works"))
        IO.File.WriteAllText(IO.Path.Combine(Dir, "Lib", "Works", "b.mht"), "")
        Show()
        Assert.True(IO.Directory.Exists(IO.Path.Combine(Dir, "Lib", "Works")))
        Assert.Equal({"Works"}, Form.ComboBox1.Items.Cast(Of String))
        Assert.Equal("Works", Form.ComboBox1.Text)
        Assert.Equal({"b"}, Form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ChoosingAnotherFolderListsItsPages()
        IO.Directory.CreateDirectory(IO.Path.Combine(Dir, "Lib", "News"))
        IO.File.WriteAllText(IO.Path.Combine(Dir, "Lib", "News", "n.mht"), "")
        Show()
        Form.ComboBox1.SelectedItem = "News"
        Assert.Equal({"n"}, Form.ListBox1.Items.Cast(Of String))
        Form.ComboBox1.SelectedItem = "Works"
        Assert.Empty(Form.ListBox1.Items)
    End Sub

    Private Sub Raise(ByVal control As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
        Application.DoEvents()
    End Sub

    Private Sub Browse(ByVal address As String)
        Form.TextBox1.Text = address
        Raise(Form.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub EnterBrowsesToTheTypedAddress()
        Show()
        Browse("mhtlib.example/a")
        Assert.Equal("http://mhtlib.example/a", Form.TextBox1.Text)
        Assert.Equal(New Uri("http://mhtlib.example/a"), Form.WebBrowser1.Url)
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheSavedPage()
        Dim page As String = IO.Path.Combine(Dir, "Lib", "Works", "b.mht")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(page))
        IO.File.WriteAllText(page, "")
        Show()
        Form.ListBox1.SelectedItem = "b"
        Raise(Form.ListBox1, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(page, New Uri(Form.TextBox1.Text).LocalPath)
        Assert.Equal(page, Form.WebBrowser1.Url.LocalPath)
    End Sub

    <Fact>
    Public Sub HomeGoesToTheHomeUriSetting()
        Show()
        Browse("http://mhtlib.example/a")
        Form.ToolStripButton4.PerformClick()
        Application.DoEvents()
        Assert.Equal(Global.MHTLibraly.My.MySettings.Default.HomeUri, Form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub BackGoesToThePageBefore()
        Show()
        Browse("http://mhtlib.example/a")
        Browse("http://mhtlib.example/b")
        Form.ToolStripButton6.PerformClick()
        Application.DoEvents()
        Assert.Equal("http://mhtlib.example/a", Form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub VersionInfoOpensAboutBox()
        Show()
        Form.バージョン情報ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1).Single
        Assert.True(about.Visible)
        Assert.Contains("MHTLibraly", about.Label1.Text)
        Assert.Contains(GetType(Form1).Assembly.GetName.Version.ToString, about.Label1.Text)
    End Sub

    <Fact>
    Public Sub ExitEndsTheForm()
        Show()
        Form.終了ToolStripMenuItem.PerformClick()
        Assert.True(Form.IsDisposed)
    End Sub
End Class

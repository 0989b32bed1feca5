Imports MHTLibraly

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test shows Form1 as the program does, in a new empty current folder, so Lib is made
''' there.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' This is captured before the constructor switches folders, so Dispose can restore it; Dir is
    ''' then no longer current when it is deleted.
    ''' </summary>
    Private ReadOnly OldDir As String = IO.Directory.GetCurrentDirectory
    Private ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
    Private ReadOnly Form As Form1
    ''' <summary>
    ''' Replaced by each Answer call and disposed at the end, so a pending answer cannot fire into a
    ''' later test.
    ''' </summary>
    Private Answering As New Timer

    Public Sub New()
        IO.Directory.CreateDirectory(Dir)
        ' The folder must be current before Form1 is built, because Lib is made relative to it.
        IO.Directory.SetCurrentDirectory(Dir)
        Form = New Form1
    End Sub

    ''' <summary>Makes an empty saved page in Lib\folder and returns its path.</summary>
    Private Function SavedPage(ByVal folder As String, ByVal file As String) As String
        Dim page As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(Dir, "Lib", folder)).FullName, file)
        IO.File.WriteAllText(page, "")
        Return page
    End Function

    Private Sub Show()
        ' DoEvents runs Load and any queued messages before the test asserts.
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answering.Dispose()
        ' ToArray takes a snapshot, because disposing forms changes OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        IO.Directory.SetCurrentDirectory(OldDir)
        IO.Directory.Delete(Dir, True)
    End Sub

    <Fact>
    Public Sub StartMakesWorksAndListsItsPages()
        SavedPage("Works", "b.mht")
        Show()
        Assert.True(IO.Directory.Exists(IO.Path.Combine(Dir, "Lib", "Works")))
        ' Works is expected even with no other folders, and pages are listed without their .mht
        ' extension.
        Assert.Equal({"Works"}, Form.ComboBox1.Items.Cast(Of String))
        Assert.Equal("Works", Form.ComboBox1.Text)
        Assert.Equal({"b"}, Form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ChoosingAnotherFolderListsItsPages()
        SavedPage("News", "n.mht")
        Show()
        Form.ComboBox1.SelectedItem = "News"
        Assert.Equal({"n"}, Form.ListBox1.Items.Cast(Of String))
        ' Works was never given a page here, so the list is empty after switching to it.
        Form.ComboBox1.SelectedItem = "Works"
        Assert.Empty(Form.ListBox1.Items)
    End Sub

    Private Sub Raise(ByVal control As Control, ByVal name As String, ByVal e As EventArgs)
        ' OnKeyDown and OnDoubleClick are protected. They are looked up on Control and invoked by
        ' reflection, which still runs any override, then messages are pumped.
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
        Dim page As String = SavedPage("Works", "b.mht")
        Show()
        Form.ListBox1.SelectedItem = "b"
        Raise(Form.ListBox1, "OnDoubleClick", EventArgs.Empty)
        ' The box shows a file URI, so both sides are compared by local path.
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
        ' Going back after two browses should return to the first address.
        Form.ToolStripButton6.PerformClick()
        Application.DoEvents()
        Assert.Equal("http://mhtlib.example/a", Form.TextBox1.Text)
    End Sub

    ''' <summary>
    ''' Answers the next dialog that Form1 opens, as a user would: act fills it in, then the button
    ''' named by its text is clicked. Returns the dialog, once answered.
    ''' </summary>
    Private Function Answer(ByVal button As String, Optional ByVal act As Action(Of Form) = Nothing) As Func(Of Form)
        Dim answered As Form = Nothing
        ' Only one answer is pending at a time: the previous timer is dropped.
        Answering.Dispose()
        Answering = New Timer With {.Interval = 50}
        ' A timer is used because PerformClick on the opener blocks while the modal dialog runs;
        ' that dialog's message loop still delivers the ticks.
        AddHandler Answering.Tick,
            Sub()
                ' Modal and Visible picks out the dialog and not Form1, which is shown modelessly.
                ' Until the dialog appears, the tick does nothing.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Exit Sub
                ' The timer is disposed first, so the dialog is answered exactly once.
                Answering.Dispose()
                If act IsNot Nothing Then act(dialog)
                ' The search goes through nested containers. First throws if no button has that
                ' text.
                Controls(dialog).OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                answered = dialog
            End Sub
        Answering.Start()
        ' The returned function yields Nothing until the dialog has been answered, so callers read
        ' it only after their click returns.
        Return Function() answered
    End Function

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        ' The search is depth-first, yielding each control's descendants before the control
        ' itself.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) Controls(c).Concat({c}))
    End Function

    Private Shared Sub Type(ByVal dialog As Form, ByVal text As String)
        ' Single requires the dialog to hold exactly one TextBox.
        Controls(dialog).OfType(Of TextBox).Single.Text = text
    End Sub

    <Fact>
    Public Sub SaveWithAnEmptyAddressShowsMessageAndWritesNothing()
        Show()
        Form.TextBox1.Text = ""
        Dim message = Answer("OK")
        Form.ToolStripButton1.PerformClick()
        ' The message dialog is expected to keep its text in a non-public field named msgbox_text.
        Assert.Equal("URLが空です", message().GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(message()))
        ' Nothing may be written anywhere under Lib.
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(Dir, "Lib"), "*", IO.SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub SavedPageIsWrittenAndListedByItself()
        ' The save is expected to find these two files in the current folder, so they are copied
        ' from the test output folder.
        For Each name In {"CreatMHT.exe", "CDO.dll"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), IO.Path.Combine(Dir, name))
        Next
        Dim page As String = IO.Path.Combine(Dir, "page.html")
        IO.File.WriteAllText(page, "<html><body>saved</body></html>")
        Show()
        Browse(New Uri(page).AbsoluteUri)
        Answer("OK", Sub(d) Type(d, "t"))
        Form.MHT保存ToolStripMenuItem.PerformClick()
        Dim waited = Stopwatch.StartNew
        ' The save completes later, so messages are pumped for up to 30 seconds until the typed
        ' title "t" is listed.
        Do Until Form.ListBox1.Items.Contains("t") OrElse waited.Elapsed.TotalSeconds > 30
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal({"t"}, Form.ListBox1.Items.Cast(Of String))
        ' The file is named after the typed title, in the chosen Works folder.
        Assert.Contains("Content-Location: " & New Uri(page).AbsoluteUri, IO.File.ReadAllText(IO.Path.Combine(Dir, "Lib", "Works", "t.mht")))
    End Sub

    <Fact>
    Public Sub DeleteAsksAndOkDeletesWhileCancelKeeps()
        Dim page As String = SavedPage("Works", "b.mht")
        Show()
        Form.ListBox1.SelectedItem = "b"
        ' Cancel on the toolbar button must keep both the file and the list entry. OK through the
        ' menu item must remove both.
        Answer("Cancel")
        Form.ToolStripButton2.PerformClick()
        Assert.True(IO.File.Exists(page))
        Assert.Equal({"b"}, Form.ListBox1.Items.Cast(Of String))
        Answer("OK")
        Form.ライブラリ削除ToolStripMenuItem.PerformClick()
        Assert.False(IO.File.Exists(page))
        Assert.Empty(Form.ListBox1.Items)
    End Sub

    <Fact>
    Public Sub NewFolderIsMadeAndListed()
        Show()
        Answer("OK", Sub(d) Type(d, "News"))
        Form.ToolStripButton3.PerformClick()
        Assert.True(IO.Directory.Exists(IO.Path.Combine(Dir, "Lib", "News")))
        ' They are sorted because the combo box order is not part of what is checked.
        Assert.Equal({"News", "Works"}, Form.ComboBox1.Items.Cast(Of String).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub FolderDeleteRemovesTheChosenFolder()
        Dim old As String = IO.Directory.CreateDirectory(IO.Path.Combine(Dir, "Lib", "Old")).FullName
        Show()
        ' The dialog itself is left alone. The act sets the path that Form1's folder browser will
        ' report, then OK is clicked on the open modal form.
        Answer("OK", Sub(d) Form.FolderBrowserDialog1.SelectedPath = old)
        Form.フォルダ削除ToolStripMenuItem.PerformClick()
        Assert.False(IO.Directory.Exists(old))
        Assert.Equal({"Works"}, Form.ComboBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub PageTitledWithMhtListsWholeAndOpensItsFile()
        Dim page As String = SavedPage("Works", "a.mht.mht")
        Show()
        ' Only the last .mht is dropped from the name, yet double-clicking still opens the full
        ' file name.
        Assert.Equal({"a.mht"}, Form.ListBox1.Items.Cast(Of String))
        Form.ListBox1.SelectedItem = "a.mht"
        Raise(Form.ListBox1, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(page, Form.WebBrowser1.Url.LocalPath)
    End Sub

    <Fact>
    Public Sub VersionInfoOpensAboutBox()
        Show()
        Form.バージョン情報ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1).Single
        Assert.True(about.Visible)
        ' The label must hold the product name and the assembly's version.
        Assert.Contains("MHTLibraly", about.Label1.Text)
        Assert.Contains(GetType(Form1).Assembly.GetName.Version.ToString, about.Label1.Text)
    End Sub

    <Fact>
    Public Sub ExitEndsTheForm()
        Show()
        Form.終了ToolStripMenuItem.PerformClick()
        ' Exit closes the modelessly shown form, which disposes it.
        Assert.True(Form.IsDisposed)
    End Sub
End Class

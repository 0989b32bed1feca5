''' <summary>
''' Keeps a library of saved web pages as .mht files under a "Lib" folder, one subfolder per
''' category, and shows pages in an embedded WebBrowser. The combo box lists the category subfolders
''' of CurDir, and the list box lists the .mht names in the selected one. Open and delete rebuild a
''' full path from CurDir, the combo text and the list text. Saving hands the current page URL and a
''' target path to an external CreatMHT.exe, and its Exited event refreshes the lists. Form1_Load
''' must run first, because it appends "\Lib" to CurDir, which every other path builds on.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Holds the working directory at construction and becomes the library root only once
    ''' Form1_Load appends "\Lib".
    ''' </summary>
    Dim CurDir As String = System.IO.Directory.GetCurrentDirectory
    ''' <summary>
    ''' Parsed once when the form is constructed, so a changed setting takes effect only on the next
    ''' start.
    ''' </summary>
    Dim HomeUri As New Uri(My.Settings.HomeUri)
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not System.IO.Directory.Exists("Lib") Then
            System.IO.Directory.CreateDirectory("Lib")
        End If
        CurDir &= "\Lib"
        ' Creates "Works" if it is missing and does nothing if it exists, so the combo always has
        ' at least one entry and SelectedIndex = 0 below has an item to select.
        System.IO.Directory.CreateDirectory(CurDir & "\Works") 'ﾜｰｸディレクトリ作成
        Call LoadCombo()
        ' Changing the index from -1 raises SelectedIndexChanged, which already fills the list
        ' once before the explicit call below.
        ComboBox1.SelectedIndex = 0
        Call LoadListBox()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Call LoadListBox()
    End Sub

    Sub LoadCombo()
        Dim cmb_items As String '検索した値を格納するString
        ComboBox1.Items.Clear()
        For Each cmb_items In System.IO.Directory.GetDirectories(CurDir)
            ' Keeps the text after the last directory separator, e.g. "C:\app\Lib\Works" gives "Works".
            cmb_items = Mid(cmb_items, InStrRev(cmb_items, System.IO.Path.DirectorySeparatorChar) + 1)
            ComboBox1.Items.Add(cmb_items)
        Next
    End Sub

    Sub LoadListBox()
        Dim [lib] As String
        ListBox1.Items.Clear()
        ' With an empty combo text the path becomes CurDir & "\", so the files directly in Lib are
        ' listed.
        For Each [lib] In System.IO.Directory.GetFiles(CurDir & "\" & ComboBox1.Text)
            [lib] = Mid([lib], InStrRev([lib], System.IO.Path.DirectorySeparatorChar) + 1)
            ' Removes only the trailing ".mht", so "a.mht.mht" lists as "a.mht". DelLib and LoadMHT
            ' add ".mht" back to rebuild the path, so open and delete only work when this round-trips.
            If [lib].EndsWith(".mht") Then [lib] = [lib].Remove([lib].Length - 4)
            ListBox1.Items.Add([lib])
        Next
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Call SaveMHT()
    End Sub

    Private Sub MHT保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MHT保存ToolStripMenuItem.Click
        Call SaveMHT()
    End Sub

    Sub SaveMHT()
        If TextBox1.Text = "" Then
            MessageBox.Show("URLが空です")
            Exit Sub
        End If
        Dim tmptitle As String = InputBox("タイトルを入れてください")
        tmptitle = tmptitle.Replace("""", "")
        Dim ps As New ProcessStartInfo("CreatMHT.exe")
        ps.Arguments = """" & WebBrowser1.Url.ToString & """" & " " & """" & CurDir & "\" & ComboBox1.Text & "\" & tmptitle & ".mht" & """"
        ' Start returns at once without waiting; Process1_Exited refills the lists once
        ' CreatMHT.exe has written the .mht file.
        Process1.StartInfo = ps
        Process1.EnableRaisingEvents = True
        Process1.Start()
    End Sub

    Private Sub Process1_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles Process1.Exited

        ' Rebuilds both lists so the new file shows up under the current category.
        Call LoadCombo()
        Call LoadListBox()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Passes the raw text; the Navigated handler later replaces it with the URL the browser
        ' actually reached.
        If e.KeyCode = Keys.Enter Then WebBrowser1.Navigate(TextBox1.Text)

    End Sub


    Private Sub フォルダ新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ新規作成ToolStripMenuItem.Click
        Call NewDIR()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Call NewDIR()
    End Sub
    Sub NewDIR()
        Dim FolderName As String = InputBox("フォルダ名を入れて下さい")
        ' An empty name resolves to CurDir itself, which already exists, so no new category
        ' appears.
        System.IO.Directory.CreateDirectory(CurDir & "\" & FolderName)
        Call LoadCombo()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Call DelLib()
    End Sub

    Private Sub ライブラリ削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライブラリ削除ToolStripMenuItem.Click
        Call DelLib()
    End Sub
    Sub DelLib()
        ' The path is built before confirming; with nothing selected, ListBox1.Text is empty and
        ' the name is just ".mht", and File.Delete does not throw for a missing file.
        Dim filepath As String = CurDir & "\" & ComboBox1.Text & "\" & ListBox1.Text & ".mht"
        If MessageBox.Show("削除しますか？", "削除", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        System.IO.File.Delete(filepath)
        Call LoadListBox()

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Call LoadMHT()
    End Sub

    Sub LoadMHT()
        Dim url As String = CurDir & "\" & ComboBox1.Text & "\" & ListBox1.Text & ".mht"
        ' Shows the local path until Navigated overwrites it with the resulting file: URI.
        TextBox1.Text = url


        WebBrowser1.Url = New Uri(url)
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Dispose()
    End Sub


    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        WebBrowser1.Url = HomeUri
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Fires after every completed navigation, including GoBack, home and opened library files,
        ' which keeps the address box in step.
        TextBox1.Text = WebBrowser1.Url.ToString
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        WebBrowser1.GoBack()

    End Sub

    Private Sub フォルダ削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ削除ToolStripMenuItem.Click
        FolderBrowserDialog1.SelectedPath = CurDir
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' Without the recursive flag only an empty folder is removed, and an IOException is thrown
        ' otherwise; the dialog also allows folders outside Lib.
        System.IO.Directory.Delete(FolderBrowserDialog1.SelectedPath)
        Call LoadCombo()

    End Sub
End Class

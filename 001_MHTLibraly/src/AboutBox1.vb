''' <summary>
''' A fixed-size about dialog. The constructor lays out one label and an OK button and makes OK the
''' accept button, so Enter also presses it. On Load the label is filled with the product name and
''' version from My.Application.Info. Clicking OK closes the dialog.
''' </summary>
Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents OKButton As New Button

    Public Sub New()
        Label1.SetBounds(12, 12, 260, 40)
        OKButton.SetBounds(197, 60, 75, 23)
        OKButton.Text = "OK"
        Me.ClientSize = New System.Drawing.Size(284, 95)
        Me.Controls.AddRange(New Control() {Label1, OKButton})
        Me.AcceptButton = OKButton
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Text = "バージョン情報"
    End Sub

    Private Sub AboutBox1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.ProductName & vbCrLf & "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class

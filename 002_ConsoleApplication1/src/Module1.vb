' Saves a web page as a single MHTML file: Main hands the URL and output path from the command
' line to CreateMHT, which builds the page with CDO and writes it through an ADODB stream.
Imports CDO
Imports ADODB

Module Module1

    <STAThread()> _
    Sub Main(ByVal cmd() As String)
        MHT.CreateMHT(cmd(0), cmd(1))
    End Sub

    Public Class MHT

        Public Shared Function CreateMHT(ByVal url As String, ByVal file As String) As Boolean
            Dim con As New MessageClass
            Try
                con.CreateMHTMLBody(url, CdoMHTMLFlags.cdoSuppressNone)
            Catch
                Console.WriteLine("ページ取得失敗")
                ' If fetching or building the page fails for any reason, a message is printed and
                ' no file is written.
                Return False
            End Try
            Dim sm As Stream = con.GetStream
            ' Any existing file at this path is replaced.
            sm.SaveToFile(file, SaveOptionsEnum.adSaveCreateOverWrite)
            sm.Close()

            Return True
        End Function
       
    End Class

End Module

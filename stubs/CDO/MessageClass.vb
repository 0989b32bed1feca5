' Stands in for the CDO COM library (Microsoft CDO for Windows), which can't be had on this
' machine: only the members that CreatMHT.exe calls, written for it.
Imports System.Net
Imports System.Text.RegularExpressions

Namespace CDO

    Public Enum CdoMHTMLFlags
        cdoSuppressNone = 0
    End Enum

    ''' <summary>Builds one MIME multipart/related (MHTML) message from a page and what it embeds.</summary>
    Public Class MessageClass

        Private Message As String

        ''' <summary>
        ''' Fetches the page at url and each image, script and stylesheet it embeds. A page that
        ''' can't be fetched throws; a resource that can't be fetched is left out.
        ''' </summary>
        Public Sub CreateMHTMLBody(ByVal url As String, ByVal flags As CdoMHTMLFlags)
            Dim page As New Uri(url)
            Dim boundary As String = "----=_NextPart_" & Guid.NewGuid.ToString("N")
            Dim text As New System.Text.StringBuilder
            text.Append("MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/related; type=""text/html""; boundary=""" & boundary & """" & vbCrLf & vbCrLf)
            Dim html As String = System.Text.Encoding.UTF8.GetString(AppendPart(text, boundary, page))
            Dim done As New HashSet(Of Uri)
            For Each tag As Match In Regex.Matches(html, "<(img|script|link)\b[^>]*>", RegexOptions.IgnoreCase)
                Dim isLink As Boolean = tag.Groups(1).Value.ToLower = "link"
                If isLink AndAlso Not Regex.IsMatch(tag.Value, "\brel\s*=\s*[""']?stylesheet", RegexOptions.IgnoreCase) Then Continue For
                Dim attr As Match = Regex.Match(tag.Value, "\b" & If(isLink, "href", "src") & "\s*=\s*(""([^""]*)""|'([^']*)'|([^\s>]+))", RegexOptions.IgnoreCase)
                If Not attr.Success Then Continue For
                Dim address As New Uri(page, WebUtility.HtmlDecode(attr.Groups(2).Value & attr.Groups(3).Value & attr.Groups(4).Value))
                If Not done.Add(address) Then Continue For
                Try
                    AppendPart(text, boundary, address)
                Catch
                    ' A resource that can't be fetched is left out.
                End Try
            Next
            text.Append("--" & boundary & "--" & vbCrLf)
            Message = text.ToString
        End Sub

        ''' <summary>Fetches address and appends it as a base64 part and returns what was fetched.</summary>
        Private Function AppendPart(ByVal text As System.Text.StringBuilder, ByVal boundary As String, ByVal address As Uri) As Byte()
            Dim type As String
            Dim body As Byte()
            Using res As WebResponse = WebRequest.Create(address).GetResponse, data As New IO.MemoryStream
                res.GetResponseStream.CopyTo(data)
                body = data.ToArray
                type = res.ContentType
            End Using
            If String.IsNullOrEmpty(type) OrElse type = "application/octet-stream" Then type = System.Web.MimeMapping.GetMimeMapping(address.AbsolutePath)
            text.Append("--" & boundary & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Transfer-Encoding: base64" & vbCrLf & "Content-Location: " & address.AbsoluteUri & vbCrLf & vbCrLf)
            text.Append(Convert.ToBase64String(body, Base64FormattingOptions.InsertLineBreaks) & vbCrLf & vbCrLf)
            Return body
        End Function

        ''' <summary>The whole message built by CreateMHTMLBody.</summary>
        Public Function GetStream() As ADODB.Stream
            Return New ADODB.Stream(Message)
        End Function
    End Class

End Namespace

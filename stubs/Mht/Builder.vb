' Stand-in for the Mht page-saving library, which no package registry serves. It is written here
' from its callers in FormMain.Browser.vb: SavePage writes a downloaded web page as an HTML file, and
' SavePageArchive writes the page with the images, style sheets and scripts it uses as one MHTML
' file (MIME multipart/related). A failed download raises the WebClient's exception.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.Mht

    Public Class Builder

        ''' <summary>
        ''' Where the files of an archive are kept while it is built.
        ''' </summary>
        Public Enum FileStorage
            Memory
        End Enum

        Public Property StripScripts As Boolean
        Public Property StripIframes As Boolean
        ''' <summary>
        ''' Also archives what the page's style sheets reference.
        ''' </summary>
        Public Property AllowRecursiveFileRetrieval As Boolean
        ''' <summary>
        ''' The page's encoding; Nothing takes the one the server or the page declares.
        ''' </summary>
        Public Property TextEncoding As Encoding
        Public Property AuthenticationRequired As Boolean
        Public Property ProxyAuthenticationRequired As Boolean

        Public Sub SavePage(ByVal strFile As String, ByVal strUrl As String)
            Dim encPage As Encoding = Nothing
            Dim strHtml As String = fncGetPage(strUrl, encPage)
            File.WriteAllText(strFile, strHtml, encPage)
        End Sub

        Public Sub SavePageArchive(ByVal strFile As String, ByVal storage As FileStorage, ByVal strUrl As String)
            Dim encPage As Encoding = Nothing
            Dim strHtml As String = fncGetPage(strUrl, encPage)
            Dim strBoundary As String = "----=_NextPart_" & Guid.NewGuid().ToString("N")
            Dim sb As New StringBuilder
            sb.Append("MIME-Version: 1.0" & vbCrLf)
            sb.Append("Content-Type: multipart/related; type=""text/html""; boundary=""" & strBoundary & """" & vbCrLf & vbCrLf)
            subAppendPart(sb, strBoundary, "text/html; charset=""" & encPage.WebName & """", strUrl, encPage.GetBytes(strHtml))
            Dim lstDone As New List(Of String) From {strUrl}
            subAppendFiles(sb, strBoundary, New Uri(strUrl), strHtml, "<(?:img|script|link|input)\b[^>]*?\b(?:src|href)\s*=\s*[""']?([^""'\s>]+)", lstDone)
            sb.Append("--" & strBoundary & "--" & vbCrLf)
            File.WriteAllText(strFile, sb.ToString, Encoding.ASCII)
        End Sub

        Private Function fncNewClient() As WebClient
            Dim wc As New WebClient
            wc.UseDefaultCredentials = AuthenticationRequired
            If ProxyAuthenticationRequired AndAlso wc.Proxy IsNot Nothing Then wc.Proxy.Credentials = CredentialCache.DefaultCredentials
            Return wc
        End Function

        Private Function fncGetPage(ByVal strUrl As String, ByRef encPage As Encoding) As String
            Dim bytPage As Byte()
            Dim strType As String
            Using wc As WebClient = fncNewClient()
                bytPage = wc.DownloadData(strUrl)
                strType = wc.ResponseHeaders("Content-Type")
            End Using
            encPage = TextEncoding
            If encPage Is Nothing Then
                ' The server's charset comes first, then the one a meta tag declares.
                Dim m As Match = Regex.Match(strType & " " & Encoding.ASCII.GetString(bytPage), "charset\s*=\s*[""']?([\w-]+)", RegexOptions.IgnoreCase)
                encPage = Encoding.UTF8
                If m.Success Then
                    Try
                        encPage = Encoding.GetEncoding(m.Groups(1).Value)
                    Catch ex As ArgumentException
                    End Try
                End If
            End If
            Dim strHtml As String = encPage.GetString(bytPage)
            If StripScripts Then strHtml = Regex.Replace(strHtml, "<script\b.*?</script\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If StripIframes Then strHtml = Regex.Replace(strHtml, "<iframe\b.*?</iframe\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return strHtml
        End Function

        ''' <summary>
        ''' Adds a part for every http file that strText references through strPattern, once each.
        ''' A file that cannot be fetched is left out of the archive.
        ''' </summary>
        Private Sub subAppendFiles(ByVal sb As StringBuilder, ByVal strBoundary As String, ByVal uriBase As Uri, ByVal strText As String, ByVal strPattern As String, ByVal lstDone As List(Of String))
            For Each m As Match In Regex.Matches(strText, strPattern, RegexOptions.IgnoreCase)
                Dim uriFile As Uri = Nothing
                If Not Uri.TryCreate(uriBase, System.Web.HttpUtility.HtmlDecode(m.Groups(1).Value), uriFile) OrElse Not uriFile.Scheme.StartsWith("http") Then Continue For
                Dim strUrl As String = uriFile.GetLeftPart(UriPartial.Query)
                If lstDone.Contains(strUrl) Then Continue For
                lstDone.Add(strUrl)
                Dim bytFile As Byte()
                Dim strType As String
                Try
                    Using wc As WebClient = fncNewClient()
                        bytFile = wc.DownloadData(strUrl)
                        strType = If(wc.ResponseHeaders("Content-Type"), "application/octet-stream")
                    End Using
                Catch ex As WebException
                    Continue For
                End Try
                subAppendPart(sb, strBoundary, strType, strUrl, bytFile)
                If AllowRecursiveFileRetrieval AndAlso strType.StartsWith("text/css") Then
                    subAppendFiles(sb, strBoundary, uriFile, Encoding.UTF8.GetString(bytFile), "(?:url\(\s*|@import\s+)[""']?([^""'\)\s;]+)", lstDone)
                End If
            Next
        End Sub

        Private Sub subAppendPart(ByVal sb As StringBuilder, ByVal strBoundary As String, ByVal strType As String, ByVal strUrl As String, ByVal bytData As Byte())
            Dim blnText As Boolean = strType.StartsWith("text/") OrElse strType.Contains("javascript")
            sb.Append("--" & strBoundary & vbCrLf)
            sb.Append("Content-Type: " & strType & vbCrLf)
            sb.Append("Content-Transfer-Encoding: " & If(blnText, "quoted-printable", "base64") & vbCrLf)
            sb.Append("Content-Location: " & strUrl & vbCrLf & vbCrLf)
            If blnText Then
                sb.Append(fncQuotedPrintable(bytData))
            Else
                sb.Append(Convert.ToBase64String(bytData, Base64FormattingOptions.InsertLineBreaks))
            End If
            sb.Append(vbCrLf & vbCrLf)
        End Sub

        ''' <summary>
        ''' Quoted-printable text: line breaks become CRLF, bytes outside printable ASCII and "="
        ''' become =XX, and lines are cut at 76 characters with a soft break.
        ''' </summary>
        Private Function fncQuotedPrintable(ByVal bytData As Byte()) As String
            Dim sb As New StringBuilder
            Dim intLine As Integer = 0
            For Each b As Byte In bytData
                If b = 13 Then Continue For
                If b = 10 Then
                    sb.Append(vbCrLf)
                    intLine = 0
                    Continue For
                End If
                Dim strChar As String = If((b >= 32 AndAlso b <= 126 AndAlso b <> 61), ChrW(b).ToString, "=" & b.ToString("X2"))
                If intLine + strChar.Length > 75 Then
                    sb.Append("=" & vbCrLf)
                    intLine = 0
                End If
                sb.Append(strChar)
                intLine += strChar.Length
            Next
            Return sb.ToString
        End Function

    End Class

End Namespace

' Holds the shared state and helpers of a feed reader: global settings, per-site SQLite databases,
' feed parsing, ini handling and small conversions. Each site has its own database file with a
' single tSite row (SiteNo 1) and a tItem table. subCreateSiteDB builds one from the subDBSql
' template, subSetSiteInfo fills the tSite row from feed text, and subSetRSSFeed cuts that text
' into items with the fncBreakdown functions and inserts those whose URL is not yet stored. Apart
' from subCreateSysDB, the database routines open a new connection per call from strDirDB and
' strDBName instead of sharing one. Settings pass from VarDefault to VarIniFile to ReflectIni into
' FormMain, SaveConfig writes them back, and most failures are caught and shown with
' subErrorMessage.
Imports System.Xml.XPath
Imports System.ServiceModel.Syndication
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Xml
Imports System.Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Data.SQLite
Imports System.Web
Imports System.Threading

Module ModuleMain

    '定数
    Public strAppName As String
    Public strEmail As String
    Public strAppDesc As String
    Public strAppKey As String
    Public strCountry As String
    Public strLanguage As String
    ''' <summary>
    ''' When set to 1, MyXmlDocument writes load failures to the console with a timestamp and the
    ''' feed URL; any other value keeps those failures silent.
    ''' </summary>
    Public intConsoleFlag As Integer
    Public intNotifyClickFlag As Integer
    Public intActiveFlag As Integer
    Public intZoom As Integer
    Public intScale As Double
    ''' <summary>
    ''' Number of rows subCreateSysDB puts into tTabBrowser, with WebNo running from 0 to
    ''' intMaxTab-1; with 0 or less the table is created empty.
    ''' </summary>
    Public intMaxTab As Integer
    ''' <summary>
    ''' strDirBase holds the scratch site.db that subCreateSiteDB and fncOldGetSiteInfo build.
    ''' strDirData is the data root: files directly in it are sites outside any folder, and each
    ''' subdirectory is a folder, as subFlushKidoku and fncDataSet read it.
    ''' </summary>
    Public strDirBase As String
    Public strDirData As String
    Public strDirHtml As String
    Public strDirMht As String
    Public intGridClickFlag As Integer
    ''' <summary>
    ''' XmlDocument that loads on a worker thread. LoadAsync stores the URL in a field and starts
    ''' LoadAsyncThread, which calls Load and then raises Loaded. Loaded runs its handlers on that
    ''' worker thread, not on the caller's thread, so a handler that touches form controls has to
    ''' marshal back to the UI thread.
    ''' </summary>
    Public Class MyXmlDocument : Inherits XmlDocument
        Private myThread As Thread
        Private url As String
        Public Event Loaded()

        Public Sub LoadAsync(ByVal filename As String)
            ' Clearing the field only releases the reference to any earlier thread; it neither
            ' stops that thread nor waits for it, and both threads read the same url field.
            If Not IsNothing(myThread) Then myThread = Nothing
            url = filename
            myThread = New Thread(AddressOf Me.LoadAsyncThread)
            myThread.Name = "MyXmlDocumentThread"
            myThread.Start()
        End Sub

        Private Sub LoadAsyncThread()
            ' The timestamp is taken when the thread starts, so the console line shows when the
            ' load began, not when it failed.
            Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
            Try
                Me.Load(url)
            Catch ex As Exception
                If intConsoleFlag = 1 Then
                    Console.WriteLine(strDate & "  すべて更新  XMLロード  Error_LoadAsyncThread  フィードURL:" & url & " / エラーメッセージ:" & ex.Message)
                End If
            End Try
            ' Raised after both success and failure, so Loaded alone does not tell a handler that
            ' the document holds content.
            RaiseEvent Loaded()
            myThread = Nothing
        End Sub
    End Class
    ''' <summary>
    ''' Base64 round trip over a named text encoding. The constructor resolves encStr once through
    ''' Encoding.GetEncoding, which throws for an unknown name, and Encode and Decode use that
    ''' encoding for the step between string and bytes.
    ''' </summary>
    Public Class MyBase64str
        Private enc As Encoding

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="encStr">変換元の文字列の文字コード</param>
        Public Sub New(ByVal encStr As String)
            enc = Encoding.GetEncoding(encStr)
        End Sub

        ''' <summary>
        ''' Base64エンコードする
        ''' </summary>
        ''' <param name="str">変換する文字列</param>
        ''' <returns>エンコードした文字列を返す</returns>
        Public Function Encode(ByVal str As String) As String
            Dim byteVal() As Byte = enc.GetBytes(str)
            Return Convert.ToBase64String(byteVal)
        End Function

        ''' <summary>
        ''' Base64デコードする
        ''' </summary>
        ''' <param name="str">変換する文字列</param>
        ''' <returns>デコードした文字列を返す </returns>
        Public Function Decode(ByVal str As String) As String
            Try
                Dim byteVal() As Byte = Convert.FromBase64String(str)
                Return enc.GetString(byteVal)
            Catch ex As Exception
                ' Any decode failure, such as text that is not valid Base64, returns an empty
                ' string rather than throwing, so a caller cannot tell a failed decode from an
                ' empty input.
                Return ""
            End Try
        End Function
    End Class
    '全角英数字を半角に変換する
    Public Function fncWideAlphaNumToNarrow(ByVal strText As String) As String

        ' Matches runs of full-width digits, lower-case letters and upper-case letters, plus the
        ' full-width comma and period, and hands each match to ToNarrow. Example: "ＡＢＣ１２３" becomes
        ' "ABC123"; other full-width symbols and all other characters pass through unchanged.
        Dim rep As Regex = New Regex("[０-９]+|[ａ-ｚ]+|[Ａ-Ｚ]+|，|．")
        Dim callback As MatchEvaluator = New MatchEvaluator(AddressOf ToNarrow)

        fncWideAlphaNumToNarrow = rep.Replace(strText, callback)

    End Function

    ''' <summary>
    ''' MatchEvaluator callback for fncWideAlphaNumToNarrow; StrConv with vbNarrow maps each
    ''' full-width character of the match to its half-width form.
    ''' </summary>
    Public Function ToNarrow(ByVal matMatch As System.Text.RegularExpressions.Match) As String

        Return StrConv(matMatch.ToString, vbNarrow)
    End Function

    Public intUpdXml(9) As Integer
    Public strUpdFolder() As String
    Public strUpdFile() As String
    Public nodUpdNode() As TreeNode
    Public intUpdFlag As Integer
    Public intUpdWorkFlag As Integer
    Public intUpdPointer As Integer
    Public intUpdMax As Integer
    Public intMidokuFile As Integer
    Public intMidokuFolder As Integer
    Public intGridKeyCount As Integer
    Public intCloseBtnFlag As Integer
    Public strPrevWinState As String
    Public intSelEngine As Integer
    Public intFindWorkFlag As Integer
    Public intFindSitePointer As Integer
    Public intFindItemPointer As Integer
    Public strFindWord As String
    Public intFindCount As Integer
    Public nodFindSelNode As TreeNode
    Public strArrFindSite() As String
    Public strArrFindItem() As String
    Public intWebUrlClickFlag As Integer
    ''' <summary>
    ''' strAdsHost, strArrAdsCtg and intAdsCtgPointer feed subAdsChange, which cycles the pointer
    ''' through strArrAdsCtg; subAdsChange also sets dtAdsLast to the time of its last navigation.
    ''' </summary>
    Public strAdsHost As String
    Public intAdsInterval As String
    Public strArrAdsCtg() As String
    Public intAdsCtgPointer As Integer
    Public dtAdsLast As Date
    Public intDummyKeySendFlag As Integer
    Public intOptionLastTab As Integer
    Public intTimerThreadFlag As Integer
    Public intFirstStartupFlag As Integer

    '汎用変数
    Public strArrDef(41) As String
    ''' <summary>
    ''' htConfig holds the live settings, keyed by the first field of each strArrDef entry.
    ''' VarDefault fills it with strings, VarIniFile turns the numeric keys into numbers with Val,
    ''' and colour and path settings stay strings. htDefault keeps the built-in values for fallback,
    ''' and htDescJ and htDescE hold the two description texts per key.
    ''' </summary>
    Public htConfig As New Hashtable()
    Public htDefault As New Hashtable()
    Public htDescJ As New Hashtable()
    Public htDescE As New Hashtable()
    Public intArrExtractTarget(2) As Integer
    Public intArrFindTarget(2) As Integer
    Public strSearchUrl(4) As String
    ''' <summary>
    ''' Keys are a database path relative to strDirData, either "folder\name.db" or "name.db";
    ''' values are comma-separated ItemNo lists. subFlushKidoku writes them out with ReadFlag 0 and
    ''' then empties the table.
    ''' </summary>
    Public htKidoku As New Hashtable()
    Public htSaveHtml As New Hashtable()
    Public htSaveMht As New Hashtable()

    '汎用オブジェクト
    Public dbConn As SQLiteConnection = New SQLiteConnection("Version=3;Data Source=sys.db;New=True;Compress=True;UTF8Encoding=True;")
    ''' <summary>
    ''' Module-level connection and command on sys.db, a path relative to the current working
    ''' directory. Of the routines here, subCreateSysDB alone opens dbConn, and it leaves it open;
    ''' the other routines declare locals with the same names, which hide these fields.
    ''' </summary>
    Public dbCmd As SQLiteCommand = New SQLiteCommand()
    Public dbTransact As SQLiteTransaction
    Public dbRdr As SQLiteDataReader

    ''' <summary>
    ''' Rebuilds sys.db: deletes the old file, ignoring a failed delete, opens the shared
    ''' connection, creates tTabBrowser with one placeholder row per tab (TabNo -1, empty PathDB),
    ''' then runs subDBSql so sys.db also carries tSite and tItem with the template row. It needs
    ''' dbConn closed on entry, because Open on an open connection throws and lands in the Catch. If
    ''' the old file could not be deleted, CREATE table fails on the existing table and is reported.
    ''' </summary>
    Public Sub subCreateSysDB()
        Try

            'システムDBファイル削除
            If IO.File.Exists("sys.db") Then
                Try
                    IO.File.Delete("sys.db")
                Catch ex As Exception
                End Try
            End If

            'DBファイルをオープン
            dbConn.Open()

            'コマンドオブジェクトの生成
            dbCmd = dbConn.CreateCommand()

            'SQL文をセット（システムDB）
            Dim strSql As String

            'ブラウザタブテーブル
            strSql = "CREATE table tTabBrowser (" & vbNewLine
            strSql += "        WebNo           INTEGER," & vbNewLine
            strSql += "        TabNo           INTEGER," & vbNewLine
            strSql += "        PathDB          TEXT," & vbNewLine
            strSql += "        ItemNo          INTEGER," & vbNewLine
            strSql += "        ModDate         TEXT," & vbNewLine
            strSql += vbNewLine
            strSql += "        PRIMARY KEY(WebNo)" & vbNewLine
            strSql += ");" & vbNewLine
            dbCmd.CommandText = strSql
            dbCmd.ExecuteNonQuery()

            'ブラウザタブ初期状態
            For lErrCount = 0 To intMaxTab - 1
                ' ModDate is written with DateTime.Now.ToString, whose format follows the current
                ' culture, unlike the fixed yyyy/MM/dd HH:mm:ss stamps other routines write.
                strSql = "INSERT INTO tTabBrowser (WebNo, TabNo, PathDB, ItemNo, ModDate) VALUES (" & lErrCount.ToString & ", -1, '', 0, '" & DateTime.Now.ToString & "');"
                dbCmd.CommandText = strSql
                dbCmd.ExecuteNonQuery()
            Next
            Call subDBSql(dbCmd)
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subCreateSysDB", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new site database. An empty template is created as strDirBase\site.db through
    ''' subDBSql and then moved into strDirDB. With an empty strSiteName the file becomes New.db,
    ''' replacing any existing New.db; otherwise the name is made file-safe and numbered until it is
    ''' free. When strRssUrl is given, the template row is set valid and receives that feed URL.
    ''' </summary>
    Public Sub subCreateSiteDB(ByVal strSiteName As String, ByVal strDirDB As String, ByVal strRssUrl As String)
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            ' Deleting the scratch file first matters because subDBSql uses plain CREATE table
            ' with no IF NOT EXISTS, so an existing file with the tables would make it fail.
            If IO.File.Exists(strDirBase & "\site.db") Then
                IO.File.Delete(strDirBase & "\site.db")
            End If

            Dim dbConnTemp As SQLiteConnection = New SQLiteConnection("Version=3;Data Source=" & strDirBase & "\site.db;New=True;Compress=True;UTF8Encoding=True;")
            dbConnTemp.Open()
            dbCmd = dbConnTemp.CreateCommand()
            Call subDBSql(dbCmd)
            ' The scratch connection is closed before the move, since File.Move cannot move a file
            ' that is still held open.
            dbConnTemp.Close()

            Dim strNewDBName As String

            strNewDBName = "New.db"
            If strSiteName = "" Then

                'オリジナルＤＢを仮名に移動
                If IO.File.Exists(strDirDB & "\New.db") Then IO.File.Delete(strDirDB & "\New.db")
                IO.File.Move(strDirBase & "\site.db", strDirDB & "\New.db")
            Else

                'オリジナルＤＢを正式名に移動
                Dim lLoopCount As Integer = 1
                Do
                    ' Name rule: \ / : * ? " < > | , and ; become "_", and " (" collapses to "(",
                    ' so the file name never contains " (", the sequence fncNodeHead and
                    ' fncNodeMidoku use to split tree labels. Example: "News: Tech (JP)" gives
                    ' "News_ Tech(JP).db"; if that is taken, "News_ Tech(JP)2.db", then 3, and so
                    ' on.
                    If lLoopCount = 1 Then
                        strNewDBName = strSiteName.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_").Replace("?", "_").Replace("""", "_").Replace("<", "_").Replace(">", "_").Replace("|", "_").Replace(",", "_").Replace(";", "_").Replace(" (", "(") & ".db"
                    Else
                        strNewDBName = strSiteName.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_").Replace("?", "_").Replace("""", "_").Replace("<", "_").Replace(">", "_").Replace("|", "_").Replace(",", "_").Replace(";", "_").Replace(" (", "(") & lLoopCount.ToString & ".db"
                    End If

                    ' A directory with the same name also counts as taken, so the new file never
                    ' collides with a folder.
                    If Not (IO.File.Exists(strDirDB & "\" & strNewDBName) Or IO.Directory.Exists(strDirDB & "\" & strNewDBName)) Then
                        Exit Do
                    End If
                    lLoopCount += 1
                Loop
                IO.File.Move(strDirBase & "\site.db", strDirDB & "\" & strNewDBName)
            End If

            ' With an empty strRssUrl the row stays as subDBSql wrote it: ValidFlag 1 and an empty
            ' RssUrl.
            If strRssUrl <> "" Then

                Dim strSql As String

                'フィード有効フラグ、サイト名称、サイトURLを更新
                Dim dbCmd2 As SQLiteCommand = New SQLiteCommand()
                Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
                Dim dbConn2 As SQLiteConnection = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strNewDBName & ";New=True;Compress=True;UTF8Encoding=True;")
                dbConn2.Open()
                dbCmd2 = dbConn2.CreateCommand()
                strSql = "UPDATE tSite SET "
                strSql += "ValidFlag=1, "
                strSql += "RssUrl=@RssUrl, "
                strSql += "ModDate='" & strDate & "' "
                strSql += "WHERE SiteNo=1;"
                dbCmd2.CommandText = strSql
                dbCmd2.Parameters.AddWithValue("@RssUrl", strRssUrl)
                dbCmd2.ExecuteNonQuery()
                dbConn2.Close()
            End If
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subCreateSiteDB", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Creates tSite and tItem on whatever connection dbCmd belongs to and inserts the single tSite
    ''' row with SiteNo 1, the row the tSite routines here address with WHERE SiteNo=1. The template
    ''' row starts with ValidFlag 1, empty texts and zero counters. Both subCreateSysDB and
    ''' subCreateSiteDB use it; a failure is reported but not rethrown, so the caller carries on
    ''' with whatever tables were created.
    ''' </summary>
    Public Sub subDBSql(ByVal dbCmd As SQLiteCommand)
        Try
            'SQL文をセット（サイトDB）

            Dim strSql As String

            'サイトテーブル
            strSql = "CREATE table tSite (" & vbNewLine
            strSql += "        SiteNo          INTEGER," & vbNewLine
            strSql += "        ValidFlag       INTEGER," & vbNewLine
            strSql += "        SiteName        TEXT," & vbNewLine
            strSql += "        SiteUrl         TEXT," & vbNewLine
            strSql += "        RssType         TEXT," & vbNewLine
            strSql += "        RssUrl          TEXT," & vbNewLine
            strSql += "        MaxMessage      INTEGER," & vbNewLine
            strSql += "        SwitchFlag      INTEGER," & vbNewLine
            strSql += "        Interval        INTEGER," & vbNewLine
            strSql += "        Filter          TEXT," & vbNewLine
            strSql += "        User            TEXT," & vbNewLine
            strSql += "        Pass            TEXT," & vbNewLine
            strSql += "        Memo            TEXT," & vbNewLine
            strSql += "        Option          TEXT," & vbNewLine
            strSql += "        LastDate        TEXT," & vbNewLine
            strSql += "        RegDate         TEXT," & vbNewLine
            strSql += "        ModDate         TEXT," & vbNewLine
            strSql += vbNewLine
            strSql += "        PRIMARY KEY(SiteNo)" & vbNewLine
            strSql += ");" & vbNewLine
            dbCmd.CommandText = strSql
            dbCmd.ExecuteNonQuery()

            'アイテムテーブル
            strSql = "CREATE table tItem (" & vbNewLine
            strSql += "        ItemNo          INTEGER," & vbNewLine
            strSql += "        Title           TEXT," & vbNewLine
            strSql += "        PubDate         TEXT," & vbNewLine
            strSql += "        ReadFlag        INTEGER," & vbNewLine
            strSql += "        MarkFlag        INTEGER," & vbNewLine
            strSql += "        Author          TEXT," & vbNewLine
            strSql += "        Category        TEXT," & vbNewLine
            strSql += "        ItemUrl         TEXT," & vbNewLine
            strSql += "        Excerpt         TEXT," & vbNewLine
            strSql += "        Html            TEXT," & vbNewLine
            strSql += "        Memo            TEXT," & vbNewLine
            strSql += "        RegDate         TEXT," & vbNewLine
            strSql += "        ModDate         TEXT," & vbNewLine
            strSql += vbNewLine
            strSql += "        PRIMARY KEY(ItemNo)" & vbNewLine
            strSql += ");" & vbNewLine
            dbCmd.CommandText = strSql
            dbCmd.ExecuteNonQuery()

            'サイトテーブル初期データ
            strSql = "INSERT INTO tSite("
            strSql += "SiteNo, ValidFlag, SiteName, SiteUrl, RssType, "
            strSql += "RssUrl, MaxMessage, SwitchFlag, Interval, Filter, "
            strSql += "User, Pass, Memo, Option, LastDate, "
            strSql += "RegDate, ModDate"
            strSql += ") VALUES("

            strSql += "1, "
            strSql += "1, "
            strSql += "'', "
            strSql += "'', "
            strSql += "'', "

            strSql += "'', "
            strSql += "0, "
            strSql += "0, "
            strSql += "0, "
            strSql += "'', "

            strSql += "'', "
            strSql += "'', "
            strSql += "'', "
            strSql += "'', "
            strSql += "'', "

            strSql += "'" & DateTime.Now.ToString & "', "
            strSql += "'" & DateTime.Now.ToString & "'"
            strSql += ");"

            dbCmd.CommandText = strSql
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subDBSql", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a feed through SyndicationFeed and inserts a tSite row into the scratch
    ''' strDirBase\site.db with the title, home URL, feed URL and last update time. Returns the feed
    ''' title, or "" when anything fails before the title is read.
    ''' </summary>
    Public Function fncOldGetSiteInfo(ByVal rssUrl As String, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbCmd = New SQLiteCommand()
        Dim dbConn As SQLiteConnection
        Dim strBody As String = ""
        Dim strDate As String

        Try
            rssUrl = rssUrl.Trim
            Dim strSiteUrl As String = rssUrl.Substring(0, rssUrl.IndexOf("/", 8))
            Dim sql As String

            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirBase & "\site.db;New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()
            Using xmlReader As Xml.XmlReader = System.Xml.XmlReader.Create(rssUrl)
                Dim feed As System.ServiceModel.Syndication.SyndicationFeed = System.ServiceModel.Syndication.SyndicationFeed.Load(xmlReader)
                ' A value whose string form is a Syndication type name, rather than real text, is
                ' stored as empty.
                strBody = If(feed.Title.Text.Contains("System.ServiceModel.Syndication"), "", feed.Title.Text)
                ' The home URL is this feed's root plus the path of the first link, so a link
                ' pointing to another host still ends up on the feed's host, and any query string
                ' is dropped.
                Dim strSiteHome As String = strSiteUrl & If(feed.Links.Count > 0, feed.Links(0).Uri.AbsolutePath, "")
                strDate = If(feed.LastUpdatedTime.ToString.Contains("System.ServiceModel.Syndication"), "", feed.LastUpdatedTime.ToString)
                ' CDate reads the text with the current culture and throws on an empty string,
                ' which sends the whole call to the Catch before anything is inserted.
                strDate = Format(CDate(strDate), "yyyy/MM/dd HH:mm:ss")

                sql = "INSERT INTO tSite("
                sql += "SiteNo, ValidFlag, SiteName, SiteUrl, RssType, "
                sql += "RssUrl, MaxMessage, SwitchFlag, Interval, Filter, "
                sql += "User, Pass, Memo, Option, LastDate, "
                sql += "RegDate, ModDate"
                sql += ") VALUES("
                sql += "1, "
                sql += "1, "
                sql += "@SiteName, "
                sql += "@SiteUrl, "
                sql += "'', "
                sql += "@RssUrl, "
                sql += "0, "
                sql += "0, "
                sql += "0, "
                sql += "'', "
                sql += "'', "
                sql += "'', "
                sql += "'', "
                sql += "'', "
                sql += "'" & strDate & "', "
                sql += "'" & DateTime.Now.ToString & "', "
                sql += "'" & DateTime.Now.ToString & "'"
                sql += ");"
                dbCmd.CommandText = sql
                dbCmd.Parameters.AddWithValue("@SiteName", fncHtmlDecode(strBody))
                dbCmd.Parameters.AddWithValue("@SiteUrl", strSiteHome)
                dbCmd.Parameters.AddWithValue("@RssUrl", rssUrl)
                dbCmd.ExecuteNonQuery()
            End Using
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncOldGetSiteInfo", ex)
        End Try
        'Return出力値
        fncOldGetSiteInfo = strBody
    End Function

    ''' <summary>
    ''' Older import path using SyndicationFeed: reads the highest ItemNo, then for each feed item
    ''' checks its URL and inserts it with the next number when it is not yet stored. Unlike
    ''' subSetRSSFeed it applies no title filter, and only the inserts sit inside a Try, so an
    ''' unreachable URL, a bad date or a missing database raises to the caller.
    ''' </summary>
    Public Sub subOldGetFeed(ByVal rssUrl As String, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbCmd = New SQLiteCommand()
        rssUrl = rssUrl.Trim
        Dim dbConn As SQLiteConnection
        Dim dr As SQLiteDataReader
        Dim intCount, intExists As Integer
        Dim lngMaxItemNo As Long
        Dim strAuthor As String
        Dim strSiteUrl As String = rssUrl.Substring(0, rssUrl.IndexOf("/", 8))
        Dim strCategory, strItemUrl, strTitle, strExcerpt, strPubDate As String
        Dim sql As String
        dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()

        'ⅰ　アイテムＮＯの最大値取得
        lngMaxItemNo = 0
        dbCmd.CommandText = "SELECT MAX(ItemNo) FROM tItem;"
        dr = dbCmd.ExecuteReader()
        Try
            While dr.Read
                If IsDBNull(dr.GetValue(0)) Then
                    lngMaxItemNo = 0
                Else
                    ' MAX returns NULL on an empty table, read here as 0, so numbering starts at
                    ' 1.
                    lngMaxItemNo = Val(dr.GetValue(0))
                End If
            End While
        Finally
            dr.Close()
        End Try

        Using xmlReader As Xml.XmlReader = System.Xml.XmlReader.Create(rssUrl)
            Dim feed As System.ServiceModel.Syndication.SyndicationFeed = System.ServiceModel.Syndication.SyndicationFeed.Load(xmlReader)
            ' intCount advances only after a successful insert, so numbers stay consecutive when
            ' items are skipped as duplicates or fail.
            intCount = lngMaxItemNo + 1
            For Each item As System.ServiceModel.Syndication.SyndicationItem In feed.Items
                strTitle = If(item.Title.Text.Contains("System.ServiceModel.Syndication"), "", item.Title.Text)
                strPubDate = If(item.PublishDate.ToString.Contains("System.ServiceModel.Syndication"), "", item.PublishDate.ToString)
                strPubDate = Format(CDate(strPubDate), "yyyy/MM/dd HH:mm:ss")
                strAuthor = If(item.Authors.ToString.Contains("System.ServiceModel.Syndication"), "", item.Authors.ToString)
                strCategory = If(item.Categories.ToString.Contains("System.ServiceModel.Syndication"), "", item.Categories.ToString)
                ' The item URL is rebuilt from the feed's root and the link path, so query strings
                ' and foreign hosts are lost; this rebuilt value is what the duplicate check
                ' compares.
                strItemUrl = strSiteUrl & If(item.Links.Count > 0, item.Links(0).Uri.AbsolutePath, "")
                strExcerpt = If(item.Summary.Text.Contains("System.ServiceModel.Syndication"), "", item.Summary.Text)
                ' Removing <, > and double quotes leaves tag names as plain words, for example
                ' "<b>Hi</b>" becomes "bHi/b".
                strExcerpt = strExcerpt.Replace("<", "").Replace(">", "").Replace("""", "")
                intExists = 0
                dbCmd.Parameters.Clear()
                ' Duplicates are detected by ItemUrl alone; an item whose URL is already stored is
                ' skipped even if its title changed.
                dbCmd.CommandText = "SELECT COUNT(ItemNo) FROM tItem WHERE ItemUrl=@ItemUrl;"
                dbCmd.Parameters.AddWithValue("@ItemUrl", strItemUrl)
                dr = dbCmd.ExecuteReader()
                Try
                    While dr.Read
                        If IsDBNull(dr.GetValue(0)) Then
                            intExists = 0
                        Else
                            intExists = Val(dr.GetValue(0))
                        End If
                    End While
                Finally
                    dr.Close()
                End Try
                Try
                    If intExists = 0 Then
                        dbCmd.Parameters.Clear()
                        sql = "INSERT INTO tItem("
                        sql += "ItemNo, Title, PubDate, ReadFlag, MarkFlag, "
                        sql += "Author, Category, ItemUrl, Excerpt, Html, "
                        sql += "Memo, RegDate, ModDate"
                        sql += ") VALUES("
                        sql += intCount & ", "
                        sql += "@Title, "
                        sql += "'" & strPubDate & "', "
                        sql += "1, "
                        sql += "0, "
                        sql += "@Author, "
                        sql += "@Category, "
                        sql += "@ItemUrl, "
                        sql += "@Excerpt, "
                        sql += "'', "
                        sql += "'', "
                        sql += "'" & DateTime.Now.ToString & "', "
                        sql += "'" & DateTime.Now.ToString & "'"
                        sql += ");"
                        dbCmd.CommandText = sql
                        dbCmd.Parameters.AddWithValue("@Title", fncHtmlDecode(strTitle))
                        dbCmd.Parameters.AddWithValue("@Author", fncHtmlDecode(strAuthor))
                        dbCmd.Parameters.AddWithValue("@Category", fncHtmlDecode(strCategory))
                        dbCmd.Parameters.AddWithValue("@ItemUrl", strItemUrl)
                        dbCmd.Parameters.AddWithValue("@Excerpt", fncHtmlDecode(strExcerpt))
                        dbCmd.ExecuteNonQuery()
                        intCount += 1
                    End If
                Catch ex As Exception
                    Call subErrorMessage("ModuleMain/subOldGetFeed", ex)
                End Try
            Next
        End Using
        dbConn.Close()

    End Sub
    ''' <summary>
    ''' Returns ValidFlag of the site row, or 0 when the table has no row because the Integer is
    ''' never assigned. There is no Try here, so a missing database or a NULL value, on which
    ''' GetInt32 throws, raises to the caller.
    ''' </summary>
    Public Function fncRssValid(ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        Dim dbCmd As New SQLiteCommand()
        Dim dbRdr As SQLiteDataReader

        Dim intValidFlag As Integer

        dbConn.Open()
        dbCmd = dbConn.CreateCommand()
        dbCmd.CommandText = "SELECT ValidFlag FROM tSite WHERE SiteNo=1;"
        dbRdr = dbCmd.ExecuteReader()
        Try
            While dbRdr.Read
                intValidFlag = dbRdr.GetInt32(0)
            End While
        Finally
            'データリーダー閉じる
            dbRdr.Close()
        End Try
        dbConn.Close()

        'Return出力値
        fncRssValid = intValidFlag
    End Function
    ''' <summary>
    ''' Writes the flag and a fresh ModDate into the single tSite row; fncRssValid reads the same
    ''' column back.
    ''' </summary>
    Public Sub fncSetRssValid(ByVal intValidFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String)
        Dim sql As String
        Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
        Dim dbConn As SQLiteConnection
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()
            sql = "UPDATE tSite SET ValidFlag=" & intValidFlag.ToString & ", ModDate='" & strDate & "' WHERE SiteNo=1;"
            dbCmd.CommandText = sql
            dbCmd.ExecuteNonQuery()
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncSetRssValid", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Updates Memo for one ItemNo through a bound parameter and stamps ModDate; an ItemNo that
    ''' does not exist changes nothing and raises no error.
    ''' </summary>
    Public Sub fncSetMemo(ByVal intItemNo As Integer, ByVal strMemo As String, ByVal strDBName As String, ByVal strDirDB As String)
        Dim sql As String
        Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
        Dim dbConn As SQLiteConnection
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()
            sql = "UPDATE tItem SET Memo=@Memo, ModDate='" & strDate & "' WHERE ItemNo=" & intItemNo & ";"
            dbCmd.CommandText = sql
            dbCmd.Parameters.AddWithValue("@Memo", strMemo.ToString)
            dbCmd.ExecuteNonQuery()
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncSetMemo", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Counts tItem rows by filter. Both flags 1 counts rows with ReadFlag=1 or any mark, only
    ''' intMarkFlag 1 counts marked rows, only intMidokuFlag 1 counts ReadFlag=1 rows, and any other
    ''' pair, including 0 and 0, counts every row. Example: rows (ReadFlag, MarkFlag) = (1,0),
    ''' (0,2), (0,0) give 2, 1, 1 and 3 for those four cases.
    ''' </summary>
    Public Function fncItemCount(ByVal intMidokuFlag As Integer, ByVal intMarkFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        Dim dbCmd As New SQLiteCommand()
        Dim dbRdr As SQLiteDataReader

        Dim intItemCount As Integer

        dbConn.Open()
        dbCmd = dbConn.CreateCommand()
        dbCmd.CommandText = "SELECT COUNT(ItemNo) FROM tItem"
        If intMidokuFlag = 1 And intMarkFlag = 1 Then
            dbCmd.CommandText += " WHERE (ReadFlag=1 OR MarkFlag>=1)"
        ElseIf intMidokuFlag = 0 And intMarkFlag = 1 Then
            dbCmd.CommandText += " WHERE MarkFlag>=1"
        ElseIf intMidokuFlag = 1 And intMarkFlag = 0 Then
            dbCmd.CommandText += " WHERE ReadFlag=1"
        Else
        End If
        dbCmd.CommandText += ";"
        dbRdr = dbCmd.ExecuteReader()
        Try
            While dbRdr.Read
                intItemCount = dbRdr.GetInt32(0)
            End While
        Finally
            'データリーダー閉じる
            dbRdr.Close()
        End Try
        dbConn.Close()
        'Return出力値
        fncItemCount = intItemCount
    End Function
    ''' <summary>
    ''' Sums fncItemCount over the children of a folder node. ImageIndex 3 or more marks a folder
    ''' and 2 or less a site, so a node passed in with ImageIndex below 3 returns 0, and folders
    ''' nested inside are skipped rather than recursed into. Each child's database is its label head
    ''' plus ".db" in strDirData\folder label head.
    ''' </summary>
    Public Function fncFolderItemCount(ByVal intMidokuFlag As Integer, ByVal intMarkFlag As Integer, ByVal nodNode As TreeNode)
        Dim intItemCount As Integer
        Dim nodSelNode As TreeNode
        intItemCount = 0
        If nodNode.ImageIndex >= 3 Then
            For Each nodSelNode In nodNode.Nodes
                If nodSelNode.ImageIndex <= 2 Then
                    Dim strDBName As String = fncNodeHead(nodSelNode.Text) & ".db"
                    Dim strDirDB As String = strDirData & "\" & fncNodeHead(nodNode.Text)

                    ' Trim("\") removes stray backslashes at either end, and the Replace maps a
                    ' folder whose label head is 購読 back to strDirData itself. Example: strDirData
                    ' "C:\app\db" and folder label "購読 (12)" give "C:\app\db\購読", which becomes
                    ' "C:\app\db". The mapping only fires when strDirData ends in "\db".
                    strDirDB = strDirDB.Trim("\").Replace("\db\購読", "\db")

                    intItemCount += fncItemCount(intMidokuFlag, intMarkFlag, strDBName, strDirDB)
                End If
            Next nodSelNode
        End If
        'Return出力値
        fncFolderItemCount = intItemCount
    End Function
    ''' <summary>
    ''' Sets ReadFlag for the items in strList, a comma-separated ItemNo list such as "3,7,12" or a
    ''' single number such as "5"; the list goes into the SQL text as written, so it must hold only
    ''' numbers and commas. Execution errors are swallowed by the inner Try, so an empty list, which
    ''' yields "ItemNo=;", fails silently, while a failure to open still shows subErrorMessage.
    ''' </summary>
    Public Sub subReadFlag(ByVal intReadFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String, ByVal strList As String)
        Dim dbConn As SQLiteConnection
        Dim sql As String
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            'データベース接続先の設定
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()

            '読書済みフラグの更新
            If strList.Contains(",") Then
                sql = "UPDATE tItem SET ReadFlag=" & intReadFlag.ToString & " WHERE ItemNo IN (" & strList & ");"
            Else
                sql = "UPDATE tItem SET ReadFlag=" & intReadFlag.ToString & " WHERE ItemNo=" & strList & ";"
            End If
            dbCmd.CommandText = sql
            Try
                dbCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subReadFlag", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same list rule as subReadFlag, but it always uses IN, which also accepts a single number,
    ''' and execution errors are reported instead of swallowed.
    ''' </summary>
    Public Sub subMark(ByVal intMarkFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String, ByVal strList As String)
        Dim dbConn As SQLiteConnection
        Dim sql As String
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            'データベース接続先の設定
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()

            'マークフラグの更新
            sql = "UPDATE tItem SET MarkFlag=" & intMarkFlag.ToString & " WHERE ItemNo IN (" & strList & ");"
            dbCmd.CommandText = sql
            dbCmd.ExecuteNonQuery()
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subMark", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the listed items. Because imports number from MAX(ItemNo)+1, deleting the highest
    ''' ItemNo lets the next import reuse that number, and since the URL is gone too, the next
    ''' import of the same feed inserts the item again.
    ''' </summary>
    Public Sub subDelGridRow(ByVal strDBName As String, ByVal strDirDB As String, ByVal strList As String)
        Dim dbConn As SQLiteConnection
        Dim sql As String
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            'データベース接続先の設定
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()

            '記事の削除
            sql = "DELETE FROM tItem WHERE ItemNo IN (" & strList & ");"
            dbCmd.CommandText = sql
            dbCmd.ExecuteNonQuery()
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subDelGridRow", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces RssUrl in the site row through a bound parameter and stamps ModDate; fncGetFeedURL
    ''' reads it back.
    ''' </summary>
    Public Sub subChangeFeedURL(ByVal strFeedUrl As String, ByVal strDBName As String, ByVal strDirDB As String)
        Dim sql As String
        Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
        Dim dbConn As SQLiteConnection
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()
            sql = "UPDATE tSite SET RssUrl=@RssUrl, ModDate='" & strDate & "' WHERE SiteNo=1;"
            dbCmd.CommandText = sql
            dbCmd.Parameters.AddWithValue("@RssUrl", strFeedUrl)
            dbCmd.ExecuteNonQuery()
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subChangeFeedURL", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns RssUrl of the site row, or "" when the table has no row. Rows written by subDBSql
    ''' hold '' rather than NULL, so GetString does not meet a NULL there; there is no Try, so other
    ''' errors reach the caller.
    ''' </summary>
    Public Function fncGetFeedURL(ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        Dim dbCmd As New SQLiteCommand()
        Dim dbRdr As SQLiteDataReader

        Dim strFeedUrl As String
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()
        dbCmd.CommandText = "SELECT RssUrl FROM tSite WHERE SiteNo=1;"
        dbRdr = dbCmd.ExecuteReader()
        strFeedUrl = ""
        Try
            While dbRdr.Read
                strFeedUrl = dbRdr.GetString(0)
            End While
        Finally
            'データリーダー閉じる
            dbRdr.Close()
        End Try
        dbConn.Close()
        'Return出力値
        fncGetFeedURL = strFeedUrl
    End Function
    ''' <summary>
    ''' Returns the Filter text of the site row. subSetRSSFeed treats it as a regular expression on
    ''' titles, a leading "!" switches its meaning, and an empty value means no filter.
    ''' </summary>
    Public Function fncGetFilter(ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        Dim dbCmd As New SQLiteCommand()
        Dim dbRdr As SQLiteDataReader

        Dim strFilter As String
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()
        dbCmd.CommandText = "SELECT Filter FROM tSite WHERE SiteNo=1;"
        dbRdr = dbCmd.ExecuteReader()
        strFilter = ""
        Try
            While dbRdr.Read
                strFilter = dbRdr.GetString(0)
            End While
        Finally
            'データリーダー閉じる
            dbRdr.Close()
        End Try
        dbConn.Close()
        'Return出力値
        fncGetFilter = strFilter
    End Function
    ''' <summary>
    ''' Returns SiteName, or "" when there is no row; fncDataSet and fncExtractDataSet copy it into
    ''' the SiteName column of every row they return.
    ''' </summary>
    Public Function fncGetSiteName(ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        Dim dbCmd As New SQLiteCommand()
        Dim dbRdr As SQLiteDataReader

        Dim strSiteName As String
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()
        dbCmd.CommandText = "SELECT SiteName FROM tSite WHERE SiteNo=1;"
        dbRdr = dbCmd.ExecuteReader()
        strSiteName = ""
        Try
            While dbRdr.Read
                strSiteName = dbRdr.GetString(0)
            End While
        Finally
            'データリーダー閉じる
            dbRdr.Close()
        End Try
        dbConn.Close()
        'Return出力値
        fncGetSiteName = strSiteName
    End Function
    ''' <summary>
    ''' Sets ReadFlag 0 on every item of the database, the same value subFlushKidoku writes for the
    ''' items it lists.
    ''' </summary>
    Public Sub subAllKidoku(ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As SQLiteConnection
        Dim sql As String
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()

        Try
            'データベース接続先の設定
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()

            '読書済みフラグの更新
            sql = "UPDATE tItem SET ReadFlag=0;"
            dbCmd.CommandText = sql
            dbCmd.ExecuteNonQuery()
            dbConn.Close()

        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subAllKidoku", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Detects the feed format line by line. The first lowercased line containing "&lt;rdf:rdf"
    ''' gives RSS1.0, one containing "&lt;rss", "version" and "2.0" gives RSS2.0, and one containing
    ''' "&lt;feed", "xmlns" and "atom" gives ATOM1.0. All words of a test must sit on the same line,
    ''' and the RSS 1.0 test is checked first on each line. "" comes back when no line matches, and
    ''' callers treat that like RSS 2.0.
    ''' </summary>
    Public Function fncRssType(ByVal strXml As String)
        ' Removing CR first makes CRLF text split the same way as LF text; text that uses lone CR
        ' as its line break becomes a single line.
        strXml = strXml.Replace(vbCr, "")
        strXml = strXml.Trim
        strXml = strXml.Trim(vbLf)
        Dim words() As String = strXml.Split(vbLf)
        Dim i As Integer
        Dim strTmp As String
        Dim strType As String = ""
        For i = 0 To words.Length - 1
            strTmp = words(i).ToLower()
            If strTmp.Contains("<rdf:rdf") Then
                strType = "RSS1.0"
                Exit For
            ElseIf strTmp.Contains("<rss") And strTmp.Contains("version") And strTmp.Contains("2.0") Then
                strType = "RSS2.0"
                Exit For
            ElseIf strTmp.Contains("<feed") And strTmp.Contains("xmlns") And strTmp.Contains("atom") Then
                strType = "ATOM1.0"
                Exit For
            End If
        Next i
        'Return出力値
        fncRssType = strType

    End Function
    ''' <summary>
    ''' Reads the encoding name from the XML declaration: the first line containing "&lt;?xml",
    ''' "encoding" and one of the listed names decides, checked in the order shown. "" comes back
    ''' without a declaration or for an unlisted name. fncHttpGet maps only SJIS, EUC-JP and JIS to
    ''' their own code pages, so "UTF-8", "UTF-16", "UNICODE" and "" all fall to its default.
    ''' </summary>
    Public Function fncEncType(ByVal strXml As String)
        strXml = strXml.Replace(vbCr, "")
        strXml = strXml.Trim
        strXml = strXml.Trim(vbLf)
        Dim words() As String = strXml.Split(vbLf)
        Dim i As Integer
        Dim strTmp As String
        Dim strType As String = ""
        For i = 0 To words.Length - 1
            strTmp = words(i).ToLower()
            If strTmp.Contains("<?xml") And strTmp.Contains("encoding") And strTmp.Contains("utf-8") Then
                strType = "UTF-8"
                Exit For
            ElseIf strTmp.Contains("<?xml") And strTmp.Contains("encoding") And strTmp.Contains("utf-16") Then
                strType = "UTF-16"
                Exit For
            ElseIf strTmp.Contains("<?xml") And strTmp.Contains("encoding") And strTmp.Contains("unicode") Then
                strType = "UNICODE"
                Exit For
            ElseIf strTmp.Contains("<?xml") And strTmp.Contains("encoding") And strTmp.Contains("shift_jis") Then
                strType = "SJIS"
                Exit For
            ElseIf strTmp.Contains("<?xml") And strTmp.Contains("encoding") And strTmp.Contains("euc-jp") Then
                strType = "EUC-JP"
                Exit For
            ElseIf strTmp.Contains("<?xml") And strTmp.Contains("encoding") And strTmp.Contains("iso-2022-jp") Then
                strType = "JIS"
                Exit For
            End If
        Next i
        'Return出力値
        fncEncType = strType
    End Function

    ''' <summary>
    ''' Extracts channel fields from RSS 1.0 text into a Hashtable with the keys SiteName, SiteURL,
    ''' Description, Language and Author. A &lt;##br##&gt; marker is placed after &lt;/channel&gt;
    ''' and after each &lt;/item&gt;, the text is split there, and the first piece containing
    ''' "&lt;channel" is read with fncGetElement. In RSS 1.0 the channel closes before the items, so
    ''' that piece holds only the header; when no piece matches, the keys are absent and reading
    ''' them yields Nothing.
    ''' </summary>
    Public Function fncBreakdownRSS10Channel(ByVal strXml As String)
        Dim htReturn As New Hashtable
        strXml = strXml.Trim
        ' Replace with start 1 and no count changes every occurrence, case-insensitively; the
        ' later Split can use binary compare because the marker is always inserted in the same
        ' case.
        strXml = Replace(strXml, "</channel>", "</channel><##br##>", 1, , vbTextCompare)
        strXml = Replace(strXml, "</item>", "</item><##br##>", 1, , vbTextCompare)
        Dim strWork() As String = Split(strXml, "<##br##>", , vbBinaryCompare)
        Dim lngStart As Integer
        For lngStart = 0 To strWork.Length - 1
            If InStr(strWork(lngStart), "<channel", vbTextCompare) > 0 Then
                htReturn.Item("SiteName") = fncGetElement(strWork(lngStart), "<title>", "</title>", 0)
                ' The second pass unwraps CDATA. With intResFlag 1, fncGetElement returns its
                ' input unchanged when there is no CDATA, so plain titles pass through. Example:
                ' "<![CDATA[My Site]]>" becomes "My Site".
                htReturn.Item("SiteName") = fncGetElement(htReturn.Item("SiteName"), "<![CDATA[", "]]>", 1)
                htReturn.Item("SiteURL") = fncGetElement(strWork(lngStart), "<link>", "</link>", 0)
                htReturn.Item("Description") = fncGetElement(strWork(lngStart), "<description>", "</description>", 0)
                htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), "<![CDATA[", "]]>", 1)
                htReturn.Item("Language") = fncGetElement(strWork(lngStart), "<dc:language>", "</dc:language>", 0)
                htReturn.Item("Author") = fncGetElement(strWork(lngStart), "<dc:creator>", "</dc:creator>", 0)
                htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<![CDATA[", "]]>", 1)
                Exit For
            End If
        Next

        'Return出力値
        fncBreakdownRSS10Channel = htReturn

    End Function
    ''' <summary>
    ''' Same keys as the RSS 1.0 version except that Author comes from &lt;webmaster&gt;. RSS 2.0
    ''' items sit inside &lt;channel&gt;, so markers go before each &lt;item&gt; and after each
    ''' &lt;/item&gt;, and the header is the first piece containing "&lt;channel" but no
    ''' "&lt;item&gt;". Within that piece the first &lt;title&gt; and &lt;link&gt; win, whichever
    ''' element they belong to.
    ''' </summary>
    Public Function fncBreakdownRSS20Channel(ByVal strXml As String)
        Dim htReturn As New Hashtable
        strXml = strXml.Trim
        strXml = Replace(strXml, "<item>", "<##br##><item>", 1, , vbTextCompare)
        strXml = Replace(strXml, "</item>", "</item><##br##>", 1, , vbTextCompare)
        Dim strWork() As String = Split(strXml, "<##br##>", , vbBinaryCompare)
        Dim lngStart As Integer
        For lngStart = 0 To strWork.Length - 1
            If InStr(strWork(lngStart), "<channel", vbTextCompare) > 0 And InStr(strWork(lngStart), "<item>", vbTextCompare) = 0 Then
                htReturn.Item("SiteName") = fncGetElement(strWork(lngStart), "<title>", "</title>", 0)
                htReturn.Item("SiteName") = fncGetElement(htReturn.Item("SiteName"), "<![CDATA[", "]]>", 1)
                htReturn.Item("SiteURL") = fncGetElement(strWork(lngStart), "<link>", "</link>", 0)
                htReturn.Item("Description") = fncGetElement(strWork(lngStart), "<description>", "</description>", 0)
                htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), "<![CDATA[", "]]>", 1)
                htReturn.Item("Language") = fncGetElement(strWork(lngStart), "<language>", "</language>", 0)
                htReturn.Item("Author") = fncGetElement(strWork(lngStart), "<webmaster>", "</webmaster>", 0)
                htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<![CDATA[", "]]>", 1)
                Exit For
            End If
        Next

        'Return出力値
        fncBreakdownRSS20Channel = htReturn
    End Function
    ''' <summary>
    ''' Atom version: markers surround each &lt;entry&gt;, and the header is the first piece
    ''' containing "&lt;feed" but no "&lt;entry&gt;". Description comes from &lt;subtitle&gt;,
    ''' Author is the whole &lt;author&gt; content, which may still contain its &lt;name&gt; tags,
    ''' and no Language key is set. A title written with attributes, such as &lt;title
    ''' type="text"&gt;, does not match "&lt;title&gt;" and leaves SiteName empty.
    ''' </summary>
    Public Function fncBreakdownAtom10Channel(ByVal strXml As String)
        Dim htReturn As New Hashtable
        strXml = strXml.Trim
        strXml = Replace(strXml, "<entry>", "<##br##><entry>", 1, , vbTextCompare)
        strXml = Replace(strXml, "</entry>", "</entry><##br##>", 1, , vbTextCompare)
        Dim strWork() As String = Split(strXml, "<##br##>", , vbBinaryCompare)
        Dim lngStart As Integer
        For lngStart = 0 To strWork.Length - 1
            If InStr(strWork(lngStart), "<feed", vbTextCompare) > 0 And InStr(strWork(lngStart), "<entry>", vbTextCompare) = 0 Then
                htReturn.Item("SiteName") = fncGetElement(strWork(lngStart), "<title>", "</title>", 0)
                htReturn.Item("SiteName") = fncGetElement(htReturn.Item("SiteName"), "<![CDATA[", "]]>", 1)
                htReturn.Item("SiteURL") = fncGetElement(strWork(lngStart), "<link>", "</link>", 0)
                ' Atom links are usually empty elements with an href attribute. The fallback takes
                ' the href= value of the alternate link, or with none the first href= in the header,
                ' up to the next space, with the quotes already stripped.
                If htReturn.Item("SiteURL") = "" Then
                    htReturn.Item("SiteURL") = fncGetElement(strWork(lngStart), "alternate", "/>", 0)
                    ' Example: a header holding <link rel="alternate" type="text/html" href="H"/>
                    ' yields the text "type=text/html href=H" from the first call, and the second
                    ' call returns H.
                    htReturn.Item("SiteURL") = fncGetElement(If(htReturn.Item("SiteURL") = "", strWork(lngStart), htReturn.Item("SiteURL") & " "), "href=", " ", 0)
                End If
                htReturn.Item("Description") = fncGetElement(strWork(lngStart), "<subtitle>", "</subtitle>", 0)
                htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), "<![CDATA[", "]]>", 1)
                htReturn.Item("Author") = fncGetElement(strWork(lngStart), "<author>", "</author>", 0)
                htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<![CDATA[", "]]>", 1)
                Exit For
            End If
        Next

        'Return出力値
        fncBreakdownAtom10Channel = htReturn
    End Function
    ''' <summary>
    ''' Turns one split piece of RSS 1.0 text into a Hashtable with Title, ItemURL, Description,
    ''' Date, Author, Category and Content. A piece that fails the item test yields an empty table,
    ''' which subSetRSSFeed skips because its ItemURL is missing. When &lt;content:encoded&gt; has
    ''' text, it replaces Description.
    ''' </summary>
    Public Function fncBreakdownRSS10Item(ByVal strXml As String)
        Dim htReturn As New Hashtable
        ' RSS 1.0 items carry an rdf:about attribute, so the opening test is "<item" without ">".
        ' The piece holding the channel's "<items>" list has no "</item>", so it fails this test.
        If InStr(strXml, "<channel", vbTextCompare) = 0 And InStr(strXml, "<item", vbTextCompare) > 0 And InStr(strXml, "</item>", vbTextCompare) > 0 Then
            htReturn.Item("Title") = fncGetElement(strXml, "<title>", "</title>", 0)
            htReturn.Item("Title") = fncGetElement(htReturn.Item("Title"), "<![CDATA[", "]]>", 1)
            ' Escaped markup such as &lt;b&gt; is removed while it is still escaped, before
            ' fncHtmlDecode turns the entities into characters.
            htReturn.Item("Title") = Regex.Replace(htReturn.Item("Title"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
            htReturn.Item("ItemURL") = fncGetElement(strXml, "<link>", "</link>", 0)
            htReturn.Item("Description") = fncGetElement(strXml, "<description>", "</description>", 0)
            htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Description") = Regex.Replace(htReturn.Item("Description"), "\&lt;.*?\&gt;", "", RegexOptions.Singleline)
            htReturn.Item("Date") = fncGetElement(strXml, "<dc:date>", "</dc:date>", 0)
            ' fncConvDate reshapes ISO 8601 text for CDate. Text CDate still cannot read becomes
            ' "", and subSetRSSFeed later puts today's date at 00:00:00 in its place.
            htReturn.Item("Date") = fncConvDate(htReturn.Item("Date"))
            Try
                ' Dates are normalised to yyyy/MM/dd HH:mm:ss so that ORDER BY PubDate sorts them
                ' correctly as text and SUBSTR(PubDate,1,16) in fncDataSet yields date, hours and
                ' minutes.
                htReturn.Item("Date") = Format(CDate(htReturn.Item("Date").ToString), "yyyy/MM/dd HH:mm:ss")
            Catch ex As Exception
                htReturn.Item("Date") = ""
            End Try
            htReturn.Item("Author") = fncGetElement(strXml, "<dc:creator>", "</dc:creator>", 0)
            htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Category") = fncGetElement(strXml, "<dc:subject>", "</dc:subject>", 0)
            htReturn.Item("Category") = fncGetElement(htReturn.Item("Category"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Content") = fncGetElement(strXml, "<content:encoded>", "</content:encoded>", 0)
            htReturn.Item("Content") = fncGetElement(htReturn.Item("Content"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Content") = Regex.Replace(htReturn.Item("Content"), "\&lt;.*?\&gt;", "", RegexOptions.Singleline)
        End If
        ' This also runs for pieces that failed the item test; Content is then Nothing, the
        ' late-bound comparison treats it as an empty string, and Description stays unset.
        If htReturn.Item("Content") <> "" Then
            htReturn.Item("Description") = htReturn.Item("Content")
        End If

        'Return出力値
        fncBreakdownRSS10Item = htReturn

    End Function
    ''' <summary>
    ''' RSS 2.0 counterpart. It requires the exact "&lt;item&gt;" tag, takes the date from
    ''' &lt;pubdate&gt; (subSetRSSFeed has already renamed dc:date to pubdate), the author from
    ''' &lt;author&gt; and the first &lt;category&gt;. fncGetElement ignores case, so
    ''' &lt;pubDate&gt; is found by "&lt;pubdate&gt;".
    ''' </summary>
    Public Function fncBreakdownRSS20Item(ByVal strXml As String)
        Dim htReturn As New Hashtable
        If InStr(strXml, "<channel", vbTextCompare) = 0 And InStr(strXml, "<item>", vbTextCompare) > 0 And InStr(strXml, "</item>", vbTextCompare) > 0 Then
            htReturn.Item("Title") = fncGetElement(strXml, "<title>", "</title>", 0)
            htReturn.Item("Title") = fncGetElement(htReturn.Item("Title"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Title") = Regex.Replace(htReturn.Item("Title"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
            htReturn.Item("ItemURL") = fncGetElement(strXml, "<link>", "</link>", 0)
            htReturn.Item("Description") = fncGetElement(strXml, "<description>", "</description>", 0)
            htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Description") = Regex.Replace(htReturn.Item("Description"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
            htReturn.Item("Date") = fncGetElement(strXml, "<pubdate>", "</pubdate>", 0)
            htReturn.Item("Date") = fncConvDate(htReturn.Item("Date"))
            Try
                htReturn.Item("Date") = Format(CDate(htReturn.Item("Date").ToString), "yyyy/MM/dd HH:mm:ss")
            Catch ex As Exception
                htReturn.Item("Date") = ""
            End Try
            htReturn.Item("Author") = fncGetElement(strXml, "<author>", "</author>", 0)
            htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Category") = fncGetElement(strXml, "<category>", "</category>", 0)
            htReturn.Item("Category") = fncGetElement(htReturn.Item("Category"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Content") = fncGetElement(strXml, "<content:encoded>", "</content:encoded>", 0)
            htReturn.Item("Content") = fncGetElement(htReturn.Item("Content"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Content") = Regex.Replace(htReturn.Item("Content"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
        End If
        If htReturn.Item("Content") <> "" Then
            htReturn.Item("Description") = htReturn.Item("Content")
        End If

        'Return出力値
        fncBreakdownRSS20Item = htReturn
    End Function
    ''' <summary>
    ''' Atom counterpart. The date comes from &lt;published&gt;, but a readable &lt;updated&gt;
    ''' value replaces it at the end.
    ''' </summary>
    Public Function fncBreakdownAtom10Item(ByVal strXml As String)
        Dim htReturn As New Hashtable
        If InStr(strXml, "<feed", vbTextCompare) = 0 And InStr(strXml, "<entry>", vbTextCompare) > 0 And InStr(strXml, "</entry>", vbTextCompare) > 0 Then
            ' Atom title, summary and content often carry attributes, so the text runs from
            ' "<title" to "/title>", and then either the CDATA body or the text between the first
            ' ">" and the next "<" is taken. Example: <title type="text">Hello</title> first gives
            ' "type=text>Hello<", with quotes stripped, and then "Hello".
            htReturn.Item("Title") = fncGetElement(strXml, "<title", "/title>", 0)

            If htReturn.Item("Title").ToString.Contains("<![CDATA[") Then
                htReturn.Item("Title") = fncGetElement(htReturn.Item("Title"), "<![CDATA[", "]]>", 1)
            Else
                htReturn.Item("Title") = fncGetElement(htReturn.Item("Title"), ">", "<", 0)
            End If
            htReturn.Item("Title") = Regex.Replace(htReturn.Item("Title"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
            ' Takes the first occurrence of the word "alternate" anywhere in the entry, then the
            ' href value up to "/>". Example: <link rel="alternate" type="text/html" href="H"/>
            ' gives H. An entry that lacks the word "alternate" gets an empty ItemURL and is not
            ' imported.
            htReturn.Item("ItemURL") = fncGetElement(strXml, "alternate", "<", 0)
            htReturn.Item("ItemURL") = fncGetElement(htReturn.Item("ItemURL"), "href=", "/>", 0)
            htReturn.Item("Description") = fncGetElement(strXml, "<summary", "/summary>", 0)
            If htReturn.Item("Description").ToString.Contains("<![CDATA[") Then
                htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), "<![CDATA[", "]]>", 1)
            Else
                htReturn.Item("Description") = fncGetElement(htReturn.Item("Description"), ">", "<", 0)
            End If
            htReturn.Item("Description") = Regex.Replace(htReturn.Item("Description"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
            htReturn.Item("Date") = fncGetElement(strXml, "<published>", "</published>", 0)
            htReturn.Item("Date") = fncConvDate(htReturn.Item("Date"))
            Try
                htReturn.Item("Date") = Format(CDate(htReturn.Item("Date").ToString), "yyyy/MM/dd HH:mm:ss")
            Catch ex As Exception
                htReturn.Item("Date") = ""
            End Try
            htReturn.Item("Update") = fncGetElement(strXml, "<updated>", "</updated>", 0)
            htReturn.Item("Update") = fncConvDate(htReturn.Item("Update"))
            Try
                htReturn.Item("Update") = Format(CDate(htReturn.Item("Update").ToString), "yyyy/MM/dd HH:mm:ss")
            Catch ex As Exception
                htReturn.Item("Update") = ""
            End Try
            htReturn.Item("Author") = fncGetElement(strXml, "<author>", "</author>", 0)
            htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<name>", "</name>", 0)
            htReturn.Item("Author") = fncGetElement(htReturn.Item("Author"), "<![CDATA[", "]]>", 1)
            ' The value runs from "term=" to the next space, with quotes then stripped, so
            ' <category term="news" label="News"/> gives "news"; only the first category of the
            ' entry is used.
            htReturn.Item("Category") = fncGetElement(strXml, "<category term=", " ", 0)
            htReturn.Item("Category") = fncGetElement(htReturn.Item("Category"), "<![CDATA[", "]]>", 1)
            htReturn.Item("Content") = fncGetElement(strXml, "<content", "/content>", 0)
            If htReturn.Item("Content").ToString.Contains("<![CDATA[") Then
                htReturn.Item("Content") = fncGetElement(htReturn.Item("Content"), "<![CDATA[", "]]>", 1)
            Else
                htReturn.Item("Content") = fncGetElement(htReturn.Item("Content"), ">", "<", 0)
            End If
            htReturn.Item("Content") = Regex.Replace(htReturn.Item("Content"), "&lt;.*?&gt;", "", RegexOptions.Singleline)
        End If
        If htReturn.Item("Content") <> "" Then
            htReturn.Item("Description") = htReturn.Item("Content")
        End If
        ' A readable <updated> date wins over <published>, so an edited entry shows its update
        ' time.
        If htReturn.Item("Update") <> "" Then
            htReturn.Item("Date") = htReturn.Item("Update")
        End If

        'Return出力値
        fncBreakdownAtom10Item = htReturn
    End Function

    ''' <summary>
    ''' Fills the site row from feed text. It detects the format, picks the matching channel parser
    ''' (unknown formats use the RSS 2.0 one), and updates SiteName, SiteUrl, RssType, LastDate and
    ''' ModDate, plus RssUrl when strRssUrl is not empty. ValidFlag is set back to 1 on every call,
    ''' and RssType is stored as "" for an unknown format.
    ''' </summary>
    Public Sub subSetSiteInfo(ByVal strRssUrl As String, ByVal strXml As String, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()
        Dim dbConn As SQLiteConnection
        Dim sql As String
        Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
        Dim strType As String = fncRssType(strXml)
        Dim htReturn As New Hashtable

        Select Case strType
            Case "RSS1.0"
                htReturn = fncBreakdownRSS10Channel(strXml)
            Case "RSS2.0"
                htReturn = fncBreakdownRSS20Channel(strXml)
            Case "ATOM1.0"
                htReturn = fncBreakdownAtom10Channel(strXml)
            Case Else
                htReturn = fncBreakdownRSS20Channel(strXml)
        End Select
        ' A decoded site URL containing "./", as in "./index.html" or "../", is dropped to ""
        ' rather than stored.
        If fncHtmlDecode(htReturn.Item("SiteURL")).Contains("./") Then htReturn.Item("SiteURL") = ""

        Try
            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConn.Open()
            dbCmd = dbConn.CreateCommand()
            sql = "UPDATE tSite SET "
            sql += "ValidFlag=1, "
            sql += "SiteName=@SiteName, "
            sql += "SiteUrl=@SiteUrl, "
            sql += "RssType='" & strType & "', "
            If strRssUrl <> "" Then
                sql += "RssUrl=@RssUrl, "
                ' Parameters can be added before CommandText is set; they stay on the command and
                ' bind by name when it runs.
                dbCmd.Parameters.AddWithValue("@RssUrl", strRssUrl)
            End If
            sql += "LastDate='" & strDate & "', "
            sql += "ModDate='" & strDate & "' "
            sql += "WHERE SiteNo=1;"
            dbCmd.CommandText = sql
            dbCmd.Parameters.AddWithValue("@SiteName", fncHtmlDecode(htReturn.Item("SiteName")))
            dbCmd.Parameters.AddWithValue("@SiteUrl", fncHtmlDecode(htReturn.Item("SiteURL")))
            dbCmd.ExecuteNonQuery()
            dbConn.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subSetSiteInfo", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Imports new items from raw feed text into tItem. The text is cut into one piece per item
    ''' with &lt;##br##&gt; markers chosen by format, older tag names are renamed to those the item
    ''' parsers read, and each piece is parsed, checked against stored ItemUrl values, filtered by
    ''' title and inserted with the next ItemNo. Header and trailer pieces parse to tables without
    ''' an ItemURL and are skipped. The connection is opened outside any Try, so a failure to open
    ''' raises to the caller.
    ''' </summary>
    Public Sub subSetRSSFeed(ByVal strXml As String, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()
        Dim dbConn As SQLiteConnection
        Dim dbRdr As SQLiteDataReader
        Dim htReturn As New Hashtable
        Dim lngStart As Integer
        Dim lngMaxItemNo, intCount, j As Integer
        Dim strFilter As String
        Dim words() As String
        Dim strType, strSql As String
        Dim strDate As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
        ' Fallback PubDate for items without a readable date: today at 00:00:00.
        Dim strTarget As String = Format(DateTime.Now, "yyyy/MM/dd 00:00:00")
        Dim strPattern As String
        Dim blnMatch As Boolean


        strType = fncRssType(strXml)
        strXml = strXml.Trim
        Select Case strType
            Case "RSS1.0"
                strXml = Replace(strXml, "</channel>", "</channel><##br##>", 1, , vbTextCompare)
                ' "<item" without ">" also splits items that carry attributes. It splits before
                ' the channel's "<items>" list too, and that piece is rejected by
                ' fncBreakdownRSS10Item.
                strXml = Replace(strXml, "<item", "<##br##><item", 1, , vbTextCompare)
                strXml = Replace(strXml, "</item>", "</item><##br##>", 1, , vbTextCompare)
            Case "RSS2.0"
                strXml = Replace(strXml, "<item>", "<##br##><item>", 1, , vbTextCompare)
                strXml = Replace(strXml, "</item>", "</item><##br##>", 1, , vbTextCompare)
                ' RSS 2.0 feeds that date items with <dc:date> have it renamed to <pubdate> so
                ' fncBreakdownRSS20Item finds it; vbTextCompare makes the rename case-insensitive.
                strXml = Replace(strXml, "<dc:date>", "<pubdate>", 1, , vbTextCompare)
                strXml = Replace(strXml, "</dc:date>", "</pubdate>", 1, , vbTextCompare)
            Case "ATOM1.0"
                strXml = Replace(strXml, "<entry>", "<##br##><entry>", 1, , vbTextCompare)
                strXml = Replace(strXml, "</entry>", "</entry><##br##>", 1, , vbTextCompare)
                ' <modified> and <issued> are renamed to the <updated> and <published> tags that
                ' fncBreakdownAtom10Item reads.
                strXml = Replace(strXml, "<modified>", "<updated>", 1, , vbTextCompare)
                strXml = Replace(strXml, "</modified>", "</updated>", 1, , vbTextCompare)
                strXml = Replace(strXml, "<issued>", "<published>", 1, , vbTextCompare)
                strXml = Replace(strXml, "</issued>", "</published>", 1, , vbTextCompare)
            Case Else
                strXml = Replace(strXml, "<item>", "<##br##><item>", 1, , vbTextCompare)
                strXml = Replace(strXml, "</item>", "</item><##br##>", 1, , vbTextCompare)
        End Select
        words = Split(strXml, "<##br##>", , vbBinaryCompare)
        dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()

        '1. 取得するitemynoの最小値
        '1.1lngMaxItemNoにtItemテーブルのitemynoの最大値をセットする
        lngMaxItemNo = 0
        dbCmd.CommandText = "SELECT MAX(ItemNo) FROM tItem;"
        dbRdr = dbCmd.ExecuteReader()
        Try
            While dbRdr.Read
                If IsDBNull(dbRdr.GetValue(0)) Then
                    lngMaxItemNo = 0
                Else
                    lngMaxItemNo = Val(dbRdr.GetValue(0))
                End If
            End While
        Finally
            dbRdr.Close()
        End Try

        '取り込みフィルター
        strPattern = fncGetFilter(strDBName, strDirDB)
        strFilter = strPattern
        ' A leading "!" is cut off the pattern used for matching; strPattern keeps it, and it is
        ' checked again below to choose the filter mode.
        If strPattern.Length > 0 Then
            If strPattern.Substring(0, 1) = "!" Then
                strFilter = strPattern.Substring(1)
            End If
        End If

        '2.1itemynoのセット  lngMaxItemNo+1
        intCount = lngMaxItemNo + 1
        Dim k As Integer
        For lngStart = 0 To words.Length - 1
            ' Lets pending window messages run between items, so event handlers can execute in the
            ' middle of this import.
            System.Windows.Forms.Application.DoEvents()
            Select Case strType
                Case "RSS1.0"
                    htReturn = fncBreakdownRSS10Item(words(lngStart))
                Case "RSS2.0"
                    htReturn = fncBreakdownRSS20Item(words(lngStart))
                Case "ATOM1.0"
                    htReturn = fncBreakdownAtom10Item(words(lngStart))
                Case Else
                    htReturn = fncBreakdownRSS20Item(words(lngStart))
            End Select

            '最目標日付処理
            If htReturn.Item("Date") = "" Then htReturn.Item("Date") = strTarget
            k = 0
            dbCmd.Parameters.Clear()
            dbCmd.CommandText = "SELECT COUNT(ItemNo) FROM tItem WHERE ItemUrl=@ItemUrl;"
            ' The lookup uses the decoded URL, the same form the INSERT stores, so "&amp;" in the
            ' feed matches "&" in the table.
            dbCmd.Parameters.AddWithValue("@ItemUrl", fncHtmlDecode(htReturn.Item("ItemURL")))
            dbRdr = dbCmd.ExecuteReader()
            Try
                While dbRdr.Read
                    If IsDBNull(dbRdr.GetValue(0)) Then
                        k = 0
                    Else
                        k = Val(dbRdr.GetValue(0))
                    End If
                End While
            Finally
                dbRdr.Close()
            End Try
            ' j ends as 1 to import and 0 to skip. An invalid regular expression sets j to 0 and
            ' skips every item, and with an empty Filter j stays 1. A plain pattern imports titles
            ' that do not match; a "!" pattern imports only titles that do match. Example: Filter
            ' "PR|AD" skips "AD: sale" and keeps "News", Filter "!Tech" keeps "Tech news" and
            ' skips "Sports", and a Filter of "!" alone leaves strFilter empty and skips
            ' everything.
            j = 1
            Try
                ' Matching runs on the decoded title and is case-sensitive.
                If Regex.IsMatch(fncHtmlDecode(htReturn.Item("Title")), strFilter) Then
                    blnMatch = True
                Else
                    blnMatch = False
                End If
            Catch ex As Exception
                j = 0
            End Try
            If j = 1 Then
                If strPattern.Length > 0 Then
                    If strPattern.Substring(0, 1) = "!" Then
                        If strFilter <> "" And blnMatch = True Then
                            j = 1
                        Else
                            j = 0
                        End If
                    Else
                        If strFilter <> "" And blnMatch = False Then
                            j = 1
                        Else
                            j = 0
                        End If
                    End If
                End If
            End If
            Try
                ' Only a new, non-empty, unfiltered URL is inserted. A filtered-out item leaves no
                ' trace, so it is tested again on every later import.
                If k = 0 And htReturn.Item("ItemURL") <> "" AndAlso j = 1 Then
                    dbCmd.Parameters.Clear()
                    strSql = "INSERT INTO tItem("
                    strSql += "ItemNo, Title, PubDate, ReadFlag, MarkFlag, "
                    strSql += "Author, Category, ItemUrl, Excerpt, Html, "
                    strSql += "Memo, RegDate, ModDate"
                    strSql += ") VALUES("
                    strSql += intCount & ", "
                    strSql += "@Title, "
                    strSql += "'" & htReturn.Item("Date") & "', "
                    strSql += "1, "
                    strSql += "0, "
                    strSql += "@Author, "
                    strSql += "@Category, "
                    strSql += "@ItemUrl, "
                    strSql += "@Excerpt, "
                    strSql += "'', "
                    strSql += "'', "
                    strSql += "'" & DateTime.Now.ToString & "', "
                    strSql += "'" & DateTime.Now.ToString & "'"
                    strSql += ");"
                    dbCmd.CommandText = strSql
                    dbCmd.Parameters.AddWithValue("@Title", fncHtmlDecode(htReturn.Item("Title")))
                    dbCmd.Parameters.AddWithValue("@Author", fncHtmlDecode(htReturn.Item("Author")))
                    dbCmd.Parameters.AddWithValue("@Category", fncHtmlDecode(htReturn.Item("Category")))
                    dbCmd.Parameters.AddWithValue("@ItemUrl", fncHtmlDecode(htReturn.Item("ItemURL")))
                    dbCmd.Parameters.AddWithValue("@Excerpt", fncHtmlDecode(htReturn.Item("Description")))
                    dbCmd.ExecuteNonQuery()
                    intCount += 1
                End If
            Catch ex As Exception
                ' An insert failure is reported for that item and the loop goes on; intCount is
                ' not advanced, so the next item takes the same number.
                Call subErrorMessage("ModuleMain/subSetRSSFeed", ex)
            End Try
        Next lngStart
        dbConn.Close()
    End Sub
    ''' <summary>
    ''' Returns the text between the first strBegin and the next strEnd, matching
    ''' case-insensitively. The found text has CR and LF removed, double quotes deleted, single
    ''' quotes turned into double quotes, and outer spaces trimmed. If strBegin is absent,
    ''' intResFlag 0 returns "" and 1 returns the input unchanged and uncleaned, which the parsers
    ''' use to unwrap optional CDATA. Example: ("&lt;b&gt;Hi 'x'&lt;/b&gt;", "&lt;b&gt;",
    ''' "&lt;/b&gt;", 0) gives Hi "x".
    ''' </summary>
    Public Function fncGetElement(ByVal strXml As String, ByVal strBegin As String, ByVal strEnd As String, ByVal intResFlag As Integer)
        Dim lngTmp1, lngTmp2 As Integer
        Dim strResult As String = ""
        If strXml.ToLower.Contains(strBegin.ToLower) Then
            lngTmp1 = InStr(strXml, strBegin, vbTextCompare)
            ' The end search starts one character past the end of strBegin, so empty content is
            ' missed: for "<t></t>" the "</t>" right after the opening tag is skipped, a later
            ' "</t>" is used if there is one, and otherwise the result is "".
            lngTmp2 = InStr(lngTmp1 + Len(strBegin) + 1, strXml, strEnd, vbTextCompare)
            If lngTmp1 = 0 Or lngTmp2 = 0 Then
                strResult = ""
            Else
                ' InStr positions are 1-based while Substring is 0-based, so
                ' lngTmp1+Len(strBegin)-1 is the 0-based index just after strBegin, and the length
                ' is the distance from there to strEnd.
                strResult = strXml.Substring(lngTmp1 + Len(strBegin) - 1, lngTmp2 - (lngTmp1 + Len(strBegin)))
            End If
            strResult = strResult.Replace(vbCr, "").Replace(vbLf, "")
            strResult = strResult.Replace("""", "")
            strResult = strResult.Replace("'", """")
            strResult = strResult.Trim()
        Else
            If intResFlag = 0 Then
                strResult = ""
            Else
                strResult = strXml
            End If
        End If

        'Return出力値
        fncGetElement = strResult

    End Function
    ''' <summary>
    ''' Renames a site database after its stored SiteName, using the same replacements and numbering
    ''' as subCreateSiteDB, and returns the new file name. The name is read and the connection
    ''' closed before File.Move. If SiteName already matches the file's own name, the file itself
    ''' counts as taken and a numbered name is chosen; an empty SiteName gives ".db", then "2.db".
    ''' On a failed move the computed name is still returned.
    ''' </summary>
    Public Function fncSetDBFileName(ByVal strOldDBName As String, ByVal strDirDB As String)
        Dim strNewDBName, strSiteName As String
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()
        Dim dbConn As SQLiteConnection
        Dim dbRdr As SQLiteDataReader

        strNewDBName = ""
        strSiteName = ""

        dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strOldDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()

        strSiteName = ""
        dbCmd.CommandText = "SELECT SiteName FROM tSite WHERE SiteNo=1;"
        dbRdr = dbCmd.ExecuteReader()
        Try
            While dbRdr.Read
                strSiteName = dbRdr.GetValue(0)
            End While
        Finally
            'データリーダー閉じる
            dbRdr.Close()
        End Try
        dbConn.Close()

        Try
            'ファイル名称更新
            Dim lLoopCount As Integer
            lLoopCount = 1
            Do
                If lLoopCount = 1 Then
                    strNewDBName = strSiteName.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_").Replace("?", "_").Replace("""", "_").Replace("<", "_").Replace(">", "_").Replace("|", "_").Replace(",", "_").Replace(";", "_").Replace(" (", "(") & ".db"
                Else
                    strNewDBName = strSiteName.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_").Replace("?", "_").Replace("""", "_").Replace("<", "_").Replace(">", "_").Replace("|", "_").Replace(",", "_").Replace(";", "_").Replace(" (", "(") & lLoopCount.ToString & ".db"
                End If

                If Not (IO.File.Exists(strDirDB & "\" & strNewDBName) Or IO.Directory.Exists(strDirDB & "\" & strNewDBName)) Then
                    Exit Do
                End If
                lLoopCount += 1
            Loop
            IO.File.Move(strDirDB & "\" & strOldDBName, strDirDB & "\" & strNewDBName)
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncSetDBFileName", ex)
        End Try
        'Return出力値
        fncSetDBFileName = strNewDBName
    End Function
    ''' <summary>
    ''' Downloads strUrl with WebClient and decodes the body with a code page chosen from an
    ''' fncEncType label: "SJIS", "EUC-JP" and "JIS" get their own page numbers, and every other
    ''' label falls to 65001. Any failure returns "" without a message, so a failed download cannot
    ''' be told apart from an empty page.
    ''' </summary>
    Public Function fncHttpGet(ByVal strUrl As String, ByVal strEncType As String)

        Dim strReturn = ""
        Dim lngEncCode As Integer
        Select Case strEncType
            Case "SJIS"
                lngEncCode = 932
            Case "EUC-JP"
                lngEncCode = 51932
            Case "JIS"
                lngEncCode = 50220
            Case Else
                lngEncCode = 65001
        End Select

        Try
            Dim objWebClient = New WebClient()
            Dim objStream As Stream = objWebClient.OpenRead(strUrl)
            Dim objSR As StreamReader = New StreamReader(objStream, System.Text.Encoding.GetEncoding(lngEncCode))
            strReturn = objSR.ReadToEnd()
            objStream.Close()
            objWebClient.Dispose()
        Catch
        End Try

        'Return出力値
        Return strReturn

    End Function
    ''' <summary>
    ''' Tree labels carry a count as "Name (n)"; this returns the part before the first " (", or the
    ''' whole label when there is none or it stands at position 0. Example: "Tech News (12)" gives
    ''' "Tech News".
    ''' </summary>
    Public Function fncNodeHead(ByVal strNodeName As String)
        Dim strOut As String
        strOut = strNodeName
        Dim intPos As Integer = strNodeName.IndexOf(" (")
        If intPos > 0 Then
            strOut = strNodeName.Substring(0, intPos)
        End If

        'Return出力値
        fncNodeHead = strOut

    End Function
    ''' <summary>
    ''' Reads the number after the first " (": ")" is removed and Val parses up to the first
    ''' non-numeric character. Examples: "Tech News (12)" gives 12, "Tech (3 new)" gives 3, and a
    ''' label without " (" gives 0.
    ''' </summary>
    Public Function fncNodeMidoku(ByVal strNodeName As String)
        Dim intPos As Integer
        Dim intOut As Integer = 0
        intPos = strNodeName.IndexOf(" (")
        If intPos > 0 Then
            intOut = Val(strNodeName.Substring(intPos + 2).Replace(")", ""))
        End If

        'Return出力値
        fncNodeMidoku = intOut

    End Function
    ''' <summary>
    ''' Writes the queued read changes. A key "folder\file" opens strDirData\folder\file and a plain
    ''' key opens strDirData\file; its list, with outer commas trimmed (",3,7," becomes "3,7"), goes
    ''' to subReadFlag with 0. A key with more than one backslash falls into the Else branch and
    ''' uses only its first part. The table is cleared afterwards even when updates failed, because
    ''' subReadFlag handles its own errors.
    ''' </summary>
    Public Sub subFlushKidoku()
        Dim strKey As String
        For Each strKey In htKidoku.Keys
            Dim strTmp As String = htKidoku.Item(strKey).ToString
            strTmp = strTmp.Trim(",")
            Dim strDBName As String
            Dim strDirDB As String
            Dim strArrKey() As String = Nothing
            strArrKey = strKey.Split("\")
            If strArrKey.Length = 2 Then
                strDirDB = strDirData & "\" & strArrKey(0)
                strDBName = strArrKey(1)
            Else
                strDirDB = strDirData
                strDBName = strArrKey(0)
            End If
            subReadFlag(0, strDBName, strDirDB, strTmp)
        Next strKey
        htKidoku.Clear()
    End Sub
    ''' <summary>
    ''' Replaces a fixed set of named entities and then narrows full-width letters and digits;
    ''' Nothing or "" returns "". Numeric entities other than "&amp;#39;" stay as written.
    ''' "&amp;amp;" is replaced before "&amp;lt;", so "&amp;amp;lt;" becomes "&amp;lt;" and then
    ''' "&lt;" in a single call.
    ''' </summary>
    Public Function fncHtmlDecode(ByVal strHtml As String) As String

        If strHtml = Nothing Then
            fncHtmlDecode = ""
            Exit Function
        End If

        strHtml = strHtml.Replace("&quot;", """").Replace("&amp;", "&").Replace("&lt;", "<").Replace("&gt;", ">")
        strHtml = strHtml.Replace("&nbsp;", " ").Replace("&cent;", "¢").Replace("&pound;", "£").Replace("&curren;", "¤")
        strHtml = strHtml.Replace("&yen;", "¥").Replace("&brvbar;", "¦").Replace("&sect;", "§").Replace("&uml;", "¨")
        strHtml = strHtml.Replace("&copy;", "©").Replace("&reg;", "®").Replace("&euro;", "€").Replace("&trade;", "™")
        ' "&#39;" is removed rather than turned into an apostrophe.
        strHtml = strHtml.Replace("&infin;", "∞").Replace("&#39;", "")

        ' Every stored title, author and URL passes through here, so full-width letters and digits
        ' in an ItemUrl are narrowed too, and duplicate checks compare that narrowed form.
        strHtml = fncWideAlphaNumToNarrow(strHtml)

        'Return出力値
        fncHtmlDecode = strHtml
    End Function
    ''' <summary>
    ''' Replaces the nine characters Windows forbids in file names with strAlt; fncConvertFileName
    ''' passes "", so they are simply removed. Unlike the database naming rule, it leaves commas and
    ''' semicolons alone.
    ''' </summary>
    Public Function fncFL(ByVal strText As String, ByVal strAlt As String) As String

        Dim strTmp As String
        strTmp = strText.Replace("\", strAlt).Replace("/", strAlt).Replace(":", strAlt).Replace("*", strAlt).Replace("?", strAlt).Replace("""", strAlt).Replace("<", strAlt).Replace(">", strAlt).Replace("|", strAlt)

        'Return出力値
        fncFL = strTmp
    End Function
    ''' <summary>
    ''' Reshapes feed dates so CDate can read them. Only the steps below are applied, and no time
    ''' zone shift is made.
    ''' </summary>
    Public Function fncConvDate(ByVal strText As String) As String

        ' Drops a trailing space followed by two capital letters and T, such as " GMT" or " JST".
        strText = Regex.Replace(strText, "\s[A-Z][A-Z]T$", "", RegexOptions.Singleline)
        ' Replaces the T between date and time digits with a space; the pattern is a digit, an
        ' optional character, T, a digit and an optional character, so "01T10" becomes "01 10".
        strText = Regex.Replace(strText, "(?<num1>[0-9].?)T(?<num2>[0-9].?)", "${num1} ${num2}", RegexOptions.Singleline)
        ' Drops a trailing Z after a digit, so the time is then read as local time.
        strText = Regex.Replace(strText, "(?<num1>[0-9].?)Z$", "${num1}", RegexOptions.Singleline)
        ' Only the +09:00 offset, with or without the leading zero, is removed; other offsets stay
        ' in the text for CDate to deal with.
        strText = strText.Replace("+09:00", "").Replace("+9:00", "")

        Return strText
    End Function
    ''' <summary>
    ''' Deletes files in one directory by pattern. The file-name part of strPath goes to
    ''' Directory.GetFiles, so a wildcard such as "*.html" deletes every match in that directory and
    ''' none below it; a missing directory returns silently.
    ''' </summary>
    Public Sub subDeleteFile(ByVal strPath As String)
        Try
            Dim strFileName As String = System.IO.Path.GetFileName(strPath)
            Dim strDirName As String = System.IO.Path.GetDirectoryName(strPath)
            If Not System.IO.Directory.Exists(strDirName) Then Exit Sub
            Dim strFiles() As String = System.IO.Directory.GetFiles(strDirName, strFileName, System.IO.SearchOption.TopDirectoryOnly)
            Dim strFile As String
            For Each strFile In strFiles
                System.IO.File.Delete(strFile)
            Next strFile
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subDeleteFile", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Puts strRep into every "#A1#" of strKey, case-sensitively; for example "Saved #A1# items"
    ''' with "5" gives "Saved 5 items".
    ''' </summary>
    Public Function RetMsg(ByVal strKey As String, ByVal strRep As String)
        Dim strWork As String = strKey
        strWork = Replace(strWork, "#A1#", strRep, , , vbBinaryCompare)

        'Return出力値
        RetMsg = strWork

    End Function
    ''' <summary>
    ''' Returns R, G and B as a three-element array of strings, each byte stored as its decimal
    ''' text.
    ''' </summary>
    Public Function fncColorVbNum(ByVal clrColor As Color)
        Dim r = New String(2) {}
        r(0) = clrColor.R
        r(1) = clrColor.G
        r(2) = clrColor.B
        'Return値
        fncColorVbNum = r
    End Function
    ''' <summary>
    ''' Formats a colour as "#RRGGBB" in upper-case hex, the form kept in the ini file and read back
    ''' by fncColorHexVb; alpha is dropped. Example: R 255, G 238, B 255 gives "#FFEEFF".
    ''' </summary>
    Public Function fncColorVbHex(ByVal clrColor As Color) As String
        Dim strColor As String = String.Format("#{0:X2}{1:X2}{2:X2}", clrColor.R, clrColor.G, clrColor.B)
        'Return値
        fncColorVbHex = strColor
    End Function
    Function fncColorNumVb(ByVal intR As Integer, ByVal intG As Integer, ByVal intB As Integer) As Color
        Dim clrColor As Color = Color.FromArgb(intR, intG, intB)
        'Return値
        fncColorNumVb = clrColor
    End Function
    ''' <summary>
    ''' Any string of length 7 is cut into three hex pairs after its first character, whatever that
    ''' character is, and any other length gives black, so "FFEEFF" without "#" becomes black. A bad
    ''' hex pair makes Convert.ToInt32 throw, which ReflectIni catches to fall back to the default
    ''' colour.
    ''' </summary>
    Function fncColorHexVb(ByVal strColor As String) As Color
        Dim clrColor As Color
        If strColor.Length = 7 Then
            clrColor = Color.FromArgb(Convert.ToInt32(strColor.Substring(1, 2), 16), Convert.ToInt32(strColor.Substring(3, 2), 16), Convert.ToInt32(strColor.Substring(5, 2), 16))
        Else
            clrColor = Color.FromArgb(0, 0, 0)
        End If

        'Return値
        fncColorHexVb = clrColor
    End Function
    ''' <summary>
    ''' Copies the live window bounds, splitter positions, column widths and grid colours into
    ''' htConfig, records collapsed top-level folders, and writes each strArrDef key found in
    ''' htConfig as a "key=value" line, in strArrDef order, to the .ini beside the executable. The
    ''' file is overwritten in Encoding.Default, the encoding VarIniFile reads with.
    ''' </summary>
    Public Sub SaveConfig()
        Dim i As Integer
        Dim sw As StreamWriter
        Dim arr() As String
        Dim strConfig, strPath, strinit, strList As String
        Try
            'カレントフォルダのパスとファイル名称を取り出す
            htConfig("Window_X") = FormMain.Location.X
            htConfig("Window_Y") = FormMain.Location.Y
            htConfig("Window_Width") = FormMain.Width
            htConfig("Window_Height") = FormMain.Height
            htConfig("Tree_Sprit") = FormMain.SplitContainer1.SplitterDistance
            htConfig("Grid_Sprit") = FormMain.SplitContainer2.SplitterDistance
            htConfig("Col_Read") = FormMain.DataGridView.Columns(0).Width
            htConfig("Col_Mark") = FormMain.DataGridView.Columns(1).Width
            htConfig("Col_Title") = FormMain.DataGridView.Columns(2).Width
            htConfig("Col_Date") = FormMain.DataGridView.Columns(3).Width
            htConfig("Col_SiteName") = FormMain.DataGridView.Columns(4).Width
            ' Columns 5 to 7 have no width setting; only columns 0 to 4, 8 and 9 are saved, the
            ' same set ReflectIni restores.
            htConfig("Col_Author") = FormMain.DataGridView.Columns(8).Width
            htConfig("Col_Category") = FormMain.DataGridView.Columns(9).Width
            htConfig("Grid_Fore_Color") = fncColorVbHex(FormMain.DataGridView.DefaultCellStyle.ForeColor)
            htConfig("Grid_Back_Color") = fncColorVbHex(FormMain.DataGridView.DefaultCellStyle.BackColor)
            htConfig("Grid_Sel_Fore_Color") = fncColorVbHex(FormMain.DataGridView.DefaultCellStyle.SelectionForeColor)
            htConfig("Grid_Sel_Back_Color") = fncColorVbHex(FormMain.DataGridView.DefaultCellStyle.SelectionBackColor)
            htConfig("Grid_Alt_Back_Color") = fncColorVbHex(FormMain.DataGridView.AlternatingRowsDefaultCellStyle.BackColor)
            strList = ""
            ' Closed_Folder lists the label heads of collapsed folder nodes (ImageIndex 3 or more)
            ' directly under the root, joined with "/"; for example collapsed "News (3)" and
            ' "Blogs" give "News/Blogs".
            For i = 0 To FormMain.TreeView.Nodes(0).Nodes.Count - 1
                If FormMain.TreeView.Nodes(0).Nodes(i).ImageIndex >= 3 And FormMain.TreeView.Nodes(0).Nodes(i).IsExpanded = False Then
                    strList += fncNodeHead(FormMain.TreeView.Nodes(0).Nodes(i).Text) & "/"
                End If
            Next i
            strList = strList.Trim("/")
            htConfig("Closed_Folder") = strList
            ' A window placed partly off the left or top edge is saved at 0 rather than at a
            ' negative coordinate.
            If htConfig("Window_X") < 0 Then htConfig("Window_X") = 0
            If htConfig("Window_Y") < 0 Then htConfig("Window_Y") = 0
            strinit = ""
            For i = 0 To strArrDef.Length - 1
                arr = Split(strArrDef(i), ";")
                If htConfig.ContainsKey(arr(0)) = True Then
                    ' SPMode is written only when it differs from its default. Otherwise the line is
                    ' left out, and the next start takes the default from strArrDef.
                    If arr(0) = "SPMode" Then
                        If htConfig(arr(0)) <> htDefault(arr(0)) Then
                            strinit += arr(0) & "=" & htConfig(arr(0)) & vbNewLine
                        End If
                    Else
                        strinit += arr(0) & "=" & htConfig(arr(0)) & vbNewLine
                    End If
                End If
            Next i
            strPath = System.IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")
            sw = New System.IO.StreamWriter(strPath, False, System.Text.Encoding.Default)
            sw.Write(strinit)
            sw.Close()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/SaveConfig", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the 42 built-in settings. Each strArrDef entry is "key;Japanese description;English
    ''' description;default", and the loop splits it on ";" to fill htDescJ, htDescE, htConfig and
    ''' htDefault under the same key. It must run before VarIniFile, which accepts only keys already
    ''' in htConfig, and before SaveConfig, which walks strArrDef. An entry ending in ";" gives an
    ''' empty default.
    ''' </summary>
    Public Sub VarDefault()
        Dim i As Integer
        Dim arr() As String

        strArrDef(0) = "Window_X;ウィンドウの位置 X座標;Window Location X;100"
        strArrDef(1) = "Window_Y;ウィンドウの位置 Y座標;Window Location Y;100"
        strArrDef(2) = "Window_Width;ウィンドウの横幅;Window Width;800"
        strArrDef(3) = "Window_Height;ウィンドウの高さ;Window Height;600"
        strArrDef(4) = "Window_Startup;起動時のウィンドウ状態;Window State On Startup;1"
        strArrDef(5) = "Tree_Sprit;ツリーの境界線の位置;Treeview Split Distance;200"
        strArrDef(6) = "Grid_Sprit;グリッドの境界線の位置;Grid Split Distance;220"
        strArrDef(7) = "Task_Tray;タスクトレイに常駐する;Use Task Tray;0"
        strArrDef(8) = "Auto_Scroll;自動スクロール;Auto Scroll;0"
        strArrDef(9) = "Select_Open;記事選択時にページを開く;Open Page When Selecting Item;0"
        strArrDef(10) = "Next_Item;次に選択する記事;Next Selected Item (All/Unread);0"
        strArrDef(11) = "Folder_Selection;フォルダ選択時に表示する記事;Display Item On Folder Selection (Unread/Unread+Mark);0"
        strArrDef(12) = "Closed_Folder;ツリーで閉じておくフォルダ;Closed Folder On Startup;"
        strArrDef(13) = "Col_Read;列幅　未読;Column Width Read;30"
        strArrDef(14) = "Col_Mark;列幅　マーク;Column Width Mark;30"
        strArrDef(15) = "Col_Title;列幅　タイトル;Column Width Title;700"
        strArrDef(16) = "Col_Date;列幅　日付;Column Width Date;220"
        strArrDef(17) = "Col_SiteName;列幅　サイト名;Column Width Site Name;200"
        strArrDef(18) = "Col_Author;列幅　作者;Column Width Author;100"
        strArrDef(19) = "Col_Category;列幅　カテゴリー;Column Width Category;100"
        strArrDef(20) = "Tree_Font_Size;ツリーのフォントサイズ;Treeview Font Size;10"
        strArrDef(21) = "Tree_Item_Height;ツリーの行の高さ;Treeview Item Height;22"
        strArrDef(22) = "Grid_Font_Size;グリッドのフォントサイズ;Grid Font Size;12"
        strArrDef(23) = "Grid_Row_Height;グリッドの行の高さ;Grid Row Height;25"
        strArrDef(24) = "Grid_Fore_Color;グリッドの文字色;Grid Fore Color;#000000"
        strArrDef(25) = "Grid_Back_Color;グリッドの背景色;Grid Back Color;#FFFFFF"
        strArrDef(26) = "Grid_Sel_Fore_Color;グリッドのカーソル行の文字色;Grid Selection Fore Color;#0000FF"
        strArrDef(27) = "Grid_Sel_Back_Color;グリッドのカーソル行の背景色;Grid Selection Back Color;#FFEEFF"
        strArrDef(28) = "Grid_Alt_Back_Color;グリッドの偶数行の背景色;Grid Alternate Back Color;#EEEEEE"
        strArrDef(29) = "Auto_Update;自動更新の有無;Auto Update;0"
        strArrDef(30) = "Update_Interval;自動更新の間隔;Update Interval;5"
        strArrDef(31) = "ExtBrowser;外部ブラウザ;External Browser;0"
        strArrDef(32) = "ExtBrowser_Path;外部ブラウザのパス;External Browser Path;"
        strArrDef(33) = "Mark_Html;マークを付けるとHTMLファイル自動保存;Html File Auto Save When Marking;0"
        strArrDef(34) = "Mark_Mht;マークを付けるとMHTファイル自動保存;Mht File Auto Save When Marking;0"
        strArrDef(35) = "Mht_Mark;HTML/MHTファイルを自動保存するマーク;Html/Mht File Auto Save Mark;1/1/1/1/1"
        ' The default name rule uses placeholders that fncConvertFileName replaces: [d] date, [m]
        ' mark, [s] database name and [t] title.
        strArrDef(36) = "Mht_File;HTML/MHTファイル保存時のファイル名の規則;Html/Mht File Name Rule;[d]_[m]_[s]_[t]"
        strArrDef(37) = "Mht_Remove_Script;HTML/MHTファイル取得時SCRIPTタグ除去;Strip Script Tag When Getting Html/Mht;0"
        strArrDef(38) = "Mht_Remove_Iframe;HTML/MHTファイル取得時IFRAMEタグ除去;Strip Iframe Tag When Getting Html/Mht;0"
        strArrDef(39) = "Mht_Recursive;HTML/MHTファイル取得時再帰的ファイル取得;Allow Recursive File Retrieval When Getting Html/Mht;0"
        strArrDef(40) = "Mht_Suppress_Error;HTML/MHTファイル取得時のエラーメッセージ表示抑制;Suppress Error Message When Getting Html/Mht;0"
        strArrDef(41) = "SPMode;特別モード;SPMode;1"

        For i = 0 To strArrDef.Length - 1
            arr = Split(strArrDef(i), ";")
            htDescJ.Item(arr(0)) = arr(1)
            htDescE.Item(arr(0)) = arr(2)
            htConfig.Item(arr(0)) = arr(3)
            htDefault.Item(arr(0)) = arr(3)
        Next i
    End Sub
    ''' <summary>
    ''' Overlays htConfig with "key=value" lines from the .ini beside the executable. Empty lines,
    ''' lines starting with "#" and lines without "=" are skipped, and unknown keys and empty values
    ''' are ignored. The numeric keys are then converted with Val and clamped. A missing file exits
    ''' before that step, so the defaults stay strings such as "100".
    ''' </summary>
    Public Sub VarIniFile()
        Try
            Dim strPath As String
            Dim strText As String
            Dim sr As System.IO.StreamReader
            Dim arr() As String
            strPath = System.IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")
            If Not File.Exists(strPath) Then Exit Sub
            sr = New System.IO.StreamReader(strPath, System.Text.Encoding.Default)
            Do
                strText = sr.ReadLine()
                If strText Is Nothing Then Exit Do
                If strText <> "" Then
                    If strText.Substring(0, 1) <> "#" And strText.Contains("=") = True Then
                        ' Swapping only the first "=" for a tab before splitting keeps later "="
                        ' characters in the value; for example "ExtBrowser_Path=C:\a=b.exe" gives
                        ' the value "C:\a=b.exe".
                        strText = Replace(strText, "=", vbTab, 1, 1, vbBinaryCompare)
                        arr = Split(strText, vbTab)
                        If htConfig.ContainsKey(arr(0)) = True And arr(1) <> "" Then
                            htConfig(arr(0)) = arr(1)
                        End If
                    End If
                End If
            Loop
            sr.Close()

            htConfig("Window_X") = Val(htConfig("Window_X"))
            htConfig("Window_Y") = Val(htConfig("Window_Y"))
            htConfig("Window_Width") = Val(htConfig("Window_Width"))
            htConfig("Window_Height") = Val(htConfig("Window_Height"))
            htConfig("Window_Startup") = Val(htConfig("Window_Startup"))
            htConfig("Tree_Sprit") = Val(htConfig("Tree_Sprit"))
            htConfig("Grid_Sprit") = Val(htConfig("Grid_Sprit"))
            htConfig("Task_Tray") = Val(htConfig("Task_Tray"))
            htConfig("Auto_Scroll") = Val(htConfig("Auto_Scroll"))
            htConfig("Select_Open") = Val(htConfig("Select_Open"))
            htConfig("Next_Item") = Val(htConfig("Next_Item"))
            htConfig("Folder_Selection") = Val(htConfig("Folder_Selection"))
            htConfig("Col_Read") = Val(htConfig("Col_Read"))
            htConfig("Col_Mark") = Val(htConfig("Col_Mark"))
            htConfig("Col_Title") = Val(htConfig("Col_Title"))
            htConfig("Col_Date") = Val(htConfig("Col_Date"))
            htConfig("Col_SiteName") = Val(htConfig("Col_SiteName"))
            htConfig("Col_Author") = Val(htConfig("Col_Author"))
            htConfig("Col_Category") = Val(htConfig("Col_Category"))
            htConfig("Tree_Font_Size") = Val(htConfig("Tree_Font_Size"))
            htConfig("Tree_Item_Height") = Val(htConfig("Tree_Item_Height"))
            htConfig("Grid_Font_Size") = Val(htConfig("Grid_Font_Size"))
            htConfig("Grid_Row_Height") = Val(htConfig("Grid_Row_Height"))
            htConfig("Auto_Update") = Val(htConfig("Auto_Update"))
            htConfig("Update_Interval") = Val(htConfig("Update_Interval"))
            htConfig("ExtBrowser") = Val(htConfig("ExtBrowser"))
            htConfig("Mark_Html") = Val(htConfig("Mark_Html"))
            htConfig("Mark_Mht") = Val(htConfig("Mark_Mht"))
            htConfig("Mht_Remove_Script") = Val(htConfig("Mht_Remove_Script"))
            htConfig("Mht_Remove_Iframe") = Val(htConfig("Mht_Remove_Iframe"))
            htConfig("Mht_Recursive") = Val(htConfig("Mht_Recursive"))
            htConfig("Mht_Suppress_Error") = Val(htConfig("Mht_Suppress_Error"))
            htConfig("SPMode") = Val(htConfig("SPMode"))

            If htConfig("Window_X") < 0 Then htConfig("Window_X") = 0
            If htConfig("Window_Y") < 0 Then htConfig("Window_Y") = 0
            ' A width or height below 100 goes back to the default, 800 or 600.
            If htConfig("Window_Width") < 100 Then htConfig("Window_Width") = htDefault("Window_Width")
            If htConfig("Window_Height") < 100 Then htConfig("Window_Height") = htDefault("Window_Height")
            If htConfig("Window_Startup") < 0 Then htConfig("Window_Startup") = 0
            If htConfig("Tree_Sprit") < 25 Then htConfig("Tree_Sprit") = htDefault("Tree_Sprit")
            If htConfig("Grid_Sprit") < 25 Then htConfig("Grid_Sprit") = htDefault("Grid_Sprit")
            ' For Task_Tray, Auto_Scroll and Select_Open the floor is 1 but the default is 0, so
            ' any value below 1 ends up as 0.
            If htConfig("Task_Tray") < 1 Then htConfig("Task_Tray") = htDefault("Task_Tray")
            If htConfig("Auto_Scroll") < 1 Then htConfig("Auto_Scroll") = htDefault("Auto_Scroll")
            If htConfig("Select_Open") < 1 Then htConfig("Select_Open") = htDefault("Select_Open")
            If htConfig("Next_Item") < 0 Then htConfig("Next_Item") = htDefault("Next_Item")
            If htConfig("Folder_Selection") < 0 Then htConfig("Folder_Selection") = htDefault("Folder_Selection")
            If htConfig("Col_Read") < 0 Then htConfig("Col_Read") = 0
            If htConfig("Col_Mark") < 0 Then htConfig("Col_Mark") = 0
            If htConfig("Col_Title") < 0 Then htConfig("Col_Title") = 0
            If htConfig("Col_Date") < 0 Then htConfig("Col_Date") = 0
            If htConfig("Col_SiteName") < 0 Then htConfig("Col_SiteName") = 0
            If htConfig("Col_Author") < 0 Then htConfig("Col_Author") = 0
            If htConfig("Col_Category") < 0 Then htConfig("Col_Category") = 0
            If htConfig("Tree_Font_Size") < 8 Then htConfig("Tree_Font_Size") = htDefault("Tree_Font_Size")
            If htConfig("Tree_Item_Height") < 5 Then htConfig("Tree_Item_Height") = htDefault("Tree_Item_Height")
            If htConfig("Grid_Font_Size") < 8 Then htConfig("Grid_Font_Size") = htDefault("Grid_Font_Size")
            If htConfig("Grid_Row_Height") < 5 Then htConfig("Grid_Row_Height") = htDefault("Grid_Row_Height")
            If htConfig("Auto_Update") < 0 Then htConfig("Auto_Update") = 0
            If htConfig("Update_Interval") < 1 Then htConfig("Update_Interval") = htDefault("Update_Interval")
            If htConfig("ExtBrowser") < 0 Then htConfig("ExtBrowser") = 0
            If htConfig("Mark_Html") < 0 Then htConfig("Mark_Html") = 0
            If htConfig("Mark_Mht") < 0 Then htConfig("Mark_Mht") = 0
            If htConfig("Mht_Remove_Script") < 0 Then htConfig("Mht_Remove_Script") = 0
            If htConfig("Mht_Remove_Iframe") < 0 Then htConfig("Mht_Remove_Iframe") = 0
            If htConfig("Mht_Recursive") < 0 Then htConfig("Mht_Recursive") = 0
            If htConfig("Mht_Suppress_Error") < 0 Then htConfig("Mht_Suppress_Error") = 0
            If htConfig("SPMode") < 0 Then htConfig("SPMode") = 0
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/VarIniFile", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Pushes htConfig into FormMain. intFlag 0 also restores bounds, splitters and column widths;
    ''' any other value applies only the grid look, tray icon, menu options and timer. Each colour
    ''' has its own Try, and a bad value is replaced by its default in htConfig and applied, so the
    ''' next SaveConfig writes the default.
    ''' </summary>
    Public Sub ReflectIni(ByVal intFlag As Integer)

        'ウィンドウ位置復元
        If intFlag = 0 Then
            FormMain.SetDesktopBounds(htConfig("Window_X"), htConfig("Window_Y"), htConfig("Window_Width"), htConfig("Window_Height"))
            FormMain.SplitContainer1.SplitterDistance = htConfig("Tree_Sprit")
            FormMain.SplitContainer2.SplitterDistance = htConfig("Grid_Sprit")
            FormMain.DataGridView.Columns(0).Width = htConfig("Col_Read")
            FormMain.DataGridView.Columns(1).Width = htConfig("Col_Mark")
            FormMain.DataGridView.Columns(2).Width = htConfig("Col_Title")
            FormMain.DataGridView.Columns(3).Width = htConfig("Col_Date")
            FormMain.DataGridView.Columns(4).Width = htConfig("Col_SiteName")
            FormMain.DataGridView.Columns(8).Width = htConfig("Col_Author")
            FormMain.DataGridView.Columns(9).Width = htConfig("Col_Category")
        End If
        FormMain.DataGridView.RowTemplate.Height = htConfig("Grid_Row_Height")
        ' The size comes from Grid_Font_Size, while the font family is kept from the current
        ' template font.
        FormMain.DataGridView.RowTemplate.DefaultCellStyle.Font = New Font(FormMain.DataGridView.RowTemplate.DefaultCellStyle.Font.FontFamily, (htConfig("Grid_Font_Size")), FontStyle.Regular)

        'グリッド文字色
        Try
            FormMain.DataGridView.DefaultCellStyle.ForeColor = fncColorHexVb(htConfig("Grid_Fore_Color"))
        Catch ex As Exception
            htConfig("Grid_Fore_Color") = htDefault("Grid_Fore_Color")
            FormMain.DataGridView.DefaultCellStyle.ForeColor = fncColorHexVb(htConfig("Grid_Fore_Color"))
        End Try

        'グリッド背景色
        Try
            FormMain.DataGridView.DefaultCellStyle.BackColor = fncColorHexVb(htConfig("Grid_Back_Color"))
        Catch ex As Exception
            htConfig("Grid_Back_Color") = htDefault("Grid_Back_Color")
            FormMain.DataGridView.DefaultCellStyle.BackColor = fncColorHexVb(htConfig("Grid_Back_Color"))
        End Try

        'グリッドカーソル文字色
        Try
            FormMain.DataGridView.DefaultCellStyle.SelectionForeColor = fncColorHexVb(htConfig("Grid_Sel_Fore_Color"))
        Catch ex As Exception
            htConfig("Grid_Sel_Fore_Color") = htDefault("Grid_Sel_Fore_Color")
            FormMain.DataGridView.DefaultCellStyle.SelectionForeColor = fncColorHexVb(htConfig("Grid_Sel_Fore_Color"))
        End Try

        'グリッドカーソル背景色
        Try
            FormMain.DataGridView.DefaultCellStyle.SelectionBackColor = fncColorHexVb(htConfig("Grid_Sel_Back_Color"))
        Catch ex As Exception
            htConfig("Grid_Sel_Back_Color") = htDefault("Grid_Sel_Back_Color")
            FormMain.DataGridView.DefaultCellStyle.SelectionBackColor = fncColorHexVb(htConfig("Grid_Sel_Back_Color"))
        End Try

        'グリッド偶数行背景色
        Try
            FormMain.DataGridView.AlternatingRowsDefaultCellStyle.BackColor = fncColorHexVb(htConfig("Grid_Alt_Back_Color"))
        Catch ex As Exception
            htConfig("Grid_Alt_Back_Color") = htDefault("Grid_Alt_Back_Color")
            FormMain.DataGridView.AlternatingRowsDefaultCellStyle.BackColor = fncColorHexVb(htConfig("Grid_Alt_Back_Color"))
        End Try
        If htConfig("Task_Tray") = 1 Then
            FormMain.NotifyIcon1.Visible = True
        Else
            FormMain.NotifyIcon1.Visible = False
        End If
        FormMain.subAutoScroll(htConfig("Auto_Scroll"))
        FormMain.subSelectOpen(htConfig("Select_Open"))
        FormMain.subExternalBrowser(htConfig("ExtBrowser"))
        ' The menu click handlers are called directly with Nothing arguments to reuse their logic;
        ' values other than 0 or 1 leave the menu state as it was.
        Select Case htConfig("Next_Item")
            Case 0
                Call FormMain.tsmenuNextSelRow_Click(Nothing, Nothing)
            Case 1
                Call FormMain.tsmenuNextSelUnread_Click(Nothing, Nothing)
        End Select
        Select Case htConfig("Folder_Selection")
            Case 0
                Call FormMain.tsmenuFolderMidoku_Click(Nothing, Nothing)
            Case 1
                Call FormMain.tsmenuFolderMark_Click(Nothing, Nothing)
        End Select
        Call subSetAutoUpdate()

    End Sub
    ''' <summary>
    ''' Update_Interval is in minutes: 5 gives 5 × 60 × 1000 = 300000 ms. Any Auto_Update other than
    ''' 1 stops the timer, and VarIniFile keeps the interval at 1 or more.
    ''' </summary>
    Public Sub subSetAutoUpdate()

        If htConfig("Auto_Update") = 1 Then
            FormMain.Timer_AutoUpdate.Enabled = True
            FormMain.Timer_AutoUpdate.Interval = htConfig("Update_Interval") * 60 * 1000
        Else
            FormMain.Timer_AutoUpdate.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns a DataSet of one site database's items for the grid, with constant SiteName, Folder
    ''' and DBName columns and ReadOrgFlag and MarkOrgFlag copies of the flags as loaded.
    ''' intMidokuMarkFlag 0 returns ReadFlag=1 rows, 1 also returns marked rows, and any other value
    ''' returns every row, sorted by date alone. Folder is "" for databases directly in strDirData
    ''' and the directory name otherwise. On error it reports and returns Nothing.
    ''' </summary>
    Public Function fncDataSet(ByVal intMidokuMarkFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")

        Try

            Dim da As SQLiteDataAdapter
            Dim dbCmd As SQLiteCommand
            Dim ds As DataSet

            'Folderの取得
            Dim strFolder As String
            If strDirDB = strDirData Then
                strFolder = ""
            Else
                strFolder = System.IO.Path.GetFileName(strDirDB)
            End If

            'サイト名
            Dim strSiteName As String
            strSiteName = fncGetSiteName(strDBName, strDirDB)
            Dim outString As String
            ' SUBSTR(PubDate,1,16) cuts the seconds off the yyyy/MM/dd HH:mm:ss form written at
            ' import.
            outString = "SELECT Title, SUBSTR(PubDate,1,16) As PubDate, @SiteName AS SiteName, ItemNo, ReadFlag, MarkFlag, Author, Category, ItemUrl, "
            outString += "Excerpt, Html, Memo, RegDate, ModDate, @Folder AS Folder, @DBName AS DBName, ReadFlag AS ReadOrgFlag, MarkFlag AS MarkOrgFlag "
            outString += "FROM tItem "

            Select Case intMidokuMarkFlag
                Case 0
                    outString += "WHERE ReadFlag=1 "
                    ' ReadFlag=1 rows come first, higher marks next, then the newest dates;
                    ' sorting PubDate as text gives date order only because the stored form is
                    ' zero-padded yyyy/MM/dd HH:mm:ss.
                    outString += "ORDER BY ReadFlag DESC, MarkFlag DESC, PubDate DESC;"
                Case 1
                    outString += "WHERE (ReadFlag=1 OR MarkFlag>=1) "
                    outString += "ORDER BY ReadFlag DESC, MarkFlag DESC, PubDate DESC;"
                Case Else
                    outString += "ORDER BY PubDate DESC;"
            End Select
            dbCmd = New SQLiteCommand(outString, dbConn)
            dbCmd.Parameters.AddWithValue("@SiteName", strSiteName)
            dbCmd.Parameters.AddWithValue("@Folder", strFolder)
            dbCmd.Parameters.AddWithValue("@DBName", strDBName)
            da = New SQLiteDataAdapter(dbCmd)
            ds = New DataSet()

            dbConn.Open()
            ' The whole comma-separated string is one table name, so Fill creates a single
            ' DataTable under that exact name, also reachable as Tables(0).
            da.Fill(ds, "Title,PubDate,SiteName,Author,Category,ItemNo,ReadFlag,MarkFlag,ItemUrl,Excerpt,Html,Memo,RegDate,ModDate,Folder,DBName,ReadOrgFlag,MarkOrgFlag")
            dbConn.Close()
            Return ds
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncDataSet", ex)
            Return Nothing
        End Try
    End Function
    Public Function fncExtractDataSet(ByVal strKeyword As String, ByVal intTitleFlag As Integer, ByVal intExerptFlag As Integer, ByVal intMemoFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")

        Try
            Dim da As SQLiteDataAdapter
            Dim dbCmd As SQLiteCommand
            Dim ds As DataSet

            'Folderの取得
            Dim strFolder As String
            If strDirDB = strDirData Then
                strFolder = ""
            Else
                strFolder = System.IO.Path.GetFileName(strDirDB)
            End If

            'サイト名
            Dim strSiteName, strKeywords, outString As String
            strSiteName = fncGetSiteName(strDBName, strDirDB)

            'キーワード
            strKeywords = ""
            If intTitleFlag = 1 Then
                strKeywords += "UPPER(Title) LIKE @Keyword,"
            End If
            If intExerptFlag = 1 Then
                strKeywords += "UPPER(Excerpt) LIKE @Keyword,"
            End If
            If intMemoFlag = 1 Then
                strKeywords += "UPPER(Memo) LIKE @Keyword,"
            End If

            ' Each clause is written with a trailing comma, the outer commas are trimmed, and the
            ' remaining commas become " OR "; this works because the clause texts contain no
            ' commas of their own.
            strKeywords = strKeywords.Trim(",")
            strKeywords = strKeywords.Replace(",", " OR ")

            'アイテム
            outString = "SELECT Title, SUBSTR(PubDate,1,16) As PubDate, @SiteName AS SiteName, ItemNo, ReadFlag, MarkFlag, Author, Category, ItemUrl, "
            outString += "Excerpt, Html, Memo, RegDate, ModDate, @Folder AS Folder, @DBName AS DBName, ReadFlag AS ReadOrgFlag, MarkFlag AS MarkOrgFlag "
            outString += "FROM tItem "
            outString += "WHERE (" & strKeywords & ") "
            outString += "ORDER BY PubDate DESC;"
            dbCmd = New SQLiteCommand(outString, dbConn)
            dbCmd.Parameters.AddWithValue("@Keyword", "%" & strKeyword.ToUpper() & "%")
            dbCmd.Parameters.AddWithValue("@SiteName", strSiteName)
            dbCmd.Parameters.AddWithValue("@Folder", strFolder)
            dbCmd.Parameters.AddWithValue("@DBName", strDBName)
            da = New SQLiteDataAdapter(dbCmd)
            ds = New DataSet()
            dbConn.Open()
            da.Fill(ds, "Title,PubDate,SiteName,Author,Category,ItemNo,ReadFlag,MarkFlag,ItemUrl,Excerpt,Html,Memo,RegDate,ModDate,Folder,DBName,ReadOrgFlag,MarkOrgFlag")
            dbConn.Close()
            Return ds
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncExtractDataSet", ex)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same keyword test as fncExtractDataSet, but it returns only the matching ItemNo values as a
    ''' String array, in the order fncDataSet uses. No match, or an error after its message, gives
    ''' an array holding one empty string, because Split of "" returns one element rather than none.
    ''' </summary>
    Public Function fncFindItem(ByVal strKeyword As String, ByVal intTitleFlag As Integer, ByVal intExerptFlag As Integer, ByVal intMemoFlag As Integer, ByVal strDBName As String, ByVal strDirDB As String)
        Dim strKeywords, strSql As String
        Dim arrOut() As String
        Dim strList As String = ""
        Dim dbConn As SQLiteConnection
        Dim dbCmd As SQLiteCommand
        Dim dbRdr As SQLiteDataReader
        Dim i As Integer = 0

        Try
            strKeywords = ""
            If intTitleFlag = 1 Then
                strKeywords += "UPPER(Title) LIKE @Keyword,"
            End If
            If intExerptFlag = 1 Then
                strKeywords += "UPPER(Excerpt) LIKE @Keyword,"
            End If
            If intMemoFlag = 1 Then
                strKeywords += "UPPER(Memo) LIKE @Keyword,"
            End If

            strKeywords = strKeywords.Trim(",")
            strKeywords = strKeywords.Replace(",", " OR ")

            strSql = "SELECT ItemNo "
            strSql += "FROM tItem "
            strSql += "WHERE (" & strKeywords & ") "
            strSql += "ORDER BY ReadFlag DESC, MarkFlag DESC, PubDate DESC;"

            dbConn = New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")

            dbConn.Open()
            dbCmd = dbConn.CreateCommand()
            dbCmd.CommandText = strSql
            dbCmd.Parameters.AddWithValue("@Keyword", "%" & strKeyword.ToUpper() & "%")
            dbRdr = dbCmd.ExecuteReader()
            strList = ""
            i = 0
            Try
                While dbRdr.Read
                    strList += dbRdr.GetValue(0).ToString & ","
                    i += 1
                End While
            Finally
                'データリーダー閉じる
                dbRdr.Close()
            End Try
            'データベースクローズ
            dbConn.Close()

        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncFindItem", ex)
        End Try

        strList = strList.Trim(",")
        arrOut = Split(strList, ",")

        'Return値
        Return arrOut
    End Function

    '自動更新
    Public Sub subDoEvents()
        Dim i As Integer
        ' Three passes also let messages queued during the first pass run; other event handlers
        ' may execute inside this call.
        For i = 1 To 3
            Application.DoEvents()
        Next i

    End Sub
    ''' <summary>
    ''' Returns a 32-digit key kept in a .key file beside the executable. The first two digits are
    ''' the major and minor version numbers written one after the other, and the remaining 30 are
    ''' random decimal digits. A stored key that is valid keeps its 30 digits and only has its
    ''' prefix rewritten when the version differs; otherwise a new key is written. On error it
    ''' reports and returns what it had read so far.
    ''' </summary>
    Public Function fncAppKey()
        Dim rnd As New Random()
        Dim intWork As Integer
        Dim i As Integer
        Dim strUnique As String = ""
        Dim strVersion, strAppKey As String
        Dim strArrVers() As String
        Try
            strUnique = ""
            strAppKey = System.IO.Path.ChangeExtension(Application.ExecutablePath, ".key")
            If System.IO.File.Exists(strAppKey) = True Then
                Dim sr = New StreamReader(strAppKey, Encoding.Default)
                strUnique = sr.ReadLine()
                strUnique = strUnique.Replace(vbCr, "").Replace(vbLf, "")
                sr.Close()
            End If

            'バージョン
            strVersion = My.Application.Info.Version.ToString
            strArrVers = strVersion.Split(".")

            ' Anything other than exactly 32 digits, including the empty string left when the file
            ' is missing, leads to a new key.
            If Regex.IsMatch(strUnique, "^\d{32}$") Then
                If strUnique.Substring(0, 2) = strArrVers(0) & strArrVers(1) Then
                Else
                    ' Keeps the 30 random digits, swaps in the current version prefix, and saves
                    ' the result.
                    strUnique = strArrVers(0) & strArrVers(1) & strUnique.Substring(2, 30)
                    Dim sw As StreamWriter = New StreamWriter(strAppKey, False, Encoding.Default)
                    sw.Write(strUnique & vbNewLine)
                    sw.Close()
                End If
            Else
                strUnique = strArrVers(0) & strArrVers(1)
                For i = 1 To 30
                    intWork = rnd.Next(10)
                    strUnique += intWork.ToString
                Next i
                Dim sw = New StreamWriter(strAppKey, False, Encoding.Default)
                sw.Write(strUnique & vbNewLine)
                sw.Close()
            End If

        Catch ex As Exception
            Call subErrorMessage("ModuleMain/fncAppKey", ex)
        End Try

        'Return値
        fncAppKey = strUnique
    End Function
    ''' <summary>
    ''' URL-encodes a search keyword for the code "utf8", "sjis" or "eucjp"; any other code returns
    ''' "". HttpUtility.UrlEncode writes spaces as "+".
    ''' </summary>
    Public Function fncConv(ByVal strCode As String, ByVal strKeyword As String)
        Dim strReturn As String = ""
        Select Case strCode
            Case "utf8"
                strReturn = HttpUtility.UrlEncode(strKeyword)
            Case "sjis"
                strReturn = HttpUtility.UrlEncode(strKeyword, Encoding.GetEncoding("Shift-JIS"))
            Case "eucjp"
                strReturn = HttpUtility.UrlEncode(strKeyword, Encoding.GetEncoding("EUC-JP"))
        End Select

        Return strReturn
    End Function
    ''' <summary>
    ''' Reversible scramble used with fncTextDecode: Base64 of the UTF-8 bytes, then each pair of
    ''' characters swapped, then the whole string reversed. Example: "abc" gives Base64 "YWJj",
    ''' swapped "WYjJ", reversed "JjYW". Base64 output length is a multiple of 4, so the odd-length
    ''' branch does not come into play here.
    ''' </summary>
    Public Function fncTextEncode(ByVal strText As String)

        Dim base64str As New MyBase64str("UTF-8")
        Dim encStr As String = base64str.Encode(strText)
        Dim strTmp1, strTmp2 As String
        Dim strWork As String = ""
        Dim k As Integer
        For k = 0 To encStr.Length - 1 Step 2
            strTmp1 = encStr.Substring(k, 1)
            If k + 1 <= encStr.Length - 1 Then
                strTmp2 = encStr.Substring(k + 1, 1)
            Else
                strTmp2 = ""
            End If
            strWork += strTmp2 & strTmp1
        Next
        Dim strAns As String = ""
        For k = 0 To encStr.Length - 1
            strAns = strWork.Substring(k, 1) & strAns
        Next

        fncTextEncode = strAns
    End Function
    ''' <summary>
    ''' Undoes fncTextEncode in reverse order: reverse the string, swap each pair back, then
    ''' Base64-decode. Example: "JjYW" gives "WYjJ", then "YWJj", then "abc". Input that does not
    ''' decode returns "" through MyBase64str.Decode.
    ''' </summary>
    Public Function fncTextDecode(ByVal strText As String)

        Dim base64str As New MyBase64str("UTF-8")
        Dim strTmp1, strTmp2 As String
        Dim strWork As String = ""
        Dim k As Integer
        For k = 0 To strText.Length - 1
            strWork = strText.Substring(k, 1) & strWork
        Next
        Dim strWork2 As String = ""
        For k = 0 To strText.Length - 1 Step 2
            strTmp1 = strWork.Substring(k, 1)
            If k + 1 <= strText.Length - 1 Then
                strTmp2 = strWork.Substring(k + 1, 1)
            Else
                strTmp2 = ""
            End If
            strWork2 += strTmp2 & strTmp1
        Next
        Dim decStr As String = base64str.Decode(strWork2)

        fncTextDecode = decStr
    End Function

    ''' <summary>
    ''' Shows a modal error box with the routine name above the exception message. Both parameters
    ''' are untyped, so ex.message is resolved at run time. The callers here show it from a Catch
    ''' and then return normally, so a failure ends that routine's work but not the caller's.
    ''' </summary>
    Public Sub subErrorMessage(ByVal strSubName, ByVal ex)
        MessageBox.Show(strSubName & vbCrLf & ex.message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Same error box for a message text the caller has already composed.
    ''' </summary>
    Public Sub subErrMsg(ByVal strText As String)
        MessageBox.Show(strText, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    '広告
    Public Sub subAdsChange()

        ' Advances the category pointer, wrapping to 0 after the last entry, then loads the ad
        ' page with country, language, category and the app key as query values and records the
        ' time in dtAdsLast. strArrAdsCtg must hold at least one entry, or the index is out of
        ' range.
        intAdsCtgPointer = intAdsCtgPointer + 1
        If intAdsCtgPointer >= strArrAdsCtg.Length Then intAdsCtgPointer = 0

        Dim url As String = "http://" & strAdsHost & "/ads.html?" & "country=" & strCountry & "&language=" & strLanguage & "&category=" & strArrAdsCtg(intAdsCtgPointer) & "&appkey=" & strAppKey

        FormMain.webAds.Navigate(url)
        dtAdsLast = DateTime.Now
    End Sub
    ''' <summary>
    ''' Starts a navigation in FormMain.webSpare; Navigate returns before the page loads, so only
    ''' errors raised when the navigation starts reach the Catch.
    ''' </summary>
    Public Sub subSearchPreAccess(ByVal strUrl As String)

        Try
            FormMain.webSpare.Navigate(strUrl)
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subSearchPreAccess", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a file name from a rule such as the default "[d]_[m]_[s]_[t]" using grid row intRow.
    ''' [t] is cell 2, [d] the date part of cell 3 with "/" turned into "-", [s] cell 17 without
    ''' ".db", [m] cell 7 or intMarkFlag when that is not -1, [a] cell 8, [c] cell 9, and [n] today
    ''' as yyyy-MM-dd. fncFL then removes characters not allowed in file names; for example a rule
    ''' "[t]" with title "Q&amp;A: why?" gives "Q&amp;A why".
    ''' </summary>
    Public Function fncConvertFileName(ByVal strText As String, ByVal intMarkFlag As Integer, ByVal intRow As Integer)
        Dim strPubDate, strTmp, strNow, strWork As String
        Dim arrTmp() As String

        strNow = Format(DateTime.Now, "yyyy-MM-dd")
        strTmp = strText

        strTmp = strTmp.Replace("[t]", FormMain.DataGridView.Rows(intRow).Cells(2).Value)

        strWork = FormMain.DataGridView.Rows(intRow).Cells(3).Value.ToString
        arrTmp = strWork.Split(" ")
        strPubDate = arrTmp(0).Replace("/", "-")

        strTmp = strTmp.Replace("[d]", strPubDate)
        strTmp = strTmp.Replace("[s]", FormMain.DataGridView.Rows(intRow).Cells(17).Value.ToString.Replace(".db", ""))
        If intMarkFlag = -1 Then
            strTmp = strTmp.Replace("[m]", FormMain.DataGridView.Rows(intRow).Cells(7).Value)
        Else
            strTmp = strTmp.Replace("[m]", intMarkFlag.ToString)
        End If
        strTmp = strTmp.Replace("[a]", FormMain.DataGridView.Rows(intRow).Cells(8).Value)
        strTmp = strTmp.Replace("[c]", FormMain.DataGridView.Rows(intRow).Cells(9).Value)
        strTmp = strTmp.Replace("[n]", strNow)
        strTmp = fncFL(strTmp, "")

        'Return値
        fncConvertFileName = strTmp
    End Function

    ''' <summary>
    ''' Rebuilds the ItemNo index on tItem. The error from DROP INDEX is ignored so that a database
    ''' without the index still reaches the CREATE, and a CREATE failure is reported.
    ''' </summary>
    Public Sub subDbIndex(ByVal strDBName As String, ByVal strDirDB As String)
        Dim dbCmd As SQLiteCommand = New SQLiteCommand()
        Dim dbConn As New SQLiteConnection("Version=3;Data Source=" & strDirDB & "\" & strDBName & ";New=True;Compress=True;UTF8Encoding=True;")
        dbConn.Open()
        dbCmd = dbConn.CreateCommand()

        Dim sql As String
        Try
            sql = "DROP INDEX ItemNo_idx;"
            dbCmd.CommandText = sql
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sql = "CREATE INDEX ItemNo_idx ON tItem (ItemNo);"
            dbCmd.CommandText = sql
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            Call subErrorMessage("ModuleMain/subDbIndex", ex)
        End Try

        dbConn.Close()

    End Sub

End Module

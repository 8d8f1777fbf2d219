Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Called when a downloaded file's name contains "\enumfeed". The number between "enumfeed" and
    ''' ".txt" is the index EnumFeeds gave the feed: for example, TempFolder\enumfeed3.txt is read
    ''' for FeedURLs(3). The temporary file is deleted as soon as it has been read.
    ''' BuildMyMelnoRexRSS runs at the end in every case, even when the file is missing or empty.
    ''' </summary>
    Private Sub EnumFeed(ByRef Filename As String)
        If IO.File.Exists(Filename) Then
            Dim FeedIndex As Short
            Dim FeedNode As TreeNode
            Dim FeedXML As String = LoadFileToString(Filename, False)
            Kill(Filename)
            If FeedXML.Length > 0 Then
                ' Val reads the leading digits of the token, so "3" gives 3. FeedIndex has to
                ' match the slot EnumFeeds filled, or the headlines go under the wrong feed.
                FeedIndex = Val(GetToken(1, Filename, "enumfeed", ".txt"))

                ' Does the xml need fixing?
                FixWebText(FeedXML)
                ' RewriteAtom takes FeedXML ByRef. After this call an Atom feed uses RSS tag names
                ' and the whole text is on one line, which GetHeadlines depends on.
                RewriteAtom(FeedXML)

                ' Extract Title from the FeedXML
                Dim Title As String = GetToken(1, FeedXML, "<title>", "</title>")
                If Title.Length > 0 Then
                    ' Now time to add the Title to the feed tree, only if is new feed.
                    If FeedXML.Length > 0 Then
                        ' IsNewFeed also records the URL in RSSFeeds. The node is therefore added
                        ' only on the first fetch of a feed, and later fetches only refresh its
                        ' headlines.
                        If IsNewFeed(FeedURLs(FeedIndex)) Then
                            If Not NodeExists(tvRSS, FeedURLs(FeedIndex)) Then
                                FeedNode = tvRSS.Nodes.Add(FeedURLs(FeedIndex), Title)
                                ' Image 1 marks a feed node. tvRSS_DoubleClick uses it to tell
                                ' feeds from headlines, which get image 3.
                                FeedNode.ImageIndex = 1
                                FeedNode.SelectedImageIndex = 1
                                FeedNode = Nothing
                            End If
                        End If
                    End If
                    GetHeadlines(FeedURLs(FeedIndex), FeedXML)
                End If
            End If
        End If
        BuildMyMelnoRexRSS()
    End Sub

    ''' <summary>
    ''' Builds an HTML summary holding the first five headlines of each feed in tvRSS. It writes
    ''' this into the divRSS element of an open home page. Feeds without headlines are left out.
    ''' </summary>
    Public Sub BuildMyMelnoRexRSS()
        Dim ParentNode As TreeNode
        Dim ChildNode As TreeNode
        Dim FeedHTML As System.Text.StringBuilder
        Dim HomeWindow As frmDocument
        Dim i As Integer = 0

        Dim HeadlineCount As Integer = 0

        FeedHTML = New System.Text.StringBuilder

        ' With no feeds, the home page keeps whatever divRSS already shows.
        If tvRSS.Nodes.Count = 0 Then Exit Sub

        ' The home page is looked for first by its local path ending, then by the site's full
        ' address. If neither window is open, nothing is written.
        FindURL(HomeWindow, "/home.htm")
        If HomeWindow Is Nothing Then FindURL(HomeWindow, "http://www.headlines.example/home.htm")
        If HomeWindow Is Nothing Then Exit Sub

        ' Two blockquotes are opened here. Each feed closes one and opens one, so the nesting
        ' stays at two, and the final append closes both.
        FeedHTML.Append("RSS Headlines from your subscribed feeds<br><small><i>&nbsp;&nbsp;")
        FeedHTML.Append("&nbsp;&nbsp; (Click on the Feed's title to view more than the latest ")
        FeedHTML.Append("5 headlines)</i></small><blockquote><blockquote>")

        For i = 0 To tvRSS.Nodes.Count - 1
            ParentNode = tvRSS.Nodes(i)
            If ParentNode.Nodes.Count > 0 Then
                HeadlineCount = 0
                FeedHTML.Append("</blockquote><h3><a target=")
                FeedHTML.Append(Chr(34))
                FeedHTML.Append("_blank")
                FeedHTML.Append(Chr(34))
                FeedHTML.Append(" href=")
                FeedHTML.Append(Chr(34))
                ' Node names and texts come from the feed, so they are HTML-encoded before going
                ' into attributes and link text.
                FeedHTML.Append(Net.WebUtility.HtmlEncode(ParentNode.Name))
                FeedHTML.Append(Chr(34))
                FeedHTML.Append(">")
                FeedHTML.Append(Net.WebUtility.HtmlEncode(ParentNode.Text))
                FeedHTML.Append("</a></h3><blockquote>")
                HeadlineCount = 0
                For i2 = 0 To ParentNode.Nodes.Count - 1
                    HeadlineCount += 1
                    ' HeadlineCount counts every headline, but only the first five are written. A
                    ' feed with 8 headlines writes items 1 to 5 and passes over 6 to 8.
                    If HeadlineCount <= 5 Then
                        ChildNode = ParentNode.Nodes(i2)
                        FeedHTML.Append("<li><a target=")
                        FeedHTML.Append(Chr(34))
                        FeedHTML.Append("_blank")
                        FeedHTML.Append(Chr(34))
                        FeedHTML.Append(" href=")
                        FeedHTML.Append(Chr(34))
                        FeedHTML.Append(Net.WebUtility.HtmlEncode(ChildNode.Name))
                        FeedHTML.Append(Chr(34))
                        FeedHTML.Append(">")
                        FeedHTML.Append(Net.WebUtility.HtmlEncode(ChildNode.Text))
                        FeedHTML.Append("</a></li>")
                    End If
                Next
            End If
        Next

        FeedHTML.Append("</blockquote></blockquote>")

        ParentNode = Nothing
        ChildNode = Nothing

        ' The home page must contain an element with the id divRSS. Its whole content is replaced
        ' on each call.
        HomeWindow.wb.Document.All("divRSS").innerHTML = FeedHTML.ToString
    End Sub

    ''' <summary>
    ''' Returns True only the first time a URL is seen, and appends that URL to RSSFeeds as a side
    ''' effect. The match ignores case. A CRLF is put on both sides of the URL so that one feed
    ''' address cannot match a longer one that starts with it. The CRLF put in front of RSSFeeds
    ''' lets its first entry match as well.
    ''' </summary>
    Private Function IsNewFeed(ByRef FeedURL As String) As Boolean
        If InStr(1, vbCrLf & RSSFeeds.ToString, vbCrLf & FeedURL & vbCrLf, CompareMethod.Text) = 0 Then
            RSSFeeds.Append(FeedURL)
            RSSFeeds.Append(vbCrLf)
            IsNewFeed = True
        Else
            IsNewFeed = False
        End If
    End Function

    Private Sub FixWebText(ByRef Source As String)
        Dim Entities, Replacements
        Dim EntityIndex As Short
        Dim Temp, Token As String
        ' The pairs are applied in array order. &amp; comes before &lt;, so "&amp;lt;" first
        ' becomes "&lt;" and is then removed. &lt; and &gt; are replaced with nothing, so
        ' "&lt;b&gt;" becomes "b".
        Entities = New Object() {"&apos;", "&amp;", "&quot;", "&lt;", "&gt;", "%20", "&#x2019;"}
        Replacements = New Object() {"'", "&", """", "", "", " ", "'"}

        For EntityIndex = 0 To UBound(Entities)
            If InStr(Source, Entities(EntityIndex), CompareMethod.Text) > 0 Then Source = Replace(Source, Entities(EntityIndex), Replacements(EntityIndex), , , CompareMethod.Text)
        Next

        ' Temp is a scratch copy in which each numeric entity found is blanked, so the next
        ' GetToken reaches the following one. This happens even for entities that stay in Source.
        Temp = Source
        Do
            Token = GetToken(1, Temp, "&#", ";")
            Temp = Replace(Temp, "&#" & Token & ";", " ", , , CompareMethod.Text)
            ' Only codes from 1 to 255 are turned into characters: "&#233;" becomes Chr(233),
            ' while "&#8217;" stays as it is. A hex form such as "&#x41;" gives Val 0 and is also
            ' left.
            If Val(Token) > 0 And Val(Token) < 256 Then
                Source = Replace(Source, "&#" & Token & ";", Chr(Val(Token)), , , CompareMethod.Text)
            End If
        Loop Until Token.Length = 0
    End Sub

    ''' <summary>
    ''' Returns True only when the text contains "/atom/", and False otherwise. RSS is rewritten in
    ''' place for all feeds, because CDATA markers, tabs and line breaks are always stripped.
    ''' </summary>
    Private Function RewriteAtom(ByRef RSS As String) As Boolean
        If InStr(1, RSS, "/atom/", CompareMethod.Text) Then
            RewriteAtom = True
            ' Stripping these attributes leaves an Atom link as <link href="..."/>, the form
            ' GetAtomLink reads.
            RSS = Replace(RSS, " mode=" & Chr(34) & "escaped" & Chr(34), "", , , CompareMethod.Text)
            RSS = Replace(RSS, "feedburner:orig", "", , , CompareMethod.Text)
            RSS = Replace(RSS, " type=" & Chr(34) & "text/html" & Chr(34), "", , , CompareMethod.Text)
            RSS = Replace(RSS, " rel=" & Chr(34) & "alternate" & Chr(34), "", , , CompareMethod.Text)
            ' Dropping the name tags leaves the author's name as plain text inside <author>.
            RSS = Replace(RSS, "<name>", "", , , CompareMethod.Text)
            RSS = Replace(RSS, "</name>", "", , , CompareMethod.Text)
            ' Entries become items and content becomes description, so the item loops of
            ' GetHeadlines and ConvertRSS2HTML read Atom feeds the same way as RSS.
            RSS = Replace(RSS, "<entry", "<item", , , CompareMethod.Text)
            RSS = Replace(RSS, "</entry>", "</item>", , , CompareMethod.Text)
            RSS = Replace(RSS, "issued>", "pubDate>", , , CompareMethod.Text)
            RSS = Replace(RSS, "<tagline", "<description", , , CompareMethod.Text)
            RSS = Replace(RSS, "tagline>", "description>", , , CompareMethod.Text)
            RSS = Replace(RSS, "<content", "<description", , , CompareMethod.Text)
            RSS = Replace(RSS, "content>", "description>", , , CompareMethod.Text)
            ' Both <feed> and </feed> match "feed>", so ConvertRSS2HTML can use "</rss>" as the
            ' end marker for an Atom feed too.
            RSS = Replace(RSS, "feed>", "rss>", , , CompareMethod.Text)
        End If


        ' Tags in this namespace lose their prefix, so their author, category and similar elements
        ' are read under the plain names.
        If InStr(1, RSS, "<itunes", CompareMethod.Text) Then
            RSS = Replace(RSS, "<itunes:", "<", , , CompareMethod.Text)
            RSS = Replace(RSS, "</itunes:", "</", , , CompareMethod.Text)
        End If
        ' The CDATA markers are removed and their content is kept, so HTML that was wrapped in
        ' CDATA is read as ordinary text.
        RSS = Replace(RSS, "<![CDATA[", "", , , CompareMethod.Text)
        RSS = Replace(RSS, "]]>", "", , , vbBinaryCompare)
        If InStr(1, RSS, "dc:", CompareMethod.Text) Then
            RSS = Replace(RSS, "dc:subject", "category", , , CompareMethod.Text)
            RSS = Replace(RSS, "dc:creator", "author", , , CompareMethod.Text)
            RSS = Replace(RSS, "dc:date", "pubDate", , , CompareMethod.Text)
        End If
        ' Removes a " - " that directly follows a tag, as some feeds put at the start of their
        ' text.
        RSS = Replace(RSS, "> - ", ">", , , vbBinaryCompare)

        RSS = Replace(RSS, vbTab, " ", , , vbBinaryCompare)
        ' Line breaks become spaces, so the feed is a single line afterwards.
        RSS = Replace(RSS, vbCrLf, " ", , , vbBinaryCompare)

    End Function

    Public Function IsRSSXML(ByRef Source As String) As Boolean
        ' Only the first 5000 characters are searched for any of the markers in RealRSS.
        IsRSSXML = (IncludesAnyArray(Strings.Left(Source, 5000), RealRSS).Length <> 0)

    End Function

    ''' <summary>
    ''' Returns "" for anything that is not a feed. Otherwise it returns "{Name}" followed by an
    ''' HTML page, where Name is the cleaned feed title. LinkList collects "title|link" pairs for
    ''' the items, and a FeedScripts script is saved for the feed.
    ''' </summary>
    Public Function ConvertRSS2HTML(ByVal wb As AxSHDocVw.AxWebBrowser, ByVal RSS As String, ByVal FeedHTML As String, ByRef URL As String, ByRef LinkList As String) As String
        Dim Items As String
        Dim Item As String

        Dim FeedTitle As String
        Dim Category As String
        Dim Author As String

        Dim FeedLink As String

        Dim FeedDescription As String

        Dim FeedImageContainer As String

        Dim EnClosureURL As String
        Dim Run As String

        Dim H As New System.Text.StringBuilder

        Dim FeedCopyRight As String
        Dim PubDate As String
        Dim Name As String

        Dim Result As String


        ConvertRSS2HTML = ""

        If wb IsNot Nothing Then
            ' The browser's own XML error page is reloaded instead of being converted.
            If InStr(RSS, "the xml page cannot be displayed", CompareMethod.Text) > 0 Then
                wb.Refresh()
                Exit Function
            End If
        End If

        If IsRSSXML(RSS) = False Then Exit Function

        If InStr(RSS, "powered by FeedBurner", CompareMethod.Text) > 0 Then Exit Function
        If InStr(1, URL, "www.feedsfarm.com", CompareMethod.Text) > 0 Then Exit Function
        ' IsAtom decides below where links are found: from <link href=.../> tags instead of
        ' <link>...</link>.
        Dim IsAtom As Boolean = RewriteAtom(RSS)

        Items = GetToken(1, RSS, "<item", "</rss>")
        If Items.Length = 0 Then Items = GetToken(1, RSS, "<item", "</rdf:RDF>")
        ' Items runs from the first item to the end of the feed. The tag put in front lets the
        ' item loop find that first item with the same "<item" marker.
        Items = "<item>" & Items

        H.Append("<html><head>")

        FeedTitle = Trim(GetToken(1, RSS, "<title>", "</title>"))
        If FeedTitle.Length = 0 Then FeedTitle = URL

        H.Append("<title>" & Net.WebUtility.HtmlEncode(FeedTitle) & "</title>")

        ' The script holds the two commands ExecScript knows: "addfeedtobookshelf URL" and
        ' "readbookshelf 0". Because it is saved under the feed's name in FeedScripts,
        ' ExecScriptFile can find it by that name.
        Run = "addfeedtobookshelf " & URL & vbCrLf & "readbookshelf 0"
        ' The cleaned title is used both as the script's file name and as Name. It is also the
        ' text shown in the heading at 621.
        FeedTitle = CleanString(FeedTitle, Characters & " -")
        SaveStringToFile(Run, AppPath & "\FeedScripts\" & FeedTitle & ".fmr", True)

        Name = FeedTitle

        H.Append("</head><body><h2>" & vbCrLf)

        If IsAtom = False Then
            ' Prepare Content if RSS1
            ' Get the feed's image container (if any)
            FeedImageContainer = GetToken(1, RSS, "<image>", "</image>")
            ' Only RSS feeds are checked for a channel image. If the image has a link, the link
            ' wraps it.
            If FeedImageContainer.Length > 0 Then
                ' Get the feed's image link to the site
                FeedLink = GetToken(1, FeedImageContainer, "<link>", "</link>")
                ' Get the feed's image url
                FeedImageContainer = Trim(GetToken(1, FeedImageContainer, "<url>", "</url>"))
                ' Now render the image (if any)
                If FeedLink.Length > 0 Then
                    H.Append("<a href=""")
                    H.Append(Net.WebUtility.HtmlEncode(FeedLink))
                    H.Append(""">")
                End If
                If FeedImageContainer.Length > 0 Then
                    H.Append("<img src=""")
                    H.Append(Net.WebUtility.HtmlEncode(FeedImageContainer))
                    H.Append(""">")
                End If
                If FeedLink.Length > 0 Then H.Append("</a><nbsp><nbsp><nbsp>")
            End If
        End If


        If IsAtom = True Then
            GetAtomLink(RSS, FeedLink)
        Else
            ' The first <link> in the feed is the channel's, since the channel elements come
            ' before the items.
            FeedLink = GetToken(1, RSS, "<link>", "</link>")
        End If
        If FeedLink.Length > 0 Then
            H.Append("<a href=""")
            H.Append(Net.WebUtility.HtmlEncode(FeedLink))
            H.Append(""">")
        End If
        H.Append(FeedTitle)
        If FeedLink.Length > 0 Then H.Append("</a>")
        H.Append("</h2><blockquote>")
        H.Append(vbCrLf)


        ' The subscribe paragraph carries the feed URL in its url attribute and appears only for
        ' feeds not yet subscribed.
        If IsFeedSubscribed(URL) = False Then
            H.Append("<p id=""MelnoRexSubscribe"" url=""")
            H.Append(URL)
            H.Append("""><a href=""MelnoRexSubscribe"">Subscribe to this RSS Feed</a></p>")
        End If

        ' Get Description 
        FeedDescription = Trim(GetToken(1, RSS, "<description", "</description>"))
        ' The "<description" marker leaves out ">", so attributes are allowed. When there are
        ' none, the text starts with ">" and that character is cut off here.
        If Strings.Left(FeedDescription, 1) = ">" Then FeedDescription = Strings.Right(FeedDescription, FeedDescription.Length - 1)
        If FeedDescription <> FeedTitle Then
            H.Append("<a href=""")
            H.Append(Net.WebUtility.HtmlEncode(FeedLink))
            H.Append(""">")
            H.Append(Net.WebUtility.HtmlEncode(FeedDescription))
            H.Append("</a></h2>")
            H.Append(vbCrLf)
        End If

        FeedCopyRight = GetToken(1, RSS, "<copyright>", "</copyright>")
        If FeedCopyRight.Length > 0 Then Result &= "<p><i>" & Net.WebUtility.HtmlEncode(FeedCopyRight) & vbCrLf


        ' Get Pub date
        PubDate = GetToken(1, RSS, "<pubDate>", "</pubDate>")
        If PubDate.Length > 0 Then
            If FeedCopyRight.Length > 0 Then Result &= " | "
            Result &= Net.WebUtility.HtmlEncode(PubDate) & "</i></p>" & vbCrLf
        End If

        H.Append("<blockquote><oi>")
        H.Append(vbCrLf)

        Do
            Item = GetToken(1, Items, "<item", "</item>")
            If Item.Length > 0 Then

                ' Get title
                FeedTitle = Trim(GetToken(1, Item, "<title>", "</title>"))
                ' An item without a title falls back to its author. If there is no author either,
                ' it falls back to its description further down.
                If FeedTitle.Length = 0 Then
                    FeedTitle = Trim(GetToken(1, Item, "<author>", "</author>"))
                End If

                ' Get Description
                FeedDescription = Trim(GetToken(1, Item, "<content:encoded", "</content:encoded>"))
                ' Full encoded content is preferred to the short description.
                If FeedDescription.Length = 0 Then FeedDescription = Trim(GetToken(1, Item, "<description", "</description>"))
                If Strings.Left(FeedDescription, 8) = "xml:base" Then GetToken(1, FeedDescription, "xml:base", ">")
                FeedDescription = Trim(FeedDescription)
                If Strings.Left(FeedDescription, 1) = ">" Then FeedDescription = Strings.Right(FeedDescription, FeedDescription.Length - 1)
                FeedDescription = Trim(FeedDescription)
                ' A leading "- " left over from the feed text is cut off.
                If Strings.Left(FeedDescription, 2) = "- " Then FeedDescription = Strings.Right(FeedDescription, FeedDescription.Length - 2)
                FeedDescription = Trim(FeedDescription)
                ' Get Pub date
                PubDate = GetToken(1, Item, "<pubDate>", "</pubDate>")
                ' Get Category
                Category = GetToken(1, Item, "<category>", "</category>")


                ' Get Author

                Author = Trim(GetToken(1, Item, "<author>", "</author>"))

                ' Get Link
                FeedLink = ""
                ' When an item has a <link>, that is used. Otherwise the guid is used: "
                ' isPermaLink="true">X" is cut after its ">" to give X, and so is ">X".
                If IsAtom = True Then GetAtomLink(Item, FeedLink)
                If FeedLink.Length = 0 Then
                    FeedLink = GetToken(1, Item, "<guid", "</guid>")
                    Dim Link As String = GetToken(1, Item, "<link>", "</link>")
                    ' Without a link the guid is the link, less the rest of its opening tag.
                    FeedLink = If(Link.Length > 0, Link, Mid(FeedLink, InStr(FeedLink, ">") + 1))
                    FeedLink = Replace(FeedLink, " - ", "", , , vbBinaryCompare)
                    FeedLink = Trim(FeedLink)
                End If

                ' Set FeedTitle
                If FeedTitle.Length = 0 Then
                    ' The description is emptied after becoming the title, so the same text is not
                    ' shown twice.
                    FeedTitle = FeedDescription
                    FeedDescription = ""
                End If
                ' For example, category "Sport" and title "Final" give "Sport: Final".
                If Category.Length > 0 Then FeedTitle = Category & ": " & FeedTitle

                H.Append("<li><a href=""")
                H.Append(Net.WebUtility.HtmlEncode(FeedLink))
                H.Append("""><b>")
                H.Append(Net.WebUtility.HtmlEncode(FeedTitle))
                H.Append("</b></a><br><blockquote>")

                ' Pipes are removed because LinkList uses "|" to separate titles and links.
                FeedTitle = Replace(FeedTitle, "|", "", , , vbBinaryCompare)
                FeedLink = Replace(FeedLink, "|", "", , , vbBinaryCompare)

                ' Items whose titles contain "adv: ", "video: " or "photoessay" stay on the page
                ' but are left out of LinkList. EnClosureURL is only borrowed here and is set
                ' again just below.
                EnClosureURL = IncludesAny(FeedTitle, "adv: |video: ")
                If EnClosureURL.Length = 0 Then
                    EnClosureURL = IncludesAny(FeedTitle, "photoessay")
                    If EnClosureURL.Length = 0 Then
                        LinkList = LinkList & "|" & FeedTitle & "|" & FeedLink
                    End If
                End If

                ' Get Enclosure
                EnClosureURL = GetToken(1, Item, "<enclosure url=", ".mp3")

                ' Show Description, Pub Date, Author, Link Icon
                If FeedDescription.Length > 0 Then
                    H.Append(Net.WebUtility.HtmlEncode(FeedDescription))
                    H.Append(vbCrLf)
                End If
                If Author.Length > 0 Then
                    H.Append("<br>by ")
                    H.Append(Net.WebUtility.HtmlEncode(Author))
                End If

                If PubDate.Length > 0 Then
                    If FeedDescription.Length > 0 Then H.Append("<br>")
                    H.Append(Net.WebUtility.HtmlEncode(PubDate))
                End If

                ' The enclosure text runs from "url=" up to ".mp3". For url="X/ep1.mp3", the text
                ' "X/ep1 loses its quote and gets ".mp3" back in the href. Items whose enclosures
                ' are not mp3 files get no podcast link.
                If EnClosureURL.Length > 0 Then
                    EnClosureURL = Replace(EnClosureURL, Chr(34), "", , , vbBinaryCompare)
                    H.Append("<br><br><a href=""")
                    H.Append(Net.WebUtility.HtmlEncode(EnClosureURL))
                    H.Append(".mp3"">Podcast</a>")
                    H.Append(vbCrLf)
                End If
                H.Append("<br><nbsp></blockquote></li>")
                H.Append(vbCrLf)
            End If
        Loop Until Item.Length = 0
        ' Each item appended "|title|link", so the list begins with a pipe when RemoveLeftPipeline
        ' is called.
        RemoveLeftPipeline(LinkList)
        LinkList = Replace(LinkList, "&amp;", "&", , , CompareMethod.Text)

        H.Append("</blockquote></oi>" & Result & vbCrLf & "</body></html>")
        ' The braces are part of the returned string.
        ConvertRSS2HTML = "{" & Name & "}" & H.ToString
    End Function

    Private Sub GetAtomLink(ByRef RSS As String, ByRef Result As String)
        Dim Item As String
        ' Reads the first self-closing link tag. With the attributes RewriteAtom strips already
        ' gone, ' href="X"' becomes X.
        Item = GetToken(1, RSS, "<link", "/>")
        Item = Replace(Item, "href=", "", , , CompareMethod.Text)
        Item = Replace(Item, Chr(34), "", , , vbBinaryCompare)
        Item = Trim(Item)
        Result = Item
    End Sub

    Private Sub GetDefaultTextFiles()
        Dim Filename
        Dim H As String

        ' Each of these files is downloaded only when it is missing from AppPath, and it is saved
        ' only when the download returned some text. A file already in AppPath is never replaced.
        For Each Filename In Split("abbreviations.txt|blocked.txt|common.txt|dictionary.txt|lookup2.txt|range.txt|rss.txt|TypedURLs.txt|url.txt|NoFavIcon.txt", "|")
            If IO.File.Exists(AppPath & "\" & Filename) = False Then
                H = DownloadToString("http://www.headlines.example/txt/" & Filename)
                If H.Length > 0 Then
                    SaveStringToFile(H, AppPath & "\" & Filename, False)
                End If
            End If
        Next
    End Sub

    Private Sub tmrRss_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRss.Tick
        With tmrRss
            .Enabled = True
            ' The value -1 marks the first tick, which fetches the feeds at once while the timer
            ' is off. After that a fetch runs when the count reaches 30, and the count then
            ' restarts at 1. The first gap between fetches is therefore 31 ticks, and every later
            ' one is 30.
            Select Case tmrRSSCount

                Case -1
                    .Enabled = False
                    EnumFeeds()
                    .Enabled = True

                Case 30
                    tmrRSSCount = 0
                    EnumFeeds()
            End Select
            tmrRSSCount += 1
        End With
    End Sub

    ''' <summary>
    ''' Queues one download for each non-empty subscribed URL. The URL at index N is fetched to
    ''' TempFolder\enumfeedN.txt, and EnumFeed maps that file back to FeedURLs(N). Returns the last
    ''' index used: -1 when every line is empty, 0 when there are no subscriptions at all.
    ''' </summary>
    Private Function EnumFeeds() As Short
        Dim i As Integer
        Dim LastFeedIndex As Integer
        If SubscribedFeeds.Length = 0 Then Exit Function
        Dim FeedList As Object
        Dim Feed

        i = 0
        LastFeedIndex = -1

        ' Quotes and doubled line breaks are cleaned out of SubscribedFeeds itself, not only out
        ' of this call's copy.
        SubscribedFeeds = Replace(SubscribedFeeds, Chr(34), "", , , vbBinaryCompare)
        SubscribedFeeds = Replace(SubscribedFeeds, vbCrLf & vbCrLf, vbCrLf, , , vbBinaryCompare)

        FeedList = Split(Replace(SubscribedFeeds, Chr(34), "", , , vbBinaryCompare), vbCrLf)

        ' FeedURLs is rebuilt on every call, with one slot per line. Blank lines take no index, so
        ' the indexes stay consecutive.
        ReDim FeedURLs(UBound(FeedList))

        For Each Feed In FeedList
            ' The fetch stops while the form is unloading, and only the feeds queued so far are
            ' downloaded.
            If Unloading Then Exit Function
            If Feed.Length > 0 Then

                LastFeedIndex += 1
                GetFile(Feed & "", TempFolder & "\enumfeed" & LastFeedIndex & ".txt")
                FeedURLs(LastFeedIndex) = Feed
            End If

        Next
        EnumFeeds = LastFeedIndex
    End Function

    Private Sub tvRSS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvRSS.DoubleClick
        If tvRSS.SelectedNode Is Nothing Then Exit Sub
        ' Feed nodes do nothing on a double click. A headline node opens its link, which is kept
        ' in Name, in a new tab.
        If Not tvRSS.SelectedNode.ImageIndex = 1 Then CreateNewDocument(tvRSS.SelectedNode.Name, True)
    End Sub

    Private Sub bRSSUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRSSUpdate.Click
        EnumFeeds()
    End Sub

    Private Sub bRSSDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRSSDelete.Click
        If tvRSS.SelectedNode Is Nothing Then Exit Sub
        DeleteFeed(tvRSS.SelectedNode.Name)
    End Sub

    Private Sub bRSSAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRSSAdd.Click
        Dim URL As String

        If Curwin Is Nothing Then Exit Sub

        ' The box is filled in with the current page's address only when that address contains
        ' "xml" or "rss", whatever the case.
        If InStr(1, Curwin.wb.LocationURL, "xml", CompareMethod.Text) <> 0 Or _
            InStr(1, Curwin.wb.LocationURL, "rss", CompareMethod.Text) <> 0 Then
            URL = Curwin.wb.LocationURL
        End If
        URL = InputBox("Please enter the URL of the RSS feed.", "Add RSS Feed", URL)
        ' Cancelling the box returns an empty string, so no feed is added.
        If URL.Length > 0 Then AddFeed(URL)
    End Sub

    Public Sub AddFeed(ByVal URL As String)
        If IsFeedSubscribed(URL) = True Then Exit Sub
        ' The CRLF goes in front of the URL, so the first feed leaves an empty first line.
        ' EnumFeeds skips that line.
        SubscribedFeeds &= vbCrLf & URL
        SaveStringToFile(SubscribedFeeds, AppPath & "\rss.txt", True)
        ' While the program is loading, the feed is saved but not fetched yet.
        If Not Loading Then EnumFeeds()
    End Sub


End Class

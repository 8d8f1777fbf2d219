Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Runtime.InteropServices
Imports MSHTML
Imports SHDocVw

Partial Public Class frmMain
	Inherits DevComponents.DotNetBar.Office2007RibbonForm
	
	''' <summary>
	''' Downloads the feed at URL, saves it as an .xml file in the rdf folder under AppPath and
	''' opens that file in a new window. The file name is the URL after CleanString with the words
	''' xml, com, www, feed, rdf, rss and http taken out. The window's InitialURL is then set to the
	''' web address, and ShowRSSFeed uses InitialURL as the feed address when it contains "://".
	''' </summary>
	Public Sub OpenRDF(ByRef URL As String)
		Dim LocalFile As String
		Dim ThisDoc As frmDocument
		Dim URLText As String : URLText = "" : LocalFile = ""
		
		URLText = DownloadToString(URL)
		
		LocalFile = CleanString(URL, Characters)
		' The words are removed wherever they occur, ignoring case, not only as whole words, so a
		' name such as "comics" also loses its "com".
		LocalFile = VB.Replace(LocalFile, "xml", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = VB.Replace(LocalFile, "com", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = VB.Replace(LocalFile, "www", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = VB.Replace(LocalFile, "feed", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = VB.Replace(LocalFile, "rdf", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = VB.Replace(LocalFile, "rss", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = VB.Replace(LocalFile, "http", "", 1, -1, VB.CompareMethod.Text)
		LocalFile = AppPath & "\rdf\" & LocalFile & ".xml"
		
		SaveStringToFile(URLText, LocalFile, False)
		ThisDoc = CreateNewDocument(LocalFile, True)
		ThisDoc.InitialURL = URL
	End Sub
	
	''' <summary>
	''' Sets the respelling used to pronounce Word (trimmed and lowercased) in both strDictionary
	''' and strCustomDictionary. Each dictionary holds "word=spelling" lines separated by CRLF. An
	''' existing entry is replaced and a new one goes at the front. Only the custom dictionary is
	''' written to CustDict.txt.
	''' </summary>
	Public Sub InsertDictionaryEntry(ByVal Word As Object, ByRef Misspelling As Object)
		Dim strEntry As String
		Word = VB.LCase(VB.Trim(Word))
		strEntry = FindDictionaryEntry(strDictionary, Word)
		If strEntry.Length > 0 Then
			' The replace matches the whole line with a CRLF on each side, so it depends on each
			' dictionary starting with CRLF and having no empty lines.
			strDictionary = VB.Replace(strDictionary, vbCrLf & Word & "=" & strEntry & vbCrLf, vbCrLf & Word & "=" & Misspelling & vbCrLf, , , VB.CompareMethod.Binary)
		Else
			' A new first entry has no CRLF before it; the normalising at the end of this method
			' adds one, so that FindDictionaryEntry can find the word later.
			strDictionary = Word & "=" & Misspelling & vbCrLf & strDictionary
		End If
		
		strEntry = FindDictionaryEntry(strCustomDictionary, Word)
		
		' Normalised before the replace below: a leading CRLF is added and doubled CRLFs are
		' collapsed.
		If Not (VB.Left(strCustomDictionary, 2) = vbCrLf) Then strCustomDictionary = vbCrLf & strCustomDictionary
		strCustomDictionary = VB.Replace(strCustomDictionary, vbCrLf & vbCrLf, vbCrLf, , , VB.CompareMethod.Binary)
		
		If strEntry.Length > 0 Then
			strCustomDictionary = VB.Replace(strCustomDictionary, vbCrLf & Word & "=" & strEntry & vbCrLf, vbCrLf & Word & "=" & Misspelling & vbCrLf, , , VB.CompareMethod.Binary)
		Else
			strCustomDictionary = Word & "=" & Misspelling & vbCrLf & strCustomDictionary
		End If
		
		SaveStringToFile(strCustomDictionary, AppPath & "\CustDict.txt", True)
		
		If Not (VB.Left(strDictionary, 2) = vbCrLf) Then strDictionary = vbCrLf & strDictionary
		strDictionary = VB.Replace(strDictionary, vbCrLf & vbCrLf, vbCrLf, , , VB.CompareMethod.Binary)
	End Sub
	
	''' <summary>
	''' Returns the text between "CRLF word=" and the next CRLF, with the word lowercased, or ""
	''' when there is none. Example: Dict = CRLF &amp; "colonel=kernel" &amp; CRLF and Word
	''' "Colonel". The key CRLF &amp; "colonel=" is 10 characters long and is found at 1, so the
	''' value starts at 11. The next CRLF is at 17, and Mid gives the 6 characters "kernel".
	''' </summary>
	Private Function FindDictionaryEntry(ByRef Dict As String, ByVal Word As String) As String
		Dim iStart As Integer
		Dim LineEnd As Integer
		Word = vbCrLf & Word.ToLower() & "="
		iStart = InStr(Dict, Word)
		LineEnd = iStart + Len(Word)
		If iStart <= 0 Then
			FindDictionaryEntry = ""
		Else
			iStart = LineEnd
			LineEnd = InStr(LineEnd, Dict, vbCrLf)
			' An empty spelling ("word=" directly before CRLF), or no CRLF after the entry, makes
			' InStr return a value no larger than iStart, so the result is "".
			If LineEnd <= iStart Then
				FindDictionaryEntry = ""
			Else
				FindDictionaryEntry = Mid(Dict, iStart, LineEnd - iStart)
			End If
		End If
	End Function
	
	''' <summary>
	''' Picks an ad number with GetRandomNumber(0, LastAd) that differs from the last one shown. The
	''' last number is kept in tmrAd.Tag, which starts at 0. The first tick changes a 1000 ms
	''' interval to 30000 ms, so from then on the ads rotate every 30 seconds.
	''' </summary>
	Private Sub tmrAd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAd.Tick
		Dim iRand As Short
		If tmrAd.Tag Is Nothing Then tmrAd.Tag = 0
		Do 
			iRand = GetRandomNumber(0, LastAd)
		Loop While iRand = VB.Val(tmrAd.Tag) 
		
		tmrAd.Tag = iRand
		If tmrAd.Interval = 1000 Then tmrAd.Interval = 30000
		wbAd.Navigate("http://www.adserver.example/ads/ad" & VB.Val(tmrAd.Tag) & ".htm")
		
	End Sub
	
	''' <summary>
	''' Any navigation outside the ads folder, such as a click on an ad, is cancelled in the ad pane
	''' and opened in a new document window instead. Nothing is redirected while Loading is set.
	''' </summary>
	Private Sub wbAd_BeforeNavigate2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles wbAd.BeforeNavigate2
		Dim strURL As String
		If Loading Then Exit Sub
		strURL = e.uRL.ToString()
		If InStr(1, strURL, "www.adserver.example/ads", VB.CompareMethod.Text) = 0 Then
			CreateNewDocument(strURL & "", True)
			e.cancel = True
		End If
	End Sub
	
	''' <summary>
	''' Every completed load is counted in AdCount. For a registered user the pane is hidden and the
	''' rotation timer stops. When the ad's text lacks "cannot be displayed" and the form is not
	''' loading, the pane takes the page's scroll height plus 5 pixels and keeps its width.
	''' </summary>
	Private Sub wbAd_DocumentComplete(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles wbAd.DocumentComplete
		Dim strURL As String
		
		Dim AdLoaded As Boolean
		strURL = e.uRL.ToString()
		If Registered Then
			wbAd.Visible = False
			tmrAd.Enabled = False
		End If
		AdCount = AdCount + 1
		If Not wbAd.Document Is Nothing Then
			If InStr(1, wbAd.Document.body.innerText, "cannot be displayed", CompareMethod.Text) <> 0 Then
				AdLoaded = False
			Else
				AdLoaded = True
			End If
		Else
			AdLoaded = False
			Exit Sub
		End If
		If AdLoaded Then
			If Not Loading Then
				
				Dim NewSize As Drawing.Size
				NewSize.Height = 5 + wbAd.Document.body.scrollHeight
				NewSize.Width = wbAd.Width
				If NewSize.Height > 0 And NewSize.Width > 0 Then
					wbAd.Size = NewSize
				End If
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Popups opened from an ad go to a new document window, and that window's browser is also
	''' passed back as ppDisp.
	''' </summary>
	Private Sub wbAd_NewWindow3(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow3Event) Handles wbAd.NewWindow3
		Dim NewWin As frmDocument
		e.cancel = True
		NewWin = CreateNewDocument(e.bstrUrl.ToString, True)
		e.ppDisp = NewWin.wb
	End Sub
	
	''' <summary>
	''' Takes a command sent through uDataInter1, with its double quotes removed and trimmed. The
	''' ".fmr" names are tested before the plain browser words, so "firefox.fmr" is never handled as
	''' "firefox". Any text that matches no command is run as a script name.
	''' </summary>
	Private Sub uDataInter1_DataReceived(ByVal sender As System.Object, ByVal e As AxDataInter.__uDataInter_DataReceivedEvent) Handles uDataInter1.DataReceived
		If e.data.Length <= 0 Then Exit Sub
		e.data = Trim(VB.Replace(e.data, """", ""))
		If e.data = "read" Or _
		 InStr(1, e.data, "iemp3.fmr", CompareMethod.Text) <> 0 Or _
		 InStr(1, e.data, "ie.fmr", CompareMethod.Text) <> 0 Or _
		 InStr(1, e.data, "readwebpage.fmr", CompareMethod.Text) <> 0 Then
			bIE_Click(Nothing, Nothing)
		ElseIf InStr(1, e.data, "firefox.fmr", CompareMethod.Text) <> 0 Then 
			bFirefox_Click(Nothing, Nothing)
		ElseIf InStr(1, e.data, "iexplore", CompareMethod.Text) <> 0 Then 
			If Reading Then StopReading("uDataInter1_DataReceived")
			' ReadWin and NewURL mark this window for reading. When its page loads, frmDocument's
			' DocumentComplete finds InitialURL equal to NewURL, clears NewURL and starts reading.
			e.data = GetToken(1, e.data & " ", " ", " ")
			ReadWin = CreateNewDocument(e.data, True)
			NewURL = e.data
		ElseIf InStr(1, e.data, "firefox", CompareMethod.Text) <> 0 Then 
			If Reading Then StopReading("uDataInter1_DataReceived")
			e.data = GetToken(1, e.data & " ", " ", " ")
			CreateNewDocument(e.data, True)
		ElseIf InStr(1, e.data, "opera", CompareMethod.Text) <> 0 Then 
			If Reading Then StopReading("uDataInter1_DataReceived")
			e.data = GetToken(1, e.data & " ", " ", " ")
			CreateNewDocument(e.data, True)
		ElseIf e.data = "clipboard" Or InStr(1, e.data, "clipboard.fmr", CompareMethod.Text) <> 0 Then 
			If Reading Then StopReading("tmrStart_Timer")
			OpenClipboard()
		ElseIf e.data = "pause" Then 
			StopReading("tmrStart_Timer pause")
		ElseIf e.data = "boss" Then 
			StopReading("tmrStart_Timer boss")
			Me.WindowState = FormWindowState.Minimized
		ElseIf e.data = "next" Then 
			bNext_Click((sender), Nothing)
		Else
			''It wasn't a known command. Maybe it is the name of a remote script.
			ExecScriptFile(e.data)
			
		End If
	End Sub
	
	''' <summary>
	''' Sets Found to an open document window whose address contains URL, or is contained in it,
	''' comparing case-insensitively after FixWebText and CleanString, or to Nothing when there is
	''' none. A match that differs only by a piece shorter than 15 characters containing "page" or
	''' "pg" does not count, so the search goes on.
	''' </summary>
	Public Sub FindURL(ByRef Found As frmDocument, ByVal URL As String)
		
		Dim Difference As String
		Dim CheckURL As String
		Dim i As Integer : CheckURL = ""
		Difference = ""
		
		FixWebText(URL)
		URL = CleanString(URL, Characters)
		For i = 0 To Me.MdiChildren.Length - 1
			Found = Me.MdiChildren(i)
			If Found.wb.LocationURL <> "" Then
				CheckURL = Found.wb.LocationURL
				
				FixWebText(CheckURL)
				CheckURL = CleanString(CheckURL, Characters)
				
				If (InStr(CheckURL, URL, CompareMethod.Text) > 0) Or (InStr(URL, CheckURL, CompareMethod.Text) > 0) Then
					
					Difference = ""
					If Len(CheckURL) > Len(URL) Then
						Difference = Replace(CheckURL, URL, "", , , CompareMethod.Text)
					ElseIf Len(URL) > Len(CheckURL) Then 
						Difference = Replace(URL, CheckURL, "", , , CompareMethod.Text)
					End If
					
					' Example: "site/story" against "site/storypage2" leaves the difference
					' "page2", only 5 characters long, so that window is passed over. Identical
					' addresses leave "" and end the search with that window.
					If (InStr(Difference, "page", CompareMethod.Text) > 0 Or InStr(Difference, "pg", CompareMethod.Text) > 0) And Len(Difference) < 15 Then
						CheckURL = CheckURL
					Else
						Exit Sub
					End If
					
				End If
			End If
		Next 
		Found = Nothing
	End Sub
	
	''' <summary>
	''' cboRSS lists only the titles from Curwin.RSS ("title|url|..."), so the URL for item n is
	''' taken as piece n*2+1. ShowFeeds sets IgnoreRSS while it refills the list so that the refill
	''' opens nothing.
	''' </summary>
	Private Sub cboRSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRSS.Click
		Dim strRSS As String
		If IgnoreRSS Then Exit Sub
		
		strRSS = GetPipelineArray(Curwin.RSS.ToString, cboRSS.SelectedIndex * 2 + 1)
		CreateNewDocument(strRSS, True)
		
	End Sub
	''' <summary>
	''' A node whose name contains ".fmr" is run as a remote script once "!@#$%" has been removed
	''' from the name. The bookshelf is then shown.
	''' </summary>
	Private Sub tvRadio_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tvRadio.DoubleClick
		
		Dim thisFile As String
		If tvRadio.SelectedNode Is Nothing Then Exit Sub
		thisFile = tvRadio.SelectedNode.Name
		thisFile = Replace(thisFile, "!@#$%", "")
		
		If InStr(thisFile, ".fmr", vbTextCompare) > 0 Then
			Call RunRemoteScript(thisFile)
			ShowBookshelf()
		End If
	End Sub
	
	Public Sub ShowBookshelf()
		' Sends Ctrl+Shift+B to the active window.
		SendKeys.Send("+^(b)")
	End Sub
	''' <summary>
	''' Only an address containing "http:" is downloaded and run; anything else is ignored.
	''' </summary>
	Public Sub RunRemoteScript(ByRef ScriptURL As String)
		If InStr(ScriptURL, "http:", vbTextCompare) > 0 Then
			ExecScript(DownloadToString(ScriptURL))
		End If
	End Sub
	
	''' <summary>
	''' Downloads the feed and gets its links as "title|url|..." from ConvertRSS2HTML. Each link
	''' goes to the bookshelf unless IncludesAnyArray finds one of the listed section titles in its
	''' title. Returns True only when at least one title and URL pair was present, and False when
	''' the download or the link list is empty.
	''' </summary>
	Private Function AddFeedToBookshelf(ByRef URL As String) As Boolean
		Dim Skip() As String
		Dim LinkList As String
		Dim LinkParts As Object
		Dim strSkip As String
		Dim i As Short
		Dim strResult As String
		strResult = ""
		
		strSkip = LCase("time/archive|Crossword of the Pacific|Airfare Rates|STUDENT STOCK PICKERS|Corky's Editorial Cartoon|Dilbert|Wall Street Journal Sunday|Hotel Occupancy|TV & Radio|scoreboard|Weather|Corrections|Island Images|Obituaries|Corky’s Hawaii")
		Call SplitToArray(Skip, strSkip, "|")
		strResult = DownloadToString(URL)
		
		If strResult.Length = 0 Then Exit Function
		strResult = ConvertRSS2HTML(Nothing, strResult, strResult, URL, LinkList)
		If LinkList Is Nothing Then Exit Function
		If LinkList.Length = 0 Then Exit Function
		
		LinkParts = Split(LinkList, "|")
		
		If UBound(LinkParts) > 0 Then
			' The step of 2 walks title positions only, and stopping at UBound - 1 drops a
			' trailing title that has no URL.
			For i = 0 To UBound(LinkParts) - 1 Step 2
				strResult = IncludesAnyArray(LinkParts(i) & "", Skip)
				If strResult.Length = 0 Then
					Call AddToBookshelf(LinkParts(i) & "", LinkParts(i + 1) & "", True)
				End If
			Next 
			AddFeedToBookshelf = True
		End If
	End Function
	''' <summary>
	''' Fills Many with the pieces of Source split at Separator. An empty Source gives one empty
	''' element.
	''' </summary>
	Private Sub SplitToArray(ByRef Many() As String, ByRef Source As String, Optional ByRef Separator As String = "|")
		Dim Parts As Object
		Dim i As Short
		Parts = Split(Source, Separator)
		ReDim Many(UBound(Parts))
		For i = 0 To UBound(Parts)
			Many(i) = CStr(Parts(i))
		Next 
	End Sub
	''' <summary>
	''' Does nothing while reading is under way. Otherwise it blocks until LoadingDoc reports
	''' "complete", still pumping messages, then makes LoadingDoc the read window and starts
	''' reading.
	''' </summary>
	Public Sub ReadWhenComplete(ByRef LoadingDoc As frmDocument)
		If Reading Then Exit Sub
		Call WaitForComplete(LoadingDoc)
		ReadWin = LoadingDoc
		Call StartReading()
	End Sub
	
	''' <summary>
	''' Waits Seconds, scaled by OneSecond into OLE date days, in 50 ms sleeps with DoEvents between
	''' them. Events such as page loads and clicks are handled during the wait, so they can re-enter
	''' this code.
	''' </summary>
	Public Sub Wait(ByRef Seconds As Double)
		Dim FinishTime As Object
		
		FinishTime = DateTime.FromOADate(Now.ToOADate + Seconds * OneSecond)
		
		Do 
			Call Sleep(50)
			My.Application.DoEvents()
			
		Loop While Now <= FinishTime
		
	End Sub
	
	''' <summary>
	''' Polls once a second with no time limit. DocStatus becomes "complete" only at the end of the
	''' window's DocumentComplete handler.
	''' </summary>
	Private Sub WaitForComplete(ByRef LoadingDoc As frmDocument)
		Do While LoadingDoc.DocStatus <> "complete"
			Call Wait(1)
			My.Application.DoEvents()
			If LoadingDoc Is Nothing Then Exit Sub
			
		Loop 
	End Sub
	''' <summary>
	''' Yes keeps the respelling with CreateException and resumes reading, Cancel calls
	''' CancelException, and No goes back to TrainPronunciation. Training and testing therefore
	''' repeat until Yes or Cancel.
	''' </summary>
	Private Sub TestPronunciation()
		Dim answer As MsgBoxResult
		Dim Speak As String
		Speak = "Was """ & TrainException & """ pronounced correctly? "
		Call Say(Speak, 0)
		answer = MsgBox(Speak, MsgBoxStyle.YesNoCancel, "Test Word Pronunciation")
		Call StopReading("TestPronunciation")
		Select Case answer
			Case MsgBoxResult.Yes
				Call CreateException()
				Call StartReading()
			Case MsgBoxResult.Cancel
				Call CancelException()
			Case Else
				Call TrainPronunciation()
		End Select
		
	End Sub
	''' <summary>
	''' Takes the first word of the current window's selection, cleaned and lowercased. Its current
	''' dictionary respelling, or the word itself, becomes the default in the input box, and the
	''' result is then tested. A duplicate of the selection is kept in Curwin.trSelection.
	''' </summary>
	Private Sub TrainPronunciation()
		Dim objSelRange As IHTMLTxtRange
		Dim Speak As String
		If Curwin Is Nothing Then Exit Sub
		
		objSelRange = Curwin.Doc.selection.createRange()
		objSelRange.select()
		Curwin.trSelection = objSelRange.duplicate
		If objSelRange.text.Length > 0 Then
			
			Call GetWord(objSelRange.text, 1, TrainWord)
			TrainWord = CleanString(TrainWord, Characters)
			TrainWord = Trim(VB.LCase(TrainWord))
			TrainException = ""
			TrainException = GetDictEntry(TrainWord)
			If TrainException.Length = 0 Then
				TrainException = TrainWord
			End If
			Agent.StopAll()
			Speak = "Please misspell """ & TrainException & """ so that it is pronounced correctly. "
			Call Say(Speak, 0)
			TrainException = InputBox("Please misspell " & TrainWord & " so that it is pronounced correctly", "Train Word Pronunciation", TrainException)
			Call TestPronunciation()
		Else
			MsgBox("You must first highlight a word to pronounce")
		End If
		
		objSelRange = Nothing
	End Sub
	
	Public Sub SetSelectedTab(ByVal NewWin As frmDocument)
		Me.ActivateMdiChild(NewWin)
	End Sub
	''' <summary>
	''' The first node's Name holds the address that is opened. Returns Nothing when the bookshelf
	''' is empty.
	''' </summary>
	Public Function OpenBookshelf() As frmDocument
		OpenBookshelf = Nothing
		If tvBookshelf.Nodes.Count > 0 Then
			OpenBookshelf = CreateNewDocument(tvBookshelf.Nodes.Item(0).Name, True)
		End If
	End Function
	''' <summary>
	''' Acts only while HideSplash is set and clears it, so the splash is closed and
	''' AutoReadBookshelf runs once.
	''' </summary>
	Public Sub HideSplashScreen()
		If HideSplash Then
			frmSplash.Close()
			frmSplash = Nothing
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			HideSplash = False
			Call AutoReadBookshelf()
		End If
	End Sub
	
	''' <summary>
	''' Lists the lines of the selected group file, with their "open " prefix removed, in frmURL.
	''' The add button receives the current address through its Tag. Whatever sGroup holds after the
	''' dialog is written back to the file, unless it is Nothing or empty.
	''' </summary>
	Public Sub EditGroup()
		Dim Member As Object
		
		If tvGroups.SelectedNode Is Nothing Then Exit Sub
		Dim frmGroup As New frmURL
		frmGroup.Text = "Edit Group"
		
		frmGroup.cmdAdd.Visible = True
		frmGroup.cmdRemove.Visible = True
		sGroup = LoadFileToString(AppPath & "\" & tvGroups.SelectedNode.Name, False)
		sGroup = VB.Replace(sGroup, "open ", "", 1, -1, CompareMethod.Text)
		For	Each Member In Split(sGroup, vbCrLf)
			If Member.Length > 0 Then
				frmGroup.lstUrls.Items.Add(Member & "")
			End If
		Next
		
		frmGroup.cmdAdd.Tag = lstAddress.Text
		
		frmGroup.ShowDialog()
		If (Not sGroup Is Nothing) Then
			If (sGroup.Length > 0) Then
				Call SaveStringToFile(sGroup, AppPath & "\" & tvGroups.SelectedNode.Name, True)
			End If
		End If
		frmGroup = Nothing
	End Sub
	
	Public Sub RemoveGroup()
		If tvGroups.SelectedNode Is Nothing Then Exit Sub
		' Only ".fmg" group nodes are removed, together with their file.
		If InStr(1, tvGroups.SelectedNode.Name, ".fmg", CompareMethod.Text) <> 0 Then
			If File.Exists(AppPath & "\" & tvGroups.SelectedNode.Name) Then Kill(AppPath & "\" & tvGroups.SelectedNode.Name)
			tvGroups.SelectedNode.Remove()
		End If
	End Sub
	
	Private Sub bGroupEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGroupEdit.Click
		Call EditGroup()
	End Sub
	
	Private Sub bGroupDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGroupDelete.Click
		Call RemoveGroup()
	End Sub
	
	Public Sub ImportBookshelf()
		OpenFileDialog(4)
	End Sub
End Class

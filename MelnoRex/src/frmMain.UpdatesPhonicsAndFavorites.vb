Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Imports DevComponents.DotNetBar

Partial Public Class frmMain
	Inherits DevComponents.DotNetBar.Office2007RibbonForm

	Private Sub SetupFiles()
		Dim setupText As String 'File delimited by pipes and CrLfs (other, date) that we will use to see if we need to download any files
		Dim setupFileDate 'Actual date of file on disk 
		Dim setupLines 'The array as variant
		Dim setupLine 'Line of the array that is being looked at
		Dim setupFields 'Fields of the line as variant
		Dim setupFilePath As String 'Path of the file that is being looked at
		Dim Downloading As Boolean 'True if we are currently downloading

		setupText = ""
		setupFilePath = AppPath + "\setup3.txt" 'Path to setup 3
		setupText = DownloadToString("http://www.updates.example/setup3.txt")
		If setupText.Length > 0 Then SaveStringToFile(setupText, setupFilePath, False)
		FilesUpdated = 0
		If Not File.Exists(setupFilePath) Then Exit Sub
		setupText = LoadFileToString(setupFilePath, True)
		setupLines = Split(setupText, vbCrLf)
		For Each setupLine In setupLines
			setupFields = Split(setupLine, "|")
			If setupLine.Length > 0 Then
				setupFilePath = AppPath & "\" & setupFields(0)
				If Not IsInsideAppPath(setupFilePath) Then Continue For
				If File.Exists(setupFilePath) Then
					setupFileDate = FileDateTime(setupFilePath)
				Else
					setupFileDate = DateTime.FromOADate(0)
				End If
				If CDate(setupFileDate) < CDate(setupFields(1)) Then  'If this file on the disk is older than the one on the server then...
					Downloading = True
                    GetFile("http://www.updates.example/" & LCase(setupFields(0)), setupFilePath)
                End If
			End If
		Next
		If Not Downloading Then FilesUpdated = -1
	End Sub

	Private Function IsInsideAppPath(ByVal candidate As String) As Boolean
		Try
			Dim baseDir As String = Path.GetFullPath(AppPath & "\")
			Dim fullPath As String = Path.GetFullPath(candidate)
			Return fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
		Catch ex As Exception
			Return False
		End Try
	End Function

	Public Function WriteKeyString(ByVal KeyName As String, ByVal ValueName As String, ByVal KeyValue As String) As Boolean

		Dim myKey As RegistryKey
		WriteKeyString = False
		' Opens subkey with write access.
		myKey = Registry.ClassesRoot.OpenSubKey(KeyName, True)
		' if the key doesn't exist, create it
		If myKey Is Nothing Then
			myKey = Registry.ClassesRoot.CreateSubKey(KeyName, RegistryKeyPermissionCheck.Default)
		End If
		If Not (myKey Is Nothing) Then
			myKey.SetValue(ValueName, KeyValue)
			myKey.Close()
			WriteKeyString = True
		End If
	End Function
	Public Sub UpgradeMelnoRex()

        Dim FileArray() As String
        Dim N As Integer
        Dim X As Integer
        Dim ExeName As String

		'See if we need to upgrade MelnoRex
		FileArray = Directory.GetFiles(AppPath, "fmru*.exe")
		If FileArray.Length = 0 Then Exit Sub
		For X = 0 To UBound(FileArray)
            ExeName = FileArray(X)
            N = CInt(Val(GetToken(1, ExeName, "fmru", ".exe")))
			If N > Version Then 'MelnoRex has since been upgraded; install it
				If MsgBox("An updated version of MelnoRex has been downloaded.  Would you like to install it now?", MsgBoxStyle.YesNo, "MelnoRex Update") = MsgBoxResult.Yes Then
					SaveSetting("MelnoRex", "Program", "Version", CStr(N))
					Shell(AppPath + "\fmru" + CStr(N) + ".exe")
					uDataInter1.Finish()
					End
				Else
					Exit For
				End If
			End If
		Next
	End Sub
	'-------------------------------------------------------------------------------------
	Public Function GetSubjects(ByVal Source As String, ByVal AddToDatabase As Boolean) As String

		'Strip html characters out of input and then loop through them and create unique, sorted list
		Dim Separator As String = "" 'separator
		Dim SubjectList As String = ""
		Dim Subject As String = ""
		Dim CapitalWords As New StringBuilder
		Dim subjects 'The array as variant
		Dim SubjectWord 'Word of the array that is being looked at

		Source = Replace(Source, vbCr, " a ")  'Add a as delimiter
		Source = Replace(Source, vbLf, " a ")
		Source = Replace(Source, vbTab, " a ")
		Source = Replace(Source, ":", " a ")
		Source = Replace(Source, "-", " ")
		Source = Replace(Source, ".", " a ")
		Source = Replace(Source, "_", " ")
		Source = Replace(Source, "'", " ")
		Source = CleanString(Source, CharactersSpace)
		subjects = Split(Source + " ", " ")
		For Each SubjectWord In subjects
			If Not InStr(1, Upper, Strings.Left(SubjectWord, 1)) = 0 And SubjectWord.Length > 1 Then 'THE FIRST CHARACTER IS CAPITAL
				CapitalWords.Append(Separator)
				CapitalWords.Append(LCase(SubjectWord))
				Separator = "+"
			ElseIf SubjectWord.Length > 0 Then 'THE FIRST CHARACTER IS NOT CAPITAL
				Separator = " "
			End If
		Next
		subjects = Split(CapitalWords.ToString, " ")
		For Each SubjectWord In subjects
			Subject = CStr(SubjectWord)
			If Not IsCommon(Subject) Then
				Subject = LCase(Replace(Subject, "'", ""))
				AddToSortedList(SubjectList, Subject)
			End If
		Next
		GetSubjects = SubjectList
	End Function
	Private Sub WriteSubjects()

		'Write out the current list of subjects
		Dim temp As String = ""

		SortList(UserSubject, 2, 1000, temp)
		SaveStringToFile(UserSubject, AppPath + "\subjects.txt", True)
	End Sub
	Private Sub cboSearchString_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		If e.KeyCode = Keys.Enter Then
			bSearchGo1_Click(sender, Nothing)
		End If
	End Sub
	Private Sub cboSearchString2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

		If e.KeyCode = Keys.Enter Then
			bSearchGo2_Click(sender, Nothing)
		End If
	End Sub
	Private Sub chkBlockPopups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBlockPopups.Click
		If Not FeatureAvailable("Popup Window Blocking") Then
			chkBlockPopups.Checked = False
			Exit Sub
		End If
	End Sub
	Private Sub cboSearchTypes_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		If Loading Then Exit Sub 'Don't respond to this if we are loading
		If cboSearchTypes.SelectedItem.ToString = SearchType Then Exit Sub 'Don't reload
        SearchType = cboSearchTypes.SelectedItem.ToString
		LoadSearchSites()
	End Sub
	Private Sub LearnWord(ByRef Word As Object, ByRef Misspelling As Object)

		'Load the screen with buttons for each of the phonemes in the word
        Dim X As Integer
        Dim Phonetic As String = ""
        Dim Phonemes 'Phonemes of the word as variant
        Dim SelectList As New System.Text.StringBuilder
        Dim Html As String
		Dim PhonemeLists As String = ""

        'Load list box with the phonemes
        SelectList.Append("<SELECT id='lstPhonemes' name='lstPhonemes' onchange=SayPhoneme(lstPhonemes.value) size=1>")
		SelectList.Append("<OPTION value='A'>A</OPTION>")
		SelectList.Append("<OPTION value='a'>a</OPTION>")
		SelectList.Append("<OPTION value='o'>ah</OPTION>")
		SelectList.Append("<OPTION value='k'>AI</OPTION>")
		SelectList.Append("<OPTION value='r'>AR</OPTION>")
		SelectList.Append("<OPTION value='w'>AW</OPTION>")
		SelectList.Append("<OPTION value='B'>B</OPTION>")
		SelectList.Append("<OPTION value='C'>CH</OPTION>")
		SelectList.Append("<OPTION value='D'>D</OPTION>")
		SelectList.Append("<OPTION value='E'>Ea</OPTION>")
		SelectList.Append("<OPTION value='e'>eA</OPTION>")
		SelectList.Append("<OPTION value='4'>EAR</OPTION>")
		SelectList.Append("<OPTION value='|'>EZ</OPTION>")
		SelectList.Append("<OPTION value='F'>F</OPTION>")
		SelectList.Append("<OPTION value='G'>G</OPTION>")
		SelectList.Append("<OPTION value='d'>h</OPTION>")
		SelectList.Append("<OPTION value='H'>H</OPTION>")
		SelectList.Append("<OPTION value='I'>I</OPTION>")
		SelectList.Append("<OPTION value='i'>i</OPTION>")
		SelectList.Append("<OPTION value='5'>IRE</OPTION>")
		SelectList.Append("<OPTION value='J'>J</OPTION>")
		SelectList.Append("<OPTION value='K'>K</OPTION>")
		SelectList.Append("<OPTION value='l'>l</OPTION>")
		SelectList.Append("<OPTION value='L'>L</OPTION>")
		SelectList.Append("<OPTION value='M'>M</OPTION>")
		SelectList.Append("<OPTION value='N'>N</OPTION>")
		SelectList.Append("<OPTION value='~'>NG</OPTION>")
		SelectList.Append("<OPTION value='O'>O</OPTION>")
		SelectList.Append("<OPTION value='b'>OO</OPTION>")
		SelectList.Append("<OPTION value='g'>OR</OPTION>")
		SelectList.Append("<OPTION value='f'>OW</OPTION>")
		SelectList.Append("<OPTION value='y'>OY</OPTION>")
		SelectList.Append("<OPTION value='P'>P</OPTION>")
		SelectList.Append("<OPTION value='R'>R</OPTION>")
		SelectList.Append("<OPTION value='S'>S</OPTION>")
		SelectList.Append("<OPTION value='z'>s</OPTION>")
		SelectList.Append("<OPTION value='s'>SH</OPTION>")
		SelectList.Append("<OPTION value='T'>T</OPTION>")
		SelectList.Append("<OPTION value='t'>t</OPTION>")
		SelectList.Append("<OPTION value='X'>TH</OPTION>")
		SelectList.Append("<OPTION value='x'>th</OPTION>")
		SelectList.Append("<OPTION value='q'>tt</OPTION>")
		SelectList.Append("<OPTION value='U'>U</OPTION>")
		SelectList.Append("<OPTION value='u'>u</OPTION>")
		SelectList.Append("<OPTION value='v'>uh</OPTION>")
		SelectList.Append("<OPTION value='@'>Uh</OPTION>")
		SelectList.Append("<OPTION value='l'>uL</OPTION>")
		SelectList.Append("<OPTION value='n'>un</OPTION>")
		SelectList.Append("<OPTION value='c'>UR</OPTION>")
		SelectList.Append("<OPTION value='3'>ur</OPTION>")
		SelectList.Append("<OPTION value='V'>V</OPTION>")
		SelectList.Append("<OPTION value='W'>W</OPTION>")
		SelectList.Append("<OPTION value='Y'>Y</OPTION>")
		SelectList.Append("<OPTION value='Z'>Z</OPTION>")
        SelectList.Append("</SELECT>")
        SelectList.Append(vbCrLf)
		If Misspelling.Length = 0 Then Misspelling = Word
		Phonetic = Misspelling
		Phonemes = ""
		If Phonetic.Length > 0 Then
			NumPhonemes = 0
			For X = 1 To Phonetic.Length
				If InStr(1, Functions.Phonemes, Mid(Phonetic, X, 1)) Then
					Phonemes = Phonemes & Mid(Phonetic, X, 1)
					NumPhonemes = NumPhonemes + 1
					Html = Replace(SelectList.ToString, "lstPhonemes", "lstPhonemes" & NumPhonemes)
					PhonemeLists = PhonemeLists & Replace(Html, "xxx", NumPhonemes)
                    PhonemeLists = PhonemeLists & "<INPUT name=btnPhonemes" & CStr(NumPhonemes) & " onclick=Hint(" & CStr(NumPhonemes) & ") TYPE=Button Value=Hint><br>" & vbCrLf
                End If
			Next
		End If
		Say(Word & " contains " & NumPhonemes & " sounds.", 0)
        Say("Can you identify each of the sounds to build the word " & Word & "?", 0)
		Html = LoadFileToString(AppPath + "\phonics.htm", True) 'Load file with javascript necessary to build syntheszed phonemes
        Html = Replace(Html, "yyy", Net.WebUtility.HtmlEncode(CStr(Word)), , , CompareMethod.Text) 'replace yyy by word in javascript
		Html = Replace(Html, "xxx", PhonemeLists, , , CompareMethod.Text) 'replace xxx by buttons necessary to synthesize phonemes
        Html = Replace(Html, "zzz", CStr(Phonemes), , , CompareMethod.Text) 'replace zzz by actual phonemes
        SaveStringToFile(Html, AppPath + "\phonicsx.htm", False)


        wbPhonics.Navigate(AppPath + "\phonicsx.htm")
    End Sub

    Private Sub bPhonics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPhonics.Click
        ShowSidebar()
        Dim Word As String 'Word that was looked up
        Dim Phonetic As String 'The dictionary definition of the word
		Dim Selection As MSHTML.IHTMLTxtRange

		If Curwin.GetSelection(Selection) Then
			If Not Selection Is Nothing Then
				If Not Selection.text Is Nothing Then
    				If Not Selection.text = "" Then
    					Word = Selection.text
                        Phonetic = GetDictEntry(Word)
                        LearnWord(Word, Phonetic)
    				End If
    			End If
    		End If
    	End If
    End Sub

    Private Sub wbPhonics_TitleChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_TitleChangeEvent) Handles wbPhonics.TitleChange
        'Message has been sent from the phonics interface; carry it out
        Dim Title As String 'Title of the document that was changed 

        Title = e.text
        If InStr(Title, "MelnoRexPhonics", CompareMethod.Text) <= 0 Then Exit Sub
		Title = Replace(Title, "MelnoRexPhonics ", "", , , CompareMethod.Text)
		wbPhonics.Document.Title = "MelnoRex Phonics"
        If Not WasReadingBeforePhonics Then
            If InStr(1, Title, "closephonics", CompareMethod.Text) Then 'This message should be sent only when reading was not being performed before
                Title = Replace(Title, vbCrLf & "startreading", "", , , CompareMethod.Text) 'Don't let it load the next word to read automatically
                Title = Replace(Title, vbCrLf & "learnnextword", "", , , CompareMethod.Text) 'Don't let it load the next word to read automatically
                WasReadingBeforePhonics = False
            End If
        End If

        ExecScript(Title)
    End Sub

    Private Sub bLoadArrays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLoadArrays.Click
        LoadArrays()
    End Sub

    Private Sub lstAddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If e.Control Then
                If InStr(lstAddress.ControlText, "www.", CompareMethod.Text) = 0 Then
                    lstAddress.ControlText = "www." & lstAddress.ControlText
                End If
                If InStr(lstAddress.ControlText, ".com", CompareMethod.Text) = 0 Then
                    lstAddress.ControlText = lstAddress.ControlText & ".com"
                End If
            End If
            bAddressGo_Click(sender, Nothing)
        End If
    End Sub

    Private Sub bAddressGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAddressGo.Click
        If lstAddress.ControlText.Length > 0 Then
            CreateNewDocument(lstAddress.ControlText, True)
        End If
    End Sub

    Private Sub bBookshelf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBookshelf.Click
        ShowSidebar()
    End Sub


    Public Sub ShowSidebar()
        If Not Me.npSidebar.Visible Then
            Me.npSidebar.Visible = True
            bSidebar.Checked = True
            ResizeSidebarPanels()
        End If
    End Sub
    Private Sub bRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRadio.Click
        ShowSidebar()
    End Sub


    Private Sub bRSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRSS.Click
        ShowSidebar()
    End Sub
    Public Function SetCurWin(ByRef NewTab As TabItem) As Boolean

        'This function sets the document that is currectly receiving user input
        Dim x As Integer
        Dim found As Boolean
        Dim NewWindow As frmDocument

        found = False
        For x = 0 To Me.MdiChildren.Length - 1
            NewWindow = CType(Me.MdiChildren(x), frmDocument)
            If NewTab Is NewWindow.bTab Then
                Curwin = NewWindow
                found = True
                Exit For
            End If
        Next
        NewWindow = Nothing
        Return found
    End Function


    Public Sub OpenBrowserURL(ByVal Browser As String, ByVal FocusOnLoad As Boolean)

        Select Case Browser.ToLower
            Case "iexplore", "firefox", "opera" 'Make sure this is a valid browser
                Shell(AppPath + "\FMBrowser.exe " + Browser, AppWinStyle.MinimizedNoFocus)
        End Select
    End Sub
    Private Sub LoadFavorites()

        'This subroutine loads the favorites list
        tvFavorites.Nodes.Clear()
        CurNode = Nothing 'Clearing may have selected a node it removed: no row is chosen now
        LoadSubFolders(Nothing, FavoritesPath)
        tvFavorites.Nodes(Path.Combine(FavoritesPath, "Links")).Expand()
    End Sub
    Private Sub LoadSubFolders(ByVal ParentNode As TreeNode, ByVal FolderPath As String)

        'This routine goes through the favorites folder recurively, adding folders and favorites
        Dim Entries() As String 'Entries array
        Dim LastIndex As Short 'pointer in Entries array
        Dim IconKey As String = "" 'The type of node it is
        Dim IsRoot As Boolean 'True if this is of level 2
        Dim NewNode As TreeNode

        If ParentNode Is Nothing Then
            IsRoot = True
        End If
        Try 'try to get files in this folder
            '---------------------------------------
            'First figure out the subfolders for this folder
            '---------------------------------------
            Entries = Directory.GetDirectories(FolderPath)
            For Each sPath As String In Entries
                My.Application.DoEvents()
                NewNode = New TreeNode
                Dim PathParts() As String = Split(sPath, IO.Path.DirectorySeparatorChar, , CompareMethod.Text)
                LastIndex = UBound(PathParts)
                With NewNode
                    .ImageIndex = 1
                    .SelectedImageIndex = 1
                    .Text = PathParts(LastIndex)
                    .Tag = "folder"
                    .Name = sPath
                End With
                If IsRoot Then
                    tvFavorites.Nodes.Add(NewNode)
                Else
					ParentNode.Nodes.Add(NewNode)
				End If
                If InStr(sPath, IO.Path.DirectorySeparatorChar & "links", CompareMethod.Text) > 0 Then
                    LoadSubFolders(NewNode, sPath)
                    NewNode.Tag = "loaded"
					NewNode.Expand()
				End If
			Next
			'----------------------------------------
			'The subfolders are loaded; now do the favorites in this folder
			'----------------------------------------
			Entries = Directory.GetFiles(FolderPath)
			For Each sPath As String In Entries
				If InStr(sPath, ".ini", CompareMethod.Text) Then Continue For
				If InStr(sPath, ".fmr", CompareMethod.Text) Then Continue For
                NewNode = New TreeNode
                Dim fi As New FileInfo(sPath)
                Dim NameArray() As String
                NameArray = Split(fi.Name, ".url", , CompareMethod.Text)
                NewNode.Text = NameArray(0)
                NewNode.Name = sPath
                NewNode.Tag = GetUrl(sPath)
                IconKey = "Page"
                GetFavIcon(NewNode.Tag, IconKey)
                If IconKey = "Page" Then
                    NewNode.ImageIndex = 3
                    NewNode.SelectedImageIndex = 3
                Else
                    NewNode.ImageKey = IconKey
                    NewNode.SelectedImageKey = IconKey
                End If
                If IsRoot Then
                    tvFavorites.Nodes.Add(NewNode)
                Else
					ParentNode.Nodes.Add(NewNode)
				End If
			Next
		Catch ex As Exception

        End Try
        NewNode = Nothing
    End Sub
    Private Sub tvFavorites_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvFavorites.DoubleClick
        If CurNode Is Nothing Then Exit Sub 'No current node
        If InStr(CurNode.Tag, "http", CompareMethod.Text) Then
            CreateNewDocument(CurNode.Tag, True) 'Create the document that was double clicked in favorites bar
        ElseIf CurNode.Tag = "folder" Then 'Load this folder
            LoadSubFolders(CurNode, CurNode.Name) 'Load subfolders
            CurNode.Tag = "loaded"
            CurNode.Expand()
        End If
    End Sub
    Private Sub tsMain_SelectedTabChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) Handles tsMain.SelectedTabChanging
        If Unloading Then Exit Sub
        If SetCurWin(e.NewTab) AndAlso Curwin IsNot Nothing AndAlso Not CreatingNewDocument Then
            If Curwin.HasDocChanged() Then 'If the script has changed the document then...
                Curwin.EliminateAds(Curwin.Doc, 0, False)
            Else 'Eliminate only if we haven't done so already
                Curwin.EliminateAds(Curwin.Doc, Curwin.AdsEliminated, False)
            End If
        End If
    End Sub

    Private Sub bRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRegister.Click
        CreateNewDocument(AppPath + "\register.htm", True)
    End Sub

    Private Sub bMP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMP3.Click
        If Not FeatureAvailable("Export To MP3") Then Exit Sub
        If My.Computer.Keyboard.CtrlKeyDown Then 'Open all pages on the bookshelf; used when trying to convert bookshelf to MP3 that may not have been visited since MP3s were implemented
            StopReading("mnuBookshelfAudio")
            Say("MelnoRex is opening each page on the bookshelf; This can take a minute or so; Please be patient...", 0)
            ExportAllBooks() 'Create MP3s from all books on the bookshelf.
        Else
            SaveFileDialog(2)
        End If

    End Sub

End Class

Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Start"

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The splash checks the registration and, when another copy is already running, hands it
        ' this start's argument and ends the program.
        frmSplash.Show()
        ' The splash is painted now, before the slow loading below holds up the message loop.
        Application.DoEvents()

        AppPath = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        TempFolder = Path.GetTempPath.TrimEnd(Path.DirectorySeparatorChar)
        FavoritesPath = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        ' An empty Favorites path falls back to a Favorites folder under the user profile.
        If FavoritesPath.Length = 0 Then FavoritesPath = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Favorites"
        ' CreateDirectory also creates any missing parent folders and does nothing when the folder
        ' already exists.
        Directory.CreateDirectory(FavoritesPath & "\Links")
        AgentPath = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\msagent\chars\"
        DefaultAttachmentFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\MelnoRex Audio"
        RSSAttachmentFolder = DefaultAttachmentFolder
        ' This is the drive part of the program folder, such as "C:" for a program in
        ' "C:\Apps\MelnoRex".
        LocalDrive = Strings.Left(AppPath, 2)
        ' This is one second as a fraction of a day, since a day has 86400 seconds.
        OneSecond = 1 / 86400

        Characters = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        CharactersSpace = Characters & " "
        Numbers = "0123456789"
        WordEndings = " ,;:!?()""" & vbTab & vbCr & vbLf
        EndOfSentenceCharacters = Characters & ".?!"
        SpecialFormatCharacters = Chr(146) & Chr(224) & Chr(225) & Chr(227) & Chr(233) & Chr(237) & Chr(241) & Chr(243) & Chr(246)

        GetDefaultTextFiles()
        ' Each list is trimmed and wrapped in pipes so every entry sits between two pipes. For
        ' example, lines "Mr" and "Dr" become "|Mr|Dr|".
        Abbreviations = "|" & Replace(LoadFileToString(AppPath & "\abbreviations.txt", False).Trim, vbCrLf, "|") & "|"
        Common = "|" & Replace(LoadFileToString(AppPath & "\common.txt", True).Trim, vbCrLf, "|") & "|"
        SubscribedFeeds = LoadFileToString(AppPath & "\rss.txt", False)
        BadDomains = LoadFileToString(AppPath & "\baddomains.txt", False)
        UserSubject = LoadFileToString(AppPath & "\subjects.txt", False)
        For Each Line As String In Split(LoadFileToString(AppPath & "\TypedURLs.txt", False), vbCrLf)
            If Line.Length > 0 Then lstAddress.Items.Add(Line)
        Next
        ' GetFile needs both download queues allocated before its first call. These give slots 0
        ' to 99, and GetFile grows them by 100 at a time.
        ReDim RemoteFiles(99)
        ReDim LocalFiles(99)
        LoadArrays()
        LoadDictionary()
        ' This fills the parallel arrays that GetFormData searches with UBound, so it must run
        ' before any page asks for form data.
        LoadFormData()

        cboMode.Items.AddRange(New Object() {ComboItem1, ComboItem2, ComboItem3})
        cboMode.SelectedIndex = 0
        If cboFontSize.SelectedIndex < 0 Then cboFontSize.SelectedIndex = 2
        cboTheme.SelectedIndex = Theme
        For Each Search As String In New String() {"Type search text here...", "Selected text", "Current page subjects", "Your Interests", "Your zip code (weather)"}
            cboSearchString.Items.Add(Search)
            cboSearchString2.Items.Add(Search)
        Next
        cboSearchString.SelectedIndex = 0
        cboSearchString2.SelectedIndex = 0
        ' Key and selection events are wired to the inner combo boxes that these controls expose.
        AddHandler lstAddress.ComboBoxEx.KeyUp, AddressOf lstAddress_KeyUp
        AddHandler cboSearchString.ComboBoxEx.KeyUp, AddressOf cboSearchString_KeyUp
        AddHandler cboSearchString2.ComboBoxEx.KeyUp, AddressOf cboSearchString2_KeyUp
        AddHandler cboSearchTypes.ComboBoxEx.SelectedValueChanged, AddressOf cboSearchTypes_SelectedValueChanged

        Voice = New SpeechLib.SpVoice
        AddVoiceFormats()
        LoadAgent("")
        cboVoices.Items.Add(AgentName & " (character)")
        Dim Tokens = Voice.GetVoices()
        ' Voices gets one slot more than the token count, so slot 0 holds the agent character and
        ' each voice follows at i+1. With three voices the indices run 0 to 3, matching the
        ' cboVoices order.
        ReDim Voices(Tokens.Count)
        Voices(0) = AgentName
        For i As Integer = 0 To Tokens.Count - 1
            Voices(i + 1) = Tokens.Item(i).GetDescription()
            cboVoices.Items.Add(Voices(i + 1))
        Next
        cboVoices.SelectedIndex = 0
        EnumRadio()
        LoadSearchSites()
        SetTheme(Theme)
        LoadBookshelf()

        ' The user report page loads in the background, not over the pages.
        wbUsers.Visible = False
        ' Only now may a second start reach this copy.
        uDataInter1.Connect(1)
        ' Loading must be cleared first, because ResizeSidebarPanels exits while it is True.
        Loading = False
        ResizeSidebarPanels()
        tmrStartup.Enabled = True
    End Sub

    Private Sub tmrStartup_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStartup.Tick
        ' The work that can wait until the window is up.
        tmrStartup.Enabled = False
        ' The feed and user-report timers start only after the form has finished loading.
        tmrRss.Enabled = True
        tmrUsers.Enabled = True
        SetupFiles()
        UpgradeMelnoRex()
        HideSplashScreen()
        ' This start's argument is handled as a second start's is.
        If My.Application.CommandLineArgs.Count > 0 Then uDataInter1_DataReceived(uDataInter1, New AxDataInter.__uDataInter_DataReceivedEvent(My.Application.CommandLineArgs(0)))
    End Sub

    ''' <summary>
    ''' Every form resize lays out all five sidebar trees again.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSidebarPanels()
    End Sub

    Private Sub npSidebar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles npSidebar.Load
        ResizeSidebarPanels()
    End Sub

#End Region

End Class

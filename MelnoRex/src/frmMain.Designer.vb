Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Ribbon = New DevComponents.DotNetBar.RibbonControl
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar4 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer13 = New DevComponents.DotNetBar.ItemContainer
        Me.bIE = New DevComponents.DotNetBar.ButtonItem
        Me.bFirefox = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer12 = New DevComponents.DotNetBar.ItemContainer
        Me.bCopy = New DevComponents.DotNetBar.ButtonItem
        Me.bClipboard = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer10 = New DevComponents.DotNetBar.ItemContainer
        Me.lFor1 = New DevComponents.DotNetBar.LabelItem
        Me.cboSearchString = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemContainer11 = New DevComponents.DotNetBar.ItemContainer
        Me.lUsing1 = New DevComponents.DotNetBar.LabelItem
        Me.cboSearchSites = New DevComponents.DotNetBar.ComboBoxItem
        Me.bSearchGo1 = New DevComponents.DotNetBar.ButtonItem
        Me.rbPage = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer8 = New DevComponents.DotNetBar.ItemContainer
        Me.lstAddress = New DevComponents.DotNetBar.ComboBoxItem
        Me.bAddressGo = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer9 = New DevComponents.DotNetBar.ItemContainer
        Me.bBack = New DevComponents.DotNetBar.ButtonItem
        Me.bNext = New DevComponents.DotNetBar.ButtonItem
        Me.bStop = New DevComponents.DotNetBar.ButtonItem
        Me.bRefresh = New DevComponents.DotNetBar.ButtonItem
        Me.bHome = New DevComponents.DotNetBar.ButtonItem
        Me.bPrint = New DevComponents.DotNetBar.ButtonItem
        Me.bOpen = New DevComponents.DotNetBar.ButtonItem
        Me.bFileSave = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel5 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar10 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer30 = New DevComponents.DotNetBar.ItemContainer
        Me.bLoadPF = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer31 = New DevComponents.DotNetBar.ItemContainer
        Me.chkAutoFriendly = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemContainer32 = New DevComponents.DotNetBar.ItemContainer
        Me.chkExcludeDomain = New DevComponents.DotNetBar.CheckBoxItem
        Me.RibbonBar17 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer24 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer33 = New DevComponents.DotNetBar.ItemContainer
        Me.bHorizontal = New DevComponents.DotNetBar.ButtonItem
        Me.bVertical = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer37 = New DevComponents.DotNetBar.ItemContainer
        Me.bCascade = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar16 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer23 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer51 = New DevComponents.DotNetBar.ItemContainer
        Me.cboTheme = New DevComponents.DotNetBar.ComboBoxItem
        Me.ThemeVistaGlass = New DevComponents.Editors.ComboItem
        Me.ThemeBlack = New DevComponents.Editors.ComboItem
        Me.ThemeBlue = New DevComponents.Editors.ComboItem
        Me.ThemeSilver = New DevComponents.Editors.ComboItem
        Me.RibbonBar11 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer45 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer46 = New DevComponents.DotNetBar.ItemContainer
        Me.bSidebar = New DevComponents.DotNetBar.ButtonItem
        Me.chkViewReader = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar12 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer17 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer47 = New DevComponents.DotNetBar.ItemContainer
        Me.cboFontSize = New DevComponents.DotNetBar.ComboBoxItem
        Me.FontSmallest = New DevComponents.Editors.ComboItem
        Me.FontSmaller = New DevComponents.Editors.ComboItem
        Me.FontNormal = New DevComponents.Editors.ComboItem
        Me.FontLarger = New DevComponents.Editors.ComboItem
        Me.FontLargest1 = New DevComponents.Editors.ComboItem
        Me.ItemContainer49 = New DevComponents.DotNetBar.ItemContainer
        Me.bFontLarger = New DevComponents.DotNetBar.ButtonItem
        Me.bFontSmaller = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar13 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer15 = New DevComponents.DotNetBar.ItemContainer
        Me.cboVoices = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemContainer16 = New DevComponents.DotNetBar.ItemContainer
        Me.lFormat = New DevComponents.DotNetBar.LabelItem
        Me.cboFormat = New DevComponents.DotNetBar.ComboBoxItem
        Me.rbReadOptions = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer34 = New DevComponents.DotNetBar.ItemContainer
        Me.bRead = New DevComponents.DotNetBar.ButtonItem
        Me.bSkipSentence = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer21 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer27 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.cboMode = New DevComponents.DotNetBar.ComboBoxItem
        Me.bPronounce = New DevComponents.DotNetBar.ButtonItem
        Me.rbVoice = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer26 = New DevComponents.DotNetBar.ItemContainer
        Me.scrPitch = New DevComponents.DotNetBar.SliderItem
        Me.scrSpeed = New DevComponents.DotNetBar.SliderItem
        Me.RibbonBar18 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer48 = New DevComponents.DotNetBar.ItemContainer
        Me.chkAutoBookshelf = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemContainer50 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.cboRadio = New DevComponents.DotNetBar.ComboBoxItem
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar5 = New DevComponents.DotNetBar.RibbonBar
        Me.cboSearchTypes = New DevComponents.DotNetBar.ComboBoxItem
        Me.RibbonBar7 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer14 = New DevComponents.DotNetBar.ItemContainer
        Me.cboSearchSites2 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemContainer22 = New DevComponents.DotNetBar.ItemContainer
        Me.bSearchGo2 = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar6 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer19 = New DevComponents.DotNetBar.ItemContainer
        Me.cboSearchString2 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemContainer20 = New DevComponents.DotNetBar.ItemContainer
        Me.bHighlight = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel4 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar14 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer25 = New DevComponents.DotNetBar.ItemContainer
        Me.bMP3 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer29 = New DevComponents.DotNetBar.ItemContainer
        Me.bSetAudioFolder = New DevComponents.DotNetBar.ButtonItem
        Me.bViewAudioFiles = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar19 = New DevComponents.DotNetBar.RibbonBar
        Me.bSummarize = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.chkSummaryOnly = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.scrSummaryLevel = New DevComponents.DotNetBar.SliderItem
        Me.RibbonBar8 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer18 = New DevComponents.DotNetBar.ItemContainer
        Me.bBlockPage = New DevComponents.DotNetBar.ButtonItem
        Me.chkBlockPopups = New DevComponents.DotNetBar.CheckBoxItem
        Me.RibbonBar9 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer35 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer36 = New DevComponents.DotNetBar.ItemContainer
        Me.chkImageAds = New DevComponents.DotNetBar.CheckBoxItem
        Me.chkTextAds = New DevComponents.DotNetBar.CheckBoxItem
        Me.RibbonBar15 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer40 = New DevComponents.DotNetBar.ItemContainer
        Me.bRegister = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.bLoadArrays = New DevComponents.DotNetBar.ButtonItem
        Me.rtiWeb = New DevComponents.DotNetBar.RibbonTabItem
        Me.rtiSearch = New DevComponents.DotNetBar.RibbonTabItem
        Me.rtiRead = New DevComponents.DotNetBar.RibbonTabItem
        Me.rtiTools = New DevComponents.DotNetBar.RibbonTabItem
        Me.rtView = New DevComponents.DotNetBar.RibbonTabItem
        Me.ButtonItem1 = New DevComponents.DotNetBar.Office2007StartButton
        Me.ControlContainerItem15 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ComboItem1 = New DevComponents.Editors.ComboItem
        Me.ComboItem2 = New DevComponents.Editors.ComboItem
        Me.ComboItem3 = New DevComponents.Editors.ComboItem
        Me.rbOptions = New DevComponents.DotNetBar.ItemContainer
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem
        Me.npSidebar = New DevComponents.DotNetBar.NavigationPane
        Me.nppRadio = New DevComponents.DotNetBar.NavigationPanePanel
        Me.tvRadio = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.barRadio = New DevComponents.DotNetBar.Bar
        Me.bRadioListen = New DevComponents.DotNetBar.ButtonItem
        Me.bRadioAddBookshelf = New DevComponents.DotNetBar.ButtonItem
        Me.bRadioDesktopIcon = New DevComponents.DotNetBar.ButtonItem
        Me.bRadio = New DevComponents.DotNetBar.ButtonItem
        Me.nppHistory = New DevComponents.DotNetBar.NavigationPanePanel
        Me.nppNotes = New DevComponents.DotNetBar.NavigationPanePanel
        Me.nppRSS = New DevComponents.DotNetBar.NavigationPanePanel
        Me.tvRSS = New System.Windows.Forms.TreeView
        Me.barRss = New DevComponents.DotNetBar.Bar
        Me.bRSSAdd = New DevComponents.DotNetBar.ButtonItem
        Me.bRSSUpdate = New DevComponents.DotNetBar.ButtonItem
        Me.bRSSDelete = New DevComponents.DotNetBar.ButtonItem
        Me.bRSSAddBookshelf = New DevComponents.DotNetBar.ButtonItem
        Me.bRSS = New DevComponents.DotNetBar.ButtonItem
        Me.nppGroups = New DevComponents.DotNetBar.NavigationPanePanel
        Me.tvGroups = New System.Windows.Forms.TreeView
        Me.barGroups = New DevComponents.DotNetBar.Bar
        Me.bGroupCreate = New DevComponents.DotNetBar.ButtonItem
        Me.bGroupEdit = New DevComponents.DotNetBar.ButtonItem
        Me.bGroupDelete = New DevComponents.DotNetBar.ButtonItem
        Me.bGroups = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.wbPhonics = New AxSHDocVw.AxWebBrowser
        Me.bPhonics = New DevComponents.DotNetBar.ButtonItem
        Me.nppFavorites = New DevComponents.DotNetBar.NavigationPanePanel
        Me.barFavorites = New DevComponents.DotNetBar.Bar
        Me.bFavoriteAdd = New DevComponents.DotNetBar.ButtonItem
        Me.bFavoriteRename = New DevComponents.DotNetBar.ButtonItem
        Me.bFavoriteDelete = New DevComponents.DotNetBar.ButtonItem
        Me.bFavoriteOrganize = New DevComponents.DotNetBar.ButtonItem
        Me.tvFavorites = New System.Windows.Forms.TreeView
        Me.bFavorites = New DevComponents.DotNetBar.ButtonItem
        Me.nppBookshelf = New DevComponents.DotNetBar.NavigationPanePanel
        Me.tvBookshelf = New System.Windows.Forms.TreeView
        Me.barBookshelf = New DevComponents.DotNetBar.Bar
        Me.bBookshelfAdd = New DevComponents.DotNetBar.ButtonItem
        Me.bBookshelfImport = New DevComponents.DotNetBar.ButtonItem
        Me.bBookshelfExport = New DevComponents.DotNetBar.ButtonItem
        Me.bBookshelfRemove = New DevComponents.DotNetBar.ButtonItem
        Me.bClear = New DevComponents.DotNetBar.ButtonItem
        Me.bBookshelf = New DevComponents.DotNetBar.ButtonItem
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.tsMain = New DevComponents.DotNetBar.TabStrip
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.AgentControl = New AxAgentObjects.AxAgent
        Me.tmrNextDoc = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBookshelfAudio = New System.Windows.Forms.Timer(Me.components)
        Me.Inet = New AxInetCtlsObjects.AxInet
        Me.tmrRss = New System.Windows.Forms.Timer(Me.components)
        Me.barStatus = New DevComponents.DotNetBar.Bar
        Me.bSecureIcon = New DevComponents.DotNetBar.ButtonItem
        Me.lStatus = New DevComponents.DotNetBar.LabelItem
        Me.cboRSS = New DevComponents.DotNetBar.ComboBoxItem
        Me.CurProgress = New DevComponents.DotNetBar.ProgressBarItem
        Me.wbAd = New AxSHDocVw.AxWebBrowser
        Me.tmrAd = New System.Windows.Forms.Timer(Me.components)
        Me.uDataInter1 = New AxDataInter.AxuDataInter
        Me.dlgBSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgBOpen = New System.Windows.Forms.OpenFileDialog
        Me.tmrUsers = New System.Windows.Forms.Timer(Me.components)
        Me.wbUsers = New AxSHDocVw.AxWebBrowser
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem
        Me.ControlContainerItem14 = New DevComponents.DotNetBar.ControlContainerItem
        Me.Inet2 = New AxInetCtlsObjects.AxInet
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton
        Me.ItemContainer39 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer41 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer42 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer43 = New DevComponents.DotNetBar.ItemContainer
        Me.labelItem8 = New DevComponents.DotNetBar.LabelItem
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer44 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem
        Me.bSearchGo = New DevComponents.DotNetBar.ButtonItem
        Me.balloonTip = New DevComponents.DotNetBar.BalloonTip
        Me.FontLargest = New DevComponents.Editors.ComboItem
        Me.tmrHint = New System.Windows.Forms.Timer(Me.components)
        Me.ItemContainer38 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.tmrDuplicateWindows = New System.Windows.Forms.Timer(Me.components)
        Me.Ribbon.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.RibbonPanel5.SuspendLayout()
        Me.RibbonPanel3.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.RibbonPanel4.SuspendLayout()
        Me.npSidebar.SuspendLayout()
        Me.nppRadio.SuspendLayout()
        CType(Me.barRadio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nppRSS.SuspendLayout()
        CType(Me.barRss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nppGroups.SuspendLayout()
        CType(Me.barGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPanePanel1.SuspendLayout()
        CType(Me.wbPhonics, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nppFavorites.SuspendLayout()
        CType(Me.barFavorites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nppBookshelf.SuspendLayout()
        CType(Me.barBookshelf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AgentControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wbAd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uDataInter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wbUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.CaptionVisible = True
        Me.Ribbon.Controls.Add(Me.RibbonPanel1)
        Me.Ribbon.Controls.Add(Me.RibbonPanel5)
        Me.Ribbon.Controls.Add(Me.RibbonPanel3)
        Me.Ribbon.Controls.Add(Me.RibbonPanel2)
        Me.Ribbon.Controls.Add(Me.RibbonPanel4)
        Me.Ribbon.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ribbon.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.rtiWeb, Me.rtiSearch, Me.rtiRead, Me.rtiTools, Me.rtView})
        Me.Ribbon.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.Ribbon.Location = New System.Drawing.Point(4, 1)
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.VistaGlass
        Me.Ribbon.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Ribbon.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1})
        Me.Ribbon.Size = New System.Drawing.Size(843, 131)
        Me.Ribbon.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Ribbon.TabGroupHeight = 14
        Me.Ribbon.TabIndex = 0
        Me.Ribbon.Text = "RibbonControl1"
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.AutoSize = True
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar4)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar2)
        Me.RibbonPanel1.Controls.Add(Me.rbPage)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 55)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(843, 74)
        Me.RibbonPanel1.TabIndex = 1
        '
        'RibbonBar4
        '
        Me.RibbonBar4.AutoOverflowEnabled = True
        Me.RibbonBar4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer13})
        Me.RibbonBar4.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar4.Location = New System.Drawing.Point(744, 0)
        Me.RibbonBar4.Name = "RibbonBar4"
        Me.RibbonBar4.Size = New System.Drawing.Size(96, 71)
        Me.RibbonBar4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar4.TabIndex = 15
        Me.RibbonBar4.Text = "Import From"
        '
        'ItemContainer13
        '
        Me.ItemContainer13.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer13.Name = "ItemContainer13"
        Me.ItemContainer13.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bIE, Me.bFirefox})
        '
        'bIE
        '
        Me.bIE.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.bIE.ImagePaddingHorizontal = 8
        Me.bIE.Name = "bIE"
        Me.bIE.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.SuperTooltip1.SetSuperTooltip(Me.bIE, New DevComponents.DotNetBar.SuperTooltipInfo("Import From Internet Explorer", "", resources.GetString("bIE.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bIE.Text = "Internet Explorer"
        '
        'bFirefox
        '
        Me.bFirefox.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.bFirefox.ImagePaddingHorizontal = 8
        Me.bFirefox.Name = "bFirefox"
        Me.bFirefox.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF4)
        Me.SuperTooltip1.SetSuperTooltip(Me.bFirefox, New DevComponents.DotNetBar.SuperTooltipInfo("Import From Firefox", "", resources.GetString("bFirefox.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFirefox.Text = "Firefox"
        '
        'RibbonBar3
        '
        Me.RibbonBar3.AutoOverflowEnabled = True
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer12})
        Me.RibbonBar3.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar3.Location = New System.Drawing.Point(638, 0)
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.Size = New System.Drawing.Size(100, 71)
        Me.RibbonBar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar3.TabIndex = 4
        Me.RibbonBar3.Text = "Clipboard"
        '
        'ItemContainer12
        '
        Me.ItemContainer12.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer12.Name = "ItemContainer12"
        Me.ItemContainer12.ResizeItemsToFit = False
        Me.ItemContainer12.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bCopy, Me.bClipboard})
        '
        'bCopy
        '
        Me.bCopy.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bCopy.Image = CType(resources.GetObject("bCopy.Image"), System.Drawing.Image)
        Me.bCopy.ImagePaddingHorizontal = 8
        Me.bCopy.Name = "bCopy"
        Me.SuperTooltip1.SetSuperTooltip(Me.bCopy, New DevComponents.DotNetBar.SuperTooltipInfo("Copy Text", "", "Pressing this button will copy text selected on the page currently displayed by MelnoRex." & vbCrLf & vbCrLf & "Pressing the Open Clipboard button will open the copied text in a new tab.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bCopy.Text = "Copy"
        '
        'bClipboard
        '
        Me.bClipboard.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bClipboard.Image = CType(resources.GetObject("bClipboard.Image"), System.Drawing.Image)
        Me.bClipboard.ImagePaddingHorizontal = 8
        Me.bClipboard.Name = "bClipboard"
        Me.bClipboard.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.SuperTooltip1.SetSuperTooltip(Me.bClipboard, New DevComponents.DotNetBar.SuperTooltipInfo("Open Clipboard", "", "Opens in a new tab the text copied to the Windows Clipboard.  " & vbCrLf & vbCrLf & "This allows you to listen to text from any Windows program." & vbCrLf & vbCrLf & "You can use this button to listen to your emails, etc.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bClipboard.Text = "Open"
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoOverflowEnabled = True
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer7})
        Me.RibbonBar2.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar2.Location = New System.Drawing.Point(454, 0)
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Size = New System.Drawing.Size(182, 71)
        Me.RibbonBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar2.TabIndex = 1
        Me.RibbonBar2.Text = "Quick Search"
        '
        'ItemContainer7
        '
        Me.ItemContainer7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer10, Me.ItemContainer11})
        '
        'ItemContainer10
        '
        Me.ItemContainer10.Name = "ItemContainer10"
        Me.ItemContainer10.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lFor1, Me.cboSearchString})
        '
        'lFor1
        '
        Me.lFor1.Name = "lFor1"
        Me.lFor1.Text = "For"
        '
        'cboSearchString
        '
        Me.cboSearchString.Caption = "ComboBoxItem3"
        Me.cboSearchString.ComboWidth = 150
        Me.cboSearchString.DropDownHeight = 106
        Me.cboSearchString.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboSearchString.ItemHeight = 12
        Me.cboSearchString.Name = "cboSearchString"
        Me.cboSearchString.PreventEnterBeep = True
        Me.SuperTooltip1.SetSuperTooltip(Me.cboSearchString, New DevComponents.DotNetBar.SuperTooltipInfo("Search String", "", resources.GetString("cboSearchString.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'ItemContainer11
        '
        Me.ItemContainer11.Name = "ItemContainer11"
        Me.ItemContainer11.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lUsing1, Me.cboSearchSites, Me.bSearchGo1})
        '
        'lUsing1
        '
        Me.lUsing1.Name = "lUsing1"
        Me.lUsing1.Text = "Using"
        '
        'cboSearchSites
        '
        Me.cboSearchSites.Caption = "ComboBoxItem4"
        Me.cboSearchSites.ComboWidth = 92
        Me.cboSearchSites.DropDownHeight = 106
        Me.cboSearchSites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboSearchSites.ItemHeight = 12
        Me.cboSearchSites.Name = "cboSearchSites"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboSearchSites, New DevComponents.DotNetBar.SuperTooltipInfo("Search Sites", "", resources.GetString("cboSearchSites.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'bSearchGo1
        '
        Me.bSearchGo1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bSearchGo1.Image = CType(resources.GetObject("bSearchGo1.Image"), System.Drawing.Image)
        Me.bSearchGo1.ImagePaddingHorizontal = 8
        Me.bSearchGo1.Name = "bSearchGo1"
        Me.bSearchGo1.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.SuperTooltip1.SetSuperTooltip(Me.bSearchGo1, New DevComponents.DotNetBar.SuperTooltipInfo("Search Go", "", resources.GetString("bSearchGo1.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bSearchGo1.Text = "Go"
        '
        'rbPage
        '
        Me.rbPage.AutoOverflowEnabled = True
        Me.rbPage.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer6})
        Me.rbPage.ItemSpacing = 2
        Me.rbPage.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbPage.Location = New System.Drawing.Point(3, 0)
        Me.rbPage.Name = "rbPage"
        Me.rbPage.Size = New System.Drawing.Size(449, 71)
        Me.rbPage.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbPage.TabIndex = 0
        Me.rbPage.Text = "Page"
        '
        'ItemContainer6
        '
        Me.ItemContainer6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer8, Me.ItemContainer9})
        '
        'ItemContainer8
        '
        Me.ItemContainer8.Name = "ItemContainer8"
        Me.ItemContainer8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lstAddress, Me.bAddressGo})
        '
        'lstAddress
        '
        Me.lstAddress.CanCustomize = False
        Me.lstAddress.ComboWidth = 410
        Me.lstAddress.DropDownHeight = 106
        Me.lstAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.lstAddress.ItemHeight = 12
        Me.lstAddress.Name = "lstAddress"
        Me.lstAddress.PreventEnterBeep = True
        '
        'bAddressGo
        '
        Me.bAddressGo.Image = CType(resources.GetObject("bAddressGo.Image"), System.Drawing.Image)
        Me.bAddressGo.ImagePaddingHorizontal = 8
        Me.bAddressGo.Name = "bAddressGo"
        Me.bAddressGo.Text = "Go"
        '
        'ItemContainer9
        '
        Me.ItemContainer9.Name = "ItemContainer9"
        Me.ItemContainer9.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBack, Me.bNext, Me.bStop, Me.bRefresh, Me.bHome, Me.bPrint, Me.bOpen, Me.bFileSave})
        '
        'bBack
        '
        Me.bBack.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBack.Image = CType(resources.GetObject("bBack.Image"), System.Drawing.Image)
        Me.bBack.ImagePaddingHorizontal = 8
        Me.bBack.Name = "bBack"
        Me.bBack.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF7)
        Me.SuperTooltip1.SetSuperTooltip(Me.bBack, New DevComponents.DotNetBar.SuperTooltipInfo("Back", "", "Navigates the current window to its previous page.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBack.Text = "Back"
        '
        'bNext
        '
        Me.bNext.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bNext.Image = CType(resources.GetObject("bNext.Image"), System.Drawing.Image)
        Me.bNext.ImagePaddingHorizontal = 8
        Me.bNext.Name = "bNext"
        Me.bNext.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF8)
        Me.SuperTooltip1.SetSuperTooltip(Me.bNext, New DevComponents.DotNetBar.SuperTooltipInfo("Next Page", "", resources.GetString("bNext.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bNext.Text = "Next"
        '
        'bStop
        '
        Me.bStop.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bStop.Image = CType(resources.GetObject("bStop.Image"), System.Drawing.Image)
        Me.bStop.ImagePaddingHorizontal = 8
        Me.bStop.Name = "bStop"
        Me.SuperTooltip1.SetSuperTooltip(Me.bStop, New DevComponents.DotNetBar.SuperTooltipInfo("Stop Loading", "", "Stops the current page from loading.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bStop.Text = "Stop"
        '
        'bRefresh
        '
        Me.bRefresh.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.ImagePaddingHorizontal = 8
        Me.bRefresh.Name = "bRefresh"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRefresh, New DevComponents.DotNetBar.SuperTooltipInfo("Refresh Page", "", "Reloads the current page.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRefresh.Text = "Refresh"
        '
        'bHome
        '
        Me.bHome.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bHome.Image = CType(resources.GetObject("bHome.Image"), System.Drawing.Image)
        Me.bHome.ImagePaddingHorizontal = 8
        Me.bHome.Name = "bHome"
        Me.SuperTooltip1.SetSuperTooltip(Me.bHome, New DevComponents.DotNetBar.SuperTooltipInfo("Home", "", "Pressing the Home button loads your home page in the current tab." & vbCrLf & vbCrLf & "Holding the control key while clicking on this button loads your home page in a new tab.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bHome.Text = "Home"
        '
        'bPrint
        '
        Me.bPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.ImagePaddingHorizontal = 8
        Me.bPrint.Name = "bPrint"
        Me.SuperTooltip1.SetSuperTooltip(Me.bPrint, New DevComponents.DotNetBar.SuperTooltipInfo("Print Page", "", "Opens the Print dialog window.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bPrint.Text = "Print"
        '
        'bOpen
        '
        Me.bOpen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bOpen.Image = CType(resources.GetObject("bOpen.Image"), System.Drawing.Image)
        Me.bOpen.ImagePaddingHorizontal = 8
        Me.bOpen.Name = "bOpen"
        Me.SuperTooltip1.SetSuperTooltip(Me.bOpen, New DevComponents.DotNetBar.SuperTooltipInfo("File Open", "", resources.GetString("bOpen.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bOpen.Text = "Open"
        '
        'bFileSave
        '
        Me.bFileSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFileSave.Icon = CType(resources.GetObject("bFileSave.Icon"), System.Drawing.Icon)
        Me.bFileSave.ImagePaddingHorizontal = 8
        Me.bFileSave.Name = "bFileSave"
        Me.SuperTooltip1.SetSuperTooltip(Me.bFileSave, New DevComponents.DotNetBar.SuperTooltipInfo("File Save", "", resources.GetString("bFileSave.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFileSave.Text = "Save"
        '
        'RibbonPanel5
        '
        Me.RibbonPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar10)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar17)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar16)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar11)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar12)
        Me.RibbonPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel5.Location = New System.Drawing.Point(0, 55)
        Me.RibbonPanel5.Name = "RibbonPanel5"
        Me.RibbonPanel5.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel5.Size = New System.Drawing.Size(843, 74)
        Me.RibbonPanel5.TabIndex = 5
        Me.RibbonPanel5.Visible = False
        '
        'RibbonBar10
        '
        Me.RibbonBar10.AutoOverflowEnabled = True
        Me.RibbonBar10.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer30, Me.ItemContainer31})
        Me.RibbonBar10.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar10.Location = New System.Drawing.Point(443, 0)
        Me.RibbonBar10.Name = "RibbonBar10"
        Me.RibbonBar10.Size = New System.Drawing.Size(182, 67)
        Me.RibbonBar10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar10.TabIndex = 15
        Me.RibbonBar10.Text = "Printer-Friendly Page"
        '
        'ItemContainer30
        '
        Me.ItemContainer30.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer30.Name = "ItemContainer30"
        Me.ItemContainer30.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bLoadPF})
        Me.ItemContainer30.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'bLoadPF
        '
        Me.bLoadPF.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bLoadPF.Image = CType(resources.GetObject("bLoadPF.Image"), System.Drawing.Image)
        Me.bLoadPF.ImagePaddingHorizontal = 8
        Me.bLoadPF.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bLoadPF.Name = "bLoadPF"
        Me.bLoadPF.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F8)
        Me.SuperTooltip1.SetSuperTooltip(Me.bLoadPF, New DevComponents.DotNetBar.SuperTooltipInfo("Load Printer-Friendly Page", "", resources.GetString("bLoadPF.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bLoadPF.Text = "Load"
        '
        'ItemContainer31
        '
        Me.ItemContainer31.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer31.Name = "ItemContainer31"
        Me.ItemContainer31.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkAutoFriendly, Me.ItemContainer32})
        Me.ItemContainer31.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'chkAutoFriendly
        '
        Me.chkAutoFriendly.Name = "chkAutoFriendly"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkAutoFriendly, New DevComponents.DotNetBar.SuperTooltipInfo("Autoload While Reading", "", resources.GetString("chkAutoFriendly.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkAutoFriendly.Text = "Autoload While Reading"
        '
        'ItemContainer32
        '
        Me.ItemContainer32.Name = "ItemContainer32"
        Me.ItemContainer32.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkExcludeDomain})
        '
        'chkExcludeDomain
        '
        Me.chkExcludeDomain.Name = "chkExcludeDomain"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkExcludeDomain, New DevComponents.DotNetBar.SuperTooltipInfo("Exclude This Domain", "", resources.GetString("chkExcludeDomain.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkExcludeDomain.Text = "Exclude This Domain"
        '
        'RibbonBar17
        '
        Me.RibbonBar17.AutoOverflowEnabled = True
        Me.RibbonBar17.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer24})
        Me.RibbonBar17.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar17.Location = New System.Drawing.Point(291, 0)
        Me.RibbonBar17.Name = "RibbonBar17"
        Me.RibbonBar17.Size = New System.Drawing.Size(150, 67)
        Me.RibbonBar17.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar17.TabIndex = 12
        Me.RibbonBar17.Text = "Arrange Windows"
        '
        'ItemContainer24
        '
        Me.ItemContainer24.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer24.Name = "ItemContainer24"
        Me.ItemContainer24.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer33, Me.ItemContainer37})
        '
        'ItemContainer33
        '
        Me.ItemContainer33.Name = "ItemContainer33"
        Me.ItemContainer33.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bHorizontal, Me.bVertical})
        '
        'bHorizontal
        '
        Me.bHorizontal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bHorizontal.Icon = CType(resources.GetObject("bHorizontal.Icon"), System.Drawing.Icon)
        Me.bHorizontal.ImagePaddingHorizontal = 8
        Me.bHorizontal.Name = "bHorizontal"
        Me.bHorizontal.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF9)
        Me.SuperTooltip1.SetSuperTooltip(Me.bHorizontal, New DevComponents.DotNetBar.SuperTooltipInfo("Tile Windows Horizontally", "", "Arranges windows so that you can see more than one at a time.  " & vbCrLf & vbCrLf & "You can also do this by presssing F9 while holding down the control key.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bHorizontal.Text = "Horizontal"
        '
        'bVertical
        '
        Me.bVertical.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bVertical.Icon = CType(resources.GetObject("bVertical.Icon"), System.Drawing.Icon)
        Me.bVertical.ImagePaddingHorizontal = 8
        Me.bVertical.Name = "bVertical"
        Me.SuperTooltip1.SetSuperTooltip(Me.bVertical, New DevComponents.DotNetBar.SuperTooltipInfo("Tile Windows Vertically", "", "Arranges windows so that you can see more than one at a time.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bVertical.Text = "Vertical"
        '
        'ItemContainer37
        '
        Me.ItemContainer37.Name = "ItemContainer37"
        Me.ItemContainer37.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bCascade})
        '
        'bCascade
        '
        Me.bCascade.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bCascade.Icon = CType(resources.GetObject("bCascade.Icon"), System.Drawing.Icon)
        Me.bCascade.ImagePaddingHorizontal = 8
        Me.bCascade.Name = "bCascade"
        Me.SuperTooltip1.SetSuperTooltip(Me.bCascade, New DevComponents.DotNetBar.SuperTooltipInfo("Cascase Windows", "", "Arranges windows so that you can see the titles of all open pages.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bCascade.Text = "Cascade"
        '
        'RibbonBar16
        '
        Me.RibbonBar16.AutoOverflowEnabled = True
        Me.RibbonBar16.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer23})
        Me.RibbonBar16.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar16.Location = New System.Drawing.Point(213, 0)
        Me.RibbonBar16.Name = "RibbonBar16"
        Me.RibbonBar16.Size = New System.Drawing.Size(76, 67)
        Me.RibbonBar16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar16.TabIndex = 10
        Me.RibbonBar16.Text = "Theme"
        '
        'ItemContainer23
        '
        Me.ItemContainer23.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer23.Name = "ItemContainer23"
        Me.ItemContainer23.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer51})
        '
        'ItemContainer51
        '
        Me.ItemContainer51.Name = "ItemContainer51"
        Me.ItemContainer51.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboTheme})
        '
        'cboTheme
        '
        Me.cboTheme.Caption = "ComboBoxItem1"
        Me.cboTheme.DropDownHeight = 106
        Me.cboTheme.ItemHeight = 12
        Me.cboTheme.Items.AddRange(New Object() {Me.ThemeVistaGlass, Me.ThemeBlack, Me.ThemeBlue, Me.ThemeSilver})
        Me.cboTheme.Name = "cboTheme"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboTheme, New DevComponents.DotNetBar.SuperTooltipInfo("Theme", "", "Changes the color of MelnoRex's controls.  You can choose between Black, Blue, or Silver.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'ThemeVistaGlass
        '
        Me.ThemeVistaGlass.Text = "Glass"
        '
        'ThemeBlack
        '
        Me.ThemeBlack.Text = "Black"
        '
        'ThemeBlue
        '
        Me.ThemeBlue.Text = "Blue"
        '
        'ThemeSilver
        '
        Me.ThemeSilver.Text = "Silver"
        '
        'RibbonBar11
        '
        Me.RibbonBar11.AutoOverflowEnabled = True
        Me.RibbonBar11.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer45})
        Me.RibbonBar11.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar11.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar11.Name = "RibbonBar11"
        Me.RibbonBar11.Size = New System.Drawing.Size(73, 67)
        Me.RibbonBar11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar11.TabIndex = 9
        Me.RibbonBar11.Text = "Display"
        '
        'ItemContainer45
        '
        Me.ItemContainer45.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer45.Name = "ItemContainer45"
        Me.ItemContainer45.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer46, Me.chkViewReader})
        '
        'ItemContainer46
        '
        Me.ItemContainer46.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.ItemContainer46.Name = "ItemContainer46"
        Me.ItemContainer46.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSidebar})
        '
        'bSidebar
        '
        Me.bSidebar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bSidebar.Checked = True
        Me.bSidebar.Image = CType(resources.GetObject("bSidebar.Image"), System.Drawing.Image)
        Me.bSidebar.ImagePaddingHorizontal = 8
        Me.bSidebar.Name = "bSidebar"
        Me.bSidebar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlB)
        Me.SuperTooltip1.SetSuperTooltip(Me.bSidebar, New DevComponents.DotNetBar.SuperTooltipInfo("Sidebar", "", "Displays or hides the MelnoRex Sidebar.  " & vbCrLf & vbCrLf & "The Sidebar contains your Bookshelf, Favorites, Radio Stations, RSS Feeds, Notes, History, and Page Groups.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bSidebar.Text = "Sidebar"
        '
        'chkViewReader
        '
        Me.chkViewReader.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.chkViewReader.Checked = True
        Me.chkViewReader.ImagePaddingHorizontal = 8
        Me.chkViewReader.Name = "chkViewReader"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkViewReader, New DevComponents.DotNetBar.SuperTooltipInfo("Sidebar", "", "Displays or hides the MelnoRex Sidebar.  " & vbCrLf & vbCrLf & "The Sidebar contains your Bookshelf, Favorites, Radio Stations, RSS Feeds, Notes, History, and Page Groups.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkViewReader.Text = "Reader"
        '
        'RibbonBar12
        '
        Me.RibbonBar12.AutoOverflowEnabled = True
        Me.RibbonBar12.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer17})
        Me.RibbonBar12.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar12.Location = New System.Drawing.Point(78, 0)
        Me.RibbonBar12.Name = "RibbonBar12"
        Me.RibbonBar12.Size = New System.Drawing.Size(133, 67)
        Me.RibbonBar12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar12.TabIndex = 8
        Me.RibbonBar12.Text = "Font Size"
        '
        'ItemContainer17
        '
        Me.ItemContainer17.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer17.Name = "ItemContainer17"
        Me.ItemContainer17.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer47})
        '
        'ItemContainer47
        '
        Me.ItemContainer47.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer47.Name = "ItemContainer47"
        Me.ItemContainer47.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboFontSize, Me.ItemContainer49})
        '
        'cboFontSize
        '
        Me.cboFontSize.Caption = "Font Size"
        Me.cboFontSize.ComboWidth = 75
        Me.cboFontSize.DropDownHeight = 106
        Me.cboFontSize.ItemHeight = 12
        Me.cboFontSize.Items.AddRange(New Object() {Me.FontSmallest, Me.FontSmaller, Me.FontNormal, Me.FontLarger, Me.FontLargest1})
        Me.cboFontSize.Name = "cboFontSize"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboFontSize, New DevComponents.DotNetBar.SuperTooltipInfo("Font Size", "", "Allows you to change the default font size.  " & vbCrLf & vbCrLf & "If the page uses style sheets, the font size might not change.  ", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'FontSmallest
        '
        Me.FontSmallest.Text = "Smallest"
        '
        'FontSmaller
        '
        Me.FontSmaller.Text = "Smaller"
        '
        'FontNormal
        '
        Me.FontNormal.Text = "Normal"
        '
        'FontLarger
        '
        Me.FontLarger.Text = "Larger"
        '
        'FontLargest1
        '
        Me.FontLargest1.Text = "Largest"
        '
        'ItemContainer49
        '
        Me.ItemContainer49.Name = "ItemContainer49"
        Me.ItemContainer49.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bFontLarger, Me.bFontSmaller})
        '
        'bFontLarger
        '
        Me.bFontLarger.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFontLarger.Icon = CType(resources.GetObject("bFontLarger.Icon"), System.Drawing.Icon)
        Me.bFontLarger.ImagePaddingHorizontal = 8
        Me.bFontLarger.Name = "bFontLarger"
        Me.bFontLarger.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF12)
        Me.SuperTooltip1.SetSuperTooltip(Me.bFontLarger, New DevComponents.DotNetBar.SuperTooltipInfo("Larger Font", "", "Increases Font Size.  " & vbCrLf & vbCrLf & "You can also do this by pressing the F12 key while holding the control key down.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFontLarger.Text = "Larger"
        '
        'bFontSmaller
        '
        Me.bFontSmaller.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFontSmaller.Icon = CType(resources.GetObject("bFontSmaller.Icon"), System.Drawing.Icon)
        Me.bFontSmaller.ImagePaddingHorizontal = 8
        Me.bFontSmaller.Name = "bFontSmaller"
        Me.bFontSmaller.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF11)
        Me.SuperTooltip1.SetSuperTooltip(Me.bFontSmaller, New DevComponents.DotNetBar.SuperTooltipInfo("Smaller Font Size", "", "Decreases Font Size.  " & vbCrLf & vbCrLf & "You can also do this by pressing the F11 key while holding the control key down.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFontSmaller.Text = "Smaller"
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar13)
        Me.RibbonPanel3.Controls.Add(Me.rbReadOptions)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar1)
        Me.RibbonPanel3.Controls.Add(Me.rbVoice)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar18)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 55)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(814, 74)
        Me.RibbonPanel3.TabIndex = 3
        Me.RibbonPanel3.Visible = False
        '
        'RibbonBar13
        '
        Me.RibbonBar13.AutoOverflowEnabled = True
        Me.RibbonBar13.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar13.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer15})
        Me.RibbonBar13.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar13.Location = New System.Drawing.Point(146, 0)
        Me.RibbonBar13.Name = "RibbonBar13"
        Me.RibbonBar13.Size = New System.Drawing.Size(194, 71)
        Me.RibbonBar13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar13.TabIndex = 22
        Me.RibbonBar13.Text = "Speech Engine"
        '
        'ItemContainer15
        '
        Me.ItemContainer15.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer15.Name = "ItemContainer15"
        Me.ItemContainer15.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboVoices, Me.ItemContainer16})
        '
        'cboVoices
        '
        Me.cboVoices.Caption = "cboVoices"
        Me.cboVoices.ComboWidth = 120
        Me.cboVoices.DropDownHeight = 106
        Me.cboVoices.ItemHeight = 12
        Me.cboVoices.Name = "cboVoices"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboVoices, New DevComponents.DotNetBar.SuperTooltipInfo("Voice List", "", "Allows you to change the voice used to read text.  Additional voices are available from the MelnoRex web site.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'ItemContainer16
        '
        Me.ItemContainer16.Name = "ItemContainer16"
        Me.ItemContainer16.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lFormat, Me.cboFormat})
        '
        'lFormat
        '
        Me.lFormat.Name = "lFormat"
        Me.lFormat.Text = "Format"
        '
        'cboFormat
        '
        Me.cboFormat.Caption = "ComboBoxItem9"
        Me.cboFormat.ComboWidth = 144
        Me.cboFormat.DropDownHeight = 106
        Me.cboFormat.ItemHeight = 12
        Me.cboFormat.Name = "cboFormat"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboFormat, New DevComponents.DotNetBar.SuperTooltipInfo("Voice Format", "", "Changes the audio quality of the speech synthesis.  Better quality can slow the reading, resulting in pauses between sentences." & vbCrLf & vbCrLf & "Not applicable to the default voice.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'rbReadOptions
        '
        Me.rbReadOptions.AutoOverflowEnabled = True
        Me.rbReadOptions.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.rbReadOptions.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer34})
        Me.rbReadOptions.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbReadOptions.Location = New System.Drawing.Point(343, 0)
        Me.rbReadOptions.Name = "rbReadOptions"
        Me.rbReadOptions.Size = New System.Drawing.Size(106, 67)
        Me.rbReadOptions.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbReadOptions.TabIndex = 21
        Me.rbReadOptions.Text = "Read"
        Me.rbReadOptions.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'ItemContainer34
        '
        Me.ItemContainer34.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.ItemContainer34.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer34.Name = "ItemContainer34"
        Me.ItemContainer34.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bRead, Me.bSkipSentence})
        Me.ItemContainer34.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'bRead
        '
        Me.bRead.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRead.Image = CType(resources.GetObject("bRead.Image"), System.Drawing.Image)
        Me.bRead.ImagePaddingHorizontal = 8
        Me.bRead.Name = "bRead"
        Me.bRead.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlR)
        Me.SuperTooltip1.SetSuperTooltip(Me.bRead, New DevComponents.DotNetBar.SuperTooltipInfo("Reading", "", resources.GetString("bRead.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRead.Text = "Start Reading"
        '
        'bSkipSentence
        '
        Me.bSkipSentence.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bSkipSentence.Image = CType(resources.GetObject("bSkipSentence.Image"), System.Drawing.Image)
        Me.bSkipSentence.ImagePaddingHorizontal = 8
        Me.bSkipSentence.Name = "bSkipSentence"
        Me.bSkipSentence.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F12)
        Me.SuperTooltip1.SetSuperTooltip(Me.bSkipSentence, New DevComponents.DotNetBar.SuperTooltipInfo("Skip Sentence", "", "While reading, this button allows you to skip ahead to the next sentence.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bSkipSentence.Text = "Skip Sentence"
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer21})
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(143, 71)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 20
        Me.RibbonBar1.Text = "Tools"
        '
        'ItemContainer21
        '
        Me.ItemContainer21.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer21.Name = "ItemContainer21"
        Me.ItemContainer21.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer27, Me.bPronounce})
        '
        'ItemContainer27
        '
        Me.ItemContainer27.Name = "ItemContainer27"
        Me.ItemContainer27.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.cboMode})
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "Mode"
        '
        'cboMode
        '
        Me.cboMode.Caption = "ComboBoxItem7"
        Me.cboMode.ComboWidth = 100
        Me.cboMode.DropDownHeight = 106
        Me.cboMode.ItemHeight = 12
        Me.cboMode.Name = "cboMode"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboMode, New DevComponents.DotNetBar.SuperTooltipInfo("Reading Mode", "", resources.GetString("cboMode.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'bPronounce
        '
        Me.bPronounce.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bPronounce.ImagePaddingHorizontal = 8
        Me.bPronounce.Name = "bPronounce"
        Me.bPronounce.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF12)
        Me.SuperTooltip1.SetSuperTooltip(Me.bPronounce, New DevComponents.DotNetBar.SuperTooltipInfo("Pronounce Word", "", resources.GetString("bPronounce.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bPronounce.Text = "Train Word Pronunciation"
        '
        'rbVoice
        '
        Me.rbVoice.AutoOverflowEnabled = True
        Me.rbVoice.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer26})
        Me.rbVoice.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbVoice.Location = New System.Drawing.Point(452, 0)
        Me.rbVoice.Name = "rbVoice"
        Me.rbVoice.Size = New System.Drawing.Size(146, 67)
        Me.rbVoice.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbVoice.TabIndex = 13
        Me.rbVoice.Text = "Voice Properties"
        '
        'ItemContainer26
        '
        Me.ItemContainer26.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer26.Name = "ItemContainer26"
        Me.ItemContainer26.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.scrPitch, Me.scrSpeed})
        Me.ItemContainer26.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'scrPitch
        '
        Me.scrPitch.Minimum = -100
        Me.scrPitch.Name = "scrPitch"
        Me.scrPitch.Step = 10
        Me.scrPitch.Text = "Pitch"
        Me.scrPitch.Value = 50
        Me.scrPitch.Width = 100
        '
        'scrSpeed
        '
        Me.scrSpeed.Name = "scrSpeed"
        Me.scrSpeed.Step = 10
        Me.scrSpeed.Text = "Speed"
        Me.scrSpeed.Value = 50
        Me.scrSpeed.Width = 100
        '
        'RibbonBar18
        '
        Me.RibbonBar18.AutoOverflowEnabled = True
        Me.RibbonBar18.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer48})
        Me.RibbonBar18.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar18.Location = New System.Drawing.Point(600, 0)
        Me.RibbonBar18.Name = "RibbonBar18"
        Me.RibbonBar18.Size = New System.Drawing.Size(220, 67)
        Me.RibbonBar18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar18.TabIndex = 10
        Me.RibbonBar18.Text = "Automatic Reading"
        '
        'ItemContainer48
        '
        Me.ItemContainer48.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer48.Name = "ItemContainer48"
        Me.ItemContainer48.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkAutoBookshelf, Me.ItemContainer50})
        '
        'chkAutoBookshelf
        '
        Me.chkAutoBookshelf.Checked = True
        Me.chkAutoBookshelf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoBookshelf.Name = "chkAutoBookshelf"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkAutoBookshelf, New DevComponents.DotNetBar.SuperTooltipInfo("Automatically Begin Read", "", resources.GetString("chkAutoBookshelf.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkAutoBookshelf.Text = "Begin Reading When MelnoRex Loads"
        '
        'ItemContainer50
        '
        Me.ItemContainer50.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.ItemContainer50.Name = "ItemContainer50"
        Me.ItemContainer50.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.cboRadio})
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "Station"
        '
        'cboRadio
        '
        Me.cboRadio.Caption = "ComboBoxItem7"
        Me.cboRadio.ComboWidth = 170
        Me.cboRadio.DropDownHeight = 106
        Me.cboRadio.Enabled = False
        Me.cboRadio.ItemHeight = 12
        Me.cboRadio.Name = "cboRadio"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboRadio, New DevComponents.DotNetBar.SuperTooltipInfo("Favorite Station", "", resources.GetString("cboRadio.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar5)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar7)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar6)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 55)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(814, 74)
        Me.SuperTooltip1.SetSuperTooltip(Me.RibbonPanel2, New DevComponents.DotNetBar.SuperTooltipInfo("Read Summary Only", "", "Instructs MelnoRex to always summarize the page to be read.  " & vbCrLf & vbCrLf & "Doing so allows you to ""skim"" over documents, reading only their most important passages.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.RibbonPanel2.TabIndex = 2
        Me.RibbonPanel2.Visible = False
        '
        'RibbonBar5
        '
        Me.RibbonBar5.AutoOverflowEnabled = True
        Me.RibbonBar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboSearchTypes})
        Me.RibbonBar5.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar5.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar5.Name = "RibbonBar5"
        Me.RibbonBar5.Size = New System.Drawing.Size(112, 71)
        Me.RibbonBar5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar5.TabIndex = 3
        Me.RibbonBar5.Text = "Type"
        '
        'cboSearchTypes
        '
        Me.cboSearchTypes.ComboWidth = 100
        Me.cboSearchTypes.DropDownHeight = 106
        Me.cboSearchTypes.ItemHeight = 12
        Me.cboSearchTypes.Name = "cboSearchTypes"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboSearchTypes, New DevComponents.DotNetBar.SuperTooltipInfo("Search Type", "", "Changes the type of search,  i.e. Web, Maps, Weather, etc." & vbCrLf & vbCrLf & "Changing the Search Type changes the Search Sites lists on the Web and Search toolbars.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'RibbonBar7
        '
        Me.RibbonBar7.AutoOverflowEnabled = True
        Me.RibbonBar7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer14})
        Me.RibbonBar7.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar7.Location = New System.Drawing.Point(331, 0)
        Me.RibbonBar7.Name = "RibbonBar7"
        Me.RibbonBar7.Size = New System.Drawing.Size(132, 71)
        Me.RibbonBar7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar7.TabIndex = 2
        Me.RibbonBar7.Text = "Using"
        '
        'ItemContainer14
        '
        Me.ItemContainer14.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer14.Name = "ItemContainer14"
        Me.ItemContainer14.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboSearchSites2, Me.ItemContainer22})
        '
        'cboSearchSites2
        '
        Me.cboSearchSites2.Caption = "ComboBoxItem7"
        Me.cboSearchSites2.ComboWidth = 120
        Me.cboSearchSites2.DropDownHeight = 106
        Me.cboSearchSites2.ItemHeight = 12
        Me.cboSearchSites2.Name = "cboSearchSites2"
        Me.SuperTooltip1.SetSuperTooltip(Me.cboSearchSites2, New DevComponents.DotNetBar.SuperTooltipInfo("Search Sites", "", "The Search Sites contains a list of sites to which you can submit a search." & vbCrLf & vbCrLf & "Changing the Search Type on the Search toolbar will change the sites available on the Web and Search toolbars." & vbCrLf, Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'ItemContainer22
        '
        Me.ItemContainer22.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.ItemContainer22.Name = "ItemContainer22"
        Me.ItemContainer22.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSearchGo2})
        '
        'bSearchGo2
        '
        Me.bSearchGo2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bSearchGo2.Image = CType(resources.GetObject("bSearchGo2.Image"), System.Drawing.Image)
        Me.bSearchGo2.ImagePaddingHorizontal = 8
        Me.bSearchGo2.Name = "bSearchGo2"
        Me.bSearchGo2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF3)
        Me.SuperTooltip1.SetSuperTooltip(Me.bSearchGo2, New DevComponents.DotNetBar.SuperTooltipInfo("Search", "", resources.GetString("bSearchGo2.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bSearchGo2.Text = "Search"
        '
        'RibbonBar6
        '
        Me.RibbonBar6.AutoOverflowEnabled = True
        Me.RibbonBar6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer19})
        Me.RibbonBar6.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar6.Location = New System.Drawing.Point(117, 0)
        Me.RibbonBar6.Name = "RibbonBar6"
        Me.RibbonBar6.Size = New System.Drawing.Size(212, 71)
        Me.RibbonBar6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar6.TabIndex = 1
        Me.RibbonBar6.Text = "For"
        '
        'ItemContainer19
        '
        Me.ItemContainer19.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer19.Name = "ItemContainer19"
        Me.ItemContainer19.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboSearchString2, Me.ItemContainer20})
        '
        'cboSearchString2
        '
        Me.cboSearchString2.ComboWidth = 200
        Me.cboSearchString2.DropDownHeight = 106
        Me.cboSearchString2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboSearchString2.ItemHeight = 12
        Me.cboSearchString2.Name = "cboSearchString2"
        Me.cboSearchString2.PreventEnterBeep = True
        Me.SuperTooltip1.SetSuperTooltip(Me.cboSearchString2, New DevComponents.DotNetBar.SuperTooltipInfo("Search String", "", "Displays a list of default or previous search strings.  " & vbCrLf & vbCrLf & "The search string lists on the Web and Search toolbars contain the same information.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        '
        'ItemContainer20
        '
        Me.ItemContainer20.Name = "ItemContainer20"
        Me.ItemContainer20.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bHighlight})
        '
        'bHighlight
        '
        Me.bHighlight.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bHighlight.Image = CType(resources.GetObject("bHighlight.Image"), System.Drawing.Image)
        Me.bHighlight.ImagePaddingHorizontal = 8
        Me.bHighlight.Name = "bHighlight"
        Me.SuperTooltip1.SetSuperTooltip(Me.bHighlight, New DevComponents.DotNetBar.SuperTooltipInfo("Highlight Text", "", "Highlights each of the word in the Search String in the page currently displayed by MelnoRex.  " & vbCrLf & vbCrLf & "Subsequent pages loaded in this tab will also be highlighted.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bHighlight.Text = "Highlight Text on the Current Page"
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar14)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar19)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar8)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar9)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar15)
        Me.RibbonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel4.Location = New System.Drawing.Point(0, 55)
        Me.RibbonPanel4.Name = "RibbonPanel4"
        Me.RibbonPanel4.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel4.Size = New System.Drawing.Size(814, 74)
        Me.RibbonPanel4.TabIndex = 4
        Me.RibbonPanel4.Visible = False
        '
        'RibbonBar14
        '
        Me.RibbonBar14.AutoOverflowEnabled = True
        Me.RibbonBar14.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer25, Me.ItemContainer29})
        Me.RibbonBar14.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar14.Location = New System.Drawing.Point(190, 0)
        Me.RibbonBar14.Name = "RibbonBar14"
        Me.RibbonBar14.Size = New System.Drawing.Size(177, 67)
        Me.RibbonBar14.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar14.TabIndex = 15
        Me.RibbonBar14.Text = "MP3"
        '
        'ItemContainer25
        '
        Me.ItemContainer25.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer25.Name = "ItemContainer25"
        Me.ItemContainer25.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bMP3})
        Me.ItemContainer25.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'bMP3
        '
        Me.bMP3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMP3.Image = CType(resources.GetObject("bMP3.Image"), System.Drawing.Image)
        Me.bMP3.ImagePaddingHorizontal = 8
        Me.bMP3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bMP3.Name = "bMP3"
        Me.SuperTooltip1.SetSuperTooltip(Me.bMP3, New DevComponents.DotNetBar.SuperTooltipInfo("Export To MP3", "", resources.GetString("bMP3.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bMP3.Text = "Export to MP3"
        '
        'ItemContainer29
        '
        Me.ItemContainer29.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer29.Name = "ItemContainer29"
        Me.ItemContainer29.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSetAudioFolder, Me.bViewAudioFiles})
        '
        'bSetAudioFolder
        '
        Me.bSetAudioFolder.ImagePaddingHorizontal = 8
        Me.bSetAudioFolder.Name = "bSetAudioFolder"
        Me.SuperTooltip1.SetSuperTooltip(Me.bSetAudioFolder, New DevComponents.DotNetBar.SuperTooltipInfo("Set Audio Folder", "", resources.GetString("bSetAudioFolder.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bSetAudioFolder.Text = "Set Audio Folder"
        '
        'bViewAudioFiles
        '
        Me.bViewAudioFiles.ImagePaddingHorizontal = 8
        Me.bViewAudioFiles.Name = "bViewAudioFiles"
        Me.bViewAudioFiles.Text = "View Audio Files"
        '
        'RibbonBar19
        '
        Me.RibbonBar19.AutoOverflowEnabled = True
        Me.RibbonBar19.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSummarize, Me.ItemContainer1})
        Me.RibbonBar19.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar19.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar19.Name = "RibbonBar19"
        Me.RibbonBar19.Size = New System.Drawing.Size(185, 67)
        Me.RibbonBar19.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar19.TabIndex = 12
        Me.RibbonBar19.Text = "Highlight Important Passages"
        '
        'bSummarize
        '
        Me.bSummarize.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bSummarize.Icon = CType(resources.GetObject("bSummarize.Icon"), System.Drawing.Icon)
        Me.bSummarize.ImagePaddingHorizontal = 8
        Me.bSummarize.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bSummarize.Name = "bSummarize"
        Me.SuperTooltip1.SetSuperTooltip(Me.bSummarize, New DevComponents.DotNetBar.SuperTooltipInfo("Summarize", "", "Opens a new tab containing the most important text in the page currently displayed by MelnoRex.  " & vbCrLf & vbCrLf & "This feature requires Microsoft Word.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bSummarize.Text = "Highlight"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer3})
        '
        'ItemContainer2
        '
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSummaryOnly})
        '
        'chkSummaryOnly
        '
        Me.chkSummaryOnly.Name = "chkSummaryOnly"
        Me.chkSummaryOnly.Text = "Read Summary Only"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.scrSummaryLevel})
        '
        'scrSummaryLevel
        '
        Me.scrSummaryLevel.Maximum = 90
        Me.scrSummaryLevel.Minimum = 10
        Me.scrSummaryLevel.Name = "scrSummaryLevel"
        Me.scrSummaryLevel.Step = 10
        Me.scrSummaryLevel.Text = "Text %"
        Me.scrSummaryLevel.Value = 40
        Me.scrSummaryLevel.Width = 85
        '
        'RibbonBar8
        '
        Me.RibbonBar8.AutoOverflowEnabled = True
        Me.RibbonBar8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer18})
        Me.RibbonBar8.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar8.Location = New System.Drawing.Point(481, 0)
        Me.RibbonBar8.Name = "RibbonBar8"
        Me.RibbonBar8.Size = New System.Drawing.Size(137, 67)
        Me.RibbonBar8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar8.TabIndex = 10
        Me.RibbonBar8.Text = "Popup Windows"
        '
        'ItemContainer18
        '
        Me.ItemContainer18.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer18.Name = "ItemContainer18"
        Me.ItemContainer18.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBlockPage, Me.chkBlockPopups})
        '
        'bBlockPage
        '
        Me.bBlockPage.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBlockPage.Image = CType(resources.GetObject("bBlockPage.Image"), System.Drawing.Image)
        Me.bBlockPage.ImagePaddingHorizontal = 8
        Me.bBlockPage.Name = "bBlockPage"
        Me.SuperTooltip1.SetSuperTooltip(Me.bBlockPage, New DevComponents.DotNetBar.SuperTooltipInfo("Block This Page", "", "This feature is not available to users of MelnoRex Free." & vbCrLf & vbCrLf & "If a windows sneeks through MelnoRex's popup advertising filter, you can block the window permanently by clicking on this button.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBlockPage.Text = "Block This Page"
        '
        'chkBlockPopups
        '
        Me.chkBlockPopups.Name = "chkBlockPopups"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkBlockPopups, New DevComponents.DotNetBar.SuperTooltipInfo("Block Popup Windows", "", "This feature is not available to users of MelnoRex Free." & vbCrLf & vbCrLf & "This option instructs MelnoRex to block popup windows containing advertising." & vbCrLf & vbCrLf & "MelnoRex will beep when it blocks a popup window.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkBlockPopups.Text = "Block Popup Windows"
        '
        'RibbonBar9
        '
        Me.RibbonBar9.AutoOverflowEnabled = True
        Me.RibbonBar9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer35})
        Me.RibbonBar9.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar9.Location = New System.Drawing.Point(369, 0)
        Me.RibbonBar9.Name = "RibbonBar9"
        Me.RibbonBar9.Size = New System.Drawing.Size(110, 67)
        Me.RibbonBar9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar9.TabIndex = 9
        Me.RibbonBar9.Text = "Ad Blocking"
        '
        'ItemContainer35
        '
        Me.ItemContainer35.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer35.Name = "ItemContainer35"
        Me.ItemContainer35.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer36, Me.chkTextAds})
        '
        'ItemContainer36
        '
        Me.ItemContainer36.Name = "ItemContainer36"
        Me.ItemContainer36.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkImageAds})
        '
        'chkImageAds
        '
        Me.chkImageAds.Name = "chkImageAds"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkImageAds, New DevComponents.DotNetBar.SuperTooltipInfo("Block Image Ads", "", resources.GetString("chkImageAds.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkImageAds.Text = "Block Image Ads"
        '
        'chkTextAds
        '
        Me.chkTextAds.Name = "chkTextAds"
        Me.SuperTooltip1.SetSuperTooltip(Me.chkTextAds, New DevComponents.DotNetBar.SuperTooltipInfo("Block Text Ads", "", resources.GetString("chkTextAds.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.chkTextAds.Text = "Block Text Ads"
        '
        'RibbonBar15
        '
        Me.RibbonBar15.AutoOverflowEnabled = True
        Me.RibbonBar15.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer4})
        Me.RibbonBar15.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar15.Location = New System.Drawing.Point(620, 0)
        Me.RibbonBar15.Name = "RibbonBar15"
        Me.RibbonBar15.Size = New System.Drawing.Size(132, 67)
        Me.RibbonBar15.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar15.TabIndex = 8
        Me.RibbonBar15.Text = "Registration"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer40, Me.ItemContainer5})
        '
        'ItemContainer40
        '
        Me.ItemContainer40.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer40.Name = "ItemContainer40"
        Me.ItemContainer40.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bRegister})
        '
        'bRegister
        '
        Me.bRegister.ImagePaddingHorizontal = 8
        Me.bRegister.Name = "bRegister"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRegister, New DevComponents.DotNetBar.SuperTooltipInfo("Enter Registration Code", "", resources.GetString("bRegister.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRegister.Text = "Enter Registration Code"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bLoadArrays})
        '
        'bLoadArrays
        '
        Me.bLoadArrays.ImagePaddingHorizontal = 8
        Me.bLoadArrays.Name = "bLoadArrays"
        Me.bLoadArrays.Text = "Reload Program Data"
        Me.bLoadArrays.Visible = False
        '
        'rtiWeb
        '
        Me.rtiWeb.Checked = True
        Me.rtiWeb.ImagePaddingHorizontal = 8
        Me.rtiWeb.Name = "rtiWeb"
        Me.rtiWeb.Panel = Me.RibbonPanel1
        Me.rtiWeb.Shortcuts.Add(CType(327752, DevComponents.DotNetBar.eShortcut))
        Me.rtiWeb.Text = "Home"
        '
        'rtiSearch
        '
        Me.rtiSearch.ImagePaddingHorizontal = 8
        Me.rtiSearch.Name = "rtiSearch"
        Me.rtiSearch.Panel = Me.RibbonPanel2
        Me.rtiSearch.Shortcuts.Add(CType(327763, DevComponents.DotNetBar.eShortcut))
        Me.rtiSearch.Text = "Search"
        '
        'rtiRead
        '
        Me.rtiRead.ImagePaddingHorizontal = 8
        Me.rtiRead.Name = "rtiRead"
        Me.rtiRead.Panel = Me.RibbonPanel3
        Me.rtiRead.Shortcuts.Add(CType(327762, DevComponents.DotNetBar.eShortcut))
        Me.rtiRead.Text = "Read"
        '
        'rtiTools
        '
        Me.rtiTools.ImagePaddingHorizontal = 8
        Me.rtiTools.Name = "rtiTools"
        Me.rtiTools.Panel = Me.RibbonPanel4
        Me.rtiTools.Shortcuts.Add(CType(327764, DevComponents.DotNetBar.eShortcut))
        Me.rtiTools.Text = "Tools"
        '
        'rtView
        '
        Me.rtView.ImagePaddingHorizontal = 8
        Me.rtView.Name = "rtView"
        Me.rtView.Panel = Me.RibbonPanel5
        Me.rtView.Text = "View"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.AutoExpandOnClick = True
        Me.ButtonItem1.DisabledImage = CType(resources.GetObject("ButtonItem1.DisabledImage"), System.Drawing.Image)
        Me.ButtonItem1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.ButtonItem1.HoverImage = CType(resources.GetObject("ButtonItem1.HoverImage"), System.Drawing.Image)
        Me.ButtonItem1.Image = CType(resources.GetObject("ButtonItem1.Image"), System.Drawing.Image)
        Me.ButtonItem1.ImagePaddingHorizontal = 2
        Me.ButtonItem1.ImagePaddingVertical = 2
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.PressedImage = CType(resources.GetObject("ButtonItem1.PressedImage"), System.Drawing.Image)
        Me.ButtonItem1.RibbonWordWrap = False
        Me.ButtonItem1.ShowSubItems = False
        Me.ButtonItem1.Text = "&File"
        '
        'ControlContainerItem15
        '
        Me.ControlContainerItem15.AllowItemResize = False
        Me.ControlContainerItem15.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem15.Name = "ControlContainerItem15"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "Read To Me"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "Read With Me"
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = "Listen To Me"
        '
        'rbOptions
        '
        Me.rbOptions.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbOptions.Name = "rbOptions"
        Me.rbOptions.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3, Me.ControlContainerItem4})
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = True
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = True
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'ControlContainerItem7
        '
        Me.ControlContainerItem7.AllowItemResize = True
        Me.ControlContainerItem7.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        '
        'npSidebar
        '
        Me.npSidebar.ConfigureAddRemoveVisible = False
        Me.npSidebar.ConfigureItemVisible = False
        Me.npSidebar.ConfigureNavOptionsVisible = False
        Me.npSidebar.ConfigureShowHideVisible = False
        Me.npSidebar.Controls.Add(Me.nppRadio)
        Me.npSidebar.Controls.Add(Me.nppHistory)
        Me.npSidebar.Controls.Add(Me.nppNotes)
        Me.npSidebar.Controls.Add(Me.nppRSS)
        Me.npSidebar.Controls.Add(Me.nppGroups)
        Me.npSidebar.Controls.Add(Me.NavigationPanePanel1)
        Me.npSidebar.Controls.Add(Me.nppFavorites)
        Me.npSidebar.Controls.Add(Me.nppBookshelf)
        Me.npSidebar.Dock = System.Windows.Forms.DockStyle.Left
        Me.npSidebar.ItemPaddingBottom = 2
        Me.npSidebar.ItemPaddingTop = 2
        Me.npSidebar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBookshelf, Me.bFavorites, Me.bRadio, Me.bRSS, Me.bGroups, Me.bPhonics})
        Me.npSidebar.Location = New System.Drawing.Point(4, 132)
        Me.npSidebar.Name = "npSidebar"
        Me.npSidebar.NavigationBarHeight = 167
        Me.npSidebar.Padding = New System.Windows.Forms.Padding(1)
        Me.npSidebar.Size = New System.Drawing.Size(224, 371)
        Me.npSidebar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.npSidebar.TabIndex = 5
        '
        '
        '
        Me.npSidebar.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.npSidebar.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.npSidebar.TitlePanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.npSidebar.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.npSidebar.TitlePanel.Name = "panelEx1"
        Me.npSidebar.TitlePanel.Size = New System.Drawing.Size(222, 24)
        '
        '
        '
        Me.npSidebar.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.npSidebar.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.npSidebar.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.npSidebar.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.npSidebar.TitlePanel.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.npSidebar.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.npSidebar.TitlePanel.Style.GradientAngle = 90
        Me.npSidebar.TitlePanel.Style.MarginLeft = 4
        Me.npSidebar.TitlePanel.TabIndex = 0
        Me.npSidebar.TitlePanel.Text = "Radio"
        '
        'nppRadio
        '
        Me.nppRadio.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppRadio.Controls.Add(Me.tvRadio)
        Me.nppRadio.Controls.Add(Me.barRadio)
        Me.nppRadio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppRadio.Location = New System.Drawing.Point(1, 25)
        Me.nppRadio.Name = "nppRadio"
        Me.nppRadio.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppRadio.ParentItem = Me.bRadio
        Me.nppRadio.Size = New System.Drawing.Size(222, 178)
        '
        '
        '
        Me.nppRadio.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppRadio.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppRadio.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppRadio.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppRadio.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppRadio.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppRadio.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppRadio.Style.GradientAngle = 90
        Me.nppRadio.TabIndex = 4
        '
        'tvRadio
        '
        Me.tvRadio.ImageIndex = 1
        Me.tvRadio.ImageList = Me.ImageList1
        Me.tvRadio.ItemHeight = 18
        Me.tvRadio.Location = New System.Drawing.Point(1, 38)
        Me.tvRadio.Name = "tvRadio"
        Me.tvRadio.SelectedImageKey = "folder.ico"
        Me.tvRadio.Size = New System.Drawing.Size(219, 142)
        Me.tvRadio.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "folder.ico")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'barRadio
        '
        Me.barRadio.Dock = System.Windows.Forms.DockStyle.Top
        Me.barRadio.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barRadio.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bRadioListen, Me.bRadioAddBookshelf, Me.bRadioDesktopIcon})
        Me.barRadio.Location = New System.Drawing.Point(1, 1)
        Me.barRadio.Name = "barRadio"
        Me.barRadio.Size = New System.Drawing.Size(220, 40)
        Me.barRadio.Stretch = True
        Me.barRadio.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barRadio.TabIndex = 0
        Me.barRadio.TabStop = False
        Me.barRadio.Text = "Bar4"
        Me.barRadio.ThemeAware = True
        '
        'bRadioListen
        '
        Me.bRadioListen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRadioListen.Image = CType(resources.GetObject("bRadioListen.Image"), System.Drawing.Image)
        Me.bRadioListen.ImagePaddingHorizontal = 8
        Me.bRadioListen.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRadioListen.Name = "bRadioListen"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRadioListen, New DevComponents.DotNetBar.SuperTooltipInfo("Radio Listen", "", resources.GetString("bRadioListen.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRadioListen.Text = "Listen"
        Me.bRadioListen.ThemeAware = True
        '
        'bRadioAddBookshelf
        '
        Me.bRadioAddBookshelf.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRadioAddBookshelf.Image = CType(resources.GetObject("bRadioAddBookshelf.Image"), System.Drawing.Image)
        Me.bRadioAddBookshelf.ImagePaddingHorizontal = 8
        Me.bRadioAddBookshelf.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRadioAddBookshelf.Name = "bRadioAddBookshelf"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRadioAddBookshelf, New DevComponents.DotNetBar.SuperTooltipInfo("Radio Bookshelf", "", resources.GetString("bRadioAddBookshelf.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRadioAddBookshelf.Text = "Bookshelf"
        Me.bRadioAddBookshelf.ThemeAware = True
        '
        'bRadioDesktopIcon
        '
        Me.bRadioDesktopIcon.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRadioDesktopIcon.Image = CType(resources.GetObject("bRadioDesktopIcon.Image"), System.Drawing.Image)
        Me.bRadioDesktopIcon.ImagePaddingHorizontal = 8
        Me.bRadioDesktopIcon.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRadioDesktopIcon.Name = "bRadioDesktopIcon"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRadioDesktopIcon, New DevComponents.DotNetBar.SuperTooltipInfo("Radio Desktop Icon", "", resources.GetString("bRadioDesktopIcon.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRadioDesktopIcon.Text = "Desktop Icon"
        Me.bRadioDesktopIcon.ThemeAware = True
        '
        'bRadio
        '
        Me.bRadio.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRadio.Checked = True
        Me.bRadio.Image = CType(resources.GetObject("bRadio.Image"), System.Drawing.Image)
        Me.bRadio.ImagePaddingHorizontal = 8
        Me.bRadio.Name = "bRadio"
        Me.bRadio.OptionGroup = "navBar"
        Me.bRadio.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlShiftR)
        Me.SuperTooltip1.SetSuperTooltip(Me.bRadio, New DevComponents.DotNetBar.SuperTooltipInfo("Radio Sidebar", "", resources.GetString("bRadio.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.bRadio.Text = "Radio"
        '
        'nppHistory
        '
        Me.nppHistory.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppHistory.Location = New System.Drawing.Point(1, 1)
        Me.nppHistory.Name = "nppHistory"
        Me.nppHistory.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppHistory.ParentItem = Nothing
        Me.nppHistory.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.nppHistory.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppHistory.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppHistory.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppHistory.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppHistory.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppHistory.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppHistory.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppHistory.Style.GradientAngle = 90
        Me.nppHistory.TabIndex = 7
        '
        'nppNotes
        '
        Me.nppNotes.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppNotes.Location = New System.Drawing.Point(1, 1)
        Me.nppNotes.Name = "nppNotes"
        Me.nppNotes.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppNotes.ParentItem = Nothing
        Me.nppNotes.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.nppNotes.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppNotes.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppNotes.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppNotes.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppNotes.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppNotes.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppNotes.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppNotes.Style.GradientAngle = 90
        Me.nppNotes.TabIndex = 6
        '
        'nppRSS
        '
        Me.nppRSS.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppRSS.Controls.Add(Me.tvRSS)
        Me.nppRSS.Controls.Add(Me.barRss)
        Me.nppRSS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppRSS.Location = New System.Drawing.Point(1, 1)
        Me.nppRSS.Name = "nppRSS"
        Me.nppRSS.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppRSS.ParentItem = Me.bRSS
        Me.nppRSS.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.nppRSS.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppRSS.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppRSS.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppRSS.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppRSS.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppRSS.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppRSS.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppRSS.Style.GradientAngle = 90
        Me.nppRSS.TabIndex = 5
        '
        'tvRSS
        '
        Me.tvRSS.ImageIndex = 0
        Me.tvRSS.ImageList = Me.ImageList1
        Me.tvRSS.ItemHeight = 18
        Me.tvRSS.Location = New System.Drawing.Point(1, 40)
        Me.tvRSS.Name = "tvRSS"
        Me.tvRSS.SelectedImageIndex = 0
        Me.tvRSS.ShowLines = False
        Me.tvRSS.ShowPlusMinus = False
        Me.tvRSS.ShowRootLines = False
        Me.tvRSS.Size = New System.Drawing.Size(219, 161)
        Me.tvRSS.TabIndex = 1
        '
        'barRss
        '
        Me.barRss.Dock = System.Windows.Forms.DockStyle.Top
        Me.barRss.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barRss.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bRSSAdd, Me.bRSSUpdate, Me.bRSSDelete, Me.bRSSAddBookshelf})
        Me.barRss.Location = New System.Drawing.Point(1, 1)
        Me.barRss.Name = "barRss"
        Me.barRss.Size = New System.Drawing.Size(220, 40)
        Me.barRss.Stretch = True
        Me.barRss.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barRss.TabIndex = 0
        Me.barRss.TabStop = False
        Me.barRss.Text = "Bar5"
        Me.barRss.ThemeAware = True
        '
        'bRSSAdd
        '
        Me.bRSSAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRSSAdd.Image = CType(resources.GetObject("bRSSAdd.Image"), System.Drawing.Image)
        Me.bRSSAdd.ImagePaddingHorizontal = 8
        Me.bRSSAdd.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRSSAdd.Name = "bRSSAdd"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRSSAdd, New DevComponents.DotNetBar.SuperTooltipInfo("RSS Subscribe", "", resources.GetString("bRSSAdd.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRSSAdd.Text = "Subscribe"
        Me.bRSSAdd.ThemeAware = True
        '
        'bRSSUpdate
        '
        Me.bRSSUpdate.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRSSUpdate.Image = CType(resources.GetObject("bRSSUpdate.Image"), System.Drawing.Image)
        Me.bRSSUpdate.ImagePaddingHorizontal = 8
        Me.bRSSUpdate.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRSSUpdate.Name = "bRSSUpdate"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRSSUpdate, New DevComponents.DotNetBar.SuperTooltipInfo("", "", resources.GetString("bRSSUpdate.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRSSUpdate.Text = "Update"
        Me.bRSSUpdate.ThemeAware = True
        '
        'bRSSDelete
        '
        Me.bRSSDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRSSDelete.Image = CType(resources.GetObject("bRSSDelete.Image"), System.Drawing.Image)
        Me.bRSSDelete.ImagePaddingHorizontal = 8
        Me.bRSSDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRSSDelete.Name = "bRSSDelete"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRSSDelete, New DevComponents.DotNetBar.SuperTooltipInfo("Delete RSS Feed", "", "You unsubscribe to a feed by selecting it on the RSS sidebar and clicking on the Delete button.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRSSDelete.Text = "Delete"
        Me.bRSSDelete.ThemeAware = True
        '
        'bRSSAddBookshelf
        '
        Me.bRSSAddBookshelf.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRSSAddBookshelf.Image = CType(resources.GetObject("bRSSAddBookshelf.Image"), System.Drawing.Image)
        Me.bRSSAddBookshelf.ImagePaddingHorizontal = 8
        Me.bRSSAddBookshelf.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bRSSAddBookshelf.Name = "bRSSAddBookshelf"
        Me.SuperTooltip1.SetSuperTooltip(Me.bRSSAddBookshelf, New DevComponents.DotNetBar.SuperTooltipInfo("Add Feed To Bookshelf", "", "Clicking on the Add To Bookshelf button will add all of the selected feed's pages to the Bookshelf.  " & vbCrLf & vbCrLf & "If you have selected a feed's page, that page, not the feed, is added to the Bookshelf.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRSSAddBookshelf.Text = "Add To Bookshelf"
        Me.bRSSAddBookshelf.ThemeAware = True
        '
        'bRSS
        '
        Me.bRSS.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bRSS.Image = CType(resources.GetObject("bRSS.Image"), System.Drawing.Image)
        Me.bRSS.ImagePaddingHorizontal = 8
        Me.bRSS.Name = "bRSS"
        Me.bRSS.OptionGroup = "navBar"
        Me.bRSS.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlShiftS)
        Me.SuperTooltip1.SetSuperTooltip(Me.bRSS, New DevComponents.DotNetBar.SuperTooltipInfo("RSS Sidebar", "", resources.GetString("bRSS.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bRSS.Text = "RSS"
        '
        'nppGroups
        '
        Me.nppGroups.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppGroups.Controls.Add(Me.tvGroups)
        Me.nppGroups.Controls.Add(Me.barGroups)
        Me.nppGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppGroups.Location = New System.Drawing.Point(1, 1)
        Me.nppGroups.Name = "nppGroups"
        Me.nppGroups.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppGroups.ParentItem = Me.bGroups
        Me.nppGroups.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.nppGroups.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppGroups.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppGroups.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppGroups.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppGroups.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppGroups.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppGroups.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppGroups.Style.GradientAngle = 90
        Me.nppGroups.TabIndex = 8
        '
        'tvGroups
        '
        Me.tvGroups.ImageIndex = 0
        Me.tvGroups.ImageList = Me.ImageList1
        Me.tvGroups.ItemHeight = 18
        Me.tvGroups.Location = New System.Drawing.Point(0, 38)
        Me.tvGroups.Name = "tvGroups"
        Me.tvGroups.SelectedImageIndex = 0
        Me.tvGroups.ShowLines = False
        Me.tvGroups.ShowPlusMinus = False
        Me.tvGroups.ShowRootLines = False
        Me.tvGroups.Size = New System.Drawing.Size(220, 163)
        Me.tvGroups.TabIndex = 2
        '
        'barGroups
        '
        Me.barGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.barGroups.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barGroups.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bGroupCreate, Me.bGroupEdit, Me.bGroupDelete})
        Me.barGroups.Location = New System.Drawing.Point(1, 1)
        Me.barGroups.Name = "barGroups"
        Me.barGroups.Size = New System.Drawing.Size(220, 40)
        Me.barGroups.Stretch = True
        Me.barGroups.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barGroups.TabIndex = 1
        Me.barGroups.TabStop = False
        Me.barGroups.Text = "Bar8"
        Me.barGroups.ThemeAware = True
        '
        'bGroupCreate
        '
        Me.bGroupCreate.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bGroupCreate.Image = CType(resources.GetObject("bGroupCreate.Image"), System.Drawing.Image)
        Me.bGroupCreate.ImagePaddingHorizontal = 8
        Me.bGroupCreate.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bGroupCreate.Name = "bGroupCreate"
        Me.SuperTooltip1.SetSuperTooltip(Me.bGroupCreate, New DevComponents.DotNetBar.SuperTooltipInfo("Create Group", "", resources.GetString("bGroupCreate.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bGroupCreate.Text = "Create"
        Me.bGroupCreate.ThemeAware = True
        '
        'bGroupEdit
        '
        Me.bGroupEdit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bGroupEdit.Image = CType(resources.GetObject("bGroupEdit.Image"), System.Drawing.Image)
        Me.bGroupEdit.ImagePaddingHorizontal = 8
        Me.bGroupEdit.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bGroupEdit.Name = "bGroupEdit"
        Me.SuperTooltip1.SetSuperTooltip(Me.bGroupEdit, New DevComponents.DotNetBar.SuperTooltipInfo("Edit Group", "", resources.GetString("bGroupEdit.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bGroupEdit.Text = "Edit"
        Me.bGroupEdit.ThemeAware = True
        '
        'bGroupDelete
        '
        Me.bGroupDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bGroupDelete.Image = CType(resources.GetObject("bGroupDelete.Image"), System.Drawing.Image)
        Me.bGroupDelete.ImagePaddingHorizontal = 8
        Me.bGroupDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bGroupDelete.Name = "bGroupDelete"
        Me.SuperTooltip1.SetSuperTooltip(Me.bGroupDelete, New DevComponents.DotNetBar.SuperTooltipInfo("Delete Group", "", "Clicking on the Delete Group button permanently removes the selected group." & vbCrLf & vbCrLf & "You cannot delete the MelnoRex Startup Group.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bGroupDelete.Text = "Delete"
        Me.bGroupDelete.ThemeAware = True
        '
        'bGroups
        '
        Me.bGroups.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bGroups.Image = CType(resources.GetObject("bGroups.Image"), System.Drawing.Image)
        Me.bGroups.ImagePaddingHorizontal = 8
        Me.bGroups.Name = "bGroups"
        Me.bGroups.OptionGroup = "navBar"
        Me.bGroups.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlShiftG)
        Me.SuperTooltip1.SetSuperTooltip(Me.bGroups, New DevComponents.DotNetBar.SuperTooltipInfo("Groups Sidebar", "", resources.GetString("bGroups.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bGroups.Text = "Groups"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel1.Controls.Add(Me.wbPhonics)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.bPhonics
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.NavigationPanePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPanePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.NavigationPanePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPanePanel1.Style.GradientAngle = 90
        Me.NavigationPanePanel1.TabIndex = 9
        '
        'wbPhonics
        '
        Me.wbPhonics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbPhonics.Enabled = True
        Me.wbPhonics.Location = New System.Drawing.Point(0, 0)
        Me.wbPhonics.OcxState = CType(resources.GetObject("wbPhonics.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wbPhonics.Size = New System.Drawing.Size(222, 202)
        Me.wbPhonics.TabIndex = 33
        '
        'bPhonics
        '
        Me.bPhonics.Image = CType(resources.GetObject("bPhonics.Image"), System.Drawing.Image)
        Me.bPhonics.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.bPhonics.ImagePaddingHorizontal = 8
        Me.bPhonics.Name = "bPhonics"
        Me.bPhonics.OptionGroup = "navBar"
        Me.bPhonics.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlShiftP)
        Me.SuperTooltip1.SetSuperTooltip(Me.bPhonics, New DevComponents.DotNetBar.SuperTooltipInfo("Phonics Sidebar", "", "The Phonics Sidebar is a feature that is being developed and is not currently functional.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bPhonics.Text = "Phonics"
        '
        'nppFavorites
        '
        Me.nppFavorites.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppFavorites.Controls.Add(Me.barFavorites)
        Me.nppFavorites.Controls.Add(Me.tvFavorites)
        Me.nppFavorites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppFavorites.Location = New System.Drawing.Point(1, 1)
        Me.nppFavorites.Name = "nppFavorites"
        Me.nppFavorites.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppFavorites.ParentItem = Me.bFavorites
        Me.nppFavorites.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.nppFavorites.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppFavorites.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppFavorites.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppFavorites.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppFavorites.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppFavorites.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppFavorites.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppFavorites.Style.GradientAngle = 90
        Me.nppFavorites.TabIndex = 3
        '
        'barFavorites
        '
        Me.barFavorites.Dock = System.Windows.Forms.DockStyle.Top
        Me.barFavorites.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barFavorites.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bFavoriteAdd, Me.bFavoriteRename, Me.bFavoriteDelete, Me.bFavoriteOrganize})
        Me.barFavorites.Location = New System.Drawing.Point(1, 1)
        Me.barFavorites.Name = "barFavorites"
        Me.barFavorites.Size = New System.Drawing.Size(220, 40)
        Me.barFavorites.Stretch = True
        Me.barFavorites.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barFavorites.TabIndex = 2
        Me.barFavorites.TabStop = False
        Me.barFavorites.Text = "Bar3"
        Me.barFavorites.ThemeAware = True
        '
        'bFavoriteAdd
        '
        Me.bFavoriteAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFavoriteAdd.Image = CType(resources.GetObject("bFavoriteAdd.Image"), System.Drawing.Image)
        Me.bFavoriteAdd.ImagePaddingHorizontal = 8
        Me.bFavoriteAdd.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bFavoriteAdd.Name = "bFavoriteAdd"
        Me.SuperTooltip1.SetSuperTooltip(Me.bFavoriteAdd, New DevComponents.DotNetBar.SuperTooltipInfo("Add Favorites", "", "Adds a page to your Internet Favorites.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFavoriteAdd.Text = "Add"
        Me.bFavoriteAdd.ThemeAware = True
        '
        'bFavoriteRename
        '
        Me.bFavoriteRename.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFavoriteRename.Image = CType(resources.GetObject("bFavoriteRename.Image"), System.Drawing.Image)
        Me.bFavoriteRename.ImagePaddingHorizontal = 8
        Me.bFavoriteRename.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bFavoriteRename.Name = "bFavoriteRename"
        Me.SuperTooltip1.SetSuperTooltip(Me.bFavoriteRename, New DevComponents.DotNetBar.SuperTooltipInfo("Rename Favorite", "", "Renames the link of the selected Internet Favorite or folder.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFavoriteRename.Text = "Rename"
        Me.bFavoriteRename.ThemeAware = True
        '
        'bFavoriteDelete
        '
        Me.bFavoriteDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFavoriteDelete.Image = CType(resources.GetObject("bFavoriteDelete.Image"), System.Drawing.Image)
        Me.bFavoriteDelete.ImagePaddingHorizontal = 8
        Me.bFavoriteDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bFavoriteDelete.Name = "bFavoriteDelete"
        Me.SuperTooltip1.SetSuperTooltip(Me.bFavoriteDelete, New DevComponents.DotNetBar.SuperTooltipInfo("Delete Favorite", "", "Deletes the selected Internet Favorite or folder.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFavoriteDelete.Text = "Delete"
        Me.bFavoriteDelete.ThemeAware = True
        '
        'bFavoriteOrganize
        '
        Me.bFavoriteOrganize.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFavoriteOrganize.Image = CType(resources.GetObject("bFavoriteOrganize.Image"), System.Drawing.Image)
        Me.bFavoriteOrganize.ImagePaddingHorizontal = 8
        Me.bFavoriteOrganize.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bFavoriteOrganize.Name = "bFavoriteOrganize"
        Me.SuperTooltip1.SetSuperTooltip(Me.bFavoriteOrganize, New DevComponents.DotNetBar.SuperTooltipInfo("Organize Favorites", "", "Allows you to make many changes to your Internet Favorites.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFavoriteOrganize.Text = "Organize"
        Me.bFavoriteOrganize.ThemeAware = True
        '
        'tvFavorites
        '
        Me.tvFavorites.ImageIndex = 3
        Me.tvFavorites.ImageList = Me.ImageList1
        Me.tvFavorites.ItemHeight = 18
        Me.tvFavorites.Location = New System.Drawing.Point(1, 40)
        Me.tvFavorites.Name = "tvFavorites"
        Me.tvFavorites.SelectedImageIndex = 0
        Me.tvFavorites.ShowLines = False
        Me.tvFavorites.ShowPlusMinus = False
        Me.tvFavorites.ShowRootLines = False
        Me.tvFavorites.Size = New System.Drawing.Size(219, 161)
        Me.tvFavorites.TabIndex = 0
        '
        'bFavorites
        '
        Me.bFavorites.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bFavorites.Image = CType(resources.GetObject("bFavorites.Image"), System.Drawing.Image)
        Me.bFavorites.ImagePaddingHorizontal = 8
        Me.bFavorites.Name = "bFavorites"
        Me.bFavorites.OptionGroup = "navBar"
        Me.bFavorites.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlShiftF)
        Me.SuperTooltip1.SetSuperTooltip(Me.bFavorites, New DevComponents.DotNetBar.SuperTooltipInfo("Favorites Sidebar", "", "The Favorites Sidebar displays your favorite web sites.  Double-clicking on any site opens the page in a new tab.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bFavorites.Text = "Favorites"
        '
        'nppBookshelf
        '
        Me.nppBookshelf.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.nppBookshelf.Controls.Add(Me.tvBookshelf)
        Me.nppBookshelf.Controls.Add(Me.barBookshelf)
        Me.nppBookshelf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppBookshelf.Location = New System.Drawing.Point(1, 1)
        Me.nppBookshelf.Name = "nppBookshelf"
        Me.nppBookshelf.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.nppBookshelf.ParentItem = Me.bBookshelf
        Me.nppBookshelf.Size = New System.Drawing.Size(222, 202)
        '
        '
        '
        Me.nppBookshelf.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppBookshelf.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.nppBookshelf.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.nppBookshelf.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.nppBookshelf.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nppBookshelf.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppBookshelf.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.nppBookshelf.Style.GradientAngle = 90
        Me.nppBookshelf.TabIndex = 2
        '
        'tvBookshelf
        '
        Me.tvBookshelf.AllowDrop = True
        Me.tvBookshelf.ImageIndex = 0
        Me.tvBookshelf.ImageList = Me.ImageList1
        Me.tvBookshelf.ItemHeight = 18
        Me.tvBookshelf.Location = New System.Drawing.Point(0, 48)
        Me.tvBookshelf.Name = "tvBookshelf"
        Me.tvBookshelf.SelectedImageIndex = 0
        Me.tvBookshelf.ShowLines = False
        Me.tvBookshelf.ShowPlusMinus = False
        Me.tvBookshelf.ShowRootLines = False
        Me.tvBookshelf.Size = New System.Drawing.Size(221, 153)
        Me.tvBookshelf.TabIndex = 1
        '
        'barBookshelf
        '
        Me.barBookshelf.Dock = System.Windows.Forms.DockStyle.Top
        Me.barBookshelf.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barBookshelf.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBookshelfAdd, Me.bBookshelfImport, Me.bBookshelfExport, Me.bBookshelfRemove, Me.bClear})
        Me.barBookshelf.Location = New System.Drawing.Point(1, 1)
        Me.barBookshelf.Name = "barBookshelf"
        Me.barBookshelf.Size = New System.Drawing.Size(220, 40)
        Me.barBookshelf.Stretch = True
        Me.barBookshelf.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barBookshelf.TabIndex = 0
        Me.barBookshelf.TabStop = False
        Me.barBookshelf.Text = "Bar2"
        Me.barBookshelf.ThemeAware = True
        '
        'bBookshelfAdd
        '
        Me.bBookshelfAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBookshelfAdd.Image = CType(resources.GetObject("bBookshelfAdd.Image"), System.Drawing.Image)
        Me.bBookshelfAdd.ImagePaddingHorizontal = 8
        Me.bBookshelfAdd.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bBookshelfAdd.Name = "bBookshelfAdd"
        Me.bBookshelfAdd.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F11)
        Me.SuperTooltip1.SetSuperTooltip(Me.bBookshelfAdd, New DevComponents.DotNetBar.SuperTooltipInfo("Add To Bookshelf", "", "Clicking on this button will add the currnet page to the Bookshelf so that it is read later." & vbCrLf & vbCrLf & "If you've selected text on the current page, the selected links will be added to the Bookshelf", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBookshelfAdd.Text = "Add"
        Me.bBookshelfAdd.ThemeAware = True
        '
        'bBookshelfImport
        '
        Me.bBookshelfImport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBookshelfImport.Image = CType(resources.GetObject("bBookshelfImport.Image"), System.Drawing.Image)
        Me.bBookshelfImport.ImagePaddingHorizontal = 8
        Me.bBookshelfImport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bBookshelfImport.Name = "bBookshelfImport"
        Me.SuperTooltip1.SetSuperTooltip(Me.bBookshelfImport, New DevComponents.DotNetBar.SuperTooltipInfo("Import Bookshelf", "", resources.GetString("bBookshelfImport.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBookshelfImport.Text = "Import"
        Me.bBookshelfImport.ThemeAware = True
        '
        'bBookshelfExport
        '
        Me.bBookshelfExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBookshelfExport.Image = CType(resources.GetObject("bBookshelfExport.Image"), System.Drawing.Image)
        Me.bBookshelfExport.ImagePaddingHorizontal = 8
        Me.bBookshelfExport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bBookshelfExport.Name = "bBookshelfExport"
        Me.SuperTooltip1.SetSuperTooltip(Me.bBookshelfExport, New DevComponents.DotNetBar.SuperTooltipInfo("Export Bookshelf", "", resources.GetString("bBookshelfExport.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBookshelfExport.Text = "Export"
        Me.bBookshelfExport.ThemeAware = True
        '
        'bBookshelfRemove
        '
        Me.bBookshelfRemove.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBookshelfRemove.Image = CType(resources.GetObject("bBookshelfRemove.Image"), System.Drawing.Image)
        Me.bBookshelfRemove.ImagePaddingHorizontal = 8
        Me.bBookshelfRemove.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bBookshelfRemove.Name = "bBookshelfRemove"
        Me.SuperTooltip1.SetSuperTooltip(Me.bBookshelfRemove, New DevComponents.DotNetBar.SuperTooltipInfo("Bookshelf Remove", "", "The Remove button will remove the selected page from your Bookshelf." & vbCrLf & vbCrLf & "If you press the control key while clicking on the Remove button, all pages will be removed from the bookshelf.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBookshelfRemove.Text = "Remove"
        Me.bBookshelfRemove.ThemeAware = True
        '
        'bClear
        '
        Me.bClear.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bClear.Image = CType(resources.GetObject("bClear.Image"), System.Drawing.Image)
        Me.bClear.ImagePaddingHorizontal = 8
        Me.bClear.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bClear.Name = "bClear"
        Me.SuperTooltip1.SetSuperTooltip(Me.bClear, New DevComponents.DotNetBar.SuperTooltipInfo("Refresh Read List", "", resources.GetString("bClear.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bClear.Text = "Refresh Read List"
        Me.bClear.ThemeAware = True
        '
        'bBookshelf
        '
        Me.bBookshelf.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBookshelf.Image = CType(resources.GetObject("bBookshelf.Image"), System.Drawing.Image)
        Me.bBookshelf.ImagePaddingHorizontal = 8
        Me.bBookshelf.Name = "bBookshelf"
        Me.bBookshelf.OptionGroup = "navBar"
        Me.bBookshelf.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlShiftB)
        Me.SuperTooltip1.SetSuperTooltip(Me.bBookshelf, New DevComponents.DotNetBar.SuperTooltipInfo("Bookshelf Sidebar", "", resources.GetString("bBookshelf.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
        Me.bBookshelf.Text = "Bookshelf"
        '
        'TabItem1
        '
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "TabItem1"
        '
        'tsMain
        '
        Me.tsMain.AutoSelectAttachedControl = True
        Me.tsMain.CanReorderTabs = True
        Me.tsMain.CloseButtonOnTabsVisible = True
        Me.tsMain.CloseButtonVisible = True
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.tsMain.ImageList = Me.ImageList1
        Me.tsMain.Location = New System.Drawing.Point(228, 132)
        Me.tsMain.MdiTabbedDocuments = True
        Me.tsMain.Name = "tsMain"
        Me.tsMain.SelectedTab = Nothing
        Me.tsMain.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMain.Size = New System.Drawing.Size(619, 26)
        Me.tsMain.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.tsMain.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.tsMain.TabIndex = 8
        Me.tsMain.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.SingleLineFixed
        Me.tsMain.Text = "TabStrip1"
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager1.BottomDockSite = Me.barBottomDockSite
        Me.DotNetBarManager1.DefinitionName = ""
        Me.DotNetBarManager1.LeftDockSite = Me.barLeftDockSite
        Me.DotNetBarManager1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.barRightDockSite
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DotNetBarManager1.ToolbarBottomDockSite = Me.DockSite4
        Me.DotNetBarManager1.ToolbarLeftDockSite = Me.DockSite1
        Me.DotNetBarManager1.ToolbarRightDockSite = Me.DockSite2
        Me.DotNetBarManager1.ToolbarTopDockSite = Me.DockSite3
        Me.DotNetBarManager1.TopDockSite = Me.barTopDockSite
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.Location = New System.Drawing.Point(4, 503)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.Size = New System.Drawing.Size(843, 0)
        Me.barBottomDockSite.TabIndex = 12
        Me.barBottomDockSite.TabStop = False
        '
        'barLeftDockSite
        '
        Me.barLeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barLeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeftDockSite.Location = New System.Drawing.Point(4, 1)
        Me.barLeftDockSite.Name = "barLeftDockSite"
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 502)
        Me.barLeftDockSite.TabIndex = 9
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.Location = New System.Drawing.Point(847, 1)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 502)
        Me.barRightDockSite.TabIndex = 10
        Me.barRightDockSite.TabStop = False
        '
        'DockSite4
        '
        Me.DockSite4.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.Location = New System.Drawing.Point(4, 503)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(843, 0)
        Me.DockSite4.TabIndex = 41
        Me.DockSite4.TabStop = False
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.Location = New System.Drawing.Point(4, 1)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 502)
        Me.DockSite1.TabIndex = 38
        Me.DockSite1.TabStop = False
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.Location = New System.Drawing.Point(847, 1)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(0, 502)
        Me.DockSite2.TabIndex = 39
        Me.DockSite2.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.Location = New System.Drawing.Point(4, 1)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(843, 0)
        Me.DockSite3.TabIndex = 40
        Me.DockSite3.TabStop = False
        '
        'barTopDockSite
        '
        Me.barTopDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barTopDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.barTopDockSite.Location = New System.Drawing.Point(4, 1)
        Me.barTopDockSite.Name = "barTopDockSite"
        Me.barTopDockSite.Size = New System.Drawing.Size(843, 0)
        Me.barTopDockSite.TabIndex = 11
        Me.barTopDockSite.TabStop = False
        '
        'tmrStartup
        '
        Me.tmrStartup.Interval = 1000
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        Me.ImageList2.Images.SetKeyName(12, "")
        Me.ImageList2.Images.SetKeyName(13, "")
        Me.ImageList2.Images.SetKeyName(14, "")
        Me.ImageList2.Images.SetKeyName(15, "")
        Me.ImageList2.Images.SetKeyName(16, "")
        Me.ImageList2.Images.SetKeyName(17, "")
        Me.ImageList2.Images.SetKeyName(18, "")
        Me.ImageList2.Images.SetKeyName(19, "")
        Me.ImageList2.Images.SetKeyName(20, "")
        '
        'AgentControl
        '
        Me.AgentControl.Enabled = True
        Me.AgentControl.Location = New System.Drawing.Point(668, 229)
        Me.AgentControl.Name = "AgentControl"
        Me.AgentControl.OcxState = CType(resources.GetObject("AgentControl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AgentControl.Size = New System.Drawing.Size(32, 32)
        Me.AgentControl.TabIndex = 20
        '
        'tmrNextDoc
        '
        Me.tmrNextDoc.Interval = 1000
        '
        'tmrBookshelfAudio
        '
        Me.tmrBookshelfAudio.Interval = 1000
        '
        'Inet
        '
        Me.Inet.Enabled = True
        Me.Inet.Location = New System.Drawing.Point(624, 229)
        Me.Inet.Name = "Inet"
        Me.Inet.OcxState = CType(resources.GetObject("Inet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Inet.Size = New System.Drawing.Size(38, 38)
        Me.Inet.TabIndex = 22
        '
        'tmrRss
        '
        Me.tmrRss.Interval = 60000
        '
        'barStatus
        '
        Me.barStatus.AccessibleDescription = "barStatus (barStatus)"
        Me.barStatus.AccessibleName = "barStatus"
        Me.barStatus.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.barStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSecureIcon, Me.lStatus, Me.cboRSS, Me.CurProgress})
        Me.barStatus.Location = New System.Drawing.Point(228, 475)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Size = New System.Drawing.Size(619, 28)
        Me.barStatus.Stretch = True
        Me.barStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barStatus.TabIndex = 27
        Me.barStatus.TabStop = False
        Me.barStatus.Text = "barStatus"
        '
        'bSecureIcon
        '
        Me.bSecureIcon.ImagePaddingHorizontal = 8
        Me.bSecureIcon.Name = "bSecureIcon"
        '
        'lStatus
        '
        Me.lStatus.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Stretch = True
        Me.lStatus.Text = "Status Text"
        '
        'cboRSS
        '
        Me.cboRSS.Caption = "No RSS Feeds"
        Me.cboRSS.ComboWidth = 150
        Me.cboRSS.DropDownHeight = 106
        Me.cboRSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboRSS.ItemHeight = 17
        Me.cboRSS.Name = "cboRSS"
        '
        'CurProgress
        '
        Me.CurProgress.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.CurProgress.ChunkColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.CurProgress.ChunkGradientAngle = 90.0!
        Me.CurProgress.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.CurProgress.Name = "CurProgress"
        Me.CurProgress.RecentlyUsed = False
        Me.CurProgress.Text = "ProgressBarItem1"
        '
        'wbAd
        '
        Me.wbAd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.wbAd.Enabled = True
        Me.wbAd.Location = New System.Drawing.Point(228, 252)
        Me.wbAd.OcxState = CType(resources.GetObject("wbAd.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wbAd.Size = New System.Drawing.Size(619, 223)
        Me.wbAd.TabIndex = 28
        '
        'tmrAd
        '
        Me.tmrAd.Enabled = True
        Me.tmrAd.Interval = 1000
        '
        'uDataInter1
        '
        Me.uDataInter1.Enabled = True
        Me.uDataInter1.Location = New System.Drawing.Point(537, 184)
        Me.uDataInter1.Name = "uDataInter1"
        Me.uDataInter1.OcxState = CType(resources.GetObject("uDataInter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.uDataInter1.Size = New System.Drawing.Size(55, 21)
        Me.uDataInter1.TabIndex = 30
        '
        'tmrUsers
        '
        Me.tmrUsers.Interval = 10000
        '
        'wbUsers
        '
        Me.wbUsers.Enabled = True
        Me.wbUsers.Location = New System.Drawing.Point(269, 173)
        Me.wbUsers.OcxState = CType(resources.GetObject("wbUsers.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wbUsers.Size = New System.Drawing.Size(240, 223)
        Me.wbUsers.TabIndex = 32
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "LabelItem1"
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "LabelItem1"
        '
        'ControlContainerItem14
        '
        Me.ControlContainerItem14.AllowItemResize = False
        Me.ControlContainerItem14.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem14.Name = "ControlContainerItem14"
        '
        'Inet2
        '
        Me.Inet2.Enabled = True
        Me.Inet2.Location = New System.Drawing.Point(624, 273)
        Me.Inet2.Name = "Inet2"
        Me.Inet2.OcxState = CType(resources.GetObject("Inet2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Inet2.Size = New System.Drawing.Size(38, 38)
        Me.Inet2.TabIndex = 36
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'Office2007StartButton1
        '
        Me.Office2007StartButton1.AutoExpandOnClick = True
        Me.Office2007StartButton1.CanCustomize = False
        Me.Office2007StartButton1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.Office2007StartButton1.Image = CType(resources.GetObject("Office2007StartButton1.Image"), System.Drawing.Image)
        Me.Office2007StartButton1.ImagePaddingHorizontal = 2
        Me.Office2007StartButton1.ImagePaddingVertical = 2
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.ShowSubItems = False
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer39})
        Me.Office2007StartButton1.Text = "&File"
        '
        'ItemContainer39
        '
        Me.ItemContainer39.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer39.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer39.Name = "ItemContainer39"
        Me.ItemContainer39.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer41, Me.ItemContainer44})
        '
        'ItemContainer41
        '
        Me.ItemContainer41.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer41.ItemSpacing = 0
        Me.ItemContainer41.Name = "ItemContainer41"
        Me.ItemContainer41.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer42, Me.ItemContainer43})
        '
        'ItemContainer42
        '
        Me.ItemContainer42.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer42.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer42.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer42.Name = "ItemContainer42"
        Me.ItemContainer42.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem4, Me.ButtonItem5, Me.ButtonItem6, Me.ButtonItem7})
        '
        'ButtonItem2
        '
        Me.ButtonItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem2.Image = CType(resources.GetObject("ButtonItem2.Image"), System.Drawing.Image)
        Me.ButtonItem2.ImagePaddingHorizontal = 8
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.SubItemsExpandWidth = 24
        Me.ButtonItem2.Text = "&New"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem3.Image = CType(resources.GetObject("ButtonItem3.Image"), System.Drawing.Image)
        Me.ButtonItem3.ImagePaddingHorizontal = 8
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.SubItemsExpandWidth = 24
        Me.ButtonItem3.Text = "&Open..."
        '
        'ButtonItem4
        '
        Me.ButtonItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem4.Image = CType(resources.GetObject("ButtonItem4.Image"), System.Drawing.Image)
        Me.ButtonItem4.ImagePaddingHorizontal = 8
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.SubItemsExpandWidth = 24
        Me.ButtonItem4.Text = "&Save..."
        '
        'ButtonItem5
        '
        Me.ButtonItem5.BeginGroup = True
        Me.ButtonItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem5.Image = CType(resources.GetObject("ButtonItem5.Image"), System.Drawing.Image)
        Me.ButtonItem5.ImagePaddingHorizontal = 8
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.SubItemsExpandWidth = 24
        Me.ButtonItem5.Text = "S&hare..."
        '
        'ButtonItem6
        '
        Me.ButtonItem6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem6.Image = CType(resources.GetObject("ButtonItem6.Image"), System.Drawing.Image)
        Me.ButtonItem6.ImagePaddingHorizontal = 8
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.SubItemsExpandWidth = 24
        Me.ButtonItem6.Text = "&Print..."
        '
        'ButtonItem7
        '
        Me.ButtonItem7.BeginGroup = True
        Me.ButtonItem7.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem7.Image = CType(resources.GetObject("ButtonItem7.Image"), System.Drawing.Image)
        Me.ButtonItem7.ImagePaddingHorizontal = 8
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.SubItemsExpandWidth = 24
        Me.ButtonItem7.Text = "&Close"
        '
        'ItemContainer43
        '
        Me.ItemContainer43.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.ItemContainer43.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer43.MinimumSize = New System.Drawing.Size(180, 0)
        Me.ItemContainer43.Name = "ItemContainer43"
        Me.ItemContainer43.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labelItem8, Me.ButtonItem8, Me.ButtonItem9, Me.ButtonItem10, Me.ButtonItem11})
        '
        'labelItem8
        '
        Me.labelItem8.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.labelItem8.BorderType = DevComponents.DotNetBar.eBorderType.Etched
        Me.labelItem8.CanCustomize = False
        Me.labelItem8.Name = "labelItem8"
        Me.labelItem8.PaddingBottom = 2
        Me.labelItem8.PaddingTop = 2
        Me.labelItem8.Stretch = True
        Me.labelItem8.Text = "Recent Documents"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.ImagePaddingHorizontal = 8
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.Text = "&1. Short News 5-7.rtf"
        '
        'ButtonItem9
        '
        Me.ButtonItem9.ImagePaddingHorizontal = 8
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "&2. Prospect Email.rtf"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.ImagePaddingHorizontal = 8
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.Text = "&3. Customer Email.rtf"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.ImagePaddingHorizontal = 8
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.Text = "&4. example.rtf"
        '
        'ItemContainer44
        '
        Me.ItemContainer44.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.ItemContainer44.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemContainer44.Name = "ItemContainer44"
        Me.ItemContainer44.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem12, Me.ButtonItem13})
        '
        'ButtonItem12
        '
        Me.ButtonItem12.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem12.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonItem12.Image = CType(resources.GetObject("ButtonItem12.Image"), System.Drawing.Image)
        Me.ButtonItem12.ImagePaddingHorizontal = 8
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.SubItemsExpandWidth = 24
        Me.ButtonItem12.Text = "Opt&ions"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem13.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonItem13.Image = CType(resources.GetObject("ButtonItem13.Image"), System.Drawing.Image)
        Me.ButtonItem13.ImagePaddingHorizontal = 8
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.SubItemsExpandWidth = 24
        Me.ButtonItem13.Text = "E&xit"
        '
        'bSearchGo
        '
        Me.bSearchGo.Image = CType(resources.GetObject("bSearchGo.Image"), System.Drawing.Image)
        Me.bSearchGo.ImagePaddingHorizontal = 8
        Me.bSearchGo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.bSearchGo.Name = "bSearchGo"
        Me.bSearchGo.Text = "Go"
        '
        'balloonTip
        '
        Me.balloonTip.AutoCloseTimeOut = 4
        Me.balloonTip.CaptionImage = CType(resources.GetObject("balloonTip.CaptionImage"), System.Drawing.Image)
        Me.balloonTip.Enabled = False
        Me.balloonTip.ShowCloseButton = False
        '
        'FontLargest
        '
        Me.FontLargest.Text = "Largest"
        '
        'tmrHint
        '
        Me.tmrHint.Interval = 6000
        '
        'ItemContainer38
        '
        Me.ItemContainer38.Name = "ItemContainer38"
        Me.ItemContainer38.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1})
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "Mode"
        '
        'tmrDuplicateWindows
        '
        Me.tmrDuplicateWindows.Interval = 5000
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(851, 505)
        Me.Controls.Add(Me.Inet2)
        Me.Controls.Add(Me.wbUsers)
        Me.Controls.Add(Me.uDataInter1)
        Me.Controls.Add(Me.wbAd)
        Me.Controls.Add(Me.barStatus)
        Me.Controls.Add(Me.Inet)
        Me.Controls.Add(Me.AgentControl)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.npSidebar)
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.barLeftDockSite)
        Me.Controls.Add(Me.barRightDockSite)
        Me.Controls.Add(Me.barTopDockSite)
        Me.Controls.Add(Me.barBottomDockSite)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.Text = "MelnoRex"
        Me.Ribbon.ResumeLayout(False)
        Me.Ribbon.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel5.ResumeLayout(False)
        Me.RibbonPanel3.ResumeLayout(False)
        Me.RibbonPanel2.ResumeLayout(False)
        Me.RibbonPanel4.ResumeLayout(False)
        Me.npSidebar.ResumeLayout(False)
        Me.nppRadio.ResumeLayout(False)
        CType(Me.barRadio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nppRSS.ResumeLayout(False)
        CType(Me.barRss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nppGroups.ResumeLayout(False)
        CType(Me.barGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPanePanel1.ResumeLayout(False)
        CType(Me.wbPhonics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nppFavorites.ResumeLayout(False)
        CType(Me.barFavorites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nppBookshelf.ResumeLayout(False)
        CType(Me.barBookshelf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AgentControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wbAd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uDataInter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wbUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

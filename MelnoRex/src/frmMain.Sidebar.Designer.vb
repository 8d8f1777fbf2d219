Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents nppGroups As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents barGroups As DevComponents.DotNetBar.Bar
    Friend WithEvents bGroups As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents tsMain As DevComponents.DotNetBar.TabStrip
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents bGroupEdit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bGroupDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bGroupCreate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bBookshelfImport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bBookshelfExport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bBookshelfRemove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents barFavorites As DevComponents.DotNetBar.Bar
    Friend WithEvents bFavoriteAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bFavoriteRename As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bFavoriteDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bFavoriteOrganize As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRadioListen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRadioAddBookshelf As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRadioDesktopIcon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRSSAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRSSUpdate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRSSDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bRSSAddBookshelf As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents tvRadio As System.Windows.Forms.TreeView
    Friend WithEvents tvBookshelf As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tvGroups As System.Windows.Forms.TreeView
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ItemContainer19 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cboSearchString2 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer20 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer22 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bSearchGo2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bHighlight As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bSearchGo1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AgentControl As AxAgentObjects.AxAgent
    Friend WithEvents tmrNextDoc As System.Windows.Forms.Timer

End Class

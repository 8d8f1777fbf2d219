Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class SidebarTests

    Private ReadOnly Main As frmMain = ProgramFixture.Main
    Private Const Story As String = "http://www.feeds.example/stories/story2.htm"

    <Fact>
    Public Sub AGroupMadeOfTheOpenPagesIsListedAndOpensThemOnDoubleClick()
        ' The group's file name, less its .fmg ending, is the text its row shows in the tree.
        Dim Group As String = Path.Combine(AppPath, "Test Group.fmg")
        CloseAll()
        ProgramFixture.UI(Sub() Main.CreateNewDocument(Story, True))
        PageLoaded(Story)
        ' bGroupCreate's dialog gives SaveFile the group's file.
        Run("SaveFile", Group, CShort(1))
        ' The group file holds one open line for each open page, each ended by vbCrLf.
        Assert.Equal("open " & Story & vbCrLf, File.ReadAllText(Group))
        CloseAll()
        ' Rows in tvGroups are keyed by the group's file name.
        ProgramFixture.UI(Sub() Main.tvGroups.SelectedNode = Main.tvGroups.Nodes("Test Group.fmg"))
        Assert.Equal("Test Group", ProgramFixture.UI(Function() Main.tvGroups.SelectedNode.Text))
        Raise(Main.tvGroups, "OnDoubleClick", EventArgs.Empty)
        PageLoaded(Story)
        CloseAll()
        ' EnumGroups is run again after the delete so the tree no longer lists the removed group.
        File.Delete(Group)
        ProgramFixture.UI(Sub() Main.EnumGroups())
    End Sub

    <Fact>
    Public Sub AFavoriteRenamedInTheTreeIsRenamedOnDiskAndOpensOnDoubleClick()
        ' The favorite is a .url file under FavoritesPath, listed in the tree without its ending.
        Dim Favorite As String = Path.Combine(FavoritesPath, "Test Favorite.url")
        Try
            CreateHyperlink(Favorite, Story)
            ' bFavorites is pressed before the favorites are loaded.
            Press(Main.bFavorites)
            Run("LoadFavorites")
            Dim Node As TreeNode = ProgramFixture.UI(Function() Main.tvFavorites.Nodes.Cast(Of TreeNode).First(Function(N) N.Text = "Test Favorite"))
            ProgramFixture.UI(Sub() Main.tvFavorites.SelectedNode = Node)
            ' Ending a label edit renames the file on disk, so the old name must be gone.
            Raise(Main.tvFavorites, "OnAfterLabelEdit", New NodeLabelEditEventArgs(Node, "Renamed Favorite"))
            Assert.False(File.Exists(Favorite))
            ' The row is looked up again by its new text before the double click.
            Node = ProgramFixture.UI(Function() Main.tvFavorites.Nodes.Cast(Of TreeNode).First(Function(N) N.Text = "Renamed Favorite"))
            ProgramFixture.UI(Sub() Main.tvFavorites.SelectedNode = Node)
            Raise(Main.tvFavorites, "OnDoubleClick", EventArgs.Empty)
            PageLoaded(Story)
            CloseAll()
            ' With the renamed row still selected, bFavoriteDelete removes its .url file.
            Press(Main.bFavoriteDelete)
            Assert.False(File.Exists(Path.Combine(FavoritesPath, "Renamed Favorite.url")))
        Finally
            ' Both names are deleted in Finally; File.Delete does not throw when a file is already
            ' gone.
            File.Delete(Favorite)
            File.Delete(Path.Combine(FavoritesPath, "Renamed Favorite.url"))
        End Try
    End Sub

    <Fact>
    Public Sub AGroupEditedInItsDialogIsSavedWithThePagesRemovedAndAdded()
        Const Other As String = "http://www.feeds.example/stories/story3.htm"
        Dim Group As String = Path.Combine(AppPath, "Edit Group.fmg")
        ' The group starts out holding only Story.
        File.WriteAllText(Group, "open " & Story & vbCrLf)
        ProgramFixture.UI(Sub()
                              Main.EnumGroups()
                              Main.tvGroups.SelectedNode = Main.tvGroups.Nodes("Edit Group.fmg")
                              ' The address box holds Other, which the dialog's Add button picks
                              ' up.
                              Main.lstAddress.ControlText = Other
                          End Sub)
        ' The press is queued with BeginInvoke, so this thread goes straight on to wait for the
        ' frmURL dialog to show.
        Main.BeginInvoke(Sub() Press(Main.bGroupEdit))
        ProgramFixture.WaitFor(Function() Application.OpenForms.OfType(Of frmURL).Any())
        ProgramFixture.UI(Sub()
                              Dim Dialog As frmURL = Application.OpenForms.OfType(Of frmURL).First()
                              ' Selecting the first row and pressing Remove takes out Story; Add
                              ' then puts in Other from the address box, and OK saves the group.
                              Dialog.lstUrls.SelectedIndex = 0
                              Dialog.cmdRemove.PerformClick()
                              Dialog.cmdAdd.PerformClick()
                              Dialog.cmdOK.PerformClick()
                          End Sub)
        ProgramFixture.WaitFor(Function() File.ReadAllText(Group) = "open " & Other & vbCrLf)
        File.Delete(Group)
        ProgramFixture.UI(Sub()
                              ' The address box is cleared and the groups listed again so later
                              ' tests start from the usual state.
                              Main.lstAddress.ControlText = ""
                              Main.EnumGroups()
                          End Sub)
    End Sub

    <Fact>
    Public Sub TheLinksFolderIsOpenAndDeleteRightAfterARenameDeletesNothing()
        Dim Link As String = Path.Combine(FavoritesPath, "Links", "Test Link.url")
        Dim Other As String = Path.Combine(FavoritesPath, "Other.url")
        ' Two shortcuts are made, one in the Links folder and one at the top level, and an empty
        ' folder as well.
        CreateHyperlink(Link, Story)
        CreateHyperlink(Other, Story)
        Directory.CreateDirectory(Path.Combine(FavoritesPath, "Test Folder"))
        Run("LoadFavorites")
        ' Tree rows are keyed by full path; the Links row already has its link as a child without
        ' being expanded.
        Assert.Equal("Test Link", ProgramFixture.UI(Function() Main.tvFavorites.Nodes(Path.Combine(FavoritesPath, "Links")).Nodes(0).Text))
        ' A folder comes before another row, which clearing the tree after the rename selects.
        Dim Node As TreeNode = ProgramFixture.UI(Function() Main.tvFavorites.Nodes(Path.Combine(FavoritesPath, "Test Folder")))
        ProgramFixture.UI(Sub() Main.tvFavorites.SelectedNode = Node)
        Raise(Main.tvFavorites, "OnAfterLabelEdit", New NodeLabelEditEventArgs(Node, "Renamed Folder"))
        Press(Main.bFavoriteDelete)
        ' Neither shortcut may be deleted by the press that comes right after the rename.
        Assert.True(File.Exists(Link) And File.Exists(Other))
        File.Delete(Link)
        File.Delete(Other)
        ' Deleting the folder under its new name shows the rename took place on disk.
        Directory.Delete(Path.Combine(FavoritesPath, "Renamed Folder"))
        Run("LoadFavorites")
    End Sub

    <Fact>
    Public Sub DesktopIconWritesTheStationsShortcutOnlyWhereThereIsADesktopFolder()
        Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim Had As Boolean = Directory.Exists(Desktop)
        ' The Desktop folder is moved aside, so the first press runs with no Desktop folder at
        ' all.
        If Had Then Directory.Move(Desktop, Desktop & ".kept")
        Try
            ' The first station under the first top-level radio row is selected.
            ProgramFixture.UI(Sub() Main.tvRadio.SelectedNode = Main.tvRadio.Nodes(0).Nodes(0))
            Press(Main.bRadioDesktopIcon)
            Directory.CreateDirectory(Desktop)
            Press(Main.bRadioDesktopIcon)
            ' The folder is created empty between the two presses, so the one .url in it comes
            ' from the second press.
            Assert.Single(Directory.GetFiles(Desktop, "*.url"))
        Finally
            If Directory.Exists(Desktop) Then Directory.Delete(Desktop, True)
            ' The original Desktop folder comes back only if there was one to begin with.
            If Had Then Directory.Move(Desktop & ".kept", Desktop)
        End Try
    End Sub

    <Fact>
    Public Sub ARadioStationsListenWithNoPageOpenFillsTheShelfAndReadsIt()
        Const Station As String = "http://www.feeds.example/feedscripts/usatoday.com news - top stories.fmr"
        ' The stored user details are kept here and put back in Finally.
        Dim Old As String = GetSetting("MelnoRex", "User", "Info")
        CloseAll()
        ' The user details the installer leaves, which the start reads.
        SaveSetting("MelnoRex", "User", "Info", "Ann|Lee|||||||x|12345")
        UserInfo = GetSetting("MelnoRex", "User", "Info")
        Try
            ' Find searches all levels and matches the node key, which is the station's address
            ' with that prefix in front.
            ProgramFixture.UI(Sub() Main.tvRadio.SelectedNode = Main.tvRadio.Nodes.Find("!@#$%" & Station, True)(0))
            Press(Main.bRadioListen)
            ProgramFixture.WaitFor(Function() Main.Reading() AndAlso Main.ReadWin.InitialURL = "http://www.feeds.example/stories/story1.htm")
            ' Listening filled the bookshelf with the feed's three items.
            Assert.Equal(3, ProgramFixture.UI(Function() Main.tvBookshelf.Nodes.Count))
        Finally
            SaveSetting("MelnoRex", "User", "Info", Old)
            UserInfo = Old
            CloseAll()
            ProgramFixture.UI(Sub()
                                  Main.tvBookshelf.Nodes.Clear()
                                  Main.SaveBookshelf()
                              End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub AGroupHoldingAPageTwiceLosesTheCopy()
        CloseAll()
        ' The script opens Story twice and story3 once, three windows in all.
        ProgramFixture.UI(Sub() Main.ExecScript("open " & Story & vbCrLf & "open " & Story & vbCrLf & "open http://www.feeds.example/stories/story3.htm"))
        ProgramFixture.WaitFor(Function() Pages().All(Function(Doc) Doc.DocStatus = "complete"))
        ' The duplicate windows' timer ticks once the pages have loaded.
        Run("tmrDuplicateWindows_Tick", Nothing, EventArgs.Empty)
        ' Of the three windows, one of the two that show Story is closed, leaving two.
        Assert.Equal(2, Pages().Length)
        CloseAll()
    End Sub

End Class

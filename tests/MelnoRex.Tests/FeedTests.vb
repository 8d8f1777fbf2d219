Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class FeedTests

    Private ReadOnly Main As frmMain = ProgramFixture.Main
    ''' <summary>
    ''' The feed comes from the server the fixture points the proxy at.
    ''' </summary>
    Private Const Feed As String = "http://www.feeds.example/rss/topstories.xml"

    Private Function FeedNode() As TreeNode
        ' Feed nodes are keyed by their URL, so this is Nothing while the feed is not listed.
        Return ProgramFixture.UI(Function() Main.tvRSS.Nodes(Feed))
    End Function

    <Fact>
    Public Sub AFeedsHeadlinesAreListedShownOnTheHomePageAndGoWhenItIsDeleted()
        ' The update finishes later, so the test waits until the feed node has its three
        ' headlines.
        Press(Main.bRSSUpdate)
        ProgramFixture.WaitFor(Function() FeedNode() IsNot Nothing AndAlso FeedNode().Nodes.Count = 3)
        Dim First As TreeNode = FeedNode().Nodes(0)
        ' Each headline node has the story URL as Name and the headline as Text. The first one
        ' uses ImageIndex 3.
        Assert.Equal({"http://www.feeds.example/stories/story1.htm", "City opens new library", "3"}, {First.Name, First.Text, CStr(First.ImageIndex)})

        CloseAll()
        Press(Main.bHome)
        ' The home page shows the subscribed feed's headlines.
        Dim Home As frmDocument = PageLoaded("http://www.headlines.example/home.htm")
        ProgramFixture.WaitFor(Function() Home.Doc.body.innerText.Contains("Local team wins final"))
        CloseAll()

        ProgramFixture.UI(Sub() Main.tvRSS.SelectedNode = FeedNode())
        ' Deleting the selected feed removes it from the tree, from SubscribedFeeds and from
        ' rss.txt.
        Press(Main.bRSSDelete)
        Assert.Null(FeedNode())
        Assert.DoesNotContain(Feed, SubscribedFeeds)
        Assert.DoesNotContain(Feed, File.ReadAllText(Path.Combine(AppPath, "rss.txt")))

        ' Subscribing again lists it again.
        ProgramFixture.UI(Sub() Main.AddFeed(Feed))
        ' AddFeed lists the feed again with its three headlines, restoring it for later tests.
        ProgramFixture.WaitFor(Function() FeedNode() IsNot Nothing AndAlso FeedNode().Nodes.Count = 3)
    End Sub

End Class

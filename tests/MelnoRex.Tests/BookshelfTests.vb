Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class BookshelfTests

    ''' <summary>
    ''' Every class in the "Program" collection shares this one running frmMain, so each test leaves
    ''' the bookshelf and its files as it found them.
    ''' </summary>
    Private ReadOnly Main As frmMain = ProgramFixture.Main
    Private Const One As String = "http://www.feeds.example/stories/story1.htm"
    Private Const Two As String = "http://www.feeds.example/stories/story2.htm"

    ''' <summary>
    ''' Reads the tree on the program's thread as "Name|Text" pairs, where Name is the page URL and
    ''' Text its title, in tree order. One Assert.Equal then checks order, addresses and titles
    ''' together.
    ''' </summary>
    Private Function Shelf() As String()
        Return ProgramFixture.UI(Function() Main.tvBookshelf.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Name & "|" & Node.Text).ToArray())
    End Function

    <Fact>
    Public Sub TheShelfIsSavedLoadedExportedAsAScriptThatPutsItBackAndEmptiedByRemove()
        Dim Script As String = Path.Combine(AppPath, "test.fmb")
        Dim Saved As String() = {One & "|City opens new library", Two & "|Rain expected this weekend"}
        ProgramFixture.UI(Sub()
                              Main.tvBookshelf.Nodes.Clear()
                              Main.AddToBookshelf("City opens new library", One, True)
                              ' The second add has the same URL as the first and adds nothing:
                              ' Saved still has two entries and keeps the first title.
                              Main.AddToBookshelf("The same page again", One, True)
                              Main.AddToBookshelf("Rain expected this weekend", Two, True)
                          End Sub)
        ' bookshelf.txt holds one "URL|title" line per page, each ending in vbCrLf. An empty shelf
        ' therefore gives an empty file, as the last assertion expects.
        Assert.Equal(String.Join(vbCrLf, Saved) & vbCrLf, File.ReadAllText(Path.Combine(AppPath, "bookshelf.txt")))
        ' Reloading from the file must rebuild the same nodes in the same order.
        ProgramFixture.UI(Sub() Main.LoadBookshelf())
        Assert.Equal(Saved, Shelf())

        ' Export (bBookshelfExport's dialog gives SaveFile its file), empty the shelf, import (OpenFile).
        Run("SaveFile", Script, CShort(4))
        ProgramFixture.UI(Sub() Main.tvBookshelf.Nodes.Clear())
        Run("OpenFile", Script)
        Assert.Equal(Saved, Shelf())
        File.Delete(Script)

        ' A page read is taken off and kept in the read list, which bClear empties.
        Press(Main.bClear)
        ' bClear runs first so that the read list holds only One afterwards.
        Run("RemoveBook", One)
        Assert.Equal(One & vbCrLf, File.ReadAllText(Path.Combine(AppPath, "UnloadedBookshelfPages.txt")))
        Press(Main.bClear)
        ' bClear leaves UnloadedBookshelfPages.txt in place and empties it.
        Assert.Equal("", File.ReadAllText(Path.Combine(AppPath, "UnloadedBookshelfPages.txt")))

        ' Remove takes the selected page, and so does the Delete key.
        ProgramFixture.UI(Sub() Main.AddToBookshelf("City opens new library", One, True))
        ' Nodes(0) is Two here. RemoveBook took One off, and the add put One back at the end, so
        ' removing the first node leaves only One.
        ProgramFixture.UI(Sub() Main.tvBookshelf.SelectedNode = Main.tvBookshelf.Nodes(0))
        Press(Main.bBookshelfRemove)
        Assert.Equal({One & "|City opens new library"}, Shelf())
        ProgramFixture.UI(Sub() Main.tvBookshelf.SelectedNode = Main.tvBookshelf.Nodes(0))
        ' OnKeyUp is raised directly with the Delete key. After it the shelf is empty and
        ' bookshelf.txt is saved empty.
        Raise(Main.tvBookshelf, "OnKeyUp", New KeyEventArgs(Keys.Delete))
        Assert.Empty(Shelf())
        Assert.Equal("", File.ReadAllText(Path.Combine(AppPath, "bookshelf.txt")))
    End Sub

    <Fact>
    Public Sub APageDraggedOntoAnotherGoesBeforeItAndTheShelfIsSaved()
        ' Dragging node 1 (Two) onto node 0 (One) must put Two first.
        Dim Saved As String() = {Two & "|Rain expected this weekend", One & "|City opens new library"}
        Press(Main.bBookshelf)
        ProgramFixture.UI(Sub()
                              Main.tvBookshelf.Nodes.Clear()
                              Main.AddToBookshelf("City opens new library", One, True)
                              Main.AddToBookshelf("Rain expected this weekend", Two, True)
                          End Sub)
        ' Gives a screen point 5 pixels inside a node's top-left corner. It is worked out on the
        ' program's thread, because the drag moves in screen coordinates.
        Dim At As Func(Of Integer, Drawing.Point) = Function(Index) ProgramFixture.UI(Function() Main.tvBookshelf.PointToScreen(Main.tvBookshelf.Nodes(Index).Bounds.Location + New Drawing.Size(5, 5)))
        Drag(At(1), At(0))
        ' The drop is handled while the program's messages run, so the test polls for the new
        ' order instead of asserting at once.
        ProgramFixture.WaitFor(Function() Shelf().SequenceEqual(Saved))
        Assert.Equal(String.Join(vbCrLf, Saved) & vbCrLf, File.ReadAllText(Path.Combine(AppPath, "bookshelf.txt")))
        ProgramFixture.UI(Sub()
                              ' Leaves the shelf empty and saved for the other tests that share
                              ' the program.
                              Main.tvBookshelf.Nodes.Clear()
                              Main.SaveBookshelf()
                          End Sub)
    End Sub

End Class

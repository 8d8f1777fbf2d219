' Handles the reading-voice sliders, opens the RSS attachment folder, closes duplicate document
' tabs when a timer fires, and reorders the bookshelf by drag and drop. The pitch and speed
' sliders write to the shared ReadingPitch and ReadingSpeed fields and refresh the voice header.
' The duplicate check runs once and then turns its own timer off.
Imports DevComponents.DotNetBar
Imports MelnoRex.clsMain
Imports System.Threading
Imports SHDocVw
Imports mshtml

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Global Variables"

#End Region

#Region "Bookshelf"
    Private Sub scrPitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scrPitch.ValueChanged
        ' While Loading is set, slider changes leave the stored values and the header untouched.
        If Loading Then Exit Sub

        If ReadingPitch = scrPitch.Value Then Exit Sub

        ReadingPitch = scrPitch.Value

        SetVoiceHeader()
    End Sub

    Private Sub scrSpeed_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scrSpeed.ValueChanged
        If Loading Then Exit Sub

        ' Clamps the value into the slider's own range before it is stored.
        ReadingSpeed = Math.Min(scrSpeed.Maximum, Math.Max(scrSpeed.Minimum, scrSpeed.Value))

        SetVoiceHeader()

        ' Maps ReadingSpeed onto a speech rate centred on zero: 50 gives -5 + 5 = 0, and 100 gives
        ' 5.
        Voice.Rate = CInt(-5 + (ReadingSpeed / 100) * 10)
    End Sub

    Private Sub bViewAudioFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bViewAudioFiles.Click
        CreateNewDocument(RSSAttachmentFolder, True)
    End Sub

    'Deal with problems with duplicate docuements
    Private Sub tmrDuplicateWindows_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDuplicateWindows.Tick

        Dim I, J As Integer, wd1, wd2 As frmDocument

        For I = 0 To MdiChildren.Length - 1

            ' The loop bound is fixed at the start, so this re-check stops indexing past the end
            ' if RemoveTab shrinks MdiChildren.
            If I >= MdiChildren.Length Then Exit For

            wd1 = MdiChildren(I)

            If wd1.wb.LocationURL = "" Then Continue For

            For J = 0 To MdiChildren.Length - 1

                If J >= MdiChildren.Length Then Exit For
                wd2 = MdiChildren(J)

                If I = J Then Continue For

                If wd2.wb.LocationURL = "" Then Continue For

                If wd1.wb.LocationURL = wd2.wb.LocationURL Then

                    ' If the match is a reading window, the outer tab is removed and the inner
                    ' scan stops because wd1 is gone. Otherwise the matching tab is closed and the
                    ' scan goes on.
                    If IsReadWin(wd2) Then
                        RemoveTab(wd1)
                        Exit For
                    Else
                        RemoveTab(wd2)
                    End If
                End If
            Next
        Next

        wd1 = Nothing
        wd2 = Nothing

        ' Turning the timer off makes each enabling trigger a single pass.
        tmrDuplicateWindows.Enabled = False
    End Sub

    Private Sub tvBookshelf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvBookshelf.DragDrop

        ' go if it's a node in the treeview
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            ' find the location in the treeview under the drag/drop co-ords
            Dim point As Point = New Point(e.X, e.Y)
            ' map to local co-ordinates
            Dim point2 As Point = tvBookshelf.PointToClient(point)
            ' find the node under the co-ords
            Dim nodeOver As TreeNode = tvBookshelf.GetNodeAt(point2)

            If nodeOver Is Nothing Then Exit Sub

            ' The dragged node is rebuilt as a root node at the target's index, then the original
            ' is removed and the new order is saved.
            Dim nNode As TreeNode = tvBookshelf.Nodes.Insert(nodeOver.Index, CurBookNode.Text)
            nNode.ImageKey = CurBookNode.ImageKey
            nNode.SelectedImageKey = CurBookNode.SelectedImageKey
            nNode.Name = CurBookNode.Name

            CurBookNode.Remove()
            SaveBookshelf()
        End If
    End Sub

#End Region

End Class

''' <summary>
''' The Edit Group dialog. EditGroup fills lstUrls from the group file and puts the address bar's
''' text in cmdAdd.Tag; OK writes the list back into sGroup as "open" lines, and any other way of
''' closing leaves sGroup empty so that nothing is saved.
''' </summary>
Public Class frmURL

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim URL As String = Trim(cmdAdd.Tag & "")
        If URL.Length > 0 AndAlso Not lstUrls.Items.Contains(URL) Then lstUrls.Items.Add(URL)
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If lstUrls.SelectedIndex >= 0 Then lstUrls.Items.RemoveAt(lstUrls.SelectedIndex)
    End Sub

    Private Sub frmURL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Group As New System.Text.StringBuilder
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            For Each URL As String In lstUrls.Items
                Group.Append("open ")
                Group.Append(URL)
                Group.Append(vbCrLf)
            Next
        End If
        sGroup = Group.ToString
    End Sub

End Class

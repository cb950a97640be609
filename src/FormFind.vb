Public Class FormFind

    ' Form1 below is the main form's default instance. It is read only in the handlers: Form1
    ' creates this form while it is being built.
    Private Sub butFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFind.Click
        Dim options As New FindData
        options.word = txWord.Text
        ' Blank, 0 or no number means any group code.
        options.GroupCode = Val(txGroupCode.Text)
        options.bPartialMatch = cbPartialMatch.Checked
        options.bNoCase = cbNoCase.Checked

        Dim results As New Collection
        If rbSelectedNode.Checked Then
            txMessage.Text = Form1.FindTextInSelectedNode(options, results)
        Else
            txMessage.Text = Form1.FindTextFromTop(options, results)
        End If

        lvResults.Items.Clear()
        For Each res As FindResultData In results
            Dim item As New ListViewItem(res.path)
            item.SubItems.Add(If(res.Value Is Nothing, "", res.GroupCode.ToString))
            item.SubItems.Add(res.Value)
            item.Tag = res
            lvResults.Items.Add(item)
        Next
    End Sub

    ' Selects the result's node in the main form, which lists its rows, then the row of its value.
    Private Sub lvResults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvResults.SelectedIndexChanged
        If lvResults.SelectedItems.Count = 0 Then Exit Sub
        Dim res As FindResultData = lvResults.SelectedItems(0).Tag
        Form1.tvSections.SelectedNode = res.node
        If res.Value IsNot Nothing Then
            Dim row As Integer = Form1.FindWordInListView(res.Value, True, False, False)
            If row >= 0 Then
                Form1.ListView1.Items(row).Selected = True
                Form1.ListView1.EnsureVisible(row)
            End If
        End If
    End Sub

    ' Closing only hides the form, so the next 検索 click shows it with its word, options and results.
    Private Sub FormFind_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class

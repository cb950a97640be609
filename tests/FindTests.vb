''' <summary>
''' Drives the find form as a user would: the main form's find button opens it, its own button
''' searches the parsed sample, and choosing a result moves the main form's tree and list to it.
''' Closing must only hide the form so that its results survive, and the selected-node mode needs a
''' node selected. The match rules are checked by calling FindTextInSelectedNode directly from the
''' root node.
''' </summary>
Public Class FindTests
    Inherits FormTestBase

    Private Function FindForm() As Global.TestDxfReader.FormFind
        Form.butFind.PerformClick()
        Return Application.OpenForms.OfType(Of Global.TestDxfReader.FormFind)().Single()
    End Function

    <Fact>
    Public Sub FindFromTopListsNodeAndValuesAndShowsTheChosenRow()
        Parse(SamplePath)
        Dim find = FindForm()
        find.txWord.Text = "図面枠"
        find.rbFromTop.Checked = True
        find.butFind.PerformClick()

        ' The first row is the name match of the 図面枠 layer node, so its code and value cells are
        ' empty; the other three rows are value matches with their group codes.
        Assert.Equal("見つかりました。（4件）", find.txMessage.Text)
        Assert.Equal({"SECTION/TABLES/LAYERs/図面枠||",
                      "SECTION/TABLES/LAYERs/図面枠|2|図面枠",
                      "SECTION/BLOCKS/Frame/LINE|8|図面枠",
                      "SECTION/ENTITIES/INSERT|8|図面枠"}, Rows(find.lvResults))

        find.lvResults.Items(3).Selected = True
        Assert.Same(Node("ENTITIES", "INSERT"), Form.tvSections.SelectedNode)
        Assert.Equal("8|図面枠|89", Rows()(Form.ListView1.SelectedIndices(0)))

        find.Close()
        Assert.False(find.Visible)
        Assert.Same(find, FindForm())
        Assert.True(find.Visible)
        Assert.Equal(4, find.lvResults.Items.Count)
    End Sub

    <Fact>
    Public Sub FindInSelectedNodeWithoutSelectionAsksForOne()
        Parse(SamplePath)
        Dim find = FindForm()
        find.txWord.Text = "LAYER"
        find.rbSelectedNode.Checked = True
        find.butFind.PerformClick()
        Assert.Equal("検索するツリーノードを選択してください。", find.txMessage.Text)
        Assert.Empty(find.lvResults.Items)
    End Sub

    <Fact>
    Public Sub MatchRulesPartialCaseAndGroupCode()
        Parse(SamplePath)
        Dim count = Function(word As String, part As Boolean, nocase As Boolean, code As Integer) As Integer
                        Dim results As New Collection
                        Form.FindTextInSelectedNode(New FindData With {.word = word, .bPartialMatch = part, .bNoCase = nocase, .GroupCode = code}, results)
                        Return results.Count
                    End Function
        Form.tvSections.SelectedNode = Form.tvSections.Nodes(0)

        Assert.Equal(0, count("Fram", False, False, 0))
        Assert.Equal(2, count("Fram", True, False, 0))
        Assert.Equal(0, count("frame", False, False, 0))
        Assert.Equal(2, count("frame", False, True, 0))
        Assert.Equal(2, count("fram", True, True, 0))
        ' Restricting the search to group code 8 drops one of the three exact matches of 0.
        Assert.Equal(3, count("0", False, False, 0))
        Assert.Equal(2, count("0", False, False, 8))
    End Sub
End Class

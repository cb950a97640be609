''' <summary>
''' Checks that the info button shows FormInfo with the version and that closing only hides it, so
''' the button shows the same form again, and that the root node's Delete menu item empties the tree
''' and the loaded file.
''' </summary>
Public Class InfoTests
    Inherits FormTestBase

    <Fact>
    Public Sub InfoShowsTheVersionAndShowsAgainAfterClosing()
        Form.butInfo.PerformClick()
        Dim info = Application.OpenForms.OfType(Of Global.TestDxfReader.FormInfo)().Single()
        Assert.Contains("1.0", info.lbVersion.Text)
        info.Close()
        Assert.False(info.Visible)
        Form.butInfo.PerformClick()
        Assert.True(info.Visible)
    End Sub

    <Fact>
    Public Sub RootMenuDeleteEmptiesTheTree()
        Parse(SamplePath)
        Dim menu As ContextMenuStrip = Form.tvSections.Nodes(0).ContextMenuStrip
        Assert.Equal({"Open", "Delete", "Rename"}, menu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        menu.Items(1).PerformClick()
        Assert.Empty(Node("ENTITIES").Nodes)
        Assert.Equal("", Form.DxfDoc.FileName)
    End Sub
End Class

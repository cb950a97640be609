Imports System.Text

Public Class Form1Tests
    Inherits FormTestBase

    <Fact>
    Public Sub StartShowsTitleVersionAndModule()
        Assert.Equal("DXFファイルの解析(1.0)", Form.Text)
        Assert.Matches("^\d+\.\d+\.\d+\.\d+$", Form.txVersion.Text)
        Assert.Equal("DxfReader.dll", Path.GetFileName(Form.txModuleName.Text))
        Assert.True(File.Exists(Form.txModuleName.Text))
    End Sub

    <Fact>
    Public Sub ParseFillsTheTree()
        Parse(SamplePath)
        ' LAYERs lists its entries by name in this order, and VPORTs still gets a node although
        ' the sample has no VPORT entries.
        Assert.Equal({"0", "図面枠"}, Node("TABLES", "LAYERs").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Empty(Node("TABLES", "VPORTs").Nodes)
        ' Only the LINE between BLOCK and ENDBLK becomes a child of the Frame node.
        Assert.Equal("LINE", Node("BLOCKS", "Frame").Nodes.Cast(Of TreeNode).Single().Text)
        Assert.Equal({"INSERT", "CIRCLE"}, Node("ENTITIES").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("ACDBDICTIONARYWDFLT", Node("CLASSES").Nodes(0).Text)
        Assert.Equal("DICTIONARY", Node("OBJECTS").Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub SelectingANodeListsItsRows()
        Parse(SamplePath)
        Form.tvSections.SelectedNode = Node("HEADER")
        Assert.Equal({"$ACADVER|AC1015|||5", "$EXTMIN|0.0|0.0|0.0|9"}, Rows())
        Form.tvSections.SelectedNode = Node("TABLES", "LAYERs", "図面枠")
        Assert.Equal({"0|LAYER|47", "2|図面枠|49", "62|1|51"}, Rows())
        Form.tvSections.SelectedNode = Node("BLOCKS", "Frame")
        ' A block lists a BLOCK caption, its own pairs, then an ENDBLK caption and the ENDBLK
        ' pairs; line numbers step by 2 because each pair spans a code line and a value line.
        Assert.Equal({"BLOCK", "0|BLOCK|61", "2|Frame|63", "10|0.0|65", "ENDBLK", "0|ENDBLK|75", "8|0|77"}, Rows())
    End Sub

    <Fact>
    Public Sub CleanEmptiesEverything()
        Parse(SamplePath)
        Form.tvSections.SelectedNode = Node("ENTITIES", "CIRCLE")
        ' A node is selected first so that Clean must empty the list too.
        Form.butClean.PerformClick()
        Assert.Empty(Node("ENTITIES").Nodes)
        Assert.Empty(Node("TABLES", "LAYERs").Nodes)
        Assert.Empty(Form.ListView1.Items)
        Assert.Equal("", Form.DxfDoc.FileName)
        Assert.Empty(Form.DxfDoc.DxfSections.EntitiesSection.DxfEntities)
        Assert.False(Form.butOpenDXF.Enabled)
    End Sub

    <Fact>
    Public Sub ReportFileIsWrittenAndNamed()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim dxf As String = Path.Combine(dir, "plan.dxf")
        ' The sample is copied into a new folder so the report is written beside plan.dxf and
        ' named from its base name.
        File.Copy(SamplePath, dxf)
        Parse(dxf, report:=True)
        Assert.Equal("plan_report.txt", Form.DxfDoc.ReportFileName)
        Assert.Equal(Path.Combine(dir, "plan_report.txt"), Form.DxfDoc.ReportFilePath)
        Dim report As String = File.ReadAllText(Form.DxfDoc.ReportFilePath)
        Assert.Contains("Lines: 110", report)
        ' TABLES counts the entries of all tables together, here the two layers, each written as
        ' its type, its name and its line.
        Assert.Contains("TABLES: 2" & Environment.NewLine & "  LAYER 0 (line 41)" & Environment.NewLine & "  LAYER 図面枠 (line 47)", report)
        Assert.Contains("ENTITIES: 2" & Environment.NewLine & "  INSERT (line 85)", report)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub NotDxfFailsWithItsLineAndLeavesNothing()
        Dim file As String = Path.GetTempFileName()
        Dim reader As New DxfReaderClass
        Dim settings As New DxfReaderSettingsClass
        ' Reading the sample first makes sure a failed read clears what the reader held before.
        reader.Create2(SamplePath, settings)

        IO.File.WriteAllText(file, "  0" & vbLf & "SECTION" & vbLf & "hello" & vbLf & "world" & vbLf)
        Assert.Contains("Line 3", Assert.ThrowsAny(Of Exception)(Sub() reader.Create2(file, settings)).Message)
        Assert.Equal("", reader.FileName)
        Assert.Empty(reader.DxfSections.HeaderSection.Variables)

        IO.File.WriteAllText(file, "  0" & vbLf & "SECTION" & vbLf & "  2" & vbLf)
        Assert.Contains("Line 3", Assert.ThrowsAny(Of Exception)(Sub() reader.Create2(file, settings)).Message)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub JapaneseLayerNameReadsInSjisAndUtf8()
        Dim sjisFile As String = Path.GetTempFileName()
        IO.File.WriteAllText(sjisFile, IO.File.ReadAllText(SamplePath), Encoding.GetEncoding("shift_jis"))
        Dim reader As New DxfReaderClass
        ' The sample rewritten in Shift_JIS must give the same layer name as the UTF-8 sample read
        ' with the UTF8 setting; entry 1 is the second layer, and Item(2) is its first group code
        ' 2 pair.
        reader.Create2(sjisFile, New DxfReaderSettingsClass With {.TextCode = DXF_TEXT_ENCODING.SJIS})
        Assert.Equal("図面枠", reader.DxfSections.TablesSection.LAYERs()(1).DxfElements.Item(2).Value)
        reader.Create2(SamplePath, New DxfReaderSettingsClass With {.TextCode = DXF_TEXT_ENCODING.UTF8})
        Assert.Equal("図面枠", reader.DxfSections.TablesSection.LAYERs()(1).DxfElements.Item(2).Value)
        IO.File.Delete(sjisFile)
    End Sub
End Class

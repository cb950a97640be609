<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows the main form's default instance, as the program starts it, and closes every form after
''' each test.
''' </summary>
Public MustInherit Class FormTestBase
    Implements IDisposable

    Protected Shared ReadOnly SamplePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.dxf")
    Protected ReadOnly Form As Global.TestDxfReader.Form1

    Protected Sub New()
        Form = Global.TestDxfReader.My.MyProject.Forms.Form1
        Form.Show()
    End Sub

    ''' <summary>Does what the DXFを解析 button does once its dialog has given the file.</summary>
    Protected Sub Parse(ByVal file As String, Optional ByVal report As Boolean = False)
        Dim options As New DxfReaderSettingsClass With {.bCreateReportFile = report, .TextCode = DXF_TEXT_ENCODING.UTF8}
        Form.Clean()
        Form.DxfDoc.Create2(file, options)
        Form.InitSectionTree()
        Form.CreateSectionTree()
    End Sub

    ''' <summary>The tree node reached from SECTION through the given texts.</summary>
    Protected Function Node(ByVal ParamArray texts() As String) As TreeNode
        Dim nd As TreeNode = Form.tvSections.Nodes(0)
        For Each t In texts
            nd = nd.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = t)
        Next
        Return nd
    End Function

    ''' <summary>A list's rows, a row a string, its cells joined by "|"; the main form's list by default.</summary>
    Protected Function Rows(Optional ByVal list As ListView = Nothing) As String()
        Return If(list, Form.ListView1).Items.Cast(Of ListViewItem).Select(
            Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub
End Class

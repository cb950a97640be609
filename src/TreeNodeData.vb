''' <summary>
''' What a tree node's Tag holds: the kind of DXF data (the DataType string that Form1 selects on)
''' and the data itself.
''' </summary>
Public Class TreeNodeData
    Public ReadOnly Property DataType As String
    Public ReadOnly Property DxfData As Object

    Public Sub New(ByVal DataType As String, ByVal DxfData As Object)
        Me.DataType = DataType
        Me.DxfData = DxfData
    End Sub
End Class

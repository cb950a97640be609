''' <summary>
''' The find options that FormFind hands to Form1's find calls.
''' </summary>
Public Class FindData
    Public word As String = ""
    Public bPartialMatch As Boolean
    Public bNoCase As Boolean
    ''' <summary>0 means any group code.</summary>
    Public GroupCode As Integer
End Class

''' <summary>
''' One place found: the node's path and the node, and for a value match its index, group code and
''' value (Value stays Nothing for a node name match).
''' </summary>
Public Class FindResultData
    Public path As String
    Public node As TreeNode
    Public index As Integer
    Public GroupCode As Integer
    Public Value As String

    Public Sub New(ByVal path As String, ByVal node As TreeNode)
        Me.path = path
        Me.node = node
    End Sub
End Class

' Stand-in for the DxfReader module, which can't be had here: the sections, records and group code/value
' pairs of a parsed DXF file, with only the members that TestDxfReader reads.

Public Class DxfElement
    Public ReadOnly Property GroupCode As Integer
    Public ReadOnly Property Value As String
    ''' <summary>The 1-based line of the group code.</summary>
    Public ReadOnly Property LineNo As Integer

    Public Sub New(groupCode As Integer, value As String, lineNo As Integer)
        Me.GroupCode = groupCode
        Me.Value = value
        Me.LineNo = lineNo
    End Sub
End Class

Public Class DxfElements
    Inherits List(Of DxfElement)

    ''' <summary>The first element with the group code, Nothing where there is none.</summary>
    Public Shadows Function Item(groupCode As Integer) As DxfElement
        Return Find(Function(el) el.GroupCode = groupCode)
    End Function
End Class

''' <summary>A record: its pairs from its "0 TYPE" pair on.</summary>
Public MustInherit Class DxfRecord
    Public ReadOnly Property DxfElements As DxfElements

    Protected Sub New(elements As DxfElements)
        DxfElements = elements
    End Sub

    Friend Function Field(groupCode As Integer) As String
        Dim el As DxfElement = DxfElements.Item(groupCode)
        Return If(el Is Nothing, "", el.Value.Trim())
    End Function

    Friend Function ReportLine(name As String) As String
        Return name & " (line " & DxfElements.Item(0).LineNo & ")"
    End Function
End Class

Public Class DxfVariable
    Public ReadOnly Property Name As String
    Public ReadOnly Property LineNo As Integer
    Public ReadOnly Property DxfElements As New DxfElements

    Public Sub New(name As String, lineNo As Integer)
        Me.Name = name
        Me.LineNo = lineNo
    End Sub
End Class

Public Class DxfClass
    Inherits DxfRecord
    Public Sub New(elements As DxfElements)
        MyBase.New(elements)
    End Sub
    Public ReadOnly Property RecordName As String
        Get
            Return Field(1)
        End Get
    End Property
End Class

Public Class DxfTable
    Inherits DxfRecord
    Public Sub New(elements As DxfElements)
        MyBase.New(elements)
    End Sub
End Class

Public Class DxfEntity
    Inherits DxfRecord
    Public Sub New(elements As DxfElements)
        MyBase.New(elements)
    End Sub
    Public ReadOnly Property EntityType As String
        Get
            Return Field(0)
        End Get
    End Property
End Class

Public Class DxfObject
    Inherits DxfRecord
    Public Sub New(elements As DxfElements)
        MyBase.New(elements)
    End Sub
    Public ReadOnly Property ObjectType As String
        Get
            Return Field(0)
        End Get
    End Property
End Class

''' <summary>A BLOCK record, the entities up to its ENDBLK, and the ENDBLK pairs as DxfElements2.</summary>
Public Class DxfBlock
    Inherits DxfRecord
    Public Sub New(elements As DxfElements)
        MyBase.New(elements)
    End Sub
    Public ReadOnly Property DxfEntities As New DxfEntities
    Public ReadOnly Property DxfElements2 As New DxfElements
End Class

''' <summary>The entries of one table; DxfElements holds the pairs of its "0 TABLE" before the first entry.</summary>
Public Class DxfTables
    Inherits List(Of DxfTable)
    Public ReadOnly Property DxfElements As New DxfElements
End Class

Public Class DxfBlocks
    Inherits List(Of DxfBlock)
End Class

Public Class DxfEntities
    Inherits List(Of DxfEntity)
End Class

Public Class DxfClasses
    Inherits List(Of DxfClass)
End Class

Public Class DxfObjects
    Inherits List(Of DxfObject)
End Class

Public Class DxfHeaderSection
    Public ReadOnly Property Variables As New List(Of DxfVariable)
End Class

Public Class DxfClassesSection
    Public ReadOnly Property DxfClasses As New DxfClasses
End Class

Public Class DxfTablesSection
    ''' <summary>The tables by their type (APPID, LAYER, ...).</summary>
    Friend ReadOnly Tables As New Dictionary(Of String, DxfTables)

    Private Function Table(type As String) As DxfTables
        Dim found As DxfTables = Nothing
        Return If(Tables.TryGetValue(type, found), found, New DxfTables)
    End Function

    Public Function APPIDs() As DxfTables
        Return Table("APPID")
    End Function
    Public Function BLOCK_RECORDs() As DxfTables
        Return Table("BLOCK_RECORD")
    End Function
    Public Function DIMSTYLEs() As DxfTables
        Return Table("DIMSTYLE")
    End Function
    Public Function LAYERs() As DxfTables
        Return Table("LAYER")
    End Function
    Public Function LTYPEs() As DxfTables
        Return Table("LTYPE")
    End Function
    Public Function STYLEs() As DxfTables
        Return Table("STYLE")
    End Function
    Public Function UCSs() As DxfTables
        Return Table("UCS")
    End Function
    Public Function VIEWs() As DxfTables
        Return Table("VIEW")
    End Function
    Public Function VPORTs() As DxfTables
        Return Table("VPORT")
    End Function
End Class

Public Class DxfBlocksSection
    Public ReadOnly Property DxfBlocks As New DxfBlocks
End Class

Public Class DxfEntitiesSection
    Public ReadOnly Property DxfEntities As New DxfEntities
End Class

Public Class DxfObjectsSection
    Public ReadOnly Property DxfObjects As New DxfObjects
End Class

Public Class DxfSections
    Public ReadOnly Property HeaderSection As New DxfHeaderSection
    Public ReadOnly Property ClassesSection As New DxfClassesSection
    Public ReadOnly Property TablesSection As New DxfTablesSection
    Public ReadOnly Property BlocksSection As New DxfBlocksSection
    Public ReadOnly Property EntitiesSection As New DxfEntitiesSection
    Public ReadOnly Property ObjectsSection As New DxfObjectsSection
End Class

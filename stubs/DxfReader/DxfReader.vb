' Stand-in for the DxfReader module, which can't be had here: reads an ASCII DXF file into its sections
' and writes the optional report file, with only the members that TestDxfReader calls.
Imports System.Linq
Imports System.Text

Public Enum DXF_TEXT_ENCODING
    SJIS
    UTF8
End Enum

Public Interface DxfReaderSettings
    Property bCreateReportFile As Boolean
    Property TextCode As DXF_TEXT_ENCODING
End Interface

Public Class DxfReaderSettingsClass
    Implements DxfReaderSettings
    Public Property bCreateReportFile As Boolean = False Implements DxfReaderSettings.bCreateReportFile
    Public Property TextCode As DXF_TEXT_ENCODING = DXF_TEXT_ENCODING.SJIS Implements DxfReaderSettings.TextCode
End Class

Public Interface DxfReader
    Property DxfSections As DxfSections
    Property FileName As String
    Property FilePath As String
    Property ModifiedTime As String
    Property LineCount As Integer
    Property ReportFileName As String
    Property ReportFilePath As String
    ReadOnly Property ModuleVersion As String
    Sub Create2(path As String, settings As DxfReaderSettings)
    Sub Delete()
End Interface

Public Class DxfReaderClass
    Implements DxfReader

    Public Property DxfSections As DxfSections Implements DxfReader.DxfSections
    Public Property FileName As String Implements DxfReader.FileName
    Public Property FilePath As String Implements DxfReader.FilePath
    Public Property ModifiedTime As String Implements DxfReader.ModifiedTime
    Public Property LineCount As Integer Implements DxfReader.LineCount
    Public Property ReportFileName As String Implements DxfReader.ReportFileName
    Public Property ReportFilePath As String Implements DxfReader.ReportFilePath

    ''' <summary>"module version|module file path".</summary>
    Public ReadOnly Property ModuleVersion As String Implements DxfReader.ModuleVersion
        Get
            Dim asm = GetType(DxfReaderClass).Assembly
            Return asm.GetName().Version.ToString() & "|" & asm.Location
        End Get
    End Property

    Public Sub New()
        Delete()
    End Sub

    Public Sub Delete() Implements DxfReader.Delete
        DxfSections = New DxfSections
        FileName = ""
        FilePath = ""
        ModifiedTime = ""
        LineCount = 0
        ReportFileName = ""
        ReportFilePath = ""
    End Sub

    ''' <summary>Reads and parses the file; on any error it throws and nothing of that file stays.</summary>
    Public Sub Create2(path As String, settings As DxfReaderSettings) Implements DxfReader.Create2
        Delete()
        If Not File.Exists(path) Then Throw New FileNotFoundException("DXF file not found: " & path, path)
        Dim enc As Encoding = If(settings.TextCode = DXF_TEXT_ENCODING.UTF8, New UTF8Encoding(False), Encoding.GetEncoding("shift_jis"))
        Dim lines() As String = File.ReadAllLines(path, enc)
        Dim sections As DxfSections = Parse(ReadElements(lines))

        Me.DxfSections = sections
        FilePath = IO.Path.GetFullPath(path)
        FileName = IO.Path.GetFileName(FilePath)
        ModifiedTime = File.GetLastWriteTime(FilePath).ToString()
        LineCount = lines.Length
        If settings.bCreateReportFile Then WriteReport(enc)
    End Sub

    ''' <summary>Pairs each group code line with the value line after it, up to "0 EOF".</summary>
    Private Shared Function ReadElements(lines() As String) As List(Of DxfElement)
        Dim elements As New List(Of DxfElement)
        For i As Integer = 0 To lines.Length - 1 Step 2
            Dim code As Integer
            If Not Integer.TryParse(lines(i).Trim(), code) Then
                Throw New FormatException("Line " & (i + 1) & ": the group code is not an integer: " & lines(i))
            End If
            If i + 1 >= lines.Length Then
                Throw New FormatException("Line " & (i + 1) & ": group code " & code & " has no value line")
            End If
            elements.Add(New DxfElement(code, lines(i + 1), i + 1))
            If code = 0 AndAlso lines(i + 1).Trim() = "EOF" Then Exit For
        Next
        Return elements
    End Function

    Private Shared Function IsKeyword(el As DxfElement, keyword As String) As Boolean
        Return el.GroupCode = 0 AndAlso el.Value.Trim() = keyword
    End Function

    ''' <summary>Splits a section's pairs from "0 SECTION / 2 name" to "0 ENDSEC" and fills the named section.</summary>
    Private Shared Function Parse(elements As List(Of DxfElement)) As DxfSections
        Dim sections As New DxfSections
        Dim body As DxfElements = Nothing
        Dim name As String = ""
        For Each el In elements
            If IsKeyword(el, "SECTION") Then
                body = New DxfElements
                name = ""
            ElseIf body Is Nothing Then
                Continue For
            ElseIf IsKeyword(el, "ENDSEC") Then
                AddSection(sections, name, body)
                body = Nothing
            ElseIf name = "" AndAlso body.Count = 0 AndAlso el.GroupCode = 2 Then
                name = el.Value.Trim()
            Else
                body.Add(el)
            End If
        Next
        Return sections
    End Function

    ''' <summary>Splits pairs into records, each from its "0 TYPE" pair on.</summary>
    Private Shared Function Records(body As DxfElements) As List(Of DxfElements)
        Dim result As New List(Of DxfElements)
        For Each el In body
            If el.GroupCode = 0 Then result.Add(New DxfElements)
            If result.Count > 0 Then result.Last().Add(el)
        Next
        Return result
    End Function

    Private Shared Sub AddSection(sections As DxfSections, name As String, body As DxfElements)
        Select Case name
            Case "HEADER"
                Dim variable As DxfVariable = Nothing
                For Each el In body
                    If el.GroupCode = 9 Then
                        variable = New DxfVariable(el.Value.Trim(), el.LineNo)
                        sections.HeaderSection.Variables.Add(variable)
                    End If
                    If variable IsNot Nothing Then variable.DxfElements.Add(el)
                Next
            Case "CLASSES"
                sections.ClassesSection.DxfClasses.AddRange(Records(body).Select(Function(r) New DxfClass(r)))
            Case "ENTITIES"
                sections.EntitiesSection.DxfEntities.AddRange(Records(body).Select(Function(r) New DxfEntity(r)))
            Case "OBJECTS"
                sections.ObjectsSection.DxfObjects.AddRange(Records(body).Select(Function(r) New DxfObject(r)))
            Case "TABLES"
                Dim tables As DxfTables = Nothing
                For Each r In Records(body)
                    If IsKeyword(r.Item(0), "TABLE") Then
                        tables = New DxfTables
                        tables.DxfElements.AddRange(r)
                        Dim type As DxfElement = r.Item(2)
                        sections.TablesSection.Tables(If(type Is Nothing, "", type.Value.Trim())) = tables
                    ElseIf IsKeyword(r.Item(0), "ENDTAB") Then
                        tables = Nothing
                    ElseIf tables IsNot Nothing Then
                        tables.Add(New DxfTable(r))
                    End If
                Next
            Case "BLOCKS"
                Dim block As DxfBlock = Nothing
                For Each r In Records(body)
                    If IsKeyword(r.Item(0), "BLOCK") Then
                        block = New DxfBlock(r)
                        sections.BlocksSection.DxfBlocks.Add(block)
                    ElseIf block Is Nothing Then
                        Continue For
                    ElseIf IsKeyword(r.Item(0), "ENDBLK") Then
                        block.DxfElements2.AddRange(r)
                        block = Nothing
                    Else
                        block.DxfEntities.Add(New DxfEntity(r))
                    End If
                Next
        End Select
    End Sub

    ''' <summary>Writes "(base name)_report.txt" beside the DXF file: the file, then each section's items.</summary>
    Private Sub WriteReport(enc As Encoding)
        ReportFilePath = IO.Path.Combine(IO.Path.GetDirectoryName(FilePath), IO.Path.GetFileNameWithoutExtension(FilePath) & "_report.txt")
        ReportFileName = IO.Path.GetFileName(ReportFilePath)
        Dim s As DxfSections = DxfSections
        Dim tables = s.TablesSection.Tables.Values.SelectMany(Function(t) t)
        Using w As New StreamWriter(ReportFilePath, False, enc)
            w.WriteLine("File: " & FilePath)
            w.WriteLine("Modified: " & ModifiedTime)
            w.WriteLine("Lines: " & LineCount)
            WriteSection(w, "HEADER", s.HeaderSection.Variables.Select(Function(v) v.Name & " (line " & v.LineNo & ")"))
            WriteSection(w, "CLASSES", s.ClassesSection.DxfClasses.Select(Function(c) c.ReportLine(c.RecordName)))
            WriteSection(w, "TABLES", tables.Select(Function(t) t.ReportLine(t.Field(0) & " " & t.Field(2))))
            WriteSection(w, "BLOCKS", s.BlocksSection.DxfBlocks.Select(Function(b) b.ReportLine(b.Field(2))))
            WriteSection(w, "ENTITIES", s.EntitiesSection.DxfEntities.Select(Function(e) e.ReportLine(e.EntityType)))
            WriteSection(w, "OBJECTS", s.ObjectsSection.DxfObjects.Select(Function(o) o.ReportLine(o.ObjectType)))
        End Using
    End Sub

    Private Shared Sub WriteSection(w As TextWriter, title As String, items As IEnumerable(Of String))
        w.WriteLine(title & ": " & items.Count())
        For Each item In items
            w.WriteLine("  " & item)
        Next
    End Sub
End Class

' Windows Forms front end that loads a DXF file through the DxfReader library and shows its
' structure as a tree, with the raw group codes, values and line numbers of the selected node
' listed in ListView1. A parse runs Clean, then DxfDoc.Create2, then InitSectionTree to build the
' fixed section skeleton, then CreateSectionTree to hang the parsed objects under it. That order
' is required because CreateSectionTree finds skeleton nodes by their Name keys. Each data node's
' Tag holds a TreeNodeData that pairs a type string with a library object, and both
' tvSections_AfterSelect and FindValue dispatch on that string. The public Find functions walk the
' same tree and append FindResultData entries to a caller's Collection.
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports DxfReader
Imports System.Drawing



Public Class Form1
    ''' <summary>
    ''' One document object lives for the whole form; each parse reuses it, with Clean calling
    ''' Delete before Create2 fills it again.
    ''' </summary>
    Public DxfDoc As DxfReader.DxfReader = New DxfReader.DxfReaderClass
    ''' <summary>
    ''' Parse options persist between parses, so a setting not overwritten in butParsing_Click keeps
    ''' its previous value.
    ''' </summary>
    Private DxfOptions As DxfReaderSettings = New DxfReaderSettingsClass
    Private tvMenu As ContextMenuStrip
    ''' <summary>
    ''' Both dialogs are created once with the form, and the buttons show these same instances each
    ''' time.
    ''' </summary>
    Dim fmFind As New FormFind
    Dim fmInfo As New FormInfo
    ''' <summary>
    ''' Search state shared by the Find functions; FindAndMakeResult resets it at the start of every
    ''' search.
    ''' </summary>
    Dim StartNode As TreeNode
    Dim FoundNode As TreeNode
    Dim FoundElementIndex As Integer
    Dim Version As String = My.Settings.Version
    ''' <summary>
    ''' Built once from the settings version, and reused by Form1_Load and Clean to restore the
    ''' window caption.
    ''' </summary>
    Dim AppTitle As String = "DXFファイルの解析(" + Version + ")"

    Private Sub butParsing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butParsing.Click
        Dim dlg As New OpenFileDialog()
        ' Resets the failure or ready colour left by the previous attempt before the dialog opens.
        tbFileName.BackColor = Color.White


        dlg.InitialDirectory = My.Computer.FileSystem.CurrentDirectory

        dlg.Filter = "DXF files (*.dxf)|*.dxf|All files (*.*)|*.*"

        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True


        If dlg.ShowDialog() = DialogResult.OK Then

            Me.txPrepareSection.Text = "解析中..."
            ' Update forces a repaint now, since parsing runs on the UI thread and would otherwise
            ' hold the status text back until it finished.
            Me.txPrepareSection.Update()

            Me.tbFileName.Text = dlg.FileName

            Try
                '解析オプション設定
                '==================
                With DxfOptions
                    .bCreateReportFile = cbReportFile.Checked
                    ' The two radio buttons are checked separately; if neither is checked,
                    ' TextCode keeps whatever value it held before.
                    If rbTextCodeSjis.Checked Then
                        .TextCode = DXF_TEXT_ENCODING.SJIS
                    End If
                    If rbTextCodeUtf8.Checked Then
                        .TextCode = DXF_TEXT_ENCODING.UTF8
                    End If
                End With


                'クリア
                '------
                Me.Clean()

                ' Clean blanks tbFileName, so the chosen path is written again after it.
                tbFileName.Text = dlg.FileName
                tbFileName.Update()


                'DXFファイル読み込みと解析実行
                '=============================
                DxfDoc.Create2(dlg.FileName, DxfOptions)


                'DXFファイル情報表示
                '==================
                Me.txModifiedTime.Text = DxfDoc.ModifiedTime
                Me.txReportFileName.Text = DxfDoc.ReportFileName
                Me.txLineCount.Text = DxfDoc.LineCount
                ' FilePath ends with FileName, so removing from the name's last position leaves
                ' the folder with its trailing separator; for "C:\work\a.dxf" and "a.dxf", i is 8
                ' and the result is "C:\work\". If the name is not found, i is -1, Remove throws,
                ' and the Catch below handles it.
                Dim i As Integer = DxfDoc.FilePath.LastIndexOf(DxfDoc.FileName)
                My.Computer.FileSystem.CurrentDirectory = DxfDoc.FilePath.Remove(i)

            Catch ex As Exception
                ' On any failure the name box turns pink and the tree is not built, so the buttons
                ' stay disabled as Clean left them.
                MessageBox.Show("Cannot Create2: " + ex.Message)
                tbFileName.BackColor = Color.LightPink
                Exit Sub
            End Try

            ' This part runs only after a successful parse. The wait cursor covers the tree build,
            ' which can take a while for large files.
            Me.Cursor = Cursors.WaitCursor

            'セクション構造作成
            '-----------------
            Me.tbFileName.BackColor = Color.LightGreen 'to indicate ready
            ' The skeleton must be rebuilt before CreateSectionTree, because that routine looks
            ' nodes up by the Name keys set in InitSectionTree.
            Me.InitSectionTree()
            Me.CreateSectionTree()
            Me.butOpenDXF.Enabled = True
            Me.butReportFile.Enabled = True
            Me.Cursor = Cursors.Arrow

        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppTitle

        ' Module1 is initialised before any other setup in the form.
        Module1.Init()

        ' The check box starts from the library's default report setting rather than a value of
        ' its own.
        cbReportFile.Checked = DxfOptions.bCreateReportFile
        ' Shift-JIS is the initial text encoding, and only one encoding radio is checked at start.
        rbTextCodeSjis.Checked = True
        rbTextCodeUtf8.Checked = False

        Dim toolTip As New ToolTip()
        toolTip.AutoPopDelay = 5000
        toolTip.InitialDelay = 1000
        toolTip.ReshowDelay = 500
        toolTip.ShowAlways = True

        toolTip.SetToolTip(Me.butParsing, "DXFファイルを読み込み解析します。")
        toolTip.SetToolTip(Me.butOpenDXF, "DXFファイルをテキストエディタで開きます。")
        toolTip.SetToolTip(Me.butReportFile, "解析結果のレポートファイルをテキストエディタで開きます。")
        toolTip.SetToolTip(Me.butFind, "DXF要素を検索します。")
        toolTip.SetToolTip(Me.butInfo, "ホームページからソースコードを取得できます。")
        toolTip.SetToolTip(Me.butClean, "DXFオブジェクトをすべて廃棄します。")

        toolTip.SetToolTip(Me.txVersion, "モジュールバージョン。")
        toolTip.SetToolTip(Me.txModuleName, "モジュールファイル名。")
        toolTip.SetToolTip(Me.txLineCount, "DXFファイルの行数。")

        ' Open and report stay disabled until a parse succeeds, because both rely on paths that
        ' Create2 sets.
        Me.butOpenDXF.Enabled = False
        Me.butReportFile.Enabled = False

        Dim moduleVersion As String = DxfDoc.ModuleVersion
        System.Diagnostics.Trace.WriteLine(moduleVersion)
        ' The module version string is expected to hold at least two fields separated by '|'; with
        ' no '|', vr has a single element and vr(1) throws.
        Dim vr() As String = Split(moduleVersion, "|")
        Me.txVersion.Text = vr(0)
        Me.txModuleName.Text = vr(1)
    End Sub

    Private Sub butClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClean.Click
        Me.Clean()
    End Sub

    Public Sub Clean()

        ' Clean is also the handler behind the tree menu's Delete item, so it resets the form to
        ' the same state as a fresh start.
        Me.Cursor = Cursors.WaitCursor

        Me.Text = AppTitle

        ' The tree and list are emptied first, so the nodes whose Tags refer to document objects
        ' are dropped before Delete runs.
        Call InitSectionTree()
        ' The progress bar returns to a 1..10 range at its start value.
        InitProgress(10, 1)

        'DocumentオブジェクトでクリーンUp
        'この時点でHeaderSECTIONへ通知されてイベント
        '-----------------------------------

        DxfDoc.Delete()

        Me.tbFileName.Text = ""
        Me.txReportFileName.Text = ""
        Me.txModifiedTime.Text = ""
        Me.tbFileName.Text = ""
        Me.txLineCount.Text = ""

        Me.tbFileName.BackColor = Color.White
        ' With no document left, the buttons that open the DXF or its report are disabled again.
        Me.butOpenDXF.Enabled = False
        Me.butReportFile.Enabled = False

        Me.tbFileName.Update()
        Me.txReportFileName.Update()
        Me.txModifiedTime.Update()


        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub butReportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butReportFile.Click
        If DxfDoc.ReportFilePath.Length > 0 Then
            Dim str As String = "notepad " + DxfDoc.ReportFilePath
            Shell(str, AppWinStyle.NormalFocus, False, -1)
        End If
    End Sub


    'セクション構造のツリー作成
    '=============================
    Sub InitSectionTree()
        ' The skeleton node Names set below are the keys used by CreateSectionTree and by the
        ' Select Case in tvSections_AfterSelect. Renaming one breaks those lookups: Nodes(name)
        ' then returns Nothing, and the next member access fails.
        Me.ListView1.Items.Clear()
        Me.tvSections.Nodes.Clear()

        Dim nd1, nd2 As TreeNode

        ' These skeleton nodes get no Tag here; CreateSectionTree attaches data to them later.
        nd1 = Me.tvSections.Nodes.Add("SECTION")
        nd1.Name = "ndSection"
        nd2 = nd1.Nodes.Add("HEADER")
        nd2.Name = "ndHeader"
        nd2 = nd1.Nodes.Add("CLASSES")
        nd2.Name = "ndClasses"
        nd2 = nd1.Nodes.Add("TABLES")
        nd2.Name = "ndTables"
        Dim nd3 As TreeNode

        nd3 = nd2.Nodes.Add("APPIDs")
        nd3.Name = "ndAPPIDs"
        nd3 = nd2.Nodes.Add("BLOCK_RECORDs")
        nd3.Name = "ndBLOCK_RECORDs"
        nd3 = nd2.Nodes.Add("DIMSTYLEs")
        nd3.Name = "ndDIMSTYLEs"
        nd3 = nd2.Nodes.Add("LAYERs")
        nd3.Name = "ndLAYERs"
        nd3 = nd2.Nodes.Add("LTYPEs")
        nd3.Name = "ndLTYPEs"
        nd3 = nd2.Nodes.Add("STYLEs")
        nd3.Name = "ndSTYLEs"
        ' The displayed texts "UCS" and "VIEW" differ from their Names "ndUCSs" and "ndVIEWs";
        ' lookups use the Names.
        nd3 = nd2.Nodes.Add("UCS")
        nd3.Name = "ndUCSs"
        nd3 = nd2.Nodes.Add("VIEW")
        nd3.Name = "ndVIEWs"
        nd3 = nd2.Nodes.Add("VPORTs")
        nd3.Name = "ndVPORTs"

        nd2 = nd1.Nodes.Add("BLOCKS")
        nd2.Name = "ndBlocks"
        nd2 = nd1.Nodes.Add("ENTITIES")
        nd2.Name = "ndEntities"
        nd2 = nd1.Nodes.Add("OBJECTS")
        nd2.Name = "ndObjects"

        'コンテキストメニューをtvSectionsへ追加
        Call AddContextMenu()

        '矩形リスト消去
        Me.ListView1.Clear()
    End Sub

    '各セクションのノードにDataオブジェクトを格納
    'DataオブジェクトにDxfデータ構造を持たせる
    '---------------------------------------------------
    Sub CreateSectionTree()
        ' Each TreeNodeData type string written here ("SECTIONS", "SEC_*", "TABLES", "TABLE",
        ' "BLOCK", "ENTITY", "CLASS", "OBJECT") must match the strings that tvSections_AfterSelect
        ' and FindValue test for, or the node is shown and searched as empty.
        Dim node As System.Windows.Forms.TreeNode
        Dim Data As TreeNodeData

        ' Only the root is expanded, so the section nodes appear while their children stay
        ' collapsed.
        Me.tvSections.Nodes(0).Expand()

        Dim Secs As DxfSections
        Dim Blocks As DxfBlocks
        Dim Entities As DxfEntities


        'SectionsコレクションへAcxHidden Objectから参照
        Secs = Me.DxfDoc.DxfSections

        'Sectionsコレクションを格納したTreeNodeData
        Data = New TreeNodeData("SECTIONS", Secs)
        ' No case in tvSections_AfterSelect displays "SECTIONS" data; the root tag only carries
        ' the collection.
        Me.tvSections.Nodes(0).Tag = Data

        'Sectionsコレクション配下の各Sectionオブジェクトを格納したTreeNodeData
        Data = New TreeNodeData("SEC_HEADER", Secs.HeaderSection)
        ' Sections are reached by chained Name lookups under the root; the header tag is what
        ' FindValue searches, since the HEADER node never gets children.
        Me.tvSections.Nodes(0).Nodes("ndHeader").Tag = Data
        Data = New TreeNodeData("SEC_TABLES", Secs.TablesSection)
        Me.tvSections.Nodes(0).Nodes("ndTables").Tag = Data
        Data = New TreeNodeData("SEC_BLOCKS", Secs.BlocksSection)
        Me.tvSections.Nodes(0).Nodes("ndBlocks").Tag = Data
        Data = New TreeNodeData("SEC_CLASSES", Secs.ClassesSection)
        Me.tvSections.Nodes(0).Nodes("ndClasses").Tag = Data
        Data = New TreeNodeData("SEC_ENTITIES", Secs.EntitiesSection)
        Me.tvSections.Nodes(0).Nodes("ndEntities").Tag = Data
        Data = New TreeNodeData("SEC_OBJECTS", Secs.ObjectsSection)
        Me.tvSections.Nodes(0).Nodes("ndObjects").Tag = Data


        'TablesSection
        '-------------
        Dim APPIDs, Block_Records, DIMSTYLEs, LAYERs, LTYPEs, STYLEs, UCSs, VIEWs, VPORTs As DxfTables
        Dim Table As DxfTable

        Me.txPrepareSection.Text = "TABLES..."
        ' Progress runs from 1 to 10 and each of the nine table kinds below steps it once, so it
        ' ends at exactly 10.
        Call InitProgress(10, 1)
        Me.txPrepareSection.Update()

        APPIDs = Secs.TablesSection.APPIDs()
        ' When a table kind is empty, its node keeps a Nothing Tag, and selecting it shows an
        ' empty list.
        If APPIDs.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", APPIDs)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndAPPIDs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In APPIDs

                ' GetTableName2 falls back to "?" when the element it reads is Nothing, so every
                ' table still gets a node.
                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                ' Each table becomes a leaf, so FindWordInNodes searches its elements through
                ' FindValue.
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndAPPIDs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        Block_Records = Secs.TablesSection.BLOCK_RECORDs()
        If Block_Records.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", Block_Records)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndBLOCK_RECORDs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In Block_Records

                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndBLOCK_RECORDs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        DIMSTYLEs = Secs.TablesSection.DIMSTYLEs()
        If DIMSTYLEs.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", DIMSTYLEs)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndDIMSTYLEs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In DIMSTYLEs

                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndDIMSTYLEs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        LAYERs = Secs.TablesSection.LAYERs()
        If LAYERs.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", LAYERs)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndLAYERs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In LAYERs

                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndLAYERs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        LTYPEs = Secs.TablesSection.LTYPEs()
        If LTYPEs.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", LTYPEs)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndLTYPEs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In LTYPEs

                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndLTYPEs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        STYLEs = Secs.TablesSection.STYLEs()
        If STYLEs.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", STYLEs)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndSTYLEs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In STYLEs

                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndSTYLEs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        UCSs = Secs.TablesSection.UCSs()

        'TableコレクションそのものをTreeNodeDataへ格納
        'Tablesタブの展開時に利用する
        '----------------------------------------------
        Data = New TreeNodeData("TABLES", UCSs)
        ' Unlike the other table kinds, UCS gets its Tag even when empty, so selecting it always
        ' reaches DumpTablesElements.
        Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndUCSs").Tag = Data

        'TableコレクションをTreeNodeDataへ格納
        'Tableタブの展開時に利用する
        '----------------------------------------
        If UCSs.Count > 0 Then

            Dim TreeName As String
            For Each Table In UCSs
                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndUCSs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定
            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        VIEWs = Secs.TablesSection.VIEWs()

        'TableコレクションそのものをTreeNodeDataへ格納
        'Tablesタブの展開時に利用する
        '----------------------------------------------
        Data = New TreeNodeData("TABLES", VIEWs)
        ' VIEW, like UCS, is tagged whether or not it has any tables.
        Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndVIEWs").Tag = Data

        'TableコレクションをTreeNodeDataへ格納
        'Tableタブの展開時に利用する
        '----------------------------------------
        If VIEWs.Count > 0 Then

            Dim TreeName As String
            For Each Table In VIEWs
                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndVIEWs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定
            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        ''''''''''''''''''''''''''''''
        VPORTs = Secs.TablesSection.VPORTs()
        If VPORTs.Count > 0 Then
            Dim TreeName As String

            'TableコレクションそのものをTreeNodeDataへ格納
            'Tablesタブの展開時に利用する
            '----------------------------------------------
            Data = New TreeNodeData("TABLES", VPORTs)
            Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndVPORTs").Tag = Data

            'TableコレクションをTreeNodeDataへ格納
            'Tableタブの展開時に利用する
            '----------------------------------------
            For Each Table In VPORTs

                TreeName = Me.GetTableName2(Table)            'Table名を取得
                Data = New TreeNodeData("TABLE", Table)       'TreeNodeDataへTableコレクションを設定
                node = Me.tvSections.Nodes(0).Nodes("ndTables").Nodes("ndVPORTs").Nodes.Add(TreeName)
                node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            Next

        End If
        'ProgressBarをインクリメント
        '------------------------
        Call IncrProgress()

        '
        'Block section
        '--------------
        Me.txPrepareSection.Text = "BLOCKS..."
        Me.txPrepareSection.Update()

        Dim nm As String
        Blocks = Secs.BlocksSection.DxfBlocks()

        ' The range is resized to the block count; a count of 0 leaves the bar as it was, and the
        ' loop then does no steps.
        Call InitProgress(Blocks.Count, 1)

        'BLOCK名取得
        '-----------
        Dim Block As DxfBlock
        For Each Block In Blocks

            nm = Me.GetBlockName2(Block)
            Data = New TreeNodeData("BLOCK", Block)       'TreeNodeDataへDxfBlockコレクション参照設定
            ' A block with entities becomes an inner node, so FindWordInNodes recurses into it and
            ' the block's own elements are searched only when it has no entity children.
            node = Me.tvSections.Nodes(0).Nodes("ndBlocks").Nodes.Add(nm)
            node.Tag = Data                               'TreeNodeのTagへTreeNodeDataを設定

            'BLOCKS-ENTITIES
            '---------------
            Dim blen As DxfEntity
            Dim nm2 As String
            For Each blen In Block.DxfEntities
                ' Block entities are tagged "ENTITY", just like top-level entities, so they are
                ' displayed and searched the same way. Node text is the entity type, so many nodes
                ' can share one label.
                nm2 = blen.EntityType
                Data = New TreeNodeData("ENTITY", blen)       'TreeNodeDataへDxfEntity参照設定
                Dim node2 As TreeNode
                node2 = node.Nodes.Add(nm2)
                node2.Tag = Data                             'TreeNodeのTagへTreeNodeDataを設定
            Next

            'ProgressBarをインクリメント
            '------------------------
            Call IncrProgress()

        Next


        'Entities
        '--------
        Me.txPrepareSection.Text = "ENTITIES..."
        Me.txPrepareSection.Update()

        Entities = Secs.EntitiesSection.DxfEntities()

        ' PerformStep stops at Maximum, so starting at 1 and stepping once per item ends at the
        ' maximum; with 3 entities the value goes 1, 2, 3, 3.
        Call InitProgress(Entities.Count, 1)

        'ENTITY名取得
        '------------
        Dim Entity As DxfEntity
        For Each Entity In Entities
            ' Entities have no name of their own, so the entity type labels each node.
            nm = Entity.EntityType                       'エンティティ名
            Data = New TreeNodeData("ENTITY", Entity)    'TreeNodeDataへDxfEntity参照設定
            node = Me.tvSections.Nodes(0).Nodes("ndEntities").Nodes.Add(nm)
            node.Tag = Data                              'TreeNodeのTagへTreeNodeDataを設定

            'ProgressBarをインクリメント
            '------------------------
            Call IncrProgress()

        Next

        'Classes
        '-------
        Me.txPrepareSection.Text = "CLASSES..."
        Me.txPrepareSection.Update()

        Dim Classes As DxfClasses
        Classes = Secs.ClassesSection.DxfClasses()

        Call InitProgress(Classes.Count, 1)

        'Class名取得
        '-----------
        Dim Class1 As DxfClass
        For Each Class1 In Classes
            nm = Class1.RecordName                      'Class名
            ' FindValue has no "CLASS" case, so class nodes are matched only by their text, not by
            ' their element values.
            Data = New TreeNodeData("CLASS", Class1)    'TreeNodeDataへDxfClassコレクション参照設定
            node = Me.tvSections.Nodes(0).Nodes("ndClasses").Nodes.Add(nm)
            node.Tag = Data                             'TreeNodeのTagへTreeNodeDataを設定

            'ProgressBarをインクリメント
            '------------------------
            Call IncrProgress()

        Next

        'Objects
        '-------
        Me.txPrepareSection.Text = "OBJECTSS..."
        Me.txPrepareSection.Update()

        Dim Objects As DxfObjects
        Objects = Secs.ObjectsSection.DxfObjects()

        Call InitProgress(Objects.Count, 1)

        Dim d_Object As DxfObject
        For Each d_Object In Objects
            nm = d_Object.ObjectType                       'Object名
            ' FindValue has no "OBJECT" case either; object nodes are matched by their type text
            ' alone.
            Data = New TreeNodeData("OBJECT", d_Object)    'TreeNodeDataへDxfObject参照設定
            node = Me.tvSections.Nodes(0).Nodes("ndObjects").Nodes.Add(nm)
            node.Tag = Data                             'TreeNodeのTagへTreeNodeDataを設定

            'ProgressBarをインクリメント
            '------------------------
            Call IncrProgress()
        Next

        Me.txPrepareSection.Text = "成功"
        Me.txPrepareSection.Update()
    End Sub

    Private Sub tvSections_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSections.AfterSelect
        Dim Secs As DxfSections
        Dim Data As TreeNodeData

        Secs = Me.DxfDoc.DxfSections

        ' Both items and columns are cleared because every Dump routine adds its own columns;
        ' without this, columns would pile up from one selection to the next.
        Me.ListView1.Items.Clear()
        Me.ListView1.Columns.Clear()

        ' The Tag is Nothing on skeleton nodes and on empty table kinds other than UCS and VIEW.
        Data = e.Node.Tag

        System.Diagnostics.Trace.WriteLine("selected node is " + e.Node.Text + "(" + e.Node.Name + ")")

        '選択タブ名で詳細一覧表表を表示する
        '===================================
        Select Case e.Node.Name
            ' Named cases are tested before the Tag, so ndSection, ndTables and ndBlocks show
            ' nothing even though they carry data. ndHeader reads the header from the document
            ' rather than from its Tag.
            Case "ndSection"
                'nothig to do here
            Case "ndHeader"
                If Secs.HeaderSection.Variables.Count > 0 Then
                    DumpHeaderSection(Secs.HeaderSection)
                End If
            Case "ndTables"
                'nothing to do here
            Case "ndBlocks"
                'nothing to do here
            Case Else
                'データ型別表示
                '===============
                If Not Data Is Nothing Then
                    ' ndClasses, ndEntities and ndObjects also reach this point, but their "SEC_*"
                    ' types match no case, so the list stays empty for them.
                    Select Case Data.DataType
                        Case "TABLE"
                            Dim Table As DxfTable
                            Table = Data.DxfData
                            DumpTableElements(Table)

                        Case "TABLES"
                            Dim Tables As DxfTables
                            Tables = Data.DxfData
                            DumpTablesElements(Tables)

                        Case "BLOCK"
                            Dim Block As DxfBlock
                            Block = Data.DxfData
                            DumpBlock(Block)

                        Case "ENTITY"
                            Dim Entity As DxfEntity
                            Entity = Data.DxfData
                            DumpEntity(Entity)

                        Case "CLASS"
                            Dim Class1 As DxfClass
                            Class1 = Data.DxfData
                            DumpClass(Class1)

                        Case "OBJECT"
                            Dim Obj As DxfObject
                            Obj = Data.DxfData
                            DumpObject(Obj)
                    End Select
                End If
        End Select

        If Not Data Is Nothing Then
            System.Diagnostics.Trace.WriteLine("  dxf data is " + Data.DataType)
        Else
            System.Diagnostics.Trace.WriteLine("  dxf data is nothing")
        End If
    End Sub


    Sub DumpHeaderSection(ByRef header As DxfHeaderSection)
        Dim VData As DxfVariable
        Dim eData As DxfElement

        ' Each row shows the variable name, up to three values, and the variable's line number.
        Me.ListView1.Columns.Add("変数名")
        Me.ListView1.Columns.Add("VALUE1")
        Me.ListView1.Columns.Add("VALUE2")
        Me.ListView1.Columns.Add("VALUE3")
        Me.ListView1.Columns.Add("行番号")
        Me.ListView1.Columns(0).Width = 150
        Me.ListView1.Columns(1).Width = 100

        Dim LitViewItem As ListViewItem
        For Each VData In header.Variables

            LitViewItem = New ListViewItem(VData.Name, 0)

            Dim cnt As Integer = 0
            ' Values are counted from 1, so cnt runs 1..3 and indexes this 0..3 array directly.
            Dim Line(3) As Integer
            For Each eData In VData.DxfElements()

                ' Group code 9 is the one that carries the variable name in a DXF header, so it is
                ' skipped; only the value elements fill VALUE1..VALUE3.
                If eData.GroupCode <> 9 Then
                    LitViewItem.SubItems.Add(eData.Value)
                    cnt = cnt + 1
                    Line(cnt) = eData.LineNo
                    ' Any values beyond the third are not shown.
                    If cnt = 3 Then
                        Exit For
                    End If
                End If
            Next

            ' The padding keeps the line number in the fifth column; a variable with two values
            ' gets one blank cell, giving name, v1, v2, blank, line.
            If cnt = 1 Then
                LitViewItem.SubItems.Add("")
                LitViewItem.SubItems.Add("")
            ElseIf cnt = 2 Then
                LitViewItem.SubItems.Add("")
            End If

            LitViewItem.SubItems.Add(VData.LineNo)

            Me.ListView1.Items.Add(LitViewItem)
        Next
    End Sub


    Sub DumpTableElements(ByRef table As DxfTable)
        Dim eData As DxfElement
        Dim LitViewItem As ListViewItem

        ' An empty table adds no columns either, so its list stays completely blank.
        If table.DxfElements.Count > 0 Then
            Me.ListView1.Columns.Add("GroupCode")
            Me.ListView1.Columns.Add("VALUE")
            Me.ListView1.Columns.Add("行番号")
            Me.ListView1.Columns(1).Width = 150

            For Each eData In table.DxfElements
                ' Each element becomes a row of group code, value, and its line number in the
                ' file.
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next

        End If
    End Sub


    Sub DumpTablesElements(ByRef tables As DxfTables)
        Dim eData As DxfElement
        Dim LitViewItem As ListViewItem

        ' Shows the header elements of the table collection itself, not the individual tables,
        ' which have their own leaf nodes.
        If tables.DxfElements.Count > 0 Then
            Me.ListView1.Columns.Add("GroupCode")
            Me.ListView1.Columns.Add("VALUE")
            Me.ListView1.Columns.Add("行番号")
            Me.ListView1.Columns(1).Width = 150

            For Each eData In tables.DxfElements
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next
        End If
    End Sub

    Sub DumpBlock(ByRef block As DxfBlock)
        Dim eData As DxfElement
        Dim LitViewItem As ListViewItem


        ' Unlike the two table dumps, columns are added even when the block has no elements.
        Me.ListView1.Columns.Add("GroupCode")
        Me.ListView1.Columns.Add("VALUE")
        Me.ListView1.Columns.Add("行番号")
        Me.ListView1.Columns(1).Width = 150

        If block.DxfElements.Count > 0 Then
            ' A one-cell marker row separates the block's opening elements from the second list,
            ' which is labelled ENDBLK.
            Me.ListView1.Items.Add("BLOCK")
            For Each eData In block.DxfElements
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next
        End If

        If block.DxfElements2.Count > 0 Then
            Me.ListView1.Items.Add("ENDBLK")
            For Each eData In block.DxfElements2
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next
        End If
    End Sub

    Sub DumpEntity(ByVal entity As DxfEntity)
        Dim eData As DxfElement
        Dim LitViewItem As ListViewItem

        ' Columns are added before the emptiness check, so an empty entity still shows headers
        ' with no rows.
        Me.ListView1.Columns.Add("GroupCode")
        Me.ListView1.Columns.Add("VALUE")
        Me.ListView1.Columns.Add("行番号")
        Me.ListView1.Columns(1).Width = 150

        If entity.DxfElements.Count > 0 Then
            For Each eData In entity.DxfElements
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next
        End If
    End Sub

    Sub DumpClass(ByVal class1 As DxfClass)
        Dim eData As DxfElement
        Dim LitViewItem As ListViewItem

        Me.ListView1.Columns.Add("GroupCode")
        Me.ListView1.Columns.Add("VALUE")
        Me.ListView1.Columns.Add("行番号")
        Me.ListView1.Columns(1).Width = 150

        ' Lists the class record's elements in the same three-column layout as the other dumps.
        If class1.DxfElements.Count > 0 Then
            For Each eData In class1.DxfElements
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next
        End If
    End Sub


    Sub DumpObject(ByVal object1 As DxfObject)
        Dim eData As DxfElement
        Dim LitViewItem As ListViewItem

        Me.ListView1.Columns.Add("GroupCode")
        Me.ListView1.Columns.Add("VALUE")
        Me.ListView1.Columns.Add("行番号")
        Me.ListView1.Columns(1).Width = 150

        ' Lists the object's elements in the same three-column layout as the other dumps.
        If object1.DxfElements.Count > 0 Then
            For Each eData In object1.DxfElements
                LitViewItem = New ListViewItem(eData.GroupCode.ToString, 0)
                LitViewItem.SubItems.Add(eData.Value)
                LitViewItem.SubItems.Add(eData.LineNo)
                Me.ListView1.Items.Add(LitViewItem)
            Next
        End If
    End Sub

    '
    'Table名/Block名を取得
    '
    Public Function GetTableName2(ByRef table As DxfTable) As String
        Dim el As DxfElement
        ' The node label comes from whatever Item(2) returns; when it is Nothing, "?" stands in.
        el = table.DxfElements.Item(2) 'GroupCode=2のはずだけれど
        If Not el Is Nothing Then
            ' Assigning to the function name sets its result, and the Return below returns that
            ' same value.
            GetTableName2 = el.Value
        Else
            GetTableName2 = "?"
        End If
        Return GetTableName2
    End Function

    Public Function GetBlockName2(ByRef block As DxfBlock) As String
        Dim el As DxfElement
        ' Block names follow the same rule as tables, with "?" when Item(2) yields Nothing.
        el = block.DxfElements.Item(2) 'GroupCode=2のはずだけれど
        If Not el Is Nothing Then
            GetBlockName2 = el.Value
        Else
            GetBlockName2 = "?"
        End If
        Return GetBlockName2
    End Function

    Private Sub butOpenDXF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenDXF.Click
        ' The check is on FileName, but the full FilePath is what gets opened. Shell is not told
        ' to wait, so control returns at once.
        If DxfDoc.FileName.Length > 0 Then
            Dim str As String = "notepad " + Me.DxfDoc.FilePath
            Shell(str, AppWinStyle.NormalFocus, False, -1)
        End If
    End Sub

    '
    'ProgressBar操作
    '
    Sub InitProgress(ByVal Max As Integer, ByVal incr As Integer)
        ' Max must be positive; Minimum is set to 1 before Maximum, so a Max of 1 or more never
        ' falls below the minimum. Value then restarts at 1.
        If Max > 0 Then
            Me.ProgressBar1.Visible = True
            Me.ProgressBar1.Minimum = 1
            Me.ProgressBar1.Maximum = Max
            Me.ProgressBar1.Value = 1
            Me.ProgressBar1.Step = incr
        End If
    End Sub

    Sub IncrProgress()
        ' Advances by the Step set in InitProgress, stopping at Maximum.
        Me.ProgressBar1.PerformStep()
    End Sub

    'ContextMenuを作成してTreeViewへ設定
    Sub AddContextMenu()
        If Not tvMenu Is Nothing Then tvMenu.Dispose()
        tvMenu = New ContextMenuStrip
        Dim tm1 As New ToolStripMenuItem
        tm1.Text = "Open"
        Dim tm2 As New ToolStripMenuItem
        tm2.Text = "Delete"
        Dim tm3 As New ToolStripMenuItem
        tm3.Text = "Rename"
        ' Open and Delete reuse the button handlers, so Delete empties the whole document through
        ' Clean. Rename turns on label editing and starts editing the root node.
        AddHandler tm1.Click, AddressOf butOpenDXF_Click
        AddHandler tm2.Click, AddressOf butClean_Click
        AddHandler tm3.Click, Sub()
                                  Me.tvSections.LabelEdit = True
                                  Me.tvSections.Nodes(0).BeginEdit()
                              End Sub

        Me.tvMenu.Items.AddRange(New ToolStripMenuItem() {tm1, tm2, tm3})
        ' A new menu, replacing the disposed previous one, is built on every tree reset and attached
        ' to the root node only, not to its children.
        Me.tvSections.Nodes(0).ContextMenuStrip = tvMenu
    End Sub

    Private Sub butFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFind.Click
        ' Shows the one FormFind instance created with this form.
        fmFind.Show()
    End Sub

    Public Function FindTextInSelectedNode(ByVal options As FindData, ByRef results As Collection) As String
        ' SelectedNode can be Nothing, in which case FindAndMakeResult returns the prompt to
        ' select a node.
        Return FindAndMakeResult(Me.tvSections.SelectedNode, options, results)
    End Function

    Public Function FindTextFromTop(ByVal options As FindData, ByRef results As Collection) As String
        ' Searching from Nodes(0) covers every section.
        Return FindAndMakeResult(Me.tvSections.Nodes(0), options, results)
    End Function


    Public Function FindAndMakeResult(ByRef start As TreeNode, ByVal options As FindData, ByRef results As Collection) As String

        ' The search state is reset before the walk; FoundNode is updated on each text match, so
        ' after the walk it holds the last match.
        FoundNode = Nothing
        FoundElementIndex = -1
        StartNode = start
        If Not start Is Nothing Then
            Dim path As String = start.Text
            ' The path starts with the start node's own text, but that text is not itself
            ' compared; only its descendants, or its own data when it is a leaf, are searched.
            Dim res As Integer = FindWordInNodes(start, path, options, results)
            ' res is the size of the whole results collection, so entries already in it before
            ' this search also count toward the count in the message.
            If 0 < res Then
                Return "見つかりました。（" & res.ToString & "件）"
            Else
                Return "見つかりませんでした。"
            End If
        Else
            Return "検索するツリーノードを選択してください。"
        End If
    End Function


    Public Function FindWordInNodes(ByVal nodeFind As TreeNode, ByVal path As String, ByVal options As FindData, ByRef results As Collection) As Integer
        ' Recursion goes depth-first in tree order. Every node's text is compared, and leaf nodes
        ' also have their data searched through FindValue. For example, SECTION with child
        ' ENTITIES and leaf LINE gives the paths "SECTION/ENTITIES" and "SECTION/ENTITIES/LINE".
        If nodeFind.Nodes.Count > 0 Then
            For Each nodeChild As TreeNode In nodeFind.Nodes
                Dim path2 As String = path + "/" + nodeChild.Text
                If Me.CompareString(nodeChild.Text, options.word, options.bPartialMatch, options.bNoCase) Then
                    FoundNode = nodeChild
                    Dim res As New FindResultData(path2, nodeChild)
                    results.Add(res)
                End If
                If nodeChild.Nodes.Count > 0 Then
                    'childノードが存在する行ではTABLEやDxfElementは参照できない
                    FindWordInNodes(nodeChild, path2, options, results)
                Else
                    'リーフノードはDxfElement
                    FindValue(nodeChild, path2, options, results)
                End If
            Next
        Else
            ' A start node with no children is searched directly by its data, and the path stays
            ' as just its text.
            FindValue(nodeFind, path, options, results)
        End If
        Return results.Count
    End Function

    Public Function FindWordInListView(ByVal word As String, ByVal FromTop As Boolean, ByVal part As Boolean, ByVal nocase As Boolean) As Integer
        ' The first row from the top, or after the selected row, whose text or any subitem matches
        ' word wins, and -1 is returned when none does.
        Dim first As Integer = If(FromTop OrElse ListView1.SelectedIndices.Count = 0, 0, ListView1.SelectedIndices(0) + 1)
        For r As Integer = first To ListView1.Items.Count - 1
            If CompareString(ListView1.Items(r).Text, word, part, nocase) Then
                Return r
            End If
            For c As Integer = 0 To ListView1.Items(r).SubItems.Count - 1
                If CompareString(ListView1.Items(r).SubItems(c).Text, word, part, nocase) Then
                    Return r
                End If
            Next
        Next
        Return -1
    End Function


    '
    'Dxfデータノードを検索
    '
    Public Function FindValue(ByVal node As TreeNode, ByVal path As String, ByVal options As FindData, ByRef results As Collection) As Integer
        ' Returns the number of elements examined, not the number of matches; the matches go into
        ' results with their zero-based position.
        Dim data As TreeNodeData
        data = node.Tag
        Dim cnt As Integer = 0
        If Not data Is Nothing Then
            Select Case data.DataType
                Case "SEC_HEADER"
                    Dim header As DxfHeaderSection
                    header = CType(data.DxfData, DxfHeaderSection)
                    ' In the header, variable names are matched rather than values, and the result
                    ' records the name as its Value.
                    For Each el As DxfVariable In header.Variables
                        If CompareString(el.Name, options.word, options.bPartialMatch, options.bNoCase) Then
                            Dim res As New FindResultData(path, node)
                            res.index = cnt
                            res.Value = el.Name
                            results.Add(res)
                        End If
                        cnt += 1
                    Next
                Case "TABLE"
                    Dim table As DxfTable
                    table = CType(data.DxfData, DxfTable)
                    For Each el As DxfElement In table.DxfElements
                        ' FilterElement returns an Integer; True becomes a nonzero value here and
                        ' no match becomes 0, which If treats as False.
                        If Me.FilterElement(el, options) Then
                            Dim res As New FindResultData(path, node)
                            res.index = cnt
                            res.GroupCode = el.GroupCode
                            res.Value = el.Value
                            results.Add(res)
                        End If
                        cnt += 1
                    Next

                ' Only the block's first element list is searched here; the ENDBLK list that
                ' DumpBlock shows is not.
                Case "BLOCK"
                    Dim block As DxfBlock
                    block = CType(data.DxfData, DxfBlock)
                    For Each el As DxfElement In block.DxfElements
                        If Me.FilterElement(el, options) Then
                            Dim res As New FindResultData(path, node)
                            res.index = cnt
                            res.GroupCode = el.GroupCode
                            res.Value = el.Value
                            results.Add(res)
                        End If
                        cnt += 1
                    Next

                Case "ENTITY"
                    Dim entity As DxfEntity
                    entity = CType(data.DxfData, DxfEntity)
                    For Each el As DxfElement In entity.DxfElements
                        If Me.FilterElement(el, options) Then
                            Dim res As New FindResultData(path, node)
                            res.index = cnt
                            res.GroupCode = el.GroupCode
                            res.Value = el.Value
                            results.Add(res)
                        End If
                        cnt += 1
                    Next

            End Select
        End If
        Return cnt
    End Function

    Public Function FilterElement(ByVal el As DxfElement, ByVal options As FindData) As Integer
        ' A GroupCode of 0 or less means any group code. Otherwise an element must have exactly
        ' that code, and a different code falls through to the default return of 0.
        If options.GroupCode <= 0 Then
            Return Me.CompareString(el.Value, options.word, options.bPartialMatch, options.bNoCase)
        ElseIf el.GroupCode = options.GroupCode Then
            Return Me.CompareString(el.Value, options.word, options.bPartialMatch, options.bNoCase)
        End If
    End Function

    Public Function CompareString(ByVal text As String, ByVal word As String, ByVal part As Boolean, ByVal nocase As Boolean) As Boolean
        ' Partial match uses Contains, lowercasing both sides when case is ignored; "lin" matches
        ' "LINE" only with nocase. An exact match uses String.Compare with the ignore-case flag,
        ' so "line" equals "LINE" when nocase is True.
        If part Then
            If nocase Then
                Return text.ToLower.Contains(word.ToLower)
            Else
                Return text.Contains(word)
            End If
        Else
            Return (String.Compare(text, word, nocase) = 0)
        End If
    End Function

    Private Sub butInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInfo.Click
        ' Shows the one FormInfo instance created with the form.
        fmInfo.Show()

    End Sub
End Class

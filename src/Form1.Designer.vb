<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HEADER")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CLASSES")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("APPIDs")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BLOCK_RECORDs")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DIMSTYLEs")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LTYPEs")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LAYERs")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("STYLEs")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("UCS")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VIEW")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VPORTs")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TABLES", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BLOCKS")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ENTITIES")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SECTION", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode12, TreeNode13, TreeNode14})
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Me.butParsing = New System.Windows.Forms.Button()
        Me.tbFileName = New System.Windows.Forms.TextBox()
        Me.cbReportFile = New System.Windows.Forms.CheckBox()
        Me.tvSections = New System.Windows.Forms.TreeView()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbTextCodeUtf8 = New System.Windows.Forms.RadioButton()
        Me.rbTextCodeSjis = New System.Windows.Forms.RadioButton()
        Me.txReportFileName = New System.Windows.Forms.TextBox()
        Me.txModifiedTime = New System.Windows.Forms.TextBox()
        Me.butClean = New System.Windows.Forms.Button()
        Me.butReportFile = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butOpenDXF = New System.Windows.Forms.Button()
        Me.butInfo = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txPrepareSection = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butFind = New System.Windows.Forms.Button()
        Me.txVersion = New System.Windows.Forms.TextBox()
        Me.txModuleName = New System.Windows.Forms.TextBox()
        Me.txLineCount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'butParsing
        '
        Me.butParsing.Location = New System.Drawing.Point(22, 81)
        Me.butParsing.Name = "butParsing"
        Me.butParsing.Size = New System.Drawing.Size(99, 23)
        Me.butParsing.TabIndex = 0
        Me.butParsing.Text = "DXFを解析"
        Me.butParsing.UseVisualStyleBackColor = True
        '
        'tbFileName
        '
        Me.tbFileName.Location = New System.Drawing.Point(127, 83)
        Me.tbFileName.Name = "tbFileName"
        Me.tbFileName.ReadOnly = True
        Me.tbFileName.Size = New System.Drawing.Size(519, 19)
        Me.tbFileName.TabIndex = 1
        '
        'cbReportFile
        '
        Me.cbReportFile.AutoSize = True
        Me.cbReportFile.Location = New System.Drawing.Point(12, 18)
        Me.cbReportFile.Name = "cbReportFile"
        Me.cbReportFile.Size = New System.Drawing.Size(119, 16)
        Me.cbReportFile.TabIndex = 2
        Me.cbReportFile.Text = "レポートファイル作成"
        Me.cbReportFile.UseVisualStyleBackColor = True
        '
        'tvSections
        '
        Me.tvSections.HideSelection = False
        Me.tvSections.Location = New System.Drawing.Point(22, 154)
        Me.tvSections.Name = "tvSections"
        TreeNode1.Name = "ndHeader"
        TreeNode1.Text = "HEADER"
        TreeNode2.Name = "ndCLASSES"
        TreeNode2.Text = "CLASSES"
        TreeNode3.Name = "ndAPPIDs"
        TreeNode3.Text = "APPIDs"
        TreeNode4.Name = "ndBLOCK_RECORDs"
        TreeNode4.Text = "BLOCK_RECORDs"
        TreeNode5.Name = "ndDIMSTYLEs"
        TreeNode5.Text = "DIMSTYLEs"
        TreeNode6.Name = "ndLTYPEs"
        TreeNode6.Text = "LTYPEs"
        TreeNode7.Name = "ndLAYERs"
        TreeNode7.Text = "LAYERs"
        TreeNode8.Name = "ndSTYLEs"
        TreeNode8.Text = "STYLEs"
        TreeNode9.Name = "ndUCSs"
        TreeNode9.Text = "UCS"
        TreeNode10.Name = "ndVIEWs"
        TreeNode10.Text = "VIEW"
        TreeNode11.Name = "ndVPORTs"
        TreeNode11.Text = "VPORTs"
        TreeNode12.Name = "ndTables"
        TreeNode12.Text = "TABLES"
        TreeNode13.Name = "ndBlocks"
        TreeNode13.Text = "BLOCKS"
        TreeNode14.Name = "ndEntities"
        TreeNode14.Text = "ENTITIES"
        TreeNode15.Name = "ndSection"
        TreeNode15.Text = "SECTION"
        Me.tvSections.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode15})
        Me.tvSections.Size = New System.Drawing.Size(233, 327)
        Me.tvSections.TabIndex = 4
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(26, 139)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 12)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "セクション"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbTextCodeUtf8)
        Me.GroupBox1.Controls.Add(Me.rbTextCodeSjis)
        Me.GroupBox1.Controls.Add(Me.cbReportFile)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(443, 59)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "解析オプション"
        '
        'rbTextCodeUtf8
        '
        Me.rbTextCodeUtf8.AutoSize = True
        Me.rbTextCodeUtf8.Location = New System.Drawing.Point(242, 37)
        Me.rbTextCodeUtf8.Name = "rbTextCodeUtf8"
        Me.rbTextCodeUtf8.Size = New System.Drawing.Size(57, 16)
        Me.rbTextCodeUtf8.TabIndex = 3
        Me.rbTextCodeUtf8.TabStop = True
        Me.rbTextCodeUtf8.Text = "UTF-8"
        Me.rbTextCodeUtf8.UseVisualStyleBackColor = True
        '
        'rbTextCodeSjis
        '
        Me.rbTextCodeSjis.AutoSize = True
        Me.rbTextCodeSjis.Location = New System.Drawing.Point(242, 18)
        Me.rbTextCodeSjis.Name = "rbTextCodeSjis"
        Me.rbTextCodeSjis.Size = New System.Drawing.Size(95, 16)
        Me.rbTextCodeSjis.TabIndex = 3
        Me.rbTextCodeSjis.TabStop = True
        Me.rbTextCodeSjis.Text = "SJIS（無変換）"
        Me.rbTextCodeSjis.UseVisualStyleBackColor = True
        '
        'txReportFileName
        '
        Me.txReportFileName.Location = New System.Drawing.Point(154, 495)
        Me.txReportFileName.Name = "txReportFileName"
        Me.txReportFileName.ReadOnly = True
        Me.txReportFileName.Size = New System.Drawing.Size(492, 19)
        Me.txReportFileName.TabIndex = 7
        '
        'txModifiedTime
        '
        Me.txModifiedTime.Location = New System.Drawing.Point(533, 115)
        Me.txModifiedTime.Name = "txModifiedTime"
        Me.txModifiedTime.ReadOnly = True
        Me.txModifiedTime.Size = New System.Drawing.Size(111, 19)
        Me.txModifiedTime.TabIndex = 7
        '
        'butClean
        '
        Me.butClean.Location = New System.Drawing.Point(588, 522)
        Me.butClean.Name = "butClean"
        Me.butClean.Size = New System.Drawing.Size(55, 22)
        Me.butClean.TabIndex = 8
        Me.butClean.Text = "廃棄"
        Me.butClean.UseVisualStyleBackColor = True
        '
        'butReportFile
        '
        Me.butReportFile.Location = New System.Drawing.Point(22, 493)
        Me.butReportFile.Name = "butReportFile"
        Me.butReportFile.Size = New System.Drawing.Size(117, 21)
        Me.butReportFile.TabIndex = 9
        Me.butReportFile.Text = "レポートファイルを開く"
        Me.butReportFile.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.HideSelection = False
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.ListView1.Location = New System.Drawing.Point(261, 154)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(385, 327)
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(477, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "更新日時"
        '
        'butOpenDXF
        '
        Me.butOpenDXF.Location = New System.Drawing.Point(22, 115)
        Me.butOpenDXF.Name = "butOpenDXF"
        Me.butOpenDXF.Size = New System.Drawing.Size(115, 21)
        Me.butOpenDXF.TabIndex = 13
        Me.butOpenDXF.Text = "DXFファイルを開く"
        Me.butOpenDXF.UseVisualStyleBackColor = True
        '
        'butInfo
        '
        Me.butInfo.Location = New System.Drawing.Point(568, 21)
        Me.butInfo.Name = "butInfo"
        Me.butInfo.Size = New System.Drawing.Size(75, 26)
        Me.butInfo.TabIndex = 14
        Me.butInfo.Text = "お知らせ"
        Me.butInfo.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(218, 524)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(286, 19)
        Me.ProgressBar1.TabIndex = 15
        '
        'txPrepareSection
        '
        Me.txPrepareSection.Location = New System.Drawing.Point(81, 524)
        Me.txPrepareSection.Name = "txPrepareSection"
        Me.txPrepareSection.Size = New System.Drawing.Size(119, 19)
        Me.txPrepareSection.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 527)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "進行状況"
        '
        'butFind
        '
        Me.butFind.Location = New System.Drawing.Point(153, 115)
        Me.butFind.Name = "butFind"
        Me.butFind.Size = New System.Drawing.Size(71, 21)
        Me.butFind.TabIndex = 18
        Me.butFind.Text = "検索"
        Me.butFind.UseVisualStyleBackColor = True
        '
        'txVersion
        '
        Me.txVersion.BackColor = System.Drawing.SystemColors.Info
        Me.txVersion.Location = New System.Drawing.Point(10, 14)
        Me.txVersion.Name = "txVersion"
        Me.txVersion.ReadOnly = True
        Me.txVersion.Size = New System.Drawing.Size(67, 19)
        Me.txVersion.TabIndex = 16
        '
        'txModuleName
        '
        Me.txModuleName.BackColor = System.Drawing.SystemColors.Info
        Me.txModuleName.Location = New System.Drawing.Point(95, 14)
        Me.txModuleName.Name = "txModuleName"
        Me.txModuleName.ReadOnly = True
        Me.txModuleName.Size = New System.Drawing.Size(531, 19)
        Me.txModuleName.TabIndex = 16
        '
        'txLineCount
        '
        Me.txLineCount.Location = New System.Drawing.Point(394, 116)
        Me.txLineCount.Name = "txLineCount"
        Me.txLineCount.ReadOnly = True
        Me.txLineCount.Size = New System.Drawing.Size(66, 19)
        Me.txLineCount.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(351, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "全行数"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txModuleName)
        Me.GroupBox2.Controls.Add(Me.txVersion)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 553)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(632, 43)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DxfReaderモジュール情報"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 599)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.butFind)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txPrepareSection)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.butInfo)
        Me.Controls.Add(Me.butOpenDXF)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.butReportFile)
        Me.Controls.Add(Me.butClean)
        Me.Controls.Add(Me.txLineCount)
        Me.Controls.Add(Me.txModifiedTime)
        Me.Controls.Add(Me.txReportFileName)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.tvSections)
        Me.Controls.Add(Me.tbFileName)
        Me.Controls.Add(Me.butParsing)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Form1"
        Me.Text = "DXFファイルの解析"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butParsing As System.Windows.Forms.Button
    Friend WithEvents tbFileName As System.Windows.Forms.TextBox
    Friend WithEvents cbReportFile As System.Windows.Forms.CheckBox
    Friend WithEvents tvSections As System.Windows.Forms.TreeView
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txReportFileName As System.Windows.Forms.TextBox
    Friend WithEvents txModifiedTime As System.Windows.Forms.TextBox
    Friend WithEvents rbTextCodeUtf8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbTextCodeSjis As System.Windows.Forms.RadioButton
    Friend WithEvents butClean As System.Windows.Forms.Button
    Friend WithEvents butReportFile As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butOpenDXF As System.Windows.Forms.Button
    Friend WithEvents butInfo As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txPrepareSection As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents butFind As System.Windows.Forms.Button
    Friend WithEvents txVersion As System.Windows.Forms.TextBox
    Friend WithEvents txModuleName As System.Windows.Forms.TextBox
    Friend WithEvents txLineCount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

End Class

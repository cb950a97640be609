<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFind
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txWord = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txGroupCode = New System.Windows.Forms.TextBox()
        Me.cbPartialMatch = New System.Windows.Forms.CheckBox()
        Me.cbNoCase = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbSelectedNode = New System.Windows.Forms.RadioButton()
        Me.rbFromTop = New System.Windows.Forms.RadioButton()
        Me.butFind = New System.Windows.Forms.Button()
        Me.txMessage = New System.Windows.Forms.TextBox()
        Me.lvResults = New System.Windows.Forms.ListView()
        Me.chPath = New System.Windows.Forms.ColumnHeader()
        Me.chGroupCode = New System.Windows.Forms.ColumnHeader()
        Me.chValue = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "検索文字列"
        '
        'txWord
        '
        Me.txWord.Location = New System.Drawing.Point(100, 12)
        Me.txWord.Name = "txWord"
        Me.txWord.Size = New System.Drawing.Size(250, 19)
        Me.txWord.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "グループコード"
        '
        'txGroupCode
        '
        Me.txGroupCode.Location = New System.Drawing.Point(100, 37)
        Me.txGroupCode.Name = "txGroupCode"
        Me.txGroupCode.Size = New System.Drawing.Size(60, 19)
        Me.txGroupCode.TabIndex = 3
        '
        'cbPartialMatch
        '
        Me.cbPartialMatch.AutoSize = True
        Me.cbPartialMatch.Location = New System.Drawing.Point(14, 66)
        Me.cbPartialMatch.Name = "cbPartialMatch"
        Me.cbPartialMatch.Size = New System.Drawing.Size(72, 16)
        Me.cbPartialMatch.TabIndex = 4
        Me.cbPartialMatch.Text = "部分一致"
        Me.cbPartialMatch.UseVisualStyleBackColor = True
        '
        'cbNoCase
        '
        Me.cbNoCase.AutoSize = True
        Me.cbNoCase.Location = New System.Drawing.Point(100, 66)
        Me.cbNoCase.Name = "cbNoCase"
        Me.cbNoCase.Size = New System.Drawing.Size(160, 16)
        Me.cbNoCase.TabIndex = 5
        Me.cbNoCase.Text = "大文字小文字を区別しない"
        Me.cbNoCase.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbSelectedNode)
        Me.GroupBox1.Controls.Add(Me.rbFromTop)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 45)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索範囲"
        '
        'rbSelectedNode
        '
        Me.rbSelectedNode.AutoSize = True
        Me.rbSelectedNode.Checked = True
        Me.rbSelectedNode.Location = New System.Drawing.Point(10, 18)
        Me.rbSelectedNode.Name = "rbSelectedNode"
        Me.rbSelectedNode.Size = New System.Drawing.Size(107, 16)
        Me.rbSelectedNode.TabIndex = 0
        Me.rbSelectedNode.TabStop = True
        Me.rbSelectedNode.Text = "選択したノード"
        Me.rbSelectedNode.UseVisualStyleBackColor = True
        '
        'rbFromTop
        '
        Me.rbFromTop.AutoSize = True
        Me.rbFromTop.Location = New System.Drawing.Point(130, 18)
        Me.rbFromTop.Name = "rbFromTop"
        Me.rbFromTop.Size = New System.Drawing.Size(71, 16)
        Me.rbFromTop.TabIndex = 1
        Me.rbFromTop.Text = "先頭から"
        Me.rbFromTop.UseVisualStyleBackColor = True
        '
        'butFind
        '
        Me.butFind.Location = New System.Drawing.Point(275, 108)
        Me.butFind.Name = "butFind"
        Me.butFind.Size = New System.Drawing.Size(75, 23)
        Me.butFind.TabIndex = 7
        Me.butFind.Text = "検索"
        Me.butFind.UseVisualStyleBackColor = True
        '
        'txMessage
        '
        Me.txMessage.Location = New System.Drawing.Point(14, 143)
        Me.txMessage.Name = "txMessage"
        Me.txMessage.ReadOnly = True
        Me.txMessage.Size = New System.Drawing.Size(436, 19)
        Me.txMessage.TabIndex = 8
        '
        'lvResults
        '
        Me.lvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chPath, Me.chGroupCode, Me.chValue})
        Me.lvResults.FullRowSelect = True
        Me.lvResults.HideSelection = False
        Me.lvResults.Location = New System.Drawing.Point(14, 170)
        Me.lvResults.MultiSelect = False
        Me.lvResults.Name = "lvResults"
        Me.lvResults.Size = New System.Drawing.Size(436, 220)
        Me.lvResults.TabIndex = 9
        Me.lvResults.UseCompatibleStateImageBehavior = False
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        'chPath
        '
        Me.chPath.Text = "パス"
        Me.chPath.Width = 220
        '
        'chGroupCode
        '
        Me.chGroupCode.Text = "GroupCode"
        Me.chGroupCode.Width = 70
        '
        'chValue
        '
        Me.chValue.Text = "VALUE"
        Me.chValue.Width = 140
        '
        'FormFind
        '
        Me.AcceptButton = Me.butFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 402)
        Me.Controls.Add(Me.lvResults)
        Me.Controls.Add(Me.txMessage)
        Me.Controls.Add(Me.butFind)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbNoCase)
        Me.Controls.Add(Me.cbPartialMatch)
        Me.Controls.Add(Me.txGroupCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txWord)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FormFind"
        Me.Text = "DXF要素の検索"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txWord As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txGroupCode As System.Windows.Forms.TextBox
    Friend WithEvents cbPartialMatch As System.Windows.Forms.CheckBox
    Friend WithEvents cbNoCase As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSelectedNode As System.Windows.Forms.RadioButton
    Friend WithEvents rbFromTop As System.Windows.Forms.RadioButton
    Friend WithEvents butFind As System.Windows.Forms.Button
    Friend WithEvents txMessage As System.Windows.Forms.TextBox
    Friend WithEvents lvResults As System.Windows.Forms.ListView
    Friend WithEvents chPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chGroupCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chValue As System.Windows.Forms.ColumnHeader

End Class

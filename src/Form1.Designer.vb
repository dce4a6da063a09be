<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.PathFileDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataTable1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New FileNamesDrop.DataSet1
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBoxSize合計 = New System.Windows.Forms.TextBox
        Me.TextBox件数 = New System.Windows.Forms.TextBox
        Me.CheckBoxフォルダも表示 = New System.Windows.Forms.CheckBox
        Me.Button消去 = New System.Windows.Forms.Button
        Me.CheckBoxサブフォルダ展開 = New System.Windows.Forms.CheckBox
        Me.CheckBoxフォルダ展開 = New System.Windows.Forms.CheckBox
        Me.Buttonクリップボード = New System.Windows.Forms.Button
        Me.ComboBoxSize表記 = New System.Windows.Forms.ComboBox
        Me.CheckBox拡張子 = New System.Windows.Forms.CheckBox
        Me.ComboBoxSeparator = New System.Windows.Forms.ComboBox
        Me.CheckBox更新時刻 = New System.Windows.Forms.CheckBox
        Me.CheckBox更新日付 = New System.Windows.Forms.CheckBox
        Me.CheckBoxサイズ = New System.Windows.Forms.CheckBox
        Me.CheckBoxパス = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ファイル削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ファイル移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ファイル複写ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Buttonクリップボード)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ComboBoxSize表記)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox拡張子)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ComboBoxSeparator)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox更新時刻)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox更新日付)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBoxサイズ)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBoxパス)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(955, 730)
        Me.SplitContainer1.SplitterDistance = 373
        Me.SplitContainer1.SplitterWidth = 8
        Me.SplitContainer1.TabIndex = 6
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PathFileDataGridViewTextBoxColumn, Me.SizeDataGridViewTextBoxColumn, Me.DateTimeDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.DataTable1BindingSource
        Me.DataGridView1.Location = New System.Drawing.Point(12, 46)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.Size = New System.Drawing.Size(925, 319)
        Me.DataGridView1.TabIndex = 1
        '
        'PathFileDataGridViewTextBoxColumn
        '
        Me.PathFileDataGridViewTextBoxColumn.DataPropertyName = "PathFile"
        Me.PathFileDataGridViewTextBoxColumn.FillWeight = 207.0257!
        Me.PathFileDataGridViewTextBoxColumn.HeaderText = "パスファイル名"
        Me.PathFileDataGridViewTextBoxColumn.MinimumWidth = 100
        Me.PathFileDataGridViewTextBoxColumn.Name = "PathFileDataGridViewTextBoxColumn"
        Me.PathFileDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SizeDataGridViewTextBoxColumn
        '
        Me.SizeDataGridViewTextBoxColumn.DataPropertyName = "Size"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.SizeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SizeDataGridViewTextBoxColumn.FillWeight = 39.67486!
        Me.SizeDataGridViewTextBoxColumn.HeaderText = "サイズ"
        Me.SizeDataGridViewTextBoxColumn.MinimumWidth = 10
        Me.SizeDataGridViewTextBoxColumn.Name = "SizeDataGridViewTextBoxColumn"
        Me.SizeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DateTimeDataGridViewTextBoxColumn
        '
        Me.DateTimeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DateTimeDataGridViewTextBoxColumn.DataPropertyName = "DateTime"
        DataGridViewCellStyle2.Format = "g"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DateTimeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.DateTimeDataGridViewTextBoxColumn.FillWeight = 53.29949!
        Me.DateTimeDataGridViewTextBoxColumn.HeaderText = "更新日付"
        Me.DateTimeDataGridViewTextBoxColumn.MinimumWidth = 10
        Me.DateTimeDataGridViewTextBoxColumn.Name = "DateTimeDataGridViewTextBoxColumn"
        Me.DateTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DataTable1BindingSource
        '
        Me.DataTable1BindingSource.DataMember = "DataTable1"
        Me.DataTable1BindingSource.DataSource = Me.DataSet1
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBoxSize合計)
        Me.Panel1.Controls.Add(Me.TextBox件数)
        Me.Panel1.Controls.Add(Me.CheckBoxフォルダも表示)
        Me.Panel1.Controls.Add(Me.Button消去)
        Me.Panel1.Controls.Add(Me.CheckBoxサブフォルダ展開)
        Me.Panel1.Controls.Add(Me.CheckBoxフォルダ展開)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(951, 44)
        Me.Panel1.TabIndex = 0
        '
        'TextBoxSize合計
        '
        Me.TextBoxSize合計.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxSize合計.Font = New System.Drawing.Font("メイリオ", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxSize合計.Location = New System.Drawing.Point(728, 8)
        Me.TextBoxSize合計.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxSize合計.Name = "TextBoxSize合計"
        Me.TextBoxSize合計.ReadOnly = True
        Me.TextBoxSize合計.Size = New System.Drawing.Size(204, 26)
        Me.TextBoxSize合計.TabIndex = 6
        '
        'TextBox件数
        '
        Me.TextBox件数.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox件数.Font = New System.Drawing.Font("メイリオ", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox件数.Location = New System.Drawing.Point(564, 8)
        Me.TextBox件数.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBox件数.Name = "TextBox件数"
        Me.TextBox件数.ReadOnly = True
        Me.TextBox件数.Size = New System.Drawing.Size(156, 26)
        Me.TextBox件数.TabIndex = 5
        '
        'CheckBoxフォルダも表示
        '
        Me.CheckBoxフォルダも表示.AutoSize = True
        Me.CheckBoxフォルダも表示.Checked = True
        Me.CheckBoxフォルダも表示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxフォルダも表示.Location = New System.Drawing.Point(94, 8)
        Me.CheckBoxフォルダも表示.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxフォルダも表示.Name = "CheckBoxフォルダも表示"
        Me.CheckBoxフォルダも表示.Size = New System.Drawing.Size(137, 27)
        Me.CheckBoxフォルダも表示.TabIndex = 4
        Me.CheckBoxフォルダも表示.Text = "フォルダも表示"
        Me.CheckBoxフォルダも表示.UseVisualStyleBackColor = True
        '
        'Button消去
        '
        Me.Button消去.Location = New System.Drawing.Point(12, 4)
        Me.Button消去.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Button消去.Name = "Button消去"
        Me.Button消去.Size = New System.Drawing.Size(60, 32)
        Me.Button消去.TabIndex = 0
        Me.Button消去.Text = "消去"
        Me.Button消去.UseVisualStyleBackColor = True
        '
        'CheckBoxサブフォルダ展開
        '
        Me.CheckBoxサブフォルダ展開.AutoSize = True
        Me.CheckBoxサブフォルダ展開.Location = New System.Drawing.Point(384, 8)
        Me.CheckBoxサブフォルダ展開.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxサブフォルダ展開.Name = "CheckBoxサブフォルダ展開"
        Me.CheckBoxサブフォルダ展開.Size = New System.Drawing.Size(167, 27)
        Me.CheckBoxサブフォルダ展開.TabIndex = 2
        Me.CheckBoxサブフォルダ展開.Text = "サブフォルダも展開"
        Me.CheckBoxサブフォルダ展開.UseVisualStyleBackColor = True
        Me.CheckBoxサブフォルダ展開.Visible = False
        '
        'CheckBoxフォルダ展開
        '
        Me.CheckBoxフォルダ展開.AutoSize = True
        Me.CheckBoxフォルダ展開.Location = New System.Drawing.Point(251, 8)
        Me.CheckBoxフォルダ展開.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxフォルダ展開.Name = "CheckBoxフォルダ展開"
        Me.CheckBoxフォルダ展開.Size = New System.Drawing.Size(122, 27)
        Me.CheckBoxフォルダ展開.TabIndex = 1
        Me.CheckBoxフォルダ展開.Text = "フォルダ展開"
        Me.CheckBoxフォルダ展開.UseVisualStyleBackColor = True
        '
        'Buttonクリップボード
        '
        Me.Buttonクリップボード.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonクリップボード.Location = New System.Drawing.Point(12, 0)
        Me.Buttonクリップボード.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Buttonクリップボード.Name = "Buttonクリップボード"
        Me.Buttonクリップボード.Size = New System.Drawing.Size(120, 38)
        Me.Buttonクリップボード.TabIndex = 9
        Me.Buttonクリップボード.Text = "クリップボード"
        Me.Buttonクリップボード.UseVisualStyleBackColor = True
        '
        'ComboBoxSize表記
        '
        Me.ComboBoxSize表記.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ComboBoxSize表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSize表記.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBoxSize表記.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBoxSize表記.FormattingEnabled = True
        Me.ComboBoxSize表記.Items.AddRange(New Object() {"Byte", "KB", "MB", "GB"})
        Me.ComboBoxSize表記.Location = New System.Drawing.Point(576, 4)
        Me.ComboBoxSize表記.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.ComboBoxSize表記.Name = "ComboBoxSize表記"
        Me.ComboBoxSize表記.Size = New System.Drawing.Size(94, 31)
        Me.ComboBoxSize表記.TabIndex = 8
        '
        'CheckBox拡張子
        '
        Me.CheckBox拡張子.AutoSize = True
        Me.CheckBox拡張子.Checked = True
        Me.CheckBox拡張子.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox拡張子.Location = New System.Drawing.Point(384, 4)
        Me.CheckBox拡張子.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBox拡張子.Name = "CheckBox拡張子"
        Me.CheckBox拡張子.Size = New System.Drawing.Size(77, 27)
        Me.CheckBox拡張子.TabIndex = 2
        Me.CheckBox拡張子.Text = "拡張子"
        Me.CheckBox拡張子.UseVisualStyleBackColor = True
        '
        'ComboBoxSeparator
        '
        Me.ComboBoxSeparator.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBoxSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBoxSeparator.FormattingEnabled = True
        Me.ComboBoxSeparator.Items.AddRange(New Object() {"タブ区切", "コンマ区切", "スペース区切", "全角空白区切"})
        Me.ComboBoxSeparator.Location = New System.Drawing.Point(144, 4)
        Me.ComboBoxSeparator.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.ComboBoxSeparator.Name = "ComboBoxSeparator"
        Me.ComboBoxSeparator.Size = New System.Drawing.Size(142, 31)
        Me.ComboBoxSeparator.TabIndex = 0
        '
        'CheckBox更新時刻
        '
        Me.CheckBox更新時刻.AutoSize = True
        Me.CheckBox更新時刻.Location = New System.Drawing.Point(784, 4)
        Me.CheckBox更新時刻.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBox更新時刻.Name = "CheckBox更新時刻"
        Me.CheckBox更新時刻.Size = New System.Drawing.Size(62, 27)
        Me.CheckBox更新時刻.TabIndex = 5
        Me.CheckBox更新時刻.Text = "時刻"
        Me.CheckBox更新時刻.UseVisualStyleBackColor = True
        '
        'CheckBox更新日付
        '
        Me.CheckBox更新日付.AutoSize = True
        Me.CheckBox更新日付.Location = New System.Drawing.Point(700, 4)
        Me.CheckBox更新日付.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBox更新日付.Name = "CheckBox更新日付"
        Me.CheckBox更新日付.Size = New System.Drawing.Size(62, 27)
        Me.CheckBox更新日付.TabIndex = 4
        Me.CheckBox更新日付.Text = "日付"
        Me.CheckBox更新日付.UseVisualStyleBackColor = True
        '
        'CheckBoxサイズ
        '
        Me.CheckBoxサイズ.AutoSize = True
        Me.CheckBoxサイズ.Location = New System.Drawing.Point(488, 4)
        Me.CheckBoxサイズ.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxサイズ.Name = "CheckBoxサイズ"
        Me.CheckBoxサイズ.Size = New System.Drawing.Size(77, 27)
        Me.CheckBoxサイズ.TabIndex = 3
        Me.CheckBoxサイズ.Text = "サイズ"
        Me.CheckBoxサイズ.UseVisualStyleBackColor = True
        '
        'CheckBoxパス
        '
        Me.CheckBoxパス.AutoSize = True
        Me.CheckBoxパス.Location = New System.Drawing.Point(304, 4)
        Me.CheckBoxパス.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxパス.Name = "CheckBoxパス"
        Me.CheckBoxパス.Size = New System.Drawing.Size(62, 27)
        Me.CheckBoxパス.TabIndex = 1
        Me.CheckBoxパス.Text = "パス"
        Me.CheckBoxパス.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(12, 38)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBox1.MaxLength = 3276700
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(923, 297)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = vbCrLf & "　　マイコンピュータでファイルを選択して、ドラッグ＆ドロップしてください。"
        Me.TextBox1.WordWrap = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル削除ToolStripMenuItem, Me.ファイル移動ToolStripMenuItem, Me.ファイル複写ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 88)
        '
        'ファイル削除ToolStripMenuItem
        '
        Me.ファイル削除ToolStripMenuItem.Name = "ファイル削除ToolStripMenuItem"
        Me.ファイル削除ToolStripMenuItem.Size = New System.Drawing.Size(145, 28)
        Me.ファイル削除ToolStripMenuItem.Text = "ファイル削除"
        '
        'ファイル移動ToolStripMenuItem
        '
        Me.ファイル移動ToolStripMenuItem.Name = "ファイル移動ToolStripMenuItem"
        Me.ファイル移動ToolStripMenuItem.Size = New System.Drawing.Size(145, 28)
        Me.ファイル移動ToolStripMenuItem.Text = "ファイル移動"
        '
        'ファイル複写ToolStripMenuItem
        '
        Me.ファイル複写ToolStripMenuItem.Name = "ファイル複写ToolStripMenuItem"
        Me.ファイル複写ToolStripMenuItem.Size = New System.Drawing.Size(145, 28)
        Me.ファイル複写ToolStripMenuItem.Text = "ファイル複写"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(955, 730)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.MinimumSize = New System.Drawing.Size(671, 351)
        Me.Name = "Form1"
        Me.Text = "FileNamesDrop ver1.3.1"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxサブフォルダ展開 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxフォルダ展開 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataTable1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSet1 As FileNamesDrop.DataSet1
    Friend WithEvents CheckBox更新日付 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxサイズ As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxパス As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox更新時刻 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents Button消去 As System.Windows.Forms.Button
    Friend WithEvents PathFileDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox拡張子 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxフォルダも表示 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxSize表記 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox件数 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSize合計 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ファイル削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ファイル移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ファイル複写ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Buttonクリップボード As System.Windows.Forms.Button

End Class

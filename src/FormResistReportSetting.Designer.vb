<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResistReportSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResistReportSetting))
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ConstractionNameLabel = New System.Windows.Forms.Label()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PipeUseComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ConnectTypeDataGridView = New System.Windows.Forms.DataGridView()
        Me.ct_select_column = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ct_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PipeMaterialDataGridView = New System.Windows.Forms.DataGridView()
        Me.pm_select_column = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pm_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TitleDeleteButton = New System.Windows.Forms.Button()
        Me.TitleAddButton = New System.Windows.Forms.Button()
        Me.AddTitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TitleDataGridView = New System.Windows.Forms.DataGridView()
        Me.title_select_column = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.title_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.ConnectTypeDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PipeMaterialDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TitleDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(477, 592)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 1
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(61, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "工事名称"
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(477, 541)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 13
        Me.SaveButton.Text = "保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ConstractionNameLabel
        '
        Me.ConstractionNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConstractionNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConstractionNameLabel.Location = New System.Drawing.Point(130, 17)
        Me.ConstractionNameLabel.Name = "ConstractionNameLabel"
        Me.ConstractionNameLabel.Size = New System.Drawing.Size(358, 22)
        Me.ConstractionNameLabel.TabIndex = 14
        Me.ConstractionNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteTextBox.Location = New System.Drawing.Point(11, 18)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.Size = New System.Drawing.Size(225, 86)
        Me.NoteTextBox.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "備考"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 214)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(550, 253)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "配管用途別設定"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 15)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.96226!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 86.03773!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(544, 235)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PipeUseComboBox)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(266, 26)
        Me.Panel2.TabIndex = 0
        '
        'PipeUseComboBox
        '
        Me.PipeUseComboBox.FormattingEnabled = True
        Me.PipeUseComboBox.Location = New System.Drawing.Point(62, 6)
        Me.PipeUseComboBox.Name = "PipeUseComboBox"
        Me.PipeUseComboBox.Size = New System.Drawing.Size(163, 20)
        Me.PipeUseComboBox.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "配管用途"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.ConnectTypeDataGridView)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(275, 35)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(266, 197)
        Me.Panel3.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "接合種別"
        '
        'ConnectTypeDataGridView
        '
        Me.ConnectTypeDataGridView.AllowUserToAddRows = False
        Me.ConnectTypeDataGridView.AllowUserToDeleteRows = False
        Me.ConnectTypeDataGridView.AllowUserToResizeRows = False
        Me.ConnectTypeDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConnectTypeDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ConnectTypeDataGridView.ColumnHeadersVisible = False
        Me.ConnectTypeDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ct_select_column, Me.ct_name_column})
        Me.ConnectTypeDataGridView.Location = New System.Drawing.Point(5, 15)
        Me.ConnectTypeDataGridView.MultiSelect = False
        Me.ConnectTypeDataGridView.Name = "ConnectTypeDataGridView"
        Me.ConnectTypeDataGridView.RowHeadersVisible = False
        Me.ConnectTypeDataGridView.RowTemplate.Height = 21
        Me.ConnectTypeDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ConnectTypeDataGridView.Size = New System.Drawing.Size(258, 170)
        Me.ConnectTypeDataGridView.TabIndex = 19
        '
        'ct_select_column
        '
        Me.ct_select_column.HeaderText = "選択"
        Me.ct_select_column.Name = "ct_select_column"
        Me.ct_select_column.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ct_select_column.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ct_select_column.Width = 40
        '
        'ct_name_column
        '
        Me.ct_name_column.HeaderText = "接合種別"
        Me.ct_name_column.Name = "ct_name_column"
        Me.ct_name_column.ReadOnly = True
        Me.ct_name_column.Width = 150
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.PipeMaterialDataGridView)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 35)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(266, 197)
        Me.Panel4.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "配管材料"
        '
        'PipeMaterialDataGridView
        '
        Me.PipeMaterialDataGridView.AllowUserToAddRows = False
        Me.PipeMaterialDataGridView.AllowUserToDeleteRows = False
        Me.PipeMaterialDataGridView.AllowUserToResizeRows = False
        Me.PipeMaterialDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PipeMaterialDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PipeMaterialDataGridView.ColumnHeadersVisible = False
        Me.PipeMaterialDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pm_select_column, Me.pm_name_column})
        Me.PipeMaterialDataGridView.Location = New System.Drawing.Point(5, 15)
        Me.PipeMaterialDataGridView.MultiSelect = False
        Me.PipeMaterialDataGridView.Name = "PipeMaterialDataGridView"
        Me.PipeMaterialDataGridView.RowHeadersVisible = False
        Me.PipeMaterialDataGridView.RowTemplate.Height = 21
        Me.PipeMaterialDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PipeMaterialDataGridView.Size = New System.Drawing.Size(258, 170)
        Me.PipeMaterialDataGridView.TabIndex = 18
        '
        'pm_select_column
        '
        Me.pm_select_column.HeaderText = "選択"
        Me.pm_select_column.Name = "pm_select_column"
        Me.pm_select_column.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pm_select_column.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pm_select_column.Width = 40
        '
        'pm_name_column
        '
        Me.pm_name_column.HeaderText = "配管材料"
        Me.pm_name_column.Name = "pm_name_column"
        Me.pm_name_column.ReadOnly = True
        Me.pm_name_column.Width = 150
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TitleDeleteButton)
        Me.GroupBox2.Controls.Add(Me.TitleAddButton)
        Me.GroupBox2.Controls.Add(Me.AddTitleTextBox)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TitleDataGridView)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 199)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "帳票タイトル"
        '
        'TitleDeleteButton
        '
        Me.TitleDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleDeleteButton.Location = New System.Drawing.Point(211, 168)
        Me.TitleDeleteButton.Name = "TitleDeleteButton"
        Me.TitleDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.TitleDeleteButton.TabIndex = 23
        Me.TitleDeleteButton.Text = "削除"
        Me.TitleDeleteButton.UseVisualStyleBackColor = True
        '
        'TitleAddButton
        '
        Me.TitleAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleAddButton.Location = New System.Drawing.Point(211, 139)
        Me.TitleAddButton.Name = "TitleAddButton"
        Me.TitleAddButton.Size = New System.Drawing.Size(75, 23)
        Me.TitleAddButton.TabIndex = 22
        Me.TitleAddButton.Text = "追加"
        Me.TitleAddButton.UseVisualStyleBackColor = True
        '
        'AddTitleTextBox
        '
        Me.AddTitleTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddTitleTextBox.Location = New System.Drawing.Point(51, 141)
        Me.AddTitleTextBox.Name = "AddTitleTextBox"
        Me.AddTitleTextBox.Size = New System.Drawing.Size(154, 19)
        Me.AddTitleTextBox.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "新規"
        '
        'TitleDataGridView
        '
        Me.TitleDataGridView.AllowUserToAddRows = False
        Me.TitleDataGridView.AllowUserToDeleteRows = False
        Me.TitleDataGridView.AllowUserToResizeRows = False
        Me.TitleDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TitleDataGridView.ColumnHeadersVisible = False
        Me.TitleDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.title_select_column, Me.title_name_column})
        Me.TitleDataGridView.Location = New System.Drawing.Point(18, 18)
        Me.TitleDataGridView.MultiSelect = False
        Me.TitleDataGridView.Name = "TitleDataGridView"
        Me.TitleDataGridView.RowHeadersVisible = False
        Me.TitleDataGridView.RowTemplate.Height = 21
        Me.TitleDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TitleDataGridView.Size = New System.Drawing.Size(268, 111)
        Me.TitleDataGridView.TabIndex = 19
        '
        'title_select_column
        '
        Me.title_select_column.HeaderText = "選択"
        Me.title_select_column.Name = "title_select_column"
        Me.title_select_column.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.title_select_column.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.title_select_column.Width = 40
        '
        'title_name_column
        '
        Me.title_name_column.HeaderText = "帳票タイトル"
        Me.title_name_column.Name = "title_name_column"
        Me.title_name_column.Width = 200
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 61)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(556, 470)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(550, 205)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NoteTextBox)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(305, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(242, 199)
        Me.Panel1.TabIndex = 21
        '
        'FormResistReportSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 627)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ConstractionNameLabel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ReturnButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormResistReportSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 工事情報帳票設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.ConnectTypeDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PipeMaterialDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TitleDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ConstractionNameLabel As System.Windows.Forms.Label
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ConnectTypeDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents PipeMaterialDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PipeUseComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents AddTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TitleDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents TitleDeleteButton As System.Windows.Forms.Button
    Friend WithEvents TitleAddButton As System.Windows.Forms.Button
    Friend WithEvents title_select_column As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents title_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ct_select_column As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ct_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_select_column As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pm_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectReportData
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
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelectReportData))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TestDataFileReferButton = New System.Windows.Forms.Button()
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReportDataFileReferButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.ConstNameLabel = New System.Windows.Forms.Label()
        Me.ConstCompanyLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ConstChiefLabel = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TestChiefLabel = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TestCompanyLabel = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NotReportDataLabel = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RoomRadioButton = New System.Windows.Forms.RadioButton()
        Me.PipeRadioButton = New System.Windows.Forms.RadioButton()
        Me.ReportDataFileNameComboBox = New System.Windows.Forms.ComboBox()
        Me.TestDataFileNameLabel = New System.Windows.Forms.Label()
        Me.ReleaseButton = New System.Windows.Forms.Button()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "試験データファイル"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column10, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 52)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(955, 226)
        Me.DataGridView1.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "選択"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column1.Width = 40
        '
        'Column10
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column10.HeaderText = "帳票"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column10.Width = 40
        '
        'Column2
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle24
        Me.Column2.HeaderText = "機器判定"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column2.Width = 40
        '
        'Column3
        '
        DataGridViewCellStyle25.Format = "yyyy年MM月dd日 HH:mm"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle25
        Me.Column3.HeaderText = "試験開始時刻"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column3.Width = 150
        '
        'Column4
        '
        Me.Column4.HeaderText = "棟・工区・建物用途"
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column4.Width = 130
        '
        'Column5
        '
        Me.Column5.HeaderText = "室・系統"
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column5.Width = 130
        '
        'Column6
        '
        Me.Column6.HeaderText = "配管用途"
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column6.Width = 130
        '
        'Column7
        '
        Me.Column7.HeaderText = "試験種別"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column7.Width = 80
        '
        'Column8
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N0"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column8.HeaderText = "担当者ID"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "試験担当者"
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'TestDataFileReferButton
        '
        Me.TestDataFileReferButton.Location = New System.Drawing.Point(336, 13)
        Me.TestDataFileReferButton.Name = "TestDataFileReferButton"
        Me.TestDataFileReferButton.Size = New System.Drawing.Size(75, 23)
        Me.TestDataFileReferButton.TabIndex = 6
        Me.TestDataFileReferButton.Text = "参照"
        Me.TestDataFileReferButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(892, 383)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 8
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(107, 336)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "工事名称"
        '
        'ReportDataFileReferButton
        '
        Me.ReportDataFileReferButton.Location = New System.Drawing.Point(762, 13)
        Me.ReportDataFileReferButton.Name = "ReportDataFileReferButton"
        Me.ReportDataFileReferButton.Size = New System.Drawing.Size(75, 23)
        Me.ReportDataFileReferButton.TabIndex = 12
        Me.ReportDataFileReferButton.Text = "参照"
        Me.ReportDataFileReferButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(438, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "帳票データファイル"
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextButton.Location = New System.Drawing.Point(801, 383)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 14
        Me.NextButton.Text = "次へ"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'ConstNameLabel
        '
        Me.ConstNameLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConstNameLabel.Location = New System.Drawing.Point(178, 336)
        Me.ConstNameLabel.Name = "ConstNameLabel"
        Me.ConstNameLabel.Size = New System.Drawing.Size(416, 12)
        Me.ConstNameLabel.TabIndex = 15
        '
        'ConstCompanyLabel
        '
        Me.ConstCompanyLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConstCompanyLabel.Location = New System.Drawing.Point(178, 358)
        Me.ConstCompanyLabel.Name = "ConstCompanyLabel"
        Me.ConstCompanyLabel.Size = New System.Drawing.Size(160, 12)
        Me.ConstCompanyLabel.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(107, 358)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "工事会社"
        '
        'ConstChiefLabel
        '
        Me.ConstChiefLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConstChiefLabel.Location = New System.Drawing.Point(178, 379)
        Me.ConstChiefLabel.Name = "ConstChiefLabel"
        Me.ConstChiefLabel.Size = New System.Drawing.Size(160, 12)
        Me.ConstChiefLabel.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(119, 379)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "責任者"
        '
        'TestChiefLabel
        '
        Me.TestChiefLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestChiefLabel.Location = New System.Drawing.Point(434, 379)
        Me.TestChiefLabel.Name = "TestChiefLabel"
        Me.TestChiefLabel.Size = New System.Drawing.Size(160, 12)
        Me.TestChiefLabel.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(375, 379)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "責任者"
        '
        'TestCompanyLabel
        '
        Me.TestCompanyLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestCompanyLabel.Location = New System.Drawing.Point(434, 358)
        Me.TestCompanyLabel.Name = "TestCompanyLabel"
        Me.TestCompanyLabel.Size = New System.Drawing.Size(160, 12)
        Me.TestCompanyLabel.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(363, 358)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "試験会社"
        '
        'NotReportDataLabel
        '
        Me.NotReportDataLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotReportDataLabel.AutoSize = True
        Me.NotReportDataLabel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NotReportDataLabel.ForeColor = System.Drawing.Color.Red
        Me.NotReportDataLabel.Location = New System.Drawing.Point(753, 354)
        Me.NotReportDataLabel.Name = "NotReportDataLabel"
        Me.NotReportDataLabel.Size = New System.Drawing.Size(214, 16)
        Me.NotReportDataLabel.TabIndex = 24
        Me.NotReportDataLabel.Text = "未作成の試験データがあります"
        Me.NotReportDataLabel.Visible = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(726, 298)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "帳票書式"
        '
        'RoomRadioButton
        '
        Me.RoomRadioButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RoomRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.RoomRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoomRadioButton.Location = New System.Drawing.Point(785, 293)
        Me.RoomRadioButton.Name = "RoomRadioButton"
        Me.RoomRadioButton.Size = New System.Drawing.Size(88, 24)
        Me.RoomRadioButton.TabIndex = 26
        Me.RoomRadioButton.Text = "室・系統別"
        Me.RoomRadioButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RoomRadioButton.UseVisualStyleBackColor = True
        '
        'PipeRadioButton
        '
        Me.PipeRadioButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PipeRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.PipeRadioButton.BackColor = System.Drawing.Color.Gold
        Me.PipeRadioButton.Checked = True
        Me.PipeRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PipeRadioButton.Location = New System.Drawing.Point(879, 293)
        Me.PipeRadioButton.Name = "PipeRadioButton"
        Me.PipeRadioButton.Size = New System.Drawing.Size(88, 24)
        Me.PipeRadioButton.TabIndex = 27
        Me.PipeRadioButton.TabStop = True
        Me.PipeRadioButton.Text = "配管用途別"
        Me.PipeRadioButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PipeRadioButton.UseVisualStyleBackColor = False
        '
        'ReportDataFileNameComboBox
        '
        Me.ReportDataFileNameComboBox.FormattingEnabled = True
        Me.ReportDataFileNameComboBox.Location = New System.Drawing.Point(535, 15)
        Me.ReportDataFileNameComboBox.Name = "ReportDataFileNameComboBox"
        Me.ReportDataFileNameComboBox.Size = New System.Drawing.Size(221, 20)
        Me.ReportDataFileNameComboBox.TabIndex = 29
        '
        'TestDataFileNameLabel
        '
        Me.TestDataFileNameLabel.BackColor = System.Drawing.Color.White
        Me.TestDataFileNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TestDataFileNameLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TestDataFileNameLabel.Location = New System.Drawing.Point(109, 12)
        Me.TestDataFileNameLabel.Name = "TestDataFileNameLabel"
        Me.TestDataFileNameLabel.Size = New System.Drawing.Size(221, 23)
        Me.TestDataFileNameLabel.TabIndex = 30
        Me.TestDataFileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReleaseButton
        '
        Me.ReleaseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReleaseButton.Location = New System.Drawing.Point(93, 284)
        Me.ReleaseButton.Name = "ReleaseButton"
        Me.ReleaseButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseButton.TabIndex = 32
        Me.ReleaseButton.Text = "全て解除"
        Me.ReleaseButton.UseVisualStyleBackColor = True
        '
        'SelectAllButton
        '
        Me.SelectAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectAllButton.Location = New System.Drawing.Point(12, 284)
        Me.SelectAllButton.Name = "SelectAllButton"
        Me.SelectAllButton.Size = New System.Drawing.Size(75, 23)
        Me.SelectAllButton.TabIndex = 31
        Me.SelectAllButton.Text = "全て選択"
        Me.SelectAllButton.UseVisualStyleBackColor = True
        '
        'FormSelectReportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 418)
        Me.Controls.Add(Me.ReleaseButton)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.TestDataFileNameLabel)
        Me.Controls.Add(Me.ReportDataFileNameComboBox)
        Me.Controls.Add(Me.PipeRadioButton)
        Me.Controls.Add(Me.RoomRadioButton)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.NotReportDataLabel)
        Me.Controls.Add(Me.TestChiefLabel)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TestCompanyLabel)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ConstChiefLabel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ConstCompanyLabel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ConstNameLabel)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.ReportDataFileReferButton)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.TestDataFileReferButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSelectReportData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 帳票データ選択"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TestDataFileReferButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReportDataFileReferButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents ConstNameLabel As System.Windows.Forms.Label
    Friend WithEvents ConstCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ConstChiefLabel As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TestChiefLabel As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TestCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents NotReportDataLabel As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RoomRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PipeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ReportDataFileNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TestDataFileNameLabel As System.Windows.Forms.Label
    Friend WithEvents ReleaseButton As System.Windows.Forms.Button
    Friend WithEvents SelectAllButton As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewComboBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfirmReportData_PipeUse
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConfirmReportData_PipeUse))
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UpButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ReturnButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ConstractionNameLabel = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.DispReportButton = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TestDeviceSerialLabel = New System.Windows.Forms.Label
        Me.EndPressLabel = New System.Windows.Forms.Label
        Me.StartPressLabel = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.ResultLabel = New System.Windows.Forms.Label
        Me.TestTimeLabel = New System.Windows.Forms.Label
        Me.TestStartTimeLabel = New System.Windows.Forms.Label
        Me.TestDateLabel = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.NoteTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.OutputCsvButton = New System.Windows.Forms.Button
        Me.PipeUseComboBox = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.BuildingTypeComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureClearButton = New System.Windows.Forms.Button
        Me.PictureReferButton = New System.Windows.Forms.Button
        Me.AddDataButton = New System.Windows.Forms.Button
        Me.WaterLevelLabel = New System.Windows.Forms.Label
        Me.TitleComboBox = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "工事名称："
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column13, Me.Column11, Me.Column12})
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridView1.Location = New System.Drawing.Point(12, 52)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(984, 226)
        Me.DataGridView1.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "試験種別"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column1.Width = 40
        '
        'Column2
        '
        DataGridViewCellStyle2.Format = "yyyy年MM月dd日 HH:mm"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "試験開始時刻"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = "室・系統"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Column4
        '
        Me.Column4.HeaderText = "試験担当者"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "配管材料"
        Me.Column5.Items.AddRange(New Object() {"ポリブデン管", "ライニング鋼管", "亜鉛メッキ鋼管", "架橋ポリエチレン管"})
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column5.Width = 120
        '
        'Column6
        '
        Me.Column6.HeaderText = "接合種別"
        Me.Column6.Items.AddRange(New Object() {"接着", "ネジ込み", "フランジ", "融着"})
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column6.Width = 120
        '
        'Column7
        '
        DataGridViewCellStyle3.Format = "0.0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column7.HeaderText = "配管  延長m"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column7.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "接合数"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column8.Width = 70
        '
        'Column9
        '
        Me.Column9.HeaderText = "漏水数"
        Me.Column9.Name = "Column9"
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column9.Width = 70
        '
        'Column10
        '
        Me.Column10.HeaderText = "機器判定"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column10.Width = 40
        '
        'Column13
        '
        Me.Column13.HeaderText = "最終合否"
        Me.Column13.Items.AddRange(New Object() {"", "OK", "NG"})
        Me.Column13.Name = "Column13"
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column13.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "備考"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column11.Width = 40
        '
        'Column12
        '
        Me.Column12.HeaderText = "写真"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column12.Width = 40
        '
        'UpButton
        '
        Me.UpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UpButton.Location = New System.Drawing.Point(12, 278)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(75, 23)
        Me.UpButton.TabIndex = 4
        Me.UpButton.Text = "▲"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DownButton.Location = New System.Drawing.Point(86, 278)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(75, 23)
        Me.DownButton.TabIndex = 5
        Me.DownButton.Text = "▼"
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(840, 284)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(156, 23)
        Me.DeleteButton.TabIndex = 6
        Me.DeleteButton.Text = "削除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(921, 370)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 7
        Me.SaveButton.Text = "保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(921, 604)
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
        Me.Label2.Location = New System.Drawing.Point(186, 317)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(249, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "－－－－－－－試験データ詳細－－－－－－－"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(292, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 294)
        Me.Label3.TabIndex = 10
        '
        'ConstractionNameLabel
        '
        Me.ConstractionNameLabel.AutoSize = True
        Me.ConstractionNameLabel.Location = New System.Drawing.Point(77, 9)
        Me.ConstractionNameLabel.Name = "ConstractionNameLabel"
        Me.ConstractionNameLabel.Size = New System.Drawing.Size(0, 12)
        Me.ConstractionNameLabel.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "棟・工区・建物用途："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(271, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "配管用途："
        '
        'DispReportButton
        '
        Me.DispReportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DispReportButton.Location = New System.Drawing.Point(842, 492)
        Me.DispReportButton.Name = "DispReportButton"
        Me.DispReportButton.Size = New System.Drawing.Size(156, 23)
        Me.DispReportButton.TabIndex = 18
        Me.DispReportButton.Text = "帳票表示"
        Me.DispReportButton.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(186, 344)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "試験日"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(186, 381)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "試験開始時刻"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(186, 418)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "試験時間"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(186, 455)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "機器判定"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(186, 492)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "水位変化"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(186, 529)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "初圧"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(186, 566)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "終圧"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(186, 603)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "試験器シリアル"
        '
        'TestDeviceSerialLabel
        '
        Me.TestDeviceSerialLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestDeviceSerialLabel.AutoSize = True
        Me.TestDeviceSerialLabel.BackColor = System.Drawing.Color.White
        Me.TestDeviceSerialLabel.Location = New System.Drawing.Point(299, 603)
        Me.TestDeviceSerialLabel.Name = "TestDeviceSerialLabel"
        Me.TestDeviceSerialLabel.Size = New System.Drawing.Size(42, 12)
        Me.TestDeviceSerialLabel.TabIndex = 34
        Me.TestDeviceSerialLabel.Text = "PL0006"
        '
        'EndPressLabel
        '
        Me.EndPressLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EndPressLabel.AutoSize = True
        Me.EndPressLabel.BackColor = System.Drawing.Color.White
        Me.EndPressLabel.Location = New System.Drawing.Point(299, 566)
        Me.EndPressLabel.Name = "EndPressLabel"
        Me.EndPressLabel.Size = New System.Drawing.Size(47, 12)
        Me.EndPressLabel.TabIndex = 33
        Me.EndPressLabel.Text = "1.76MPa"
        '
        'StartPressLabel
        '
        Me.StartPressLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StartPressLabel.AutoSize = True
        Me.StartPressLabel.BackColor = System.Drawing.Color.White
        Me.StartPressLabel.Location = New System.Drawing.Point(299, 529)
        Me.StartPressLabel.Name = "StartPressLabel"
        Me.StartPressLabel.Size = New System.Drawing.Size(47, 12)
        Me.StartPressLabel.TabIndex = 32
        Me.StartPressLabel.Text = "1.77MPa"
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(299, 435)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(0, 12)
        Me.Label22.TabIndex = 31
        '
        'ResultLabel
        '
        Me.ResultLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.BackColor = System.Drawing.Color.White
        Me.ResultLabel.Location = New System.Drawing.Point(299, 455)
        Me.ResultLabel.Name = "ResultLabel"
        Me.ResultLabel.Size = New System.Drawing.Size(20, 12)
        Me.ResultLabel.TabIndex = 30
        Me.ResultLabel.Text = "OK"
        '
        'TestTimeLabel
        '
        Me.TestTimeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestTimeLabel.AutoSize = True
        Me.TestTimeLabel.BackColor = System.Drawing.Color.White
        Me.TestTimeLabel.Location = New System.Drawing.Point(299, 418)
        Me.TestTimeLabel.Name = "TestTimeLabel"
        Me.TestTimeLabel.Size = New System.Drawing.Size(29, 12)
        Me.TestTimeLabel.TabIndex = 29
        Me.TestTimeLabel.Text = "10分"
        '
        'TestStartTimeLabel
        '
        Me.TestStartTimeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestStartTimeLabel.AutoSize = True
        Me.TestStartTimeLabel.BackColor = System.Drawing.Color.White
        Me.TestStartTimeLabel.Location = New System.Drawing.Point(299, 381)
        Me.TestStartTimeLabel.Name = "TestStartTimeLabel"
        Me.TestStartTimeLabel.Size = New System.Drawing.Size(31, 12)
        Me.TestStartTimeLabel.TabIndex = 28
        Me.TestStartTimeLabel.Text = "08:46"
        '
        'TestDateLabel
        '
        Me.TestDateLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestDateLabel.AutoSize = True
        Me.TestDateLabel.BackColor = System.Drawing.Color.White
        Me.TestDateLabel.Location = New System.Drawing.Point(299, 344)
        Me.TestDateLabel.Name = "TestDateLabel"
        Me.TestDateLabel.Size = New System.Drawing.Size(89, 12)
        Me.TestDateLabel.TabIndex = 27
        Me.TestDateLabel.Text = "2011年09月06日"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(548, 317)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 35
        Me.Label27.Text = "備考"
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteTextBox.Location = New System.Drawing.Point(549, 333)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.NoteTextBox.Size = New System.Drawing.Size(248, 42)
        Me.NoteTextBox.TabIndex = 37
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(7, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(248, 186)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'OutputCsvButton
        '
        Me.OutputCsvButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutputCsvButton.Location = New System.Drawing.Point(842, 455)
        Me.OutputCsvButton.Name = "OutputCsvButton"
        Me.OutputCsvButton.Size = New System.Drawing.Size(156, 23)
        Me.OutputCsvButton.TabIndex = 39
        Me.OutputCsvButton.Text = "CSVデータ出力"
        Me.OutputCsvButton.UseVisualStyleBackColor = True
        '
        'PipeUseComboBox
        '
        Me.PipeUseComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PipeUseComboBox.FormattingEnabled = True
        Me.PipeUseComboBox.Items.AddRange(New Object() {"給水", "排水", "雑排水", "空調ドレイン"})
        Me.PipeUseComboBox.Location = New System.Drawing.Point(336, 25)
        Me.PipeUseComboBox.Name = "PipeUseComboBox"
        Me.PipeUseComboBox.Size = New System.Drawing.Size(121, 20)
        Me.PipeUseComboBox.TabIndex = 40
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(786, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 12)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "："
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(786, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 12)
        Me.Label30.TabIndex = 49
        Me.Label30.Text = "："
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(722, 9)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 12)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "帳票タイトル"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(722, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "帳票書式"
        '
        'BuildingTypeComboBox
        '
        Me.BuildingTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BuildingTypeComboBox.FormattingEnabled = True
        Me.BuildingTypeComboBox.Items.AddRange(New Object() {"集合住宅", "一般住宅", "店舗", "工場"})
        Me.BuildingTypeComboBox.Location = New System.Drawing.Point(125, 25)
        Me.BuildingTypeComboBox.Name = "BuildingTypeComboBox"
        Me.BuildingTypeComboBox.Size = New System.Drawing.Size(121, 20)
        Me.BuildingTypeComboBox.TabIndex = 51
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.PictureClearButton)
        Me.GroupBox1.Controls.Add(Me.PictureReferButton)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(542, 386)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 241)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "写真"
        '
        'PictureClearButton
        '
        Me.PictureClearButton.Location = New System.Drawing.Point(180, 210)
        Me.PictureClearButton.Name = "PictureClearButton"
        Me.PictureClearButton.Size = New System.Drawing.Size(75, 23)
        Me.PictureClearButton.TabIndex = 53
        Me.PictureClearButton.Text = "クリア"
        Me.PictureClearButton.UseVisualStyleBackColor = True
        '
        'PictureReferButton
        '
        Me.PictureReferButton.Location = New System.Drawing.Point(8, 212)
        Me.PictureReferButton.Name = "PictureReferButton"
        Me.PictureReferButton.Size = New System.Drawing.Size(75, 23)
        Me.PictureReferButton.TabIndex = 39
        Me.PictureReferButton.Text = "参照"
        Me.PictureReferButton.UseVisualStyleBackColor = True
        '
        'AddDataButton
        '
        Me.AddDataButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddDataButton.Location = New System.Drawing.Point(840, 313)
        Me.AddDataButton.Name = "AddDataButton"
        Me.AddDataButton.Size = New System.Drawing.Size(156, 23)
        Me.AddDataButton.TabIndex = 53
        Me.AddDataButton.Text = "試験データ追加"
        Me.AddDataButton.UseVisualStyleBackColor = True
        '
        'WaterLevelLabel
        '
        Me.WaterLevelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.WaterLevelLabel.AutoSize = True
        Me.WaterLevelLabel.BackColor = System.Drawing.Color.White
        Me.WaterLevelLabel.Location = New System.Drawing.Point(299, 492)
        Me.WaterLevelLabel.Name = "WaterLevelLabel"
        Me.WaterLevelLabel.Size = New System.Drawing.Size(0, 12)
        Me.WaterLevelLabel.TabIndex = 54
        '
        'TitleComboBox
        '
        Me.TitleComboBox.FormattingEnabled = True
        Me.TitleComboBox.Items.AddRange(New Object() {"給水", "排水", "雑排水", "空調ドレイン"})
        Me.TitleComboBox.Location = New System.Drawing.Point(803, 6)
        Me.TitleComboBox.Name = "TitleComboBox"
        Me.TitleComboBox.Size = New System.Drawing.Size(193, 20)
        Me.TitleComboBox.TabIndex = 55
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(803, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "配管用途別"
        '
        'Timer1
        '
        '
        'FormConfirmReportData_PipeUse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 639)
        Me.Controls.Add(Me.TitleComboBox)
        Me.Controls.Add(Me.WaterLevelLabel)
        Me.Controls.Add(Me.AddDataButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BuildingTypeComboBox)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PipeUseComboBox)
        Me.Controls.Add(Me.OutputCsvButton)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TestDeviceSerialLabel)
        Me.Controls.Add(Me.EndPressLabel)
        Me.Controls.Add(Me.StartPressLabel)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.TestTimeLabel)
        Me.Controls.Add(Me.TestStartTimeLabel)
        Me.Controls.Add(Me.TestDateLabel)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DispReportButton)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ConstractionNameLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormConfirmReportData_PipeUse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 帳票（試験）データ確認"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ConstractionNameLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DispReportButton As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TestDeviceSerialLabel As System.Windows.Forms.Label
    Friend WithEvents EndPressLabel As System.Windows.Forms.Label
    Friend WithEvents StartPressLabel As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents TestTimeLabel As System.Windows.Forms.Label
    Friend WithEvents TestStartTimeLabel As System.Windows.Forms.Label
    Friend WithEvents TestDateLabel As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OutputCsvButton As System.Windows.Forms.Button
    Friend WithEvents PipeUseComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BuildingTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureClearButton As System.Windows.Forms.Button
    Friend WithEvents PictureReferButton As System.Windows.Forms.Button
    Friend WithEvents AddDataButton As System.Windows.Forms.Button
    Friend WithEvents WaterLevelLabel As System.Windows.Forms.Label
    Friend WithEvents TitleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

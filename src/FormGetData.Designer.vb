<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetData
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(FormGetData))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.TestDataDataGridView = New System.Windows.Forms.DataGridView()
        Me.select_column = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.result_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.time_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bt_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rt_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pu_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tt_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.userid_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.ReleaseButton = New System.Windows.Forms.Button()
        Me.ReferButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SerialLabel = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.TestDataDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "収集器シリアル"
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(210, 14)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(75, 23)
        Me.ConnectButton.TabIndex = 2
        Me.ConnectButton.Text = "接続"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'TestDataDataGridView
        '
        Me.TestDataDataGridView.AllowUserToAddRows = False
        Me.TestDataDataGridView.AllowUserToDeleteRows = False
        Me.TestDataDataGridView.AllowUserToResizeRows = False
        Me.TestDataDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TestDataDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.TestDataDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TestDataDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.select_column, Me.result_column, Me.time_column, Me.bt_column, Me.rt_column, Me.pu_column, Me.tt_column, Me.userid_column, Me.user_column})
        Me.TestDataDataGridView.Location = New System.Drawing.Point(12, 52)
        Me.TestDataDataGridView.MultiSelect = False
        Me.TestDataDataGridView.Name = "TestDataDataGridView"
        Me.TestDataDataGridView.RowHeadersVisible = False
        Me.TestDataDataGridView.RowTemplate.Height = 21
        Me.TestDataDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TestDataDataGridView.Size = New System.Drawing.Size(955, 226)
        Me.TestDataDataGridView.TabIndex = 3
        '
        'select_column
        '
        Me.select_column.HeaderText = "選択"
        Me.select_column.Name = "select_column"
        Me.select_column.Width = 40
        '
        'result_column
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.result_column.DefaultCellStyle = DataGridViewCellStyle6
        Me.result_column.HeaderText = "機器判定"
        Me.result_column.Name = "result_column"
        Me.result_column.ReadOnly = True
        Me.result_column.Width = 40
        '
        'time_column
        '
        DataGridViewCellStyle7.Format = "yyyy年MM月dd日 HH:mm"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.time_column.DefaultCellStyle = DataGridViewCellStyle7
        Me.time_column.HeaderText = "試験開始時刻"
        Me.time_column.Name = "time_column"
        Me.time_column.ReadOnly = True
        Me.time_column.Width = 150
        '
        'bt_column
        '
        Me.bt_column.HeaderText = "棟・工区・建物用途"
        Me.bt_column.Name = "bt_column"
        Me.bt_column.ReadOnly = True
        Me.bt_column.Width = 130
        '
        'rt_column
        '
        Me.rt_column.HeaderText = "室・系統"
        Me.rt_column.Name = "rt_column"
        Me.rt_column.ReadOnly = True
        Me.rt_column.Width = 140
        '
        'pu_column
        '
        Me.pu_column.HeaderText = "配管用途"
        Me.pu_column.Name = "pu_column"
        Me.pu_column.ReadOnly = True
        Me.pu_column.Width = 140
        '
        'tt_column
        '
        Me.tt_column.HeaderText = "試験種別"
        Me.tt_column.Name = "tt_column"
        Me.tt_column.ReadOnly = True
        Me.tt_column.Width = 80
        '
        'userid_column
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.userid_column.DefaultCellStyle = DataGridViewCellStyle8
        Me.userid_column.HeaderText = "担当者ID"
        Me.userid_column.Name = "userid_column"
        Me.userid_column.ReadOnly = True
        '
        'user_column
        '
        Me.user_column.HeaderText = "試験担当者"
        Me.user_column.Name = "user_column"
        Me.user_column.ReadOnly = True
        '
        'SelectAllButton
        '
        Me.SelectAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectAllButton.Location = New System.Drawing.Point(12, 294)
        Me.SelectAllButton.Name = "SelectAllButton"
        Me.SelectAllButton.Size = New System.Drawing.Size(75, 23)
        Me.SelectAllButton.TabIndex = 4
        Me.SelectAllButton.Text = "全て選択"
        Me.SelectAllButton.UseVisualStyleBackColor = True
        '
        'ReleaseButton
        '
        Me.ReleaseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReleaseButton.Location = New System.Drawing.Point(93, 294)
        Me.ReleaseButton.Name = "ReleaseButton"
        Me.ReleaseButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseButton.TabIndex = 5
        Me.ReleaseButton.Text = "全て解除"
        Me.ReleaseButton.UseVisualStyleBackColor = True
        '
        'ReferButton
        '
        Me.ReferButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReferButton.Location = New System.Drawing.Point(757, 294)
        Me.ReferButton.Name = "ReferButton"
        Me.ReferButton.Size = New System.Drawing.Size(75, 23)
        Me.ReferButton.TabIndex = 6
        Me.ReferButton.Text = "参照"
        Me.ReferButton.UseVisualStyleBackColor = True
        Me.ReferButton.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(892, 294)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 7
        Me.SaveButton.Text = "保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(892, 339)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 8
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(350, 299)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "保存するデータファイル名"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(478, 296)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(273, 19)
        Me.TextBox1.TabIndex = 12
        '
        'SerialLabel
        '
        Me.SerialLabel.BackColor = System.Drawing.Color.White
        Me.SerialLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialLabel.Location = New System.Drawing.Point(104, 14)
        Me.SerialLabel.Name = "SerialLabel"
        Me.SerialLabel.Size = New System.Drawing.Size(100, 23)
        Me.SerialLabel.TabIndex = 13
        Me.SerialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chart1
        '
        Me.Chart1.BackSecondaryColor = System.Drawing.Color.White
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!)
        ChartArea2.AxisX.LineWidth = 2
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.Title = "経過時間(min)"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!)
        ChartArea2.AxisY.LineWidth = 2
        ChartArea2.AxisY.Title = "水圧(MPa)"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ChartArea2.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisY2.IsLabelAutoFit = False
        ChartArea2.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!)
        ChartArea2.AxisY2.LineWidth = 2
        ChartArea2.BackColor = System.Drawing.Color.White
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 73.68794!
        ChartArea2.InnerPlotPosition.Width = 79.41899!
        ChartArea2.InnerPlotPosition.X = 12.57599!
        ChartArea2.InnerPlotPosition.Y = 3.95522!
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 79.64165!
        ChartArea2.Position.Width = 94.0!
        ChartArea2.Position.X = 3.0!
        ChartArea2.Position.Y = 17.35835!
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(210, 450)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.LabelBackColor = System.Drawing.Color.White
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(365, 169)
        Me.Chart1.TabIndex = 14
        Me.Chart1.Text = "Chart1"
        Title1.BackColor = System.Drawing.Color.White
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Text = "水圧変化"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'FormGetData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 374)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.SerialLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ReferButton)
        Me.Controls.Add(Me.ReleaseButton)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.TestDataDataGridView)
        Me.Controls.Add(Me.ConnectButton)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormGetData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 収集器データ取込"
        CType(Me.TestDataDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents TestDataDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SelectAllButton As System.Windows.Forms.Button
    Friend WithEvents ReleaseButton As System.Windows.Forms.Button
    Friend WithEvents ReferButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SerialLabel As System.Windows.Forms.Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents select_column As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents result_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents time_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bt_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rt_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pu_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tt_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents userid_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents user_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class

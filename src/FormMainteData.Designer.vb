<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainteData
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainteData))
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
        Me.ReleaseAllButton = New System.Windows.Forms.Button()
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.SerialLabel = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.TestDataDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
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
        DataGridViewCellStyle1.Format = "yyyy年MM月dd日 HH:mm"
        Me.time_column.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.userid_column.DefaultCellStyle = DataGridViewCellStyle2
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
        'ReleaseAllButton
        '
        Me.ReleaseAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReleaseAllButton.Location = New System.Drawing.Point(93, 294)
        Me.ReleaseAllButton.Name = "ReleaseAllButton"
        Me.ReleaseAllButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseAllButton.TabIndex = 5
        Me.ReleaseAllButton.Text = "全て解除"
        Me.ReleaseAllButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(892, 338)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 8
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(892, 294)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteButton.TabIndex = 9
        Me.DeleteButton.Text = "削除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'SerialLabel
        '
        Me.SerialLabel.BackColor = System.Drawing.Color.White
        Me.SerialLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialLabel.Location = New System.Drawing.Point(104, 14)
        Me.SerialLabel.Name = "SerialLabel"
        Me.SerialLabel.Size = New System.Drawing.Size(100, 23)
        Me.SerialLabel.TabIndex = 14
        Me.SerialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormMainteData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 373)
        Me.Controls.Add(Me.SerialLabel)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.ReleaseAllButton)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.TestDataDataGridView)
        Me.Controls.Add(Me.ConnectButton)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMainteData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 収集器データ保守"
        CType(Me.TestDataDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents TestDataDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SelectAllButton As System.Windows.Forms.Button
    Friend WithEvents ReleaseAllButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents SerialLabel As System.Windows.Forms.Label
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

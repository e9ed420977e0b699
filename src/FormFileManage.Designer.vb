<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFileManage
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFileManage))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TestDataDataGridView = New System.Windows.Forms.DataGridView()
        Me.select_column = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.report_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.result_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.time_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bt_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rt_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pu_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tt_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.userid_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReferButton = New System.Windows.Forms.Button()
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.ReleaseAllButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.FileNameLabel = New System.Windows.Forms.Label()
        CType(Me.TestDataDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "編集する試験データファイル"
        '
        'TestDataDataGridView
        '
        Me.TestDataDataGridView.AllowUserToAddRows = False
        Me.TestDataDataGridView.AllowUserToDeleteRows = False
        Me.TestDataDataGridView.AllowUserToResizeRows = False
        Me.TestDataDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TestDataDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.TestDataDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TestDataDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.select_column, Me.report_column, Me.result_column, Me.time_column, Me.bt_column, Me.rt_column, Me.pu_column, Me.tt_column, Me.userid_column, Me.user_column})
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
        'report_column
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.report_column.DefaultCellStyle = DataGridViewCellStyle4
        Me.report_column.HeaderText = "帳票"
        Me.report_column.Name = "report_column"
        Me.report_column.ReadOnly = True
        Me.report_column.Width = 40
        '
        'result_column
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.result_column.DefaultCellStyle = DataGridViewCellStyle1
        Me.result_column.HeaderText = "機器判定"
        Me.result_column.Name = "result_column"
        Me.result_column.ReadOnly = True
        Me.result_column.Width = 40
        '
        'time_column
        '
        DataGridViewCellStyle2.Format = "yyyy年MM月dd日 HH:mm"
        Me.time_column.DefaultCellStyle = DataGridViewCellStyle2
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
        Me.rt_column.Width = 130
        '
        'pu_column
        '
        Me.pu_column.HeaderText = "配管用途"
        Me.pu_column.Name = "pu_column"
        Me.pu_column.ReadOnly = True
        Me.pu_column.Width = 130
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.userid_column.DefaultCellStyle = DataGridViewCellStyle5
        Me.userid_column.HeaderText = "担当者ID"
        Me.userid_column.Name = "userid_column"
        Me.userid_column.ReadOnly = True
        Me.userid_column.Width = 80
        '
        'user_column
        '
        Me.user_column.HeaderText = "試験担当者"
        Me.user_column.Name = "user_column"
        Me.user_column.ReadOnly = True
        '
        'ReferButton
        '
        Me.ReferButton.Location = New System.Drawing.Point(380, 13)
        Me.ReferButton.Name = "ReferButton"
        Me.ReferButton.Size = New System.Drawing.Size(75, 23)
        Me.ReferButton.TabIndex = 6
        Me.ReferButton.Text = "参照"
        Me.ReferButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(892, 341)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 8
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'SelectAllButton
        '
        Me.SelectAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectAllButton.Location = New System.Drawing.Point(12, 293)
        Me.SelectAllButton.Name = "SelectAllButton"
        Me.SelectAllButton.Size = New System.Drawing.Size(75, 23)
        Me.SelectAllButton.TabIndex = 11
        Me.SelectAllButton.Text = "全て選択"
        Me.SelectAllButton.UseVisualStyleBackColor = True
        '
        'ReleaseAllButton
        '
        Me.ReleaseAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReleaseAllButton.Location = New System.Drawing.Point(93, 293)
        Me.ReleaseAllButton.Name = "ReleaseAllButton"
        Me.ReleaseAllButton.Size = New System.Drawing.Size(75, 23)
        Me.ReleaseAllButton.TabIndex = 12
        Me.ReleaseAllButton.Text = "全て解除"
        Me.ReleaseAllButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(892, 293)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 13
        Me.SaveButton.Text = "保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(801, 293)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteButton.TabIndex = 14
        Me.DeleteButton.Text = "削除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'FileNameLabel
        '
        Me.FileNameLabel.BackColor = System.Drawing.Color.White
        Me.FileNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileNameLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileNameLabel.Location = New System.Drawing.Point(152, 13)
        Me.FileNameLabel.Name = "FileNameLabel"
        Me.FileNameLabel.Size = New System.Drawing.Size(222, 23)
        Me.FileNameLabel.TabIndex = 31
        Me.FileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormFileManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 376)
        Me.Controls.Add(Me.FileNameLabel)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ReleaseAllButton)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.ReferButton)
        Me.Controls.Add(Me.TestDataDataGridView)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormFileManage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 試験データファイル管理"
        CType(Me.TestDataDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestDataDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ReferButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents SelectAllButton As System.Windows.Forms.Button
    Friend WithEvents ReleaseAllButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents FileNameLabel As System.Windows.Forms.Label
    Friend WithEvents select_column As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents report_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents result_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents time_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bt_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rt_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pu_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tt_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents userid_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents user_column As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

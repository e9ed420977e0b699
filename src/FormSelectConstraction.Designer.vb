<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectConstraction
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelectConstraction))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.const_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.const_comp_column = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.const_chief_column = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.test_comp_column = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.test_chief_column = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ResistConstractionInfoButton = New System.Windows.Forms.Button
        Me.ReturnButton = New System.Windows.Forms.Button
        Me.NextButton = New System.Windows.Forms.Button
        Me.DataSet1 = New System.Data.DataSet
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.const_name_column, Me.const_comp_column, Me.const_chief_column, Me.test_comp_column, Me.test_chief_column})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 52)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(955, 226)
        Me.DataGridView1.TabIndex = 3
        '
        'const_name_column
        '
        Me.const_name_column.HeaderText = "工事名称"
        Me.const_name_column.Name = "const_name_column"
        Me.const_name_column.ReadOnly = True
        Me.const_name_column.Width = 220
        '
        'const_comp_column
        '
        Me.const_comp_column.HeaderText = "工事会社"
        Me.const_comp_column.Name = "const_comp_column"
        Me.const_comp_column.ReadOnly = True
        Me.const_comp_column.Width = 200
        '
        'const_chief_column
        '
        Me.const_chief_column.HeaderText = "工事会社責任者"
        Me.const_chief_column.Name = "const_chief_column"
        Me.const_chief_column.ReadOnly = True
        Me.const_chief_column.Width = 150
        '
        'test_comp_column
        '
        Me.test_comp_column.HeaderText = "試験会社"
        Me.test_comp_column.Name = "test_comp_column"
        Me.test_comp_column.ReadOnly = True
        Me.test_comp_column.Width = 200
        '
        'test_chief_column
        '
        Me.test_chief_column.HeaderText = "試験会社責任者"
        Me.test_chief_column.Name = "test_chief_column"
        Me.test_chief_column.ReadOnly = True
        Me.test_chief_column.Width = 150
        '
        'ResistConstractionInfoButton
        '
        Me.ResistConstractionInfoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ResistConstractionInfoButton.Location = New System.Drawing.Point(12, 297)
        Me.ResistConstractionInfoButton.Name = "ResistConstractionInfoButton"
        Me.ResistConstractionInfoButton.Size = New System.Drawing.Size(145, 23)
        Me.ResistConstractionInfoButton.TabIndex = 4
        Me.ResistConstractionInfoButton.Text = "工事情報マスタ登録"
        Me.ResistConstractionInfoButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(892, 297)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 8
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextButton.Location = New System.Drawing.Point(811, 297)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 2
        Me.NextButton.Text = "次へ"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'FormSelectConstraction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 332)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.ResistConstractionInfoButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.NextButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSelectConstraction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 工事選択"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ResistConstractionInfoButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents const_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents const_comp_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents const_chief_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents test_comp_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents test_chief_column As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

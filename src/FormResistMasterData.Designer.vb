<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResistMasterData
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResistMasterData))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.UserIdTabPage = New System.Windows.Forms.TabPage()
        Me.UserIdDeleteButton = New System.Windows.Forms.Button()
        Me.UserIdSaveButton = New System.Windows.Forms.Button()
        Me.UserIDDataGridView = New System.Windows.Forms.DataGridView()
        Me.ui_id_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ui_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildingTypeTabPage = New System.Windows.Forms.TabPage()
        Me.BuildingTypeDeleteButton = New System.Windows.Forms.Button()
        Me.BuildingTypeSaveButton = New System.Windows.Forms.Button()
        Me.BuildingTypeDataGridView = New System.Windows.Forms.DataGridView()
        Me.bt_kwd_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bt_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RoomTypeTabPage = New System.Windows.Forms.TabPage()
        Me.RoomTypeDeleteButton = New System.Windows.Forms.Button()
        Me.RoomTypeSaveButton = New System.Windows.Forms.Button()
        Me.RoomTypeDataGridView = New System.Windows.Forms.DataGridView()
        Me.rt_kwd_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rt_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PipeUseTabPage = New System.Windows.Forms.TabPage()
        Me.PipeUseDeleteButton = New System.Windows.Forms.Button()
        Me.PipeUseSaveButton = New System.Windows.Forms.Button()
        Me.PipeUseDataGridView = New System.Windows.Forms.DataGridView()
        Me.pu_kwd_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pu_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PipeMaterialTabPage = New System.Windows.Forms.TabPage()
        Me.PipeMaterialDeleteButton = New System.Windows.Forms.Button()
        Me.PipeMaterialSaveButton = New System.Windows.Forms.Button()
        Me.PipeMaterialDataGridView = New System.Windows.Forms.DataGridView()
        Me.pm_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConnectTypeTabPage = New System.Windows.Forms.TabPage()
        Me.ConnectTypeDeleteButton = New System.Windows.Forms.Button()
        Me.ConnectTypeSaveButton = New System.Windows.Forms.Button()
        Me.ConnectTypeDataGridView = New System.Windows.Forms.DataGridView()
        Me.ct_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstractionInfoTabPage = New System.Windows.Forms.TabPage()
        Me.ConstractionInfoEditButton = New System.Windows.Forms.Button()
        Me.ConstractionInfoCopyButton = New System.Windows.Forms.Button()
        Me.ConstractionInfoAddButton = New System.Windows.Forms.Button()
        Me.ConstractionInfoDeleteButton = New System.Windows.Forms.Button()
        Me.ConstractionInfoDataGridView = New System.Windows.Forms.DataGridView()
        Me.ci_name_column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.UserIdTabPage.SuspendLayout()
        CType(Me.UserIDDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BuildingTypeTabPage.SuspendLayout()
        CType(Me.BuildingTypeDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RoomTypeTabPage.SuspendLayout()
        CType(Me.RoomTypeDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PipeUseTabPage.SuspendLayout()
        CType(Me.PipeUseDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PipeMaterialTabPage.SuspendLayout()
        CType(Me.PipeMaterialDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConnectTypeTabPage.SuspendLayout()
        CType(Me.ConnectTypeDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConstractionInfoTabPage.SuspendLayout()
        CType(Me.ConstractionInfoDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.UserIdTabPage)
        Me.TabControl1.Controls.Add(Me.BuildingTypeTabPage)
        Me.TabControl1.Controls.Add(Me.RoomTypeTabPage)
        Me.TabControl1.Controls.Add(Me.PipeUseTabPage)
        Me.TabControl1.Controls.Add(Me.PipeMaterialTabPage)
        Me.TabControl1.Controls.Add(Me.ConnectTypeTabPage)
        Me.TabControl1.Controls.Add(Me.ConstractionInfoTabPage)
        Me.TabControl1.Location = New System.Drawing.Point(12, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(535, 388)
        Me.TabControl1.TabIndex = 0
        '
        'UserIdTabPage
        '
        Me.UserIdTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.UserIdTabPage.Controls.Add(Me.UserIdDeleteButton)
        Me.UserIdTabPage.Controls.Add(Me.UserIdSaveButton)
        Me.UserIdTabPage.Controls.Add(Me.UserIDDataGridView)
        Me.UserIdTabPage.Location = New System.Drawing.Point(4, 22)
        Me.UserIdTabPage.Name = "UserIdTabPage"
        Me.UserIdTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.UserIdTabPage.Size = New System.Drawing.Size(527, 362)
        Me.UserIdTabPage.TabIndex = 0
        Me.UserIdTabPage.Text = "担当者ID"
        '
        'UserIdDeleteButton
        '
        Me.UserIdDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UserIdDeleteButton.CausesValidation = False
        Me.UserIdDeleteButton.Location = New System.Drawing.Point(23, 331)
        Me.UserIdDeleteButton.Name = "UserIdDeleteButton"
        Me.UserIdDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.UserIdDeleteButton.TabIndex = 3
        Me.UserIdDeleteButton.Text = "削除"
        Me.UserIdDeleteButton.UseVisualStyleBackColor = True
        '
        'UserIdSaveButton
        '
        Me.UserIdSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserIdSaveButton.Location = New System.Drawing.Point(426, 331)
        Me.UserIdSaveButton.Name = "UserIdSaveButton"
        Me.UserIdSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.UserIdSaveButton.TabIndex = 2
        Me.UserIdSaveButton.Text = "保存"
        Me.UserIdSaveButton.UseVisualStyleBackColor = True
        '
        'UserIDDataGridView
        '
        Me.UserIDDataGridView.AllowUserToDeleteRows = False
        Me.UserIDDataGridView.AllowUserToResizeRows = False
        Me.UserIDDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserIDDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.UserIDDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UserIDDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ui_id_column, Me.ui_name_column})
        Me.UserIDDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.UserIDDataGridView.MultiSelect = False
        Me.UserIDDataGridView.Name = "UserIDDataGridView"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle50.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle50.Format = "N0"
        DataGridViewCellStyle50.NullValue = Nothing
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserIDDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle50
        Me.UserIDDataGridView.RowHeadersWidth = 100
        Me.UserIDDataGridView.RowTemplate.Height = 21
        Me.UserIDDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UserIDDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.UserIDDataGridView.TabIndex = 0
        '
        'ui_id_column
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ui_id_column.DefaultCellStyle = DataGridViewCellStyle51
        Me.ui_id_column.HeaderText = "担当者ID"
        Me.ui_id_column.MaxInputLength = 16
        Me.ui_id_column.Name = "ui_id_column"
        Me.ui_id_column.Width = 170
        '
        'ui_name_column
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ui_name_column.DefaultCellStyle = DataGridViewCellStyle52
        Me.ui_name_column.HeaderText = "名前"
        Me.ui_name_column.Name = "ui_name_column"
        Me.ui_name_column.Width = 170
        '
        'BuildingTypeTabPage
        '
        Me.BuildingTypeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.BuildingTypeTabPage.Controls.Add(Me.BuildingTypeDeleteButton)
        Me.BuildingTypeTabPage.Controls.Add(Me.BuildingTypeSaveButton)
        Me.BuildingTypeTabPage.Controls.Add(Me.BuildingTypeDataGridView)
        Me.BuildingTypeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.BuildingTypeTabPage.Name = "BuildingTypeTabPage"
        Me.BuildingTypeTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.BuildingTypeTabPage.Size = New System.Drawing.Size(527, 362)
        Me.BuildingTypeTabPage.TabIndex = 1
        Me.BuildingTypeTabPage.Text = "棟・工区・建物用途"
        '
        'BuildingTypeDeleteButton
        '
        Me.BuildingTypeDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BuildingTypeDeleteButton.CausesValidation = False
        Me.BuildingTypeDeleteButton.Location = New System.Drawing.Point(23, 331)
        Me.BuildingTypeDeleteButton.Name = "BuildingTypeDeleteButton"
        Me.BuildingTypeDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.BuildingTypeDeleteButton.TabIndex = 6
        Me.BuildingTypeDeleteButton.Text = "削除"
        Me.BuildingTypeDeleteButton.UseVisualStyleBackColor = True
        '
        'BuildingTypeSaveButton
        '
        Me.BuildingTypeSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BuildingTypeSaveButton.Location = New System.Drawing.Point(426, 331)
        Me.BuildingTypeSaveButton.Name = "BuildingTypeSaveButton"
        Me.BuildingTypeSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.BuildingTypeSaveButton.TabIndex = 5
        Me.BuildingTypeSaveButton.Text = "保存"
        Me.BuildingTypeSaveButton.UseVisualStyleBackColor = True
        '
        'BuildingTypeDataGridView
        '
        Me.BuildingTypeDataGridView.AllowUserToDeleteRows = False
        Me.BuildingTypeDataGridView.AllowUserToResizeRows = False
        Me.BuildingTypeDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle57.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BuildingTypeDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle57
        Me.BuildingTypeDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BuildingTypeDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bt_kwd_column, Me.bt_name_column})
        Me.BuildingTypeDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.BuildingTypeDataGridView.MultiSelect = False
        Me.BuildingTypeDataGridView.Name = "BuildingTypeDataGridView"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle58.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.Format = "N0"
        DataGridViewCellStyle58.NullValue = Nothing
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BuildingTypeDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.BuildingTypeDataGridView.RowHeadersWidth = 100
        Me.BuildingTypeDataGridView.RowTemplate.Height = 21
        Me.BuildingTypeDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BuildingTypeDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.BuildingTypeDataGridView.TabIndex = 4
        '
        'bt_kwd_column
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.bt_kwd_column.DefaultCellStyle = DataGridViewCellStyle53
        Me.bt_kwd_column.HeaderText = "キーワード"
        Me.bt_kwd_column.MaxInputLength = 16
        Me.bt_kwd_column.Name = "bt_kwd_column"
        Me.bt_kwd_column.Width = 170
        '
        'bt_name_column
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.bt_name_column.DefaultCellStyle = DataGridViewCellStyle56
        Me.bt_name_column.HeaderText = "名称"
        Me.bt_name_column.Name = "bt_name_column"
        Me.bt_name_column.Width = 170
        '
        'RoomTypeTabPage
        '
        Me.RoomTypeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.RoomTypeTabPage.Controls.Add(Me.RoomTypeDeleteButton)
        Me.RoomTypeTabPage.Controls.Add(Me.RoomTypeSaveButton)
        Me.RoomTypeTabPage.Controls.Add(Me.RoomTypeDataGridView)
        Me.RoomTypeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.RoomTypeTabPage.Name = "RoomTypeTabPage"
        Me.RoomTypeTabPage.Size = New System.Drawing.Size(527, 362)
        Me.RoomTypeTabPage.TabIndex = 2
        Me.RoomTypeTabPage.Text = "室・系統"
        '
        'RoomTypeDeleteButton
        '
        Me.RoomTypeDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RoomTypeDeleteButton.CausesValidation = False
        Me.RoomTypeDeleteButton.Location = New System.Drawing.Point(23, 331)
        Me.RoomTypeDeleteButton.Name = "RoomTypeDeleteButton"
        Me.RoomTypeDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.RoomTypeDeleteButton.TabIndex = 6
        Me.RoomTypeDeleteButton.Text = "削除"
        Me.RoomTypeDeleteButton.UseVisualStyleBackColor = True
        '
        'RoomTypeSaveButton
        '
        Me.RoomTypeSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RoomTypeSaveButton.Location = New System.Drawing.Point(426, 331)
        Me.RoomTypeSaveButton.Name = "RoomTypeSaveButton"
        Me.RoomTypeSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.RoomTypeSaveButton.TabIndex = 5
        Me.RoomTypeSaveButton.Text = "保存"
        Me.RoomTypeSaveButton.UseVisualStyleBackColor = True
        '
        'RoomTypeDataGridView
        '
        Me.RoomTypeDataGridView.AllowUserToDeleteRows = False
        Me.RoomTypeDataGridView.AllowUserToResizeRows = False
        Me.RoomTypeDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RoomTypeDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.RoomTypeDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RoomTypeDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.rt_kwd_column, Me.rt_name_column})
        Me.RoomTypeDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.RoomTypeDataGridView.MultiSelect = False
        Me.RoomTypeDataGridView.Name = "RoomTypeDataGridView"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.Format = "N0"
        DataGridViewCellStyle37.NullValue = Nothing
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RoomTypeDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.RoomTypeDataGridView.RowHeadersWidth = 100
        Me.RoomTypeDataGridView.RowTemplate.Height = 21
        Me.RoomTypeDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RoomTypeDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.RoomTypeDataGridView.TabIndex = 4
        '
        'rt_kwd_column
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.rt_kwd_column.DefaultCellStyle = DataGridViewCellStyle2
        Me.rt_kwd_column.HeaderText = "キーワード"
        Me.rt_kwd_column.MaxInputLength = 16
        Me.rt_kwd_column.Name = "rt_kwd_column"
        Me.rt_kwd_column.Width = 170
        '
        'rt_name_column
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.rt_name_column.DefaultCellStyle = DataGridViewCellStyle3
        Me.rt_name_column.HeaderText = "名称"
        Me.rt_name_column.Name = "rt_name_column"
        Me.rt_name_column.Width = 170
        '
        'PipeUseTabPage
        '
        Me.PipeUseTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.PipeUseTabPage.Controls.Add(Me.PipeUseDeleteButton)
        Me.PipeUseTabPage.Controls.Add(Me.PipeUseSaveButton)
        Me.PipeUseTabPage.Controls.Add(Me.PipeUseDataGridView)
        Me.PipeUseTabPage.Location = New System.Drawing.Point(4, 22)
        Me.PipeUseTabPage.Name = "PipeUseTabPage"
        Me.PipeUseTabPage.Size = New System.Drawing.Size(527, 362)
        Me.PipeUseTabPage.TabIndex = 3
        Me.PipeUseTabPage.Text = "配管用途"
        '
        'PipeUseDeleteButton
        '
        Me.PipeUseDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PipeUseDeleteButton.CausesValidation = False
        Me.PipeUseDeleteButton.Location = New System.Drawing.Point(23, 331)
        Me.PipeUseDeleteButton.Name = "PipeUseDeleteButton"
        Me.PipeUseDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.PipeUseDeleteButton.TabIndex = 6
        Me.PipeUseDeleteButton.Text = "削除"
        Me.PipeUseDeleteButton.UseVisualStyleBackColor = True
        '
        'PipeUseSaveButton
        '
        Me.PipeUseSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PipeUseSaveButton.Location = New System.Drawing.Point(426, 331)
        Me.PipeUseSaveButton.Name = "PipeUseSaveButton"
        Me.PipeUseSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.PipeUseSaveButton.TabIndex = 5
        Me.PipeUseSaveButton.Text = "保存"
        Me.PipeUseSaveButton.UseVisualStyleBackColor = True
        '
        'PipeUseDataGridView
        '
        Me.PipeUseDataGridView.AllowUserToDeleteRows = False
        Me.PipeUseDataGridView.AllowUserToResizeRows = False
        Me.PipeUseDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PipeUseDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.PipeUseDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PipeUseDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pu_kwd_column, Me.pu_name_column})
        Me.PipeUseDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.PipeUseDataGridView.MultiSelect = False
        Me.PipeUseDataGridView.Name = "PipeUseDataGridView"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.Format = "N0"
        DataGridViewCellStyle39.NullValue = Nothing
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PipeUseDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.PipeUseDataGridView.RowHeadersWidth = 100
        Me.PipeUseDataGridView.RowTemplate.Height = 21
        Me.PipeUseDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PipeUseDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.PipeUseDataGridView.TabIndex = 4
        '
        'pu_kwd_column
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.pu_kwd_column.DefaultCellStyle = DataGridViewCellStyle40
        Me.pu_kwd_column.HeaderText = "キーワード"
        Me.pu_kwd_column.MaxInputLength = 16
        Me.pu_kwd_column.Name = "pu_kwd_column"
        Me.pu_kwd_column.Width = 170
        '
        'pu_name_column
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.pu_name_column.DefaultCellStyle = DataGridViewCellStyle41
        Me.pu_name_column.HeaderText = "名称"
        Me.pu_name_column.Name = "pu_name_column"
        Me.pu_name_column.Width = 170
        '
        'PipeMaterialTabPage
        '
        Me.PipeMaterialTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.PipeMaterialTabPage.Controls.Add(Me.PipeMaterialDeleteButton)
        Me.PipeMaterialTabPage.Controls.Add(Me.PipeMaterialSaveButton)
        Me.PipeMaterialTabPage.Controls.Add(Me.PipeMaterialDataGridView)
        Me.PipeMaterialTabPage.Location = New System.Drawing.Point(4, 22)
        Me.PipeMaterialTabPage.Name = "PipeMaterialTabPage"
        Me.PipeMaterialTabPage.Size = New System.Drawing.Size(527, 362)
        Me.PipeMaterialTabPage.TabIndex = 4
        Me.PipeMaterialTabPage.Text = "配管材料"
        '
        'PipeMaterialDeleteButton
        '
        Me.PipeMaterialDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PipeMaterialDeleteButton.CausesValidation = False
        Me.PipeMaterialDeleteButton.Location = New System.Drawing.Point(23, 331)
        Me.PipeMaterialDeleteButton.Name = "PipeMaterialDeleteButton"
        Me.PipeMaterialDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.PipeMaterialDeleteButton.TabIndex = 6
        Me.PipeMaterialDeleteButton.Text = "削除"
        Me.PipeMaterialDeleteButton.UseVisualStyleBackColor = True
        '
        'PipeMaterialSaveButton
        '
        Me.PipeMaterialSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PipeMaterialSaveButton.Location = New System.Drawing.Point(426, 331)
        Me.PipeMaterialSaveButton.Name = "PipeMaterialSaveButton"
        Me.PipeMaterialSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.PipeMaterialSaveButton.TabIndex = 5
        Me.PipeMaterialSaveButton.Text = "保存"
        Me.PipeMaterialSaveButton.UseVisualStyleBackColor = True
        '
        'PipeMaterialDataGridView
        '
        Me.PipeMaterialDataGridView.AllowUserToDeleteRows = False
        Me.PipeMaterialDataGridView.AllowUserToResizeRows = False
        Me.PipeMaterialDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PipeMaterialDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.PipeMaterialDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PipeMaterialDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pm_name_column})
        Me.PipeMaterialDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.PipeMaterialDataGridView.MultiSelect = False
        Me.PipeMaterialDataGridView.Name = "PipeMaterialDataGridView"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.Format = "N0"
        DataGridViewCellStyle43.NullValue = Nothing
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PipeMaterialDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.PipeMaterialDataGridView.RowHeadersWidth = 100
        Me.PipeMaterialDataGridView.RowTemplate.Height = 21
        Me.PipeMaterialDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PipeMaterialDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.PipeMaterialDataGridView.TabIndex = 4
        '
        'pm_name_column
        '
        Me.pm_name_column.HeaderText = "名称"
        Me.pm_name_column.Name = "pm_name_column"
        Me.pm_name_column.Width = 340
        '
        'ConnectTypeTabPage
        '
        Me.ConnectTypeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ConnectTypeTabPage.Controls.Add(Me.ConnectTypeDeleteButton)
        Me.ConnectTypeTabPage.Controls.Add(Me.ConnectTypeSaveButton)
        Me.ConnectTypeTabPage.Controls.Add(Me.ConnectTypeDataGridView)
        Me.ConnectTypeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ConnectTypeTabPage.Name = "ConnectTypeTabPage"
        Me.ConnectTypeTabPage.Size = New System.Drawing.Size(527, 362)
        Me.ConnectTypeTabPage.TabIndex = 5
        Me.ConnectTypeTabPage.Text = "接合種別"
        '
        'ConnectTypeDeleteButton
        '
        Me.ConnectTypeDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConnectTypeDeleteButton.CausesValidation = False
        Me.ConnectTypeDeleteButton.Location = New System.Drawing.Point(23, 331)
        Me.ConnectTypeDeleteButton.Name = "ConnectTypeDeleteButton"
        Me.ConnectTypeDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.ConnectTypeDeleteButton.TabIndex = 6
        Me.ConnectTypeDeleteButton.Text = "削除"
        Me.ConnectTypeDeleteButton.UseVisualStyleBackColor = True
        '
        'ConnectTypeSaveButton
        '
        Me.ConnectTypeSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConnectTypeSaveButton.Location = New System.Drawing.Point(426, 331)
        Me.ConnectTypeSaveButton.Name = "ConnectTypeSaveButton"
        Me.ConnectTypeSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.ConnectTypeSaveButton.TabIndex = 5
        Me.ConnectTypeSaveButton.Text = "保存"
        Me.ConnectTypeSaveButton.UseVisualStyleBackColor = True
        '
        'ConnectTypeDataGridView
        '
        Me.ConnectTypeDataGridView.AllowUserToDeleteRows = False
        Me.ConnectTypeDataGridView.AllowUserToResizeRows = False
        Me.ConnectTypeDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle54.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConnectTypeDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle54
        Me.ConnectTypeDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ConnectTypeDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ct_name_column})
        Me.ConnectTypeDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.ConnectTypeDataGridView.MultiSelect = False
        Me.ConnectTypeDataGridView.Name = "ConnectTypeDataGridView"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle55.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle55.Format = "N0"
        DataGridViewCellStyle55.NullValue = Nothing
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConnectTypeDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle55
        Me.ConnectTypeDataGridView.RowHeadersWidth = 100
        Me.ConnectTypeDataGridView.RowTemplate.Height = 21
        Me.ConnectTypeDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ConnectTypeDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.ConnectTypeDataGridView.TabIndex = 4
        '
        'ct_name_column
        '
        Me.ct_name_column.HeaderText = "名称"
        Me.ct_name_column.Name = "ct_name_column"
        Me.ct_name_column.Width = 340
        '
        'ConstractionInfoTabPage
        '
        Me.ConstractionInfoTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ConstractionInfoTabPage.Controls.Add(Me.ConstractionInfoEditButton)
        Me.ConstractionInfoTabPage.Controls.Add(Me.ConstractionInfoCopyButton)
        Me.ConstractionInfoTabPage.Controls.Add(Me.ConstractionInfoAddButton)
        Me.ConstractionInfoTabPage.Controls.Add(Me.ConstractionInfoDeleteButton)
        Me.ConstractionInfoTabPage.Controls.Add(Me.ConstractionInfoDataGridView)
        Me.ConstractionInfoTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ConstractionInfoTabPage.Name = "ConstractionInfoTabPage"
        Me.ConstractionInfoTabPage.Size = New System.Drawing.Size(527, 362)
        Me.ConstractionInfoTabPage.TabIndex = 7
        Me.ConstractionInfoTabPage.Text = "工事情報"
        '
        'ConstractionInfoEditButton
        '
        Me.ConstractionInfoEditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConstractionInfoEditButton.Location = New System.Drawing.Point(185, 331)
        Me.ConstractionInfoEditButton.Name = "ConstractionInfoEditButton"
        Me.ConstractionInfoEditButton.Size = New System.Drawing.Size(75, 23)
        Me.ConstractionInfoEditButton.TabIndex = 9
        Me.ConstractionInfoEditButton.Text = "編集"
        Me.ConstractionInfoEditButton.UseVisualStyleBackColor = True
        '
        'ConstractionInfoCopyButton
        '
        Me.ConstractionInfoCopyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConstractionInfoCopyButton.Location = New System.Drawing.Point(104, 331)
        Me.ConstractionInfoCopyButton.Name = "ConstractionInfoCopyButton"
        Me.ConstractionInfoCopyButton.Size = New System.Drawing.Size(75, 23)
        Me.ConstractionInfoCopyButton.TabIndex = 8
        Me.ConstractionInfoCopyButton.Text = "複製"
        Me.ConstractionInfoCopyButton.UseVisualStyleBackColor = True
        '
        'ConstractionInfoAddButton
        '
        Me.ConstractionInfoAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConstractionInfoAddButton.Location = New System.Drawing.Point(23, 331)
        Me.ConstractionInfoAddButton.Name = "ConstractionInfoAddButton"
        Me.ConstractionInfoAddButton.Size = New System.Drawing.Size(75, 23)
        Me.ConstractionInfoAddButton.TabIndex = 7
        Me.ConstractionInfoAddButton.Text = "新規登録"
        Me.ConstractionInfoAddButton.UseVisualStyleBackColor = True
        '
        'ConstractionInfoDeleteButton
        '
        Me.ConstractionInfoDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConstractionInfoDeleteButton.Location = New System.Drawing.Point(426, 331)
        Me.ConstractionInfoDeleteButton.Name = "ConstractionInfoDeleteButton"
        Me.ConstractionInfoDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.ConstractionInfoDeleteButton.TabIndex = 6
        Me.ConstractionInfoDeleteButton.Text = "削除"
        Me.ConstractionInfoDeleteButton.UseVisualStyleBackColor = True
        '
        'ConstractionInfoDataGridView
        '
        Me.ConstractionInfoDataGridView.AllowUserToAddRows = False
        Me.ConstractionInfoDataGridView.AllowUserToDeleteRows = False
        Me.ConstractionInfoDataGridView.AllowUserToResizeRows = False
        Me.ConstractionInfoDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConstractionInfoDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ConstractionInfoDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ConstractionInfoDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ci_name_column})
        Me.ConstractionInfoDataGridView.Location = New System.Drawing.Point(23, 21)
        Me.ConstractionInfoDataGridView.MultiSelect = False
        Me.ConstractionInfoDataGridView.Name = "ConstractionInfoDataGridView"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConstractionInfoDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.ConstractionInfoDataGridView.RowHeadersWidth = 100
        Me.ConstractionInfoDataGridView.RowTemplate.Height = 21
        Me.ConstractionInfoDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ConstractionInfoDataGridView.Size = New System.Drawing.Size(478, 290)
        Me.ConstractionInfoDataGridView.TabIndex = 4
        '
        'ci_name_column
        '
        Me.ci_name_column.HeaderText = "工事名称"
        Me.ci_name_column.Name = "ci_name_column"
        Me.ci_name_column.ReadOnly = True
        Me.ci_name_column.Width = 340
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(442, 433)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 1
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'FormResistMasterData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 468)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormResistMasterData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 マスタ登録"
        Me.TabControl1.ResumeLayout(False)
        Me.UserIdTabPage.ResumeLayout(False)
        CType(Me.UserIDDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BuildingTypeTabPage.ResumeLayout(False)
        CType(Me.BuildingTypeDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RoomTypeTabPage.ResumeLayout(False)
        CType(Me.RoomTypeDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PipeUseTabPage.ResumeLayout(False)
        CType(Me.PipeUseDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PipeMaterialTabPage.ResumeLayout(False)
        CType(Me.PipeMaterialDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConnectTypeTabPage.ResumeLayout(False)
        CType(Me.ConnectTypeDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConstractionInfoTabPage.ResumeLayout(False)
        CType(Me.ConstractionInfoDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents UserIdTabPage As System.Windows.Forms.TabPage
    Friend WithEvents UserIDDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents BuildingTypeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents RoomTypeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PipeUseTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PipeMaterialTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ConnectTypeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ConstractionInfoTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents UserIdDeleteButton As System.Windows.Forms.Button
    Friend WithEvents UserIdSaveButton As System.Windows.Forms.Button
    Friend WithEvents BuildingTypeDeleteButton As System.Windows.Forms.Button
    Friend WithEvents BuildingTypeSaveButton As System.Windows.Forms.Button
    Friend WithEvents BuildingTypeDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents RoomTypeDeleteButton As System.Windows.Forms.Button
    Friend WithEvents RoomTypeSaveButton As System.Windows.Forms.Button
    Friend WithEvents RoomTypeDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents PipeUseDeleteButton As System.Windows.Forms.Button
    Friend WithEvents PipeUseSaveButton As System.Windows.Forms.Button
    Friend WithEvents PipeUseDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents PipeMaterialDeleteButton As System.Windows.Forms.Button
    Friend WithEvents PipeMaterialSaveButton As System.Windows.Forms.Button
    Friend WithEvents PipeMaterialDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ConnectTypeDeleteButton As System.Windows.Forms.Button
    Friend WithEvents ConnectTypeSaveButton As System.Windows.Forms.Button
    Friend WithEvents ConnectTypeDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ConstractionInfoEditButton As System.Windows.Forms.Button
    Friend WithEvents ConstractionInfoCopyButton As System.Windows.Forms.Button
    Friend WithEvents ConstractionInfoAddButton As System.Windows.Forms.Button
    Friend WithEvents ConstractionInfoDeleteButton As System.Windows.Forms.Button
    Friend WithEvents ConstractionInfoDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ct_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ui_id_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ui_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bt_kwd_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bt_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rt_kwd_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rt_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pu_kwd_column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pu_name_column As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainMenu))
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.InfomationLabel = New System.Windows.Forms.Label()
        Me.GetDataButton = New System.Windows.Forms.Button()
        Me.MainteDataButton = New System.Windows.Forms.Button()
        Me.MakeReportButton = New System.Windows.Forms.Button()
        Me.ResistMasterButton = New System.Windows.Forms.Button()
        Me.ManageFileButton = New System.Windows.Forms.Button()
        Me.EndButton = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainteDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResistMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'VersionLabel
        '
        Me.VersionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(428, 37)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(45, 12)
        Me.VersionLabel.TabIndex = 0
        Me.VersionLabel.Text = "Ver.1.00"
        '
        'InfomationLabel
        '
        Me.InfomationLabel.BackColor = System.Drawing.Color.White
        Me.InfomationLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfomationLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfomationLabel.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InfomationLabel.Location = New System.Drawing.Point(3, 0)
        Me.InfomationLabel.Name = "InfomationLabel"
        Me.InfomationLabel.Size = New System.Drawing.Size(456, 80)
        Me.InfomationLabel.TabIndex = 1
        '
        'GetDataButton
        '
        Me.GetDataButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetDataButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GetDataButton.Location = New System.Drawing.Point(3, 3)
        Me.GetDataButton.Name = "GetDataButton"
        Me.GetDataButton.Size = New System.Drawing.Size(222, 63)
        Me.GetDataButton.TabIndex = 2
        Me.GetDataButton.Text = "収集器データ取込"
        Me.GetDataButton.UseVisualStyleBackColor = True
        '
        'MainteDataButton
        '
        Me.MainteDataButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainteDataButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainteDataButton.Location = New System.Drawing.Point(231, 3)
        Me.MainteDataButton.Name = "MainteDataButton"
        Me.MainteDataButton.Size = New System.Drawing.Size(222, 63)
        Me.MainteDataButton.TabIndex = 3
        Me.MainteDataButton.Text = "収集器データ保守"
        Me.MainteDataButton.UseVisualStyleBackColor = True
        '
        'MakeReportButton
        '
        Me.MakeReportButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MakeReportButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MakeReportButton.Location = New System.Drawing.Point(3, 72)
        Me.MakeReportButton.Name = "MakeReportButton"
        Me.MakeReportButton.Size = New System.Drawing.Size(222, 63)
        Me.MakeReportButton.TabIndex = 4
        Me.MakeReportButton.Text = "帳票作成・印刷"
        Me.MakeReportButton.UseVisualStyleBackColor = True
        '
        'ResistMasterButton
        '
        Me.ResistMasterButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResistMasterButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ResistMasterButton.Location = New System.Drawing.Point(231, 72)
        Me.ResistMasterButton.Name = "ResistMasterButton"
        Me.ResistMasterButton.Size = New System.Drawing.Size(222, 63)
        Me.ResistMasterButton.TabIndex = 5
        Me.ResistMasterButton.Text = "マスタ登録"
        Me.ResistMasterButton.UseVisualStyleBackColor = True
        '
        'ManageFileButton
        '
        Me.ManageFileButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ManageFileButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ManageFileButton.Location = New System.Drawing.Point(3, 141)
        Me.ManageFileButton.Name = "ManageFileButton"
        Me.ManageFileButton.Size = New System.Drawing.Size(222, 64)
        Me.ManageFileButton.TabIndex = 6
        Me.ManageFileButton.Text = "試験データ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル管理"
        Me.ManageFileButton.UseVisualStyleBackColor = True
        '
        'EndButton
        '
        Me.EndButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EndButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EndButton.Location = New System.Drawing.Point(231, 141)
        Me.EndButton.Name = "EndButton"
        Me.EndButton.Size = New System.Drawing.Size(222, 64)
        Me.EndButton.TabIndex = 7
        Me.EndButton.Text = "終了"
        Me.EndButton.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OperationToolStripMenuItem, Me.SettingToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(486, 26)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EndToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(68, 22)
        Me.FileToolStripMenuItem.Text = "ファイル"
        '
        'EndToolStripMenuItem
        '
        Me.EndToolStripMenuItem.Name = "EndToolStripMenuItem"
        Me.EndToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.EndToolStripMenuItem.Text = "終了"
        '
        'OperationToolStripMenuItem
        '
        Me.OperationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetDataToolStripMenuItem, Me.MakeReportToolStripMenuItem, Me.ManageFileToolStripMenuItem, Me.MainteDataToolStripMenuItem, Me.ResistMasterToolStripMenuItem})
        Me.OperationToolStripMenuItem.Name = "OperationToolStripMenuItem"
        Me.OperationToolStripMenuItem.Size = New System.Drawing.Size(44, 22)
        Me.OperationToolStripMenuItem.Text = "操作"
        '
        'GetDataToolStripMenuItem
        '
        Me.GetDataToolStripMenuItem.Name = "GetDataToolStripMenuItem"
        Me.GetDataToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.GetDataToolStripMenuItem.Text = "収集器データ取込"
        '
        'MakeReportToolStripMenuItem
        '
        Me.MakeReportToolStripMenuItem.Name = "MakeReportToolStripMenuItem"
        Me.MakeReportToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.MakeReportToolStripMenuItem.Text = "帳票作成・印刷"
        '
        'ManageFileToolStripMenuItem
        '
        Me.ManageFileToolStripMenuItem.Name = "ManageFileToolStripMenuItem"
        Me.ManageFileToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ManageFileToolStripMenuItem.Text = "試験データファイル管理"
        '
        'MainteDataToolStripMenuItem
        '
        Me.MainteDataToolStripMenuItem.Name = "MainteDataToolStripMenuItem"
        Me.MainteDataToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.MainteDataToolStripMenuItem.Text = "収集器データ保守"
        '
        'ResistMasterToolStripMenuItem
        '
        Me.ResistMasterToolStripMenuItem.Name = "ResistMasterToolStripMenuItem"
        Me.ResistMasterToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ResistMasterToolStripMenuItem.Text = "マスタ登録"
        '
        'SettingToolStripMenuItem
        '
        Me.SettingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemSettingToolStripMenuItem})
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(44, 22)
        Me.SettingToolStripMenuItem.Text = "設定"
        '
        'SystemSettingToolStripMenuItem
        '
        Me.SystemSettingToolStripMenuItem.Name = "SystemSettingToolStripMenuItem"
        Me.SystemSettingToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.SystemSettingToolStripMenuItem.Text = "システム設定"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.InfomationLabel, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 57)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.55102!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 72.44898!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(462, 294)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GetDataButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.EndButton, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.MainteDataButton, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ManageFileButton, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.MakeReportButton, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ResistMasterButton, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 83)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(456, 208)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'FormMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 363)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 メインメニュー"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents InfomationLabel As System.Windows.Forms.Label
    Friend WithEvents GetDataButton As System.Windows.Forms.Button
    Friend WithEvents MainteDataButton As System.Windows.Forms.Button
    Friend WithEvents MakeReportButton As System.Windows.Forms.Button
    Friend WithEvents ResistMasterButton As System.Windows.Forms.Button
    Friend WithEvents ManageFileButton As System.Windows.Forms.Button
    Friend WithEvents EndButton As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainteDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResistMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class

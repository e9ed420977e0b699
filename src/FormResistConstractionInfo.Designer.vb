<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResistConstractionInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResistConstractionInfo))
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ConstNameTextBox = New System.Windows.Forms.TextBox()
        Me.ConstCompanyTextBox = New System.Windows.Forms.TextBox()
        Me.ConstChiefTextBox = New System.Windows.Forms.TextBox()
        Me.TestCompanyTextBox = New System.Windows.Forms.TextBox()
        Me.TestChiefTextBox = New System.Windows.Forms.TextBox()
        Me.ReportSettingButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(442, 386)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 1
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "工事名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "工事会社"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "工事会社責任者"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "試験会社"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 276)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "試験会社責任者"
        '
        'ConstNameTextBox
        '
        Me.ConstNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConstNameTextBox.Location = New System.Drawing.Point(132, 45)
        Me.ConstNameTextBox.Name = "ConstNameTextBox"
        Me.ConstNameTextBox.Size = New System.Drawing.Size(385, 19)
        Me.ConstNameTextBox.TabIndex = 7
        '
        'ConstCompanyTextBox
        '
        Me.ConstCompanyTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConstCompanyTextBox.Location = New System.Drawing.Point(132, 102)
        Me.ConstCompanyTextBox.Name = "ConstCompanyTextBox"
        Me.ConstCompanyTextBox.Size = New System.Drawing.Size(385, 19)
        Me.ConstCompanyTextBox.TabIndex = 8
        '
        'ConstChiefTextBox
        '
        Me.ConstChiefTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConstChiefTextBox.Location = New System.Drawing.Point(132, 159)
        Me.ConstChiefTextBox.Name = "ConstChiefTextBox"
        Me.ConstChiefTextBox.Size = New System.Drawing.Size(385, 19)
        Me.ConstChiefTextBox.TabIndex = 9
        '
        'TestCompanyTextBox
        '
        Me.TestCompanyTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestCompanyTextBox.Location = New System.Drawing.Point(132, 216)
        Me.TestCompanyTextBox.Name = "TestCompanyTextBox"
        Me.TestCompanyTextBox.Size = New System.Drawing.Size(385, 19)
        Me.TestCompanyTextBox.TabIndex = 10
        '
        'TestChiefTextBox
        '
        Me.TestChiefTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestChiefTextBox.Location = New System.Drawing.Point(132, 273)
        Me.TestChiefTextBox.Name = "TestChiefTextBox"
        Me.TestChiefTextBox.Size = New System.Drawing.Size(385, 19)
        Me.TestChiefTextBox.TabIndex = 11
        '
        'ReportSettingButton
        '
        Me.ReportSettingButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportSettingButton.Location = New System.Drawing.Point(442, 347)
        Me.ReportSettingButton.Name = "ReportSettingButton"
        Me.ReportSettingButton.Size = New System.Drawing.Size(75, 23)
        Me.ReportSettingButton.TabIndex = 12
        Me.ReportSettingButton.Text = "帳票設定"
        Me.ReportSettingButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(442, 308)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 13
        Me.SaveButton.Text = "保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'FormResistConstractionInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 421)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ReportSettingButton)
        Me.Controls.Add(Me.TestChiefTextBox)
        Me.Controls.Add(Me.TestCompanyTextBox)
        Me.Controls.Add(Me.ConstChiefTextBox)
        Me.Controls.Add(Me.ConstCompanyTextBox)
        Me.Controls.Add(Me.ConstNameTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ReturnButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormResistConstractionInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 工事情報登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ConstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConstCompanyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConstChiefTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TestCompanyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TestChiefTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReportSettingButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class

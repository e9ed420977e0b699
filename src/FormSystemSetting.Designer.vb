<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSystemSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSystemSetting))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TestDataDirTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReportDataDirTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureDataTextBox = New System.Windows.Forms.TextBox()
        Me.TestDataReferButton = New System.Windows.Forms.Button()
        Me.ReportDataReferButton = New System.Windows.Forms.Button()
        Me.PictureDataReferButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ReturnButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "試験データファイル保存フォルダ"
        '
        'TestDataDirTextBox
        '
        Me.TestDataDirTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestDataDirTextBox.Location = New System.Drawing.Point(188, 49)
        Me.TestDataDirTextBox.Name = "TestDataDirTextBox"
        Me.TestDataDirTextBox.Size = New System.Drawing.Size(281, 19)
        Me.TestDataDirTextBox.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "帳票データファイル保存フォルダ"
        '
        'ReportDataDirTextBox
        '
        Me.ReportDataDirTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportDataDirTextBox.Location = New System.Drawing.Point(188, 109)
        Me.ReportDataDirTextBox.Name = "ReportDataDirTextBox"
        Me.ReportDataDirTextBox.Size = New System.Drawing.Size(281, 19)
        Me.ReportDataDirTextBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "写真フォルダ"
        '
        'PictureDataTextBox
        '
        Me.PictureDataTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureDataTextBox.Location = New System.Drawing.Point(188, 169)
        Me.PictureDataTextBox.Name = "PictureDataTextBox"
        Me.PictureDataTextBox.Size = New System.Drawing.Size(281, 19)
        Me.PictureDataTextBox.TabIndex = 5
        '
        'TestDataReferButton
        '
        Me.TestDataReferButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestDataReferButton.Location = New System.Drawing.Point(475, 47)
        Me.TestDataReferButton.Name = "TestDataReferButton"
        Me.TestDataReferButton.Size = New System.Drawing.Size(75, 23)
        Me.TestDataReferButton.TabIndex = 6
        Me.TestDataReferButton.Text = "参照"
        Me.TestDataReferButton.UseVisualStyleBackColor = True
        '
        'ReportDataReferButton
        '
        Me.ReportDataReferButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportDataReferButton.Location = New System.Drawing.Point(475, 107)
        Me.ReportDataReferButton.Name = "ReportDataReferButton"
        Me.ReportDataReferButton.Size = New System.Drawing.Size(75, 23)
        Me.ReportDataReferButton.TabIndex = 7
        Me.ReportDataReferButton.Text = "参照"
        Me.ReportDataReferButton.UseVisualStyleBackColor = True
        '
        'PictureDataReferButton
        '
        Me.PictureDataReferButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureDataReferButton.Location = New System.Drawing.Point(475, 167)
        Me.PictureDataReferButton.Name = "PictureDataReferButton"
        Me.PictureDataReferButton.Size = New System.Drawing.Size(75, 23)
        Me.PictureDataReferButton.TabIndex = 8
        Me.PictureDataReferButton.Text = "参照"
        Me.PictureDataReferButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(475, 238)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ReturnButton
        '
        Me.ReturnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnButton.Location = New System.Drawing.Point(475, 276)
        Me.ReturnButton.Name = "ReturnButton"
        Me.ReturnButton.Size = New System.Drawing.Size(75, 23)
        Me.ReturnButton.TabIndex = 10
        Me.ReturnButton.Text = "戻る"
        Me.ReturnButton.UseVisualStyleBackColor = True
        '
        'FormSystemSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 311)
        Me.Controls.Add(Me.ReturnButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.PictureDataReferButton)
        Me.Controls.Add(Me.ReportDataReferButton)
        Me.Controls.Add(Me.TestDataReferButton)
        Me.Controls.Add(Me.PictureDataTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ReportDataDirTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TestDataDirTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSystemSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "水圧・満水試験システム「みるみるくん」 システム設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestDataDirTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReportDataDirTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureDataTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TestDataReferButton As System.Windows.Forms.Button
    Friend WithEvents ReportDataReferButton As System.Windows.Forms.Button
    Friend WithEvents PictureDataReferButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton As System.Windows.Forms.Button
End Class

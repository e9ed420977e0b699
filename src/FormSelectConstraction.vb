''' <summary>
''' Lists construction records from the master data in a grid. Registering opens
''' FormResistMasterData and then reloads the grid. Next passes the first cell of the selected row
''' to FormSelectReportData. This form hides itself while each child dialog is shown modally and
''' reappears when the dialog returns. The load handler and the register handler share the same
''' fallback table schema and the same grid column mapping.
''' </summary>
Public Class FormSelectConstraction

    '登録ボタン
    Private Sub ResistConstractionInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResistConstractionInfoButton.Click

        '非表示
        Me.Visible = False

        'フォーム生成
        Dim form As FormResistMasterData = New FormResistMasterData(True)

        'フォームの表示
        form.ShowDialog()
        ' Dispose is needed because a form shown with ShowDialog is not disposed when it closes.
        form.Dispose()
        Me.Visible = True

        ' データテーブルに代入する
        Dim dt As DataTable
        ' The table is fetched again so that rows added in the registration dialog appear in the
        ' grid.
        dt = ModuleMasterDataManage.GetConstractionInfoMaster()

        ' When the master returns Nothing, an empty table with the same five column names is used.
        ' The named grid columns then still bind, and the grid shows headers with no rows.
        If IsNothing(dt) Then
            dt = New DataTable("工事情報テーブル")
            dt.Columns.Add(New DataColumn("工事名称", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("工事会社", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("工事会社責任者", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("試験会社", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("試験会社責任者", System.Type.GetType("System.String")))
        End If

        'グリッドビューに表示する。
        Me.DataGridView1.AutoGenerateColumns = False
        ' AutoGenerateColumns is off before binding so only the designer columns appear; each is
        ' mapped to a table column by name first.
        Me.DataGridView1.Columns.Item("const_name_column").DataPropertyName = "工事名称"
        Me.DataGridView1.Columns.Item("const_comp_column").DataPropertyName = "工事会社"
        Me.DataGridView1.Columns.Item("const_chief_column").DataPropertyName = "工事会社責任者"
        Me.DataGridView1.Columns.Item("test_comp_column").DataPropertyName = "試験会社"
        Me.DataGridView1.Columns.Item("test_chief_column").DataPropertyName = "試験会社責任者"
        Me.DataGridView1.DataSource = dt
    End Sub

    '次へボタン
    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' If no row is selected, an empty name is passed to the next form.
        Dim strName As String = ""
        If (Me.DataGridView1.SelectedRows.Count > 0) Then
            ' This takes the value of the first cell in the first selected row. With
            ' FullRowSelect, selecting any cell selects the whole row.
            strName = Me.DataGridView1.SelectedRows.Item(0).Cells.Item(0).Value
        End If

        '非表示
        Me.Visible = False

        'フォーム生成
        Dim form As FormSelectReportData = New FormSelectReportData(strName)

        'フォームの表示
        form.ShowDialog()
        ' The dialog is disposed and this form is shown again, so the user returns to the list
        ' when the report form closes.
        form.Dispose()
        Me.Visible = True
    End Sub

    '戻るボタン
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        Me.Close()
    End Sub

    '画面初期表示
    Private Sub FormSelectConstraction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' データテーブルに代入する
        Dim dt As DataTable
        ' This repeats the register handler's fetch and fallback, so the grid starts with the same
        ' schema in both paths.
        dt = ModuleMasterDataManage.GetConstractionInfoMaster()

        '工事情報の登録がない場合はテーブルを用意
        If IsNothing(dt) Then
            dt = New DataTable("工事情報テーブル")
            dt.Columns.Add(New DataColumn("工事名称", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("工事会社", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("工事会社責任者", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("試験会社", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("試験会社責任者", System.Type.GetType("System.String")))
        End If

        'グリッドビューに表示する。
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.Columns.Item("const_name_column").DataPropertyName = "工事名称"
        Me.DataGridView1.Columns.Item("const_comp_column").DataPropertyName = "工事会社"
        Me.DataGridView1.Columns.Item("const_chief_column").DataPropertyName = "工事会社責任者"
        Me.DataGridView1.Columns.Item("test_comp_column").DataPropertyName = "試験会社"
        Me.DataGridView1.Columns.Item("test_chief_column").DataPropertyName = "試験会社責任者"
        Me.DataGridView1.DataSource = dt

        '選択表示抑制
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        ' Binding can select the first row automatically. Clearing the selection means Next passes
        ' an empty name unless the user picks a row.
        Me.DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' This handler does nothing, so binding and formatting errors are ignored instead of raising
    ''' the grid's default error dialog.
    ''' </summary>
    Private Sub DataGridView_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Return
    End Sub

End Class

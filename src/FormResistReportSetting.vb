''' <summary>
''' Edits one construction's report settings, held in a single DataSet with three tables. The
''' タイトルテーブル table holds report titles with selection flags, the 備考テーブル table holds one note, and
''' the 配管用途テーブル table records, per pipe use and pipe material, whether the material is selected and
''' which connection types apply. The constructor loads the settings or falls back to defaults, adds
''' any missing table with its columns, binds the grids to master tables and, when no pipe-use rows
''' exist, seeds every combination. Choosing a use or entering a material row first writes the
''' previous use/material pair's check marks back through UpdatePipeUseTable, then redraws the grids
''' from the table for the new pair. Saving commits the last pair, drops rows whose names are no
''' longer in the masters, stores the DataSet and closes; otherwise m_EditFlag drives a discard
''' prompt on closing.
''' </summary>
Public Class FormResistReportSetting
    Dim m_ReportSettingDataSet As DataSet               '工事情報設定
    ''' <summary>
    ''' Together with m_SelectedPipeMaterial, names the pair the grids currently show;
    ''' UpdatePipeUseTable writes the grid check marks back under this pair, so it must still hold
    ''' the old value when that call runs.
    ''' </summary>
    Dim m_SelectedPipeUse As String = ""            '選択されている配管用途
    Dim m_SelectedPipeMaterial As String = ""       '選択されている配管材料
    ''' <summary>
    ''' Set by note edits, title changes and check-column clicks, and cleared after loading and
    ''' after saving; FormClosing asks before discarding while it is True.
    ''' </summary>
    Dim m_EditFlag As Boolean = False                   '編集したか否か

    Public Sub New(ByVal const_name As String)
        MyBase.New()
        Me.InitializeComponent()

        '工事名
        ConstractionNameLabel.Text = const_name

        '帳票設定取得
        m_ReportSettingDataSet = GetReportSetting(const_name)
        '帳票設定が取得できないときはデフォルトを読み込む。
        If m_ReportSettingDataSet.Tables.Count = 0 Then
            ' A DataSet with no tables counts as a failed read; the default setting replaces it
            ' and the warning is shown while the form is being built.
            m_ReportSettingDataSet = GetDefaultReportSetting()
            MessageBox.Show("帳票設定ファイルの読み込みに失敗しました。" & vbCrLf & "デフォルトの帳票設定ファイルの内容を表示します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        'タイトルテーブル取得
        Dim ReportTitleTable As DataTable = m_ReportSettingDataSet.Tables.Item("タイトルテーブル")
        ' Each table missing from the loaded DataSet is created with the columns the rest of the
        ' form reads, so later Tables.Item lookups by these names find a table.
        If IsNothing(ReportTitleTable) Then
            ReportTitleTable = New DataTable("タイトルテーブル")
            ReportTitleTable.Columns.Add(New DataColumn("選択", System.Type.GetType("System.Boolean")))
            ReportTitleTable.Columns.Add(New DataColumn("タイトル", System.Type.GetType("System.String")))
            m_ReportSettingDataSet.Tables.Add(ReportTitleTable)
        End If

        '帳票タイトル表示
        TitleDataGridView.AutoGenerateColumns = False
        ' Automatic column generation is off, so the designer columns are bound to the table
        ' columns by name and must carry these column names.
        TitleDataGridView.Columns("title_select_column").DataPropertyName = "選択"
        TitleDataGridView.Columns("title_name_column").DataPropertyName = "タイトル"
        TitleDataGridView.DataSource = ReportTitleTable

        '備考テーブル取得
        Dim ReportNoteTable As DataTable = m_ReportSettingDataSet.Tables.Item("備考テーブル")
        If IsNothing(ReportNoteTable) Then
            ReportNoteTable = New DataTable("備考テーブル")
            ReportNoteTable.Columns.Add(New DataColumn("備考", System.Type.GetType("System.String")))
            ' A new note table gets one empty row because NoteTextBox_TextChanged writes to row 0.
            Dim newRow As DataRow = ReportNoteTable.NewRow
            newRow("備考") = ""
            ReportNoteTable.Rows.Add(newRow)
            m_ReportSettingDataSet.Tables.Add(ReportNoteTable)
        End If

        '備考表示
        If (ReportNoteTable.Rows.Count > 0) Then
            ' Assigning Text raises NoteTextBox_TextChanged, which copies the text back and sets
            ' m_EditFlag, hence the reset below.
            NoteTextBox.Text = CStr(ReportNoteTable.Rows(0).Item(0))
            '読み込みによる変更は編集として扱わない。
            m_EditFlag = False
        End If

        '配管用途テーブル取得
        Dim ReportPipeUseTable As DataTable = m_ReportSettingDataSet.Tables.Item("配管用途テーブル")
        If IsNothing(ReportPipeUseTable) Then
            ReportPipeUseTable = New DataTable("配管用途テーブル")
            ReportPipeUseTable.Columns.Add(New DataColumn("配管用途", System.Type.GetType("System.String")))
            ReportPipeUseTable.Columns.Add(New DataColumn("配管材料", System.Type.GetType("System.String")))
            ReportPipeUseTable.Columns.Add(New DataColumn("配管材料選択", System.Type.GetType("System.Boolean")))
            ReportPipeUseTable.Columns.Add(New DataColumn("接合種別", System.Type.GetType("System.String")))
            m_ReportSettingDataSet.Tables.Add(ReportPipeUseTable)
        End If

        '配管用途マスタ 読み込み
        Dim PipeUseMasterTable As New DataTable
        ' If a master cannot be read, the control stays unbound and the local table stays the
        ' empty one created above, which also makes the seeding loop below add nothing.
        Try
            PipeUseMasterTable = GetPipeUseMaster()
            PipeUseComboBox.DataSource = PipeUseMasterTable
            PipeUseComboBox.DisplayMember = "名称"
            PipeUseComboBox.ValueMember = "名称"
            ' No use is selected here; FormResistReportSetting_Shown picks the first one once the
            ' form is displayed, and that fills the material and connection grids.
            PipeUseComboBox.SelectedIndex = -1
        Catch
            '取得できないときは何もしない。
        End Try

        '配管材料マスタ 読み込み
        Dim PipeMaterialMasterTable As New DataTable
        Try
            PipeMaterialMasterTable = GetPipeMaterialMaster()
            PipeMaterialDataGridView.AutoGenerateColumns = False
            PipeMaterialDataGridView.Columns("pm_name_column").DataPropertyName = "名称"
            PipeMaterialDataGridView.DataSource = PipeMaterialMasterTable
        Catch
            '取得できないときは何もしない。
        End Try

        '接合種別マスタ 読み込み
        Dim ConnectTypeMasterTable As New DataTable
        Try
            ConnectTypeMasterTable = GetConnectTypeMaster()
            ConnectTypeDataGridView.AutoGenerateColumns = False
            ConnectTypeDataGridView.Columns("ct_name_column").DataPropertyName = "名称"
            ConnectTypeDataGridView.DataSource = ConnectTypeMasterTable
        Catch
            '取得できない時は何もしない。
        End Try

        '配管用途テーブルが空の時は全てを選択にする。
        If (ReportPipeUseTable.Rows.Count = 0) Then
            ' Seeds the full cross product with every material selected; for example, 2 uses, 3
            ' materials and 4 connection types give 24 rows.
            For Each PipeUseRow As DataRow In PipeUseMasterTable.Rows
                For Each PipeMaterialRow As DataRow In PipeMaterialMasterTable.Rows
                    For Each ConnectTypeRow As DataRow In ConnectTypeMasterTable.Rows
                        Dim newRow As DataRow = ReportPipeUseTable.NewRow
                        newRow("配管用途") = PipeUseRow.Item("名称")
                        newRow("配管材料") = PipeMaterialRow.Item("名称")
                        newRow("配管材料選択") = True
                        newRow("接合種別") = ConnectTypeRow.Item("名称")
                        ReportPipeUseTable.Rows.Add(newRow)
                    Next
                Next
            Next
        End If
    End Sub

    '閉じる
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        Me.Close()
    End Sub

    '個々の配管用途に設定されている配管材料を表示
    Private Sub UpdatePipeMaterialDataGridView(ByVal pipe_use As String)
        '全ての行に対して、引数で指定された配管用途の場合の設定状況を表示する。（とりあえず指定された配管用途に対して選択されているかどうかを表示）
        ' The first material row becomes the grid's current row before its check marks change, so
        ' that RowEnter, raised now, writes back the previous use's settings unchanged, and so that
        ' clicking any other row afterwards raises RowEnter again.
        If PipeMaterialDataGridView.RowCount > 0 Then
            PipeMaterialDataGridView.CurrentCell = PipeMaterialDataGridView.Rows(0).Cells("pm_name_column")
        End If

        ' A material is checked only when some row for this use and material has 配管材料選択 True; the
        ' connection types of those rows do not matter here.
        Dim RowCount As Integer = PipeMaterialDataGridView.RowCount
        For i As Integer = 0 To RowCount - 1
            Dim pipe_material As String                                     '配管材料
            pipe_material = PipeMaterialDataGridView.Rows(i).Cells.Item("pm_name_column").Value

            Dim ReportPipeUseTable As DataTable                             '配管用途テーブル
            ReportPipeUseTable = m_ReportSettingDataSet.Tables.Item("配管用途テーブル")

            Dim FindRowsArray As DataRow()                                  '指定された配管用途、配管材料、配管材料選択に一致する行
            FindRowsArray = ReportPipeUseTable.Select("配管用途='" & pipe_use & "' AND 配管材料='" & pipe_material & "' AND 配管材料選択=True")
            If FindRowsArray.Count > 0 Then
                '存在すればその行の配管材料選択カラムをONにする。
                PipeMaterialDataGridView.Rows(i).Cells("pm_select_column").Value = True
            Else
                'なければOFFにする。
                PipeMaterialDataGridView.Rows(i).Cells("pm_select_column").Value = False
            End If

        Next

        ' The first material becomes the selected one and its connection types are shown;
        ' m_SelectedPipeUse still holds the previous use at this point, which is why the use is
        ' passed in explicitly.
        PipeMaterialDataGridView.ClearSelection()
        If PipeMaterialDataGridView.RowCount > 0 Then
            PipeMaterialDataGridView.Rows(0).Selected = True
            m_SelectedPipeMaterial = PipeMaterialDataGridView.SelectedRows(0).Cells.Item("pm_name_column").Value
            UpdateConnectTypeDataGridView(pipe_use, m_SelectedPipeMaterial)
        End If

    End Sub

    '個々の配管材料に選択されている接合種別を表示
    Private Sub UpdateConnectTypeDataGridView(ByVal pipe_use As String, ByVal pipe_material As String)
        '全ての行に対して、引数で指定された配管用途および配管材料の場合の設定状況を表示する。

        Dim RowCount As Integer = ConnectTypeDataGridView.RowCount
        ' A connection type is checked when any row exists for the use, material and type,
        ' whatever its 配管材料選択 value; rows stored without a 接合種別 never match, so unchecked types
        ' come back unchecked.
        For i As Integer = 0 To RowCount - 1
            Dim connect_type As String                                     '接合種別
            connect_type = ConnectTypeDataGridView.Rows(i).Cells.Item("ct_name_column").Value

            Dim ReportPipeUseTable As DataTable                             '配管用途テーブル
            ReportPipeUseTable = m_ReportSettingDataSet.Tables.Item("配管用途テーブル")

            Dim FindRowsArray As DataRow()                                  '指定された配管用途、配管材料、接合種別に一致する行
            FindRowsArray = ReportPipeUseTable.Select("配管用途='" & pipe_use & "' AND 配管材料='" & pipe_material & "' AND 接合種別='" & connect_type & "'")
            If FindRowsArray.Count > 0 Then
                '存在すればその行の接合種別選択カラムをONにする。
                ConnectTypeDataGridView.Rows(i).Cells("ct_select_column").Value = True
            Else
                'なければOFFにする。
                ConnectTypeDataGridView.Rows(i).Cells("ct_select_column").Value = False
            End If

        Next
    End Sub

    '指定された配管用途と配管材料の行のデータを更新
    Private Sub UpdatePipeUseTable()
        Dim ReportPipeUseTable As DataTable                                  '配管用途テーブル
        ReportPipeUseTable = m_ReportSettingDataSet.Tables.Item("配管用途テーブル")

        Dim DeleteRowsArray As DataRow()                                       '同じ条件の既存の行の配列
        ' Replace-all for the current pair: every stored row for it is removed before the grids'
        ' current state is added back, so repeated calls do not pile up duplicate rows.
        DeleteRowsArray = ReportPipeUseTable.Select("配管用途='" & m_SelectedPipeUse & "' AND 配管材料='" & m_SelectedPipeMaterial & "'")

        '同じ配管用途および配管材料の既存データを削除
        For Each DeleteRow As DataRow In DeleteRowsArray
            m_ReportSettingDataSet.Tables.Item("配管用途テーブル").Rows.Remove(DeleteRow)
        Next

        Dim PipeMaterialRow As DataGridViewRow                                      '配管材料行

        '選択されている配管材料を検索
        Dim materialSelectedRowIndex As Integer = -1
        For Each PipeMaterialRow In PipeMaterialDataGridView.Rows
            If PipeMaterialRow.Cells("pm_name_column").Value = m_SelectedPipeMaterial Then
                materialSelectedRowIndex = PipeMaterialRow.Index
                Exit For
            End If
        Next

        ' When the recorded material is not in the grid, such as the empty name before anything
        ' was selected, the old rows are only removed and nothing is added.
        If (materialSelectedRowIndex >= 0) Then
            '選択されている配管材料が検索できる場合
            '接合種別のすべてに対して新規行を適用する。
            For i As Integer = 0 To (ConnectTypeDataGridView.RowCount - 1)
                ' One row is added per connection type, checked or not, each repeating the
                ' material's check state, and an unchecked type leaves 接合種別 unset. For example,
                ' with 3 types of which 2 are checked, 3 rows are added and one has no type, so
                ' the material's selection stays recorded even when no type is chosen.
                Dim newRow As DataRow = m_ReportSettingDataSet.Tables.Item("配管用途テーブル").NewRow       '追加する行
                newRow.Item("配管用途") = m_SelectedPipeUse
                newRow.Item("配管材料") = m_SelectedPipeMaterial
                ' A missing or unreadable check value is stored as False.
                Try
                    '配管材料の選択状態を設定する。
                    If Not IsNothing(PipeMaterialDataGridView.Rows(materialSelectedRowIndex).Cells("pm_select_column").Value) Then
                        newRow("配管材料選択") = PipeMaterialDataGridView.Rows(materialSelectedRowIndex).Cells("pm_select_column").Value
                    Else
                        newRow("配管材料選択") = False
                    End If
                Catch ex As Exception
                    newRow.Item("配管材料選択") = False
                End Try
                Dim connectTypeString As String                                 '接合種別文字列
                If CBool(ConnectTypeDataGridView.Rows(i).Cells.Item("ct_select_column").Value) Then
                    connectTypeString = ConnectTypeDataGridView.Rows(i).Cells.Item("ct_name_column").Value
                    newRow("接合種別") = connectTypeString                          '追加する行の接合種別
                End If
                m_ReportSettingDataSet.Tables.Item("配管用途テーブル").Rows.Add(newRow)
            Next
        End If

    End Sub
    '配管用途選択時
    Private Sub PipeUseComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeUseComboBox.SelectedIndexChanged
        Dim pipe_use As String = ""                     '配管用途
        If (PipeUseComboBox.SelectedIndex >= 0) Then
            ' With nothing selected the use stays empty, and the grids are redrawn for that empty
            ' use.
            Dim dataRowView As DataRowView = CType(PipeUseComboBox.SelectedItem(), DataRowView)
            pipe_use = dataRowView.Row.Item("名称").ToString

        End If

        '前回の設定変更を反映する。
        UpdatePipeUseTable()

        ' The order matters: the previous pair is written back before the grid is redrawn and
        ' before m_SelectedPipeUse changes. Otherwise the old check marks would be saved under the
        ' new use or lost.
        UpdatePipeMaterialDataGridView(pipe_use)

        '選択された行を記録
        m_SelectedPipeUse = pipe_use
    End Sub

    '配管材料選択時
    Private Sub PipeMaterialDataGridView_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PipeMaterialDataGridView.RowEnter
        Dim pipe_material As String = ""                         '配管材料
        ' Same write-back-then-redraw order as the use combo box: UpdatePipeUseTable still sees
        ' the previously entered material, and m_SelectedPipeMaterial moves to the new row only
        ' afterwards.
        pipe_material = PipeMaterialDataGridView.Rows(e.RowIndex).Cells("pm_name_column").Value

        '前回の設定変更を反映する。
        UpdatePipeUseTable()

        UpdateConnectTypeDataGridView(m_SelectedPipeUse, pipe_material)

        '選択された行を記録
        m_SelectedPipeMaterial = pipe_material
    End Sub

    '帳票タイトル選択時
    Private Sub TitleDataGridView_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles TitleDataGridView.CellClick
        '選択列の時
        Try
            ' Column 0 is treated as the selection check column; a click there counts as an edit
            ' even if the value ends up unchanged.
            If e.ColumnIndex = 0 Then
                m_EditFlag = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    '帳票タイトル追加ボタン
    Private Sub TitleAddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleAddButton.Click
        '既存の同名タイトルを検索
        Dim FindRowsArray As DataRow()
        ' Single quotes are doubled so the typed title can sit inside the filter's quoted literal;
        ' an exact match blocks the add.
        FindRowsArray = m_ReportSettingDataSet.Tables.Item("タイトルテーブル").Select("タイトル='" & Replace(AddTitleTextBox.Text, "'", "''") & "'")

        If FindRowsArray.Count > 0 Then
            '既に同名が存在するとき確認
            MessageBox.Show("帳票タイトル[" & AddTitleTextBox.Text & "]は既に登録されています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            Dim newRow As DataRow = m_ReportSettingDataSet.Tables.Item("タイトルテーブル").NewRow
            ' New titles start unselected.
            newRow("選択") = False
            newRow("タイトル") = AddTitleTextBox.Text
            m_ReportSettingDataSet.Tables.Item("タイトルテーブル").Rows.Add(newRow)
            m_EditFlag = True
        End If
    End Sub

    '帳票タイトル削除ボタン
    Private Sub TitleDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleDeleteButton.Click
        Dim CurrentGridViewRow As DataGridViewRow
        Dim CurrentRowView As DataRowView
        Dim CurrentDataRow As DataRow

        ' Each guard leaves without change when there is no current row or it is not bound to a
        ' DataRow.
        If IsNothing(TitleDataGridView.CurrentRow) Then
            Exit Sub
        End If

        CurrentGridViewRow = TitleDataGridView.CurrentRow
        CurrentRowView = CType(CurrentGridViewRow.DataBoundItem, DataRowView)
        If IsNothing(CurrentRowView) Then
            Exit Sub
        End If
        CurrentDataRow = CurrentRowView.Row
        If IsNothing(CurrentDataRow) Then
            Exit Sub
        End If

        ' The default button is No, so pressing Enter keeps the title.
        If (MessageBox.Show("帳票タイトル[" + CurrentDataRow.Item("タイトル") + "]を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
            m_ReportSettingDataSet.Tables.Item("タイトルテーブル").Rows.Remove(CurrentDataRow)
            m_EditFlag = True
        End If
    End Sub

    '保存ボタン
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        '編集中の用途および材料に対する設定を追加更新する。
        UpdatePipeUseTable()

        '存在しない項目をチェックし削除する。
        Dim PipeUseMasterTable As DataTable
        Dim PipeMaterialMasterTable As DataTable
        Dim ConnectTypeMasterTable As DataTable
        ' The masters are read again here, so rows naming a use, material or connection type that
        ' the masters no longer contain are dropped before storing.
        PipeUseMasterTable = GetPipeUseMaster()
        PipeMaterialMasterTable = GetPipeMaterialMaster()
        ConnectTypeMasterTable = GetConnectTypeMaster()

        'テーブルをスキャンし、マスタに存在しない行を配列に入れる
        Dim RemoveList As New ArrayList
        ' Rows are collected first and removed afterwards, since removing from Rows while
        ' enumerating it would break the For Each.
        For Each PipeUseRow As DataRow In m_ReportSettingDataSet.Tables.Item("配管用途テーブル").Rows
            If (0 = PipeUseMasterTable.Select("名称='" + PipeUseRow.Item("配管用途") + "'").Count) Then
                RemoveList.Add(PipeUseRow)
            ElseIf (0 = PipeMaterialMasterTable.Select("名称='" + PipeUseRow.Item("配管材料") + "'").Count) Then
                RemoveList.Add(PipeUseRow)
            ElseIf (0 = ConnectTypeMasterTable.Select("名称='" + PipeUseRow.Item("接合種別") + "'").Count) Then
                RemoveList.Add(PipeUseRow)
            End If
        Next

        'リストに該当する行を削除する
        For Each removeRow As DataRow In RemoveList
            m_ReportSettingDataSet.Tables.Item("配管用途テーブル").Rows.Remove(removeRow)
        Next

        '設定の保存
        UpdateReportSetting(ConstractionNameLabel.Text, m_ReportSettingDataSet)
        MessageBox.Show("保存しました。")

        ' The flag is cleared before Close so FormClosing does not ask about discarding what was
        ' just stored.
        m_EditFlag = False

        Me.Close()
    End Sub

    '備考更新時
    Private Sub NoteTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteTextBox.TextChanged
        ' Writes into the note table's first row and first column, the same cell the constructor
        ' reads back.
        m_ReportSettingDataSet.Tables.Item("備考テーブル").Rows(0).Item(0) = NoteTextBox.Text
        m_EditFlag = True

    End Sub

    Private Sub FormResistReportSetting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        '最初の配管用途を選択
        If (PipeUseComboBox.Items.Count > 0) Then
            ' Raises PipeUseComboBox_SelectedIndexChanged, which fills the material and connection
            ' grids for the first use.
            PipeUseComboBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' As with titles, a click in the check column counts as an edit; the values themselves are
    ''' read from the grid later by UpdatePipeUseTable.
    ''' </summary>
    Private Sub PipeMaterialDataGridView_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PipeMaterialDataGridView.CellClick
        '選択列の時
        Try
            If e.ColumnIndex = 0 Then
                m_EditFlag = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Connection-type check clicks only mark the form as edited; they reach the table when the
    ''' pair is next written back.
    ''' </summary>
    Private Sub ConnectTypeDataGridView_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ConnectTypeDataGridView.CellClick
        '選択列の時
        Try
            If e.ColumnIndex = 0 Then
                m_EditFlag = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FormResistReportSetting_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (m_EditFlag = True) Then
            ' Answering No cancels the close and keeps the form open with its edits.
            If (MessageBox.Show("帳票設定は保存されていません。" + vbCrLf + "保存せずに戻ると編集した内容は破棄されます。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError for all three grids keeps the grid's default error dialog from appearing,
    ''' so bad cell values are ignored.
    ''' </summary>
    Private Sub DataGridView_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles TitleDataGridView.DataError, PipeMaterialDataGridView.DataError, ConnectTypeDataGridView.DataError
        '何もしない
    End Sub
End Class

' Lets the user view and edit several master tables in a tabbed form. Each table is held in memory
' as a DataTable bound to its own grid, and is written back only when that tab's save button is
' pressed. Load fetches every table from ModuleMasterDataManage, binds it with fixed column
' mappings, and starts an Application.Idle handler that keeps one blank row at the end of each
' editable table; the save paths strip that row again before writing. Begin- and end-edit handlers
' lock fixed rows, check keyword format and uniqueness, and roll back rejected values from a
' shared pre-edit copy. Switching tabs or closing compares the tab named in m_SelectedTabName with
' a fresh database read and asks before discarding edits, while construction info is edited
' through a separate dialog and its deletions are written at once.
Imports System.Text.RegularExpressions

Public Class FormResistMasterData
    ''' <summary>
    ''' Each of these is fetched once in Load and set as a grid's DataSource. Grid edits, row
    ''' removals, the blank-row upkeep and the discard reload in TabControl1_Selecting all act on
    ''' these same instances.
    ''' </summary>
    Private m_UserIdTable As DataTable
    Private m_BuildingTypeTable As DataTable
    Private m_RoomTypeTable As DataTable
    Private m_PipeUseTable As DataTable
    Private m_PipeMaterialTable As DataTable
    Private m_ConnectTypeTable As DataTable
    Private m_ConstractionInfoTable As DataTable
    Private m_FixedBuildingTypeTable As DataTable
    Private m_FixedRoomTypeTable As DataTable
    Private m_FixedPipeUseTable As DataTable

    ''' <summary>
    ''' Holds the caption of the tab whose edits are checked on tab switch and on close.
    ''' TabControl1_Selecting later assigns SelectedTab.Text here, so every name in its Select Case
    ''' must match a tab caption exactly, and a name it does not list skips the unsaved check.
    ''' </summary>
    Private m_SelectedTabName As String = "担当者ID"
    Public Sub New(Optional ByVal select_constinfo As Boolean = False)

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Opening straight on the construction info tab also sets m_SelectedTabName to that tab,
        ' which no Select Case lists, so the first tab switch finds nothing unsaved to check.
        If select_constinfo = True Then
            Me.TabControl1.SelectTab(Me.ConstractionInfoTabPage)
            m_SelectedTabName = "工事情報"
        End If
    End Sub

    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        ' Closing raises FormClosing, so returning with unsaved edits on the current tab still
        ' asks for confirmation there.
        Me.Close()
    End Sub

    Private Sub DataGridView_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) _
    Handles PipeMaterialDataGridView.CellPainting, PipeUseDataGridView.CellPainting, RoomTypeDataGridView.CellPainting, BuildingTypeDataGridView.CellPainting, UserIDDataGridView.CellPainting, ConnectTypeDataGridView.CellPainting, ConstractionInfoDataGridView.CellPainting
        ' ColumnIndex is -1 for the row header, and RowIndex >= 0 leaves out the column header
        ' row, so only the headers of real rows are repainted here.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' 行ヘッダーの場合

            ' セルのデフォルトの描画を行う
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' 行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinking by 2 pixels on each side keeps the number off the header border; a 40x22
            ' header cell leaves a 36x18 text box. The drawn number is RowIndex + 1, so the first
            ' row shows 1.
            indexRect.Inflate(-2, -2)
            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
                indexRect, e.CellStyle.ForeColor, _
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            ' Marking the event handled stops the grid from painting the header again over the
            ' number just drawn.
            e.Handled = True
        End If
    End Sub

    Private Sub FormResistMasterData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The column mappings below rely on these tables having columns named ID, 名前, キーワード, 名称
        ' and 工事名称.
        m_UserIdTable = ModuleMasterDataManage.GetUserIdMaster
        m_BuildingTypeTable = ModuleMasterDataManage.GetBuildingTypeMaster
        m_RoomTypeTable = ModuleMasterDataManage.GetRoomTypeMaster
        m_PipeUseTable = ModuleMasterDataManage.GetPipeUseMaster
        m_PipeMaterialTable = ModuleMasterDataManage.GetPipeMaterialMaster
        m_ConnectTypeTable = ModuleMasterDataManage.GetConnectTypeMaster
        m_ConstractionInfoTable = ModuleMasterDataManage.GetConstractionInfoMaster

        ' 担当者マスタテーブル設定
        UserIDDataGridView.AutoGenerateColumns = False
        UserIDDataGridView.Columns("ui_id_column").DataPropertyName = "ID"
        UserIDDataGridView.Columns("ui_name_column").DataPropertyName = "名前"
        UserIDDataGridView.DataSource = m_UserIdTable

        ' 棟・工区マスタテーブル設定
        BuildingTypeDataGridView.AutoGenerateColumns = False
        BuildingTypeDataGridView.Columns("bt_kwd_column").DataPropertyName = "キーワード"
        BuildingTypeDataGridView.Columns("bt_name_column").DataPropertyName = "名称"
        BuildingTypeDataGridView.DataSource = m_BuildingTypeTable

        ' 室・系統データテーブル設定
        RoomTypeDataGridView.AutoGenerateColumns = False
        RoomTypeDataGridView.Columns("rt_kwd_column").DataPropertyName = "キーワード"
        RoomTypeDataGridView.Columns("rt_name_column").DataPropertyName = "名称"
        RoomTypeDataGridView.DataSource = m_RoomTypeTable

        ' 配管用途データテーブル設定
        PipeUseDataGridView.AutoGenerateColumns = False
        PipeUseDataGridView.Columns("pu_kwd_column").DataPropertyName = "キーワード"
        PipeUseDataGridView.Columns("pu_name_column").DataPropertyName = "名称"
        PipeUseDataGridView.DataSource = m_PipeUseTable

        ' 配管材料データテーブル設定
        PipeMaterialDataGridView.AutoGenerateColumns = False
        PipeMaterialDataGridView.Columns("pm_name_column").DataPropertyName = "名称"
        PipeMaterialDataGridView.DataSource = m_PipeMaterialTable

        ' 接合種別データテーブル設定
        ConnectTypeDataGridView.AutoGenerateColumns = False
        ConnectTypeDataGridView.Columns("ct_name_column").DataPropertyName = "名称"
        ConnectTypeDataGridView.DataSource = m_ConnectTypeTable

        ' 工事情報データテーブル設定
        ConstractionInfoDataGridView.AutoGenerateColumns = False
        ConstractionInfoDataGridView.Columns("ci_name_column").DataPropertyName = "工事名称"
        ConstractionInfoDataGridView.DataSource = m_ConstractionInfoTable

        For Each grid As DataGridView In EditableGrids
            grid.AllowUserToAddRows = False
        Next
        ' Attached only after every DataSource is set, because KeepEmptyRow reads each grid's
        ' DataSource as a DataTable as soon as the first Idle arrives. FormClosed detaches it.
        AddHandler Application.Idle, AddressOf KeepEmptyRow
    End Sub

    ''' <summary>
    ''' The grids whose rows are typed in. Mono's grid cannot add a row to a bound table through its
    ''' own new row, so each of these keeps an empty table row at its end in that place instead.
    ''' </summary>
    Private ReadOnly Property EditableGrids() As DataGridView()
        Get
            ' ConstractionInfoDataGridView is not listed, so it gets no trailing blank row and
            ' keeps its own AllowUserToAddRows setting; its rows change only through the
            ' construction info dialog and its delete button.
            Return {UserIDDataGridView, BuildingTypeDataGridView, RoomTypeDataGridView, PipeUseDataGridView, PipeMaterialDataGridView, ConnectTypeDataGridView}
        End Get
    End Property

    ''' <summary>
    ''' Keeps one empty row, at the end of each editable grid's table.
    ''' </summary>
    Private Sub KeepEmptyRow(ByVal sender As Object, ByVal e As EventArgs)
        For Each grid As DataGridView In EditableGrids
            ' A grid with a cell in edit mode is left alone on this pass, so no row is added or
            ' removed under the active editor. It is tidied on a later Idle once the edit ends.
            If grid.IsCurrentCellInEditMode Then
                Continue For
            End If
            ' Load set this DataSource to a DataTable, and this implicit conversion depends on
            ' that.
            Dim table As DataTable = grid.DataSource
            ' Select() returns a snapshot array, so rows can be removed from the table while
            ' looping. The last row is looked up again on every pass, so with rows [A, blank, B,
            ' blank] only the blank between A and B is removed.
            For Each row As DataRow In table.Select()
                If IsEmptyRow(row) AndAlso row IsNot table.Rows(table.Rows.Count - 1) Then
                    table.Rows.Remove(row)
                End If
            Next
            ' After the sweep, at most one blank row is left, and only at the end. A row is
            ' appended when the table is empty or its last row has data: [A, B] becomes [A, B,
            ' blank]. A fresh blank row is also added as soon as the user types into the old one.
            If table.Rows.Count = 0 OrElse Not IsEmptyRow(table.Rows(table.Rows.Count - 1)) Then
                table.Rows.Add(table.NewRow())
            End If
        Next
    End Sub

    Private Sub FormResistMasterData_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Application.Idle is a static event, so without this the handler would keep the closed
        ' form reachable and keep running against its grids.
        RemoveHandler Application.Idle, AddressOf KeepEmptyRow
    End Sub

    Private Function IsEmptyRow(ByVal row As DataRow) As Boolean
        ' A row counts as empty only when every column is DBNull; an empty string in any cell
        ' makes it a data row.
        Return row.ItemArray.All(Function(value) IsDBNull(value))
    End Function

    ''' <summary>
    ''' Drops the empty rows, which are no master data.
    ''' </summary>
    Private Sub DropEmptyRows(ByVal table As DataTable)
        ' Unlike KeepEmptyRow, this also removes the trailing blank row. The save handlers call it
        ' before writing, and the next Idle puts a blank row back into the bound table.
        For Each row As DataRow In table.Select()
            If IsEmptyRow(row) Then
                table.Rows.Remove(row)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks every grid row except the last for a DBNull or empty cell, then strips blank rows and
    ''' writes the whole user ID table.
    ''' </summary>
    Private Sub UserIdSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserIdSaveButton.Click
        Dim i2 As Integer
        Dim not_enough_input As Boolean = False

        ' Rows.Count includes the trailing blank row kept by KeepEmptyRow, so the loop stops at
        ' Count - 2 to skip it. With two data rows plus the blank row, Count is 3 and rows 0 and 1
        ' are checked. An empty grid gives an upper bound of -2 and checks nothing.
        Dim lastrow As Integer = Me.UserIDDataGridView.Rows.Count
        Dim lastcolumn As Integer = Me.UserIDDataGridView.Columns.Count
        For i = 0 To lastrow - 2
            For i2 = 0 To lastcolumn - 1
                ' NULLか空欄ならアウト
                If IsDBNull(Me.UserIDDataGridView.Rows(i).Cells(i2).Value) Then
                    not_enough_input = True
                    ' The first empty cell ends the inner loop, and the flag check below then ends
                    ' the outer one, so one message is shown however many cells are missing.
                    Exit For
                ElseIf Me.UserIDDataGridView.Rows(i).Cells(i2).Value = "" Then
                    not_enough_input = True
                    Exit For
                End If
            Next
            If not_enough_input Then
                Exit For
            End If
        Next

        If not_enough_input Then
            MessageBox.Show("未入力の項目があります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Nothing is written when any cell is missing, and the table keeps its blank rows.
            Exit Sub
        End If

        ' Blank rows, including the trailing one, are removed from the bound table itself before
        ' writing, so they never reach UpdateUserIdMaster.
        DropEmptyRows(m_UserIdTable)
        ' テーブル内容を保存する
        ModuleMasterDataManage.UpdateUserIdMaster(m_UserIdTable)

        MessageBox.Show("保存しました。")
    End Sub


    ''' <summary>
    ''' Uses the same missing-cell check as the user ID save, over the building type grid, then
    ''' writes a filtered copy.
    ''' </summary>
    Private Sub BuildingTypeSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuildingTypeSaveButton.Click
        Dim i2 As Integer
        Dim not_enough_input As Boolean = False

        Dim lastrow As Integer = Me.BuildingTypeDataGridView.Rows.Count
        Dim lastcolumn As Integer = Me.BuildingTypeDataGridView.Columns.Count
        For i = 0 To lastrow - 2
            For i2 = 0 To lastcolumn - 1
                ' NULLか空欄ならアウト
                If IsDBNull(Me.BuildingTypeDataGridView.Rows(i).Cells(i2).Value) Then
                    not_enough_input = True
                    Exit For
                ElseIf Me.BuildingTypeDataGridView.Rows(i).Cells(i2).Value = "" Then
                    not_enough_input = True
                    Exit For
                End If
            Next
            If not_enough_input Then
                Exit For
            End If
        Next

        If not_enough_input Then
            MessageBox.Show("未入力の項目があります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Blank rows are dropped from the bound table first, so the copy made next has none.
        DropEmptyRows(m_BuildingTypeTable)
        ' キーワードの重複確認は既に行っている

        ' 固定行を除去したデータテーブルを作成する
        Dim dt = m_BuildingTypeTable.Copy

        ' Rows whose keyword is 固定 are removed only from the copy, so they stay listed in the grid
        ' but are not passed to UpdateBuildingTypeMaster. The loop iterates the array Select
        ' returned and removes from dt.
        For Each row In dt.Select("キーワード='固定'")
            dt.Rows.Remove(row)
        Next

        ' テーブル内容を保存する
        ModuleMasterDataManage.UpdateBuildingTypeMaster(dt)

        MessageBox.Show("保存しました。")
    End Sub

    ''' <summary>
    ''' Follows the same flow as the building type save: missing-cell check, blank rows dropped, 固定
    ''' rows removed from a copy, and the copy written.
    ''' </summary>
    Private Sub RoomTypeSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoomTypeSaveButton.Click
        Dim i2 As Integer
        Dim not_enough_input As Boolean = False

        Dim lastrow As Integer = Me.RoomTypeDataGridView.Rows.Count
        Dim lastcolumn As Integer = Me.RoomTypeDataGridView.Columns.Count
        For i = 0 To lastrow - 2
            For i2 = 0 To lastcolumn - 1
                ' NULLか空欄ならアウト
                If IsDBNull(Me.RoomTypeDataGridView.Rows(i).Cells(i2).Value) Then
                    not_enough_input = True
                    Exit For
                ElseIf Me.RoomTypeDataGridView.Rows(i).Cells(i2).Value = "" Then
                    not_enough_input = True
                    Exit For
                End If
            Next
            If not_enough_input Then
                Exit For
            End If
        Next

        If not_enough_input Then
            MessageBox.Show("未入力の項目があります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DropEmptyRows(m_RoomTypeTable)
        ' キーワードの重複確認は既に行っている

        ' 固定行を除去したデータテーブルを作成する
        Dim dt = m_RoomTypeTable.Copy

        For Each row In dt.Select("キーワード='固定'")
            dt.Rows.Remove(row)
        Next

        ' テーブル内容を保存する
        ModuleMasterDataManage.UpdateRoomTypeMaster(dt)

        MessageBox.Show("保存しました。")
    End Sub


    ''' <summary>
    ''' Follows the same flow as the building type save, for the pipe use table.
    ''' </summary>
    Private Sub PipeUseSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeUseSaveButton.Click
        Dim i2 As Integer
        Dim not_enough_input As Boolean = False

        Dim lastrow As Integer = Me.PipeUseDataGridView.Rows.Count
        Dim lastcolumn As Integer = Me.PipeUseDataGridView.Columns.Count
        For i = 0 To lastrow - 2
            For i2 = 0 To lastcolumn - 1
                ' NULLか空欄ならアウト
                If IsDBNull(Me.PipeUseDataGridView.Rows(i).Cells(i2).Value) Then
                    not_enough_input = True
                    Exit For
                ElseIf Me.PipeUseDataGridView.Rows(i).Cells(i2).Value = "" Then
                    not_enough_input = True
                    Exit For
                End If
            Next
            If not_enough_input Then
                Exit For
            End If
        Next

        If not_enough_input Then
            MessageBox.Show("未入力の項目があります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DropEmptyRows(m_PipeUseTable)
        ' キーワードの重複確認は既に行っている

        ' 固定行を除去したデータテーブルを作成する
        Dim dt = m_PipeUseTable.Copy

        For Each row In dt.Select("キーワード='固定'")
            dt.Rows.Remove(row)
        Next

        ' テーブル内容を保存する
        ModuleMasterDataManage.UpdatePipeUseMaster(dt)

        MessageBox.Show("保存しました。")
    End Sub

    ''' <summary>
    ''' The pipe material table has no keyword column, so after the missing-cell check the whole
    ''' bound table is written, with no 固定 filtering.
    ''' </summary>
    Private Sub PipeMaterialSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeMaterialSaveButton.Click
        Dim i2 As Integer
        Dim not_enough_input As Boolean = False

        ' 1セル以上空欄がある行は未入力がある
        Dim lastrow As Integer = Me.PipeMaterialDataGridView.Rows.Count
        Dim lastcolumn As Integer = Me.PipeMaterialDataGridView.Columns.Count
        For i = 0 To lastrow - 2
            For i2 = 0 To lastcolumn - 1
                ' NULLか空欄ならアウト
                If IsDBNull(Me.PipeMaterialDataGridView.Rows(i).Cells(i2).Value) Then
                    not_enough_input = True
                    Exit For
                ElseIf Me.PipeMaterialDataGridView.Rows(i).Cells(i2).Value = "" Then
                    not_enough_input = True
                    Exit For
                End If
            Next
            If not_enough_input Then
                Exit For
            End If
        Next

        If not_enough_input Then
            MessageBox.Show("未入力の項目があります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The bound table itself is written once its blank rows are gone, since there are no
        ' keyword rows to filter.
        DropEmptyRows(m_PipeMaterialTable)
        ' 重複確認は既に行われている

        ' テーブル内容を保存する
        ModuleMasterDataManage.UpdatePipeMaterialMaster(m_PipeMaterialTable)

        MessageBox.Show("保存しました。")
    End Sub

    ''' <summary>
    ''' Follows the same flow as the pipe material save: missing-cell check, blank rows dropped,
    ''' whole bound table written.
    ''' </summary>
    Private Sub ConnectTypeSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectTypeSaveButton.Click
        Dim i2 As Integer
        Dim not_enough_input As Boolean = False

        ' 1セル以上空欄がある行は未入力がある
        Dim lastrow As Integer = Me.ConnectTypeDataGridView.Rows.Count
        Dim lastcolumn As Integer = Me.ConnectTypeDataGridView.Columns.Count
        For i = 0 To lastrow - 2
            For i2 = 0 To lastcolumn - 1
                ' NULLか空欄ならアウト
                If IsDBNull(Me.ConnectTypeDataGridView.Rows(i).Cells(i2).Value) Then
                    not_enough_input = True
                    Exit For
                ElseIf Me.ConnectTypeDataGridView.Rows(i).Cells(i2).Value = "" Then
                    not_enough_input = True
                    Exit For
                End If
            Next
            If not_enough_input Then
                Exit For
            End If
        Next

        If not_enough_input Then
            MessageBox.Show("未入力の項目があります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DropEmptyRows(m_ConnectTypeTable)
        ' 重複確認は既に行われている

        ' テーブル内容を保存する
        ModuleMasterDataManage.UpdateConnectTypeMaster(m_ConnectTypeTable)

        MessageBox.Show("保存しました。")
    End Sub

    ''' <summary>
    ''' The dialog gets the current construction info table together with the mode and, for COPY and
    ''' EDIT, the 工事名称 of the chosen row; ADD passes an empty name.
    ''' </summary>
    Private Sub EditConstractionInfo(ByVal mode As FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE, ByVal const_name As String)
        ' 工事情報のフォームを表示する
        Dim dlg = New FormResistConstractionInfo(m_ConstractionInfoTable, mode, const_name)
        ' ShowDialog blocks until the dialog closes, so the table below is read only after the
        ' user is done with it.
        dlg.ShowDialog()

        ' 変更された工事情報を再セットする
        m_ConstractionInfoTable = dlg.ConstractionInfoTable
        ' The dialog's table is read before Dispose, and it replaces the field whatever the
        ' dialog's result, which is not looked at here.
        dlg.Dispose()

        ' 工事情報データテーブル設定
        ConstractionInfoDataGridView.AutoGenerateColumns = False
        ConstractionInfoDataGridView.Columns("ci_name_column").DataPropertyName = "工事名称"
        ' Setting DataSource again binds the grid to the table now in the field, which may be a
        ' different instance from the one bound in Load.
        ConstractionInfoDataGridView.DataSource = m_ConstractionInfoTable

    End Sub
    Private Sub ConstractionInfoAddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConstractionInfoAddButton.Click
        ' This form is hidden while the dialog is open and shown again afterwards, whatever the
        ' dialog's result.
        Me.Visible = False
        EditConstractionInfo(FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.ADD, "")
        Me.Visible = True
    End Sub

    Private Sub ConstractionInfoCopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConstractionInfoCopyButton.Click
        ' CurrentRow is Nothing when the grid has no rows. DataBoundItem and its Row are also
        ' checked before the row's 工事名称 is read.
        If Not IsNothing(Me.ConstractionInfoDataGridView.CurrentRow) Then
            Dim selected_row = Me.ConstractionInfoDataGridView.CurrentRow
            Dim rview = CType(selected_row.DataBoundItem, DataRowView)
            If Not IsNothing(rview) Then
                Dim dr = rview.Row

                If Not IsNothing(dr) Then
                    ' 一覧にある工事情報を複製するダイアログを開く
                    Dim const_name As String = dr("工事名称")
                    Me.Visible = False
                    EditConstractionInfo(FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.COPY, const_name)
                    Me.Visible = True
                End If
            End If
        Else
            MessageBox.Show("複製元の工事情報が選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub ConstractionInfoEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConstractionInfoEditButton.Click
        If Not IsNothing(Me.ConstractionInfoDataGridView.CurrentRow) Then
            Dim selected_row = Me.ConstractionInfoDataGridView.CurrentRow
            Dim rview = CType(selected_row.DataBoundItem, DataRowView)
            If Not IsNothing(rview) Then
                Dim dr = rview.Row

                If Not IsNothing(dr) Then
                    ' 一覧にある工事情報を編集するダイアログを開く
                    Me.Visible = False
                    ' EDIT mode is given the current row's 工事名称, read straight from the bound row.
                    EditConstractionInfo(FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.EDIT, dr("工事名称"))
                    Me.Visible = True
                End If
            End If
        Else
            MessageBox.Show("編集する工事情報が選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Treats cell 0 as the keyword. A row whose keyword is 固定 cannot be edited in any column. With
    ''' the keyword empty or DBNull, editing the name in column 1 is refused with a prompt, while
    ''' column 0 stays editable so the keyword can be typed first. For example, clicking the name
    ''' cell of the blank row shows the message and cancels the edit.
    ''' </summary>
    Private Sub KeywordDataGridView_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles BuildingTypeDataGridView.CellBeginEdit, RoomTypeDataGridView.CellBeginEdit, PipeUseDataGridView.CellBeginEdit
        Dim dv = CType(sender, DataGridView)

        ' キーワードが"固定"なら編集をキャンセル
        If Not IsDBNull(dv.Rows(e.RowIndex).Cells(0).Value) Then
            If dv.Rows(e.RowIndex).Cells(0).Value = "固定" Then
                e.Cancel = True
            ElseIf e.ColumnIndex = 1 AndAlso dv.Rows(e.RowIndex).Cells(0).Value = "" Then
                ' Keyword未入力だけど名称にカーソルがある時に一応注意
                MessageBox.Show("キーワードを入力して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        Else
            If e.ColumnIndex = 1 Then
                ' Keyword未入力だけど名称にカーソルがある時に一応注意
                MessageBox.Show("キーワードを入力して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the current row is removed, even when several rows are selected; SelectedRows just has
    ''' to be non-empty. Removal changes only the bound table, so it is undone by a tab-switch
    ''' discard and written only by the save button.
    ''' </summary>
    Private Sub BuildingTypeDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuildingTypeDeleteButton.Click

        If Me.BuildingTypeDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The trailing blank row kept by KeepEmptyRow is an ordinary table row, so deleting it
        ' passes this check, and the next Idle appends a new blank row.
        If Me.BuildingTypeDataGridView.CurrentRow.IsNewRow Then
            MessageBox.Show("新規データ行は削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim selected_row = Me.BuildingTypeDataGridView.CurrentRow
        Dim rview = CType(selected_row.DataBoundItem, DataRowView)
        If Not IsNothing(rview) Then
            Dim dr = rview.Row

            ' The DBNull-keyword case and the ordinary case end in the same confirmation; only a
            ' keyword equal to 固定 is refused outright.
            If Not IsNothing(dr) Then
                ' キーワードがNULLなら編集中なので確認ダイアログを出す
                If IsDBNull(dr("キーワード")) Then
                    If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.m_BuildingTypeTable.Rows.Remove(dr)
                    End If
                    ' キーワードがNULL以外かつ"固定"以外なら確認ダイアログを出す
                ElseIf dr("キーワード") <> "固定" Then
                    If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.m_BuildingTypeTable.Rows.Remove(dr)
                    End If
                Else
                    ' キーワードが"固定"ならメッセージをだす
                    MessageBox.Show("キーワードが固定のデータは削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as the building type delete to the room type table.
    ''' </summary>
    Private Sub RoomTypeDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoomTypeDeleteButton.Click

        If Me.RoomTypeDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.RoomTypeDataGridView.CurrentRow.IsNewRow Then
            MessageBox.Show("新規データ行は削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim selected_row = Me.RoomTypeDataGridView.CurrentRow
        Dim rview = CType(selected_row.DataBoundItem, DataRowView)
        If Not IsNothing(rview) Then
            Dim dr = rview.Row

            If Not IsNothing(dr) Then
                ' キーワードがNULLなら編集中なので確認ダイアログを出す
                If IsDBNull(dr("キーワード")) Then
                    If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.m_RoomTypeTable.Rows.Remove(dr)
                    End If
                    ' キーワードがNULL以外かつ"固定"以外なら確認ダイアログを出す
                ElseIf dr("キーワード") <> "固定" Then
                    If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.m_RoomTypeTable.Rows.Remove(dr)
                    End If
                Else
                    ' キーワードが"固定"ならメッセージをだす
                    MessageBox.Show("キーワードが固定のデータは削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as the building type delete to the pipe use table.
    ''' </summary>
    Private Sub PipeUseDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeUseDeleteButton.Click

        If Me.PipeUseDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.PipeUseDataGridView.CurrentRow.IsNewRow Then
            MessageBox.Show("新規データ行は削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim selected_row = Me.PipeUseDataGridView.CurrentRow
        Dim rview = CType(selected_row.DataBoundItem, DataRowView)
        If Not IsNothing(rview) Then
            Dim dr = rview.Row

            If Not IsNothing(dr) Then
                ' キーワードがNULLなら編集中なので確認ダイアログを出す
                If IsDBNull(dr("キーワード")) Then
                    If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.m_PipeUseTable.Rows.Remove(dr)
                    End If
                    ' キーワードがNULL以外かつ"固定"以外なら確認ダイアログを出す
                ElseIf dr("キーワード") <> "固定" Then
                    If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.m_PipeUseTable.Rows.Remove(dr)
                    End If
                Else
                    ' キーワードが"固定"ならメッセージをだす
                    MessageBox.Show("キーワードが固定のデータは削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' User IDs have no fixed rows, so any current row can be removed once confirmed; the
    ''' confirmation comes before the row is looked up.
    ''' </summary>
    Private Sub UserIdDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserIdDeleteButton.Click

        If Me.UserIDDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.UserIDDataGridView.CurrentRow.IsNewRow Then
            MessageBox.Show("新規データ行は削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 確認ダイアログを出す
        If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim selected_row = Me.UserIDDataGridView.CurrentRow
            Dim rview = CType(selected_row.DataBoundItem, DataRowView)
            If Not IsNothing(rview) Then
                Dim dr = rview.Row

                If Not IsNothing(dr) Then
                    Me.m_UserIdTable.Rows.Remove(dr)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Removes the current pipe material row from the bound table after confirmation; it is written
    ''' only by the save button.
    ''' </summary>
    Private Sub PipeMaterialDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeMaterialDeleteButton.Click

        If Me.PipeMaterialDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.PipeMaterialDataGridView.CurrentRow.IsNewRow Then
            MessageBox.Show("新規データ行は削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 確認ダイアログを出す
        If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim selected_row = Me.PipeMaterialDataGridView.CurrentRow
            Dim rview = CType(selected_row.DataBoundItem, DataRowView)
            If Not IsNothing(rview) Then
                Dim dr = rview.Row

                If Not IsNothing(dr) Then
                    Me.m_PipeMaterialTable.Rows.Remove(dr)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Removes the current connect type row from the bound table after confirmation; it is written
    ''' only by the save button.
    ''' </summary>
    Private Sub ConnectTypeDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectTypeDeleteButton.Click

        If Me.ConnectTypeDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.ConnectTypeDataGridView.CurrentRow.IsNewRow Then
            MessageBox.Show("新規データ行は削除できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 確認ダイアログを出す
        If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim selected_row = Me.ConnectTypeDataGridView.CurrentRow
            Dim rview = CType(selected_row.DataBoundItem, DataRowView)
            If Not IsNothing(rview) Then
                Dim dr = rview.Row

                If Not IsNothing(dr) Then
                    Me.m_ConnectTypeTable.Rows.Remove(dr)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other tabs, removal is written at once by passing the whole table to
    ''' UpdateConstractionInfoMaster, so the construction info tab keeps no unsaved state.
    ''' </summary>
    Private Sub ConstractionInfoDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConstractionInfoDeleteButton.Click

        If Me.ConstractionInfoDataGridView.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 確認ダイアログを出す
        If MessageBox.Show("選択中のデータを削除します。" & Chr(13) & Chr(10) & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim selected_row = Me.ConstractionInfoDataGridView.CurrentRow
            Dim rview = CType(selected_row.DataBoundItem, DataRowView)
            If Not IsNothing(rview) Then
                Dim dr = rview.Row

                If Not IsNothing(dr) Then
                    Me.m_ConstractionInfoTable.Rows.Remove(dr)

                    ' データテーブル内容を保存する
                    ModuleMasterDataManage.UpdateConstractionInfoMaster(m_ConstractionInfoTable)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocks editing the name column until the same row has an ID. DBNull and "" both count as
    ''' missing, the latter covering grids that commit an empty string.
    ''' </summary>
    Private Sub UserIDDataGridView_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles UserIDDataGridView.CellBeginEdit
        If e.ColumnIndex = 1 Then
            If IsDBNull(UserIDDataGridView.Rows(e.RowIndex).Cells(0).Value) Then
                MessageBox.Show("担当者IDを入力して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            ElseIf UserIDDataGridView.Rows(e.RowIndex).Cells(0).Value = "" Then
                MessageBox.Show("担当者IDを入力して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 0 (the ID) disables the IME, and the other columns switch it to hiragana.
    ''' </summary>
    Private Sub UserIDDataGridView_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserIDDataGridView.CellEnter
        ' どのタイミングでもいい気がするが
        ' 列の移動直後にピコって音する

        If e.ColumnIndex = 0 Then
            UserIDDataGridView.ImeMode = Windows.Forms.ImeMode.Disable
        Else
            UserIDDataGridView.ImeMode = Windows.Forms.ImeMode.Hiragana
        End If

    End Sub
    ''' <summary>
    ''' Keyword cells get the Alpha IME mode, in line with the half-width-only check in
    ''' KeywordDataGridView_CellEndEdit; name cells get hiragana.
    ''' </summary>
    Private Sub KeywordDataGridView_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BuildingTypeDataGridView.CellEnter, RoomTypeDataGridView.CellEnter, PipeUseDataGridView.CellEnter
        Dim dv = CType(sender, DataGridView)

        ' キーワード列は半角英数字確定
        If e.ColumnIndex = 0 Then
            dv.ImeMode = Windows.Forms.ImeMode.Alpha
        Else
            dv.ImeMode = Windows.Forms.ImeMode.Hiragana
        End If

    End Sub

    ''' <summary>
    ''' These grids hold only name text, so the IME is set to hiragana on every cell.
    ''' </summary>
    Private Sub NoKeywordDataGridView_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ConnectTypeDataGridView.CellEnter, PipeMaterialDataGridView.CellEnter
        Dim dv = CType(sender, DataGridView)
        dv.ImeMode = Windows.Forms.ImeMode.Hiragana
    End Sub
    ''' <summary>
    ''' The value of the cell being edited, from before the edit. Mono's CancelEdit no longer undoes
    ''' a value already written to the table, so the checks in CellEndEdit put this back after it.
    ''' </summary>
    Private m_ValueBeforeEdit As Object

    Private Sub DataGridView_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles UserIDDataGridView.CellBeginEdit, BuildingTypeDataGridView.CellBeginEdit, RoomTypeDataGridView.CellBeginEdit, PipeUseDataGridView.CellBeginEdit, PipeMaterialDataGridView.CellBeginEdit, ConnectTypeDataGridView.CellBeginEdit
        ' One field serves all six grids, since only one cell is being edited at a time. It also
        ' runs when another CellBeginEdit handler cancels the edit, which just overwrites the
        ' saved value with the current one.
        m_ValueBeforeEdit = CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value
    End Sub

    ''' <summary>
    ''' Validates only the ID column. On a rejected value it shows a message, cancels the edit and
    ''' writes m_ValueBeforeEdit back into the cell.
    ''' </summary>
    Private Sub UserIDDataGridView_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserIDDataGridView.CellEndEdit
        If e.ColumnIndex = 0 Then
            ' A cleared cell is DBNull on .NET; Mono's grid commits "" instead.
            If "".Equals(UserIDDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                UserIDDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = DBNull.Value
            End If
            If Not IsDBNull(UserIDDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                Dim count As Integer
                Dim check_exist As Boolean = False
                Dim idstring As String = UserIDDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

                ' Every other grid row is compared, including the trailing blank row, whose DBNull
                ' ID becomes "" and so never equals a non-empty ID. Example: with IDs A01 and B02,
                ' editing row 1 to A01 matches row 0, shows the message and puts B02 back.
                count = UserIDDataGridView.RowCount

                Dim i As Integer
                For i = 0 To count - 1
                    If i <> e.RowIndex Then
                        Dim row_id As String = ""
                        If Not IsDBNull(UserIDDataGridView.Rows(i).Cells(0).Value) Then
                            row_id = UserIDDataGridView.Rows(i).Cells(0).Value
                        End If
                        If row_id = idstring Then
                            check_exist = True
                            Exit For
                        End If
                    End If
                Next
                If check_exist Then
                    MessageBox.Show("担当者ID[" & idstring & "]は既に登録されています。")
                    UserIDDataGridView.CancelEdit()
                    UserIDDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_ValueBeforeEdit
                End If

            Else
                ' A cleared or never-filled ID ends up here, including an edit on the blank row
                ' that leaves it empty. The cell goes back to its pre-edit value, which for the
                ' blank row is DBNull again.
                MessageBox.Show("担当者IDは必ず設定して下さい。")
                UserIDDataGridView.CancelEdit()
                UserIDDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_ValueBeforeEdit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has the same shape as the user ID check, for the keyword column of the three keyword grids,
    ''' with a format check before the duplicate scan.
    ''' </summary>
    Private Sub KeywordDataGridView_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BuildingTypeDataGridView.CellEndEdit, RoomTypeDataGridView.CellEndEdit, PipeUseDataGridView.CellEndEdit
        Dim dv = CType(sender, DataGridView)

        If e.ColumnIndex = 0 Then
            ' A cleared cell is DBNull on .NET; Mono's grid commits "" instead.
            If "".Equals(dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = DBNull.Value
            End If
            If Not IsDBNull(dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                Dim count As Integer
                Dim check_exist As Boolean = False
                ' Only a non-empty keyword gets this far, because an empty string was turned into
                ' DBNull just above.
                Dim keyword As String = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

                ' 半角英数カナのみが入力可能
                Dim regex As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9\uff61-\uff9f]+$")
                If regex.IsMatch(keyword) = False Then
                    MessageBox.Show("キーワードには半角英数カナのみ入力可能です。")
                    dv.CancelEdit()
                    dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_ValueBeforeEdit
                    ' Exit Sub skips the duplicate scan once the value has been rolled back.
                    Exit Sub
                End If

                ' Every other row is scanned, with a DBNull keyword counted as "", so the blank
                ' row never matches. Example: with keywords A1 and B2, changing row 1 to A1
                ' matches row 0, shows the message and puts B2 back.
                count = dv.RowCount

                Dim i As Integer
                For i = 0 To count - 1
                    ' A read that fails here only leaves that row out of the duplicate comparison.
                    Try
                        If i <> e.RowIndex Then
                            Dim row_kwd As String = ""
                            If Not IsDBNull(dv.Rows(i).Cells(0).Value) Then
                                row_kwd = dv.Rows(i).Cells(0).Value
                            End If
                            If row_kwd = keyword Then
                                check_exist = True
                                Exit For
                            End If
                        End If
                    Catch ex As Exception
                        ' 新規追加行で、値を持ってない場合にエラー発生するため捨てる
                    End Try
                Next
                If check_exist Then
                    MessageBox.Show("キーワード[" & keyword & "]は既に登録されています。")
                    dv.CancelEdit()
                    dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_ValueBeforeEdit
                End If

            Else
                ' Reached when the keyword is left DBNull or empty, including the blank row
                ' entered and left without typing; the cell goes back to its earlier value.
                MessageBox.Show("キーワードは必ず設定して下さい。")
                dv.CancelEdit()
                dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_ValueBeforeEdit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks pipe material and connect type names for duplicates. Unlike the keyword and ID
    ''' handlers, an empty string is not turned into DBNull and there is no required-value check, so
    ''' missing names are caught only by the save button.
    ''' </summary>
    Private Sub NoKeywordDataGridView_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ConnectTypeDataGridView.CellEndEdit, PipeMaterialDataGridView.CellEndEdit
        Dim dv = CType(sender, DataGridView)

        If e.ColumnIndex = 0 Then
            If Not IsDBNull(dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                Dim count As Integer
                Dim check_exist As Boolean = False
                Dim namestring As String = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

                count = dv.RowCount

                Dim i As Integer
                For i = 0 To count - 1
                    Try
                        If i <> e.RowIndex Then
                            ' Assigning DBNull to a String throws InvalidCastException, which the
                            ' Catch swallows, so rows with no name, such as the trailing blank
                            ' row, are skipped.
                            Dim row_name As String = dv.Rows(i).Cells(0).Value
                            If row_name = namestring Then
                                check_exist = True
                                Exit For
                            End If
                        End If
                    Catch ex As Exception
                        ' 新規追加行で、値を持ってない場合にエラー発生するため捨てる
                    End Try
                Next
                If check_exist Then
                    MessageBox.Show("名称[" & namestring & "]は既に登録されています。")
                    dv.CancelEdit()
                    dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_ValueBeforeEdit
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs before leaving a tab. The outgoing tab's table is compared with a fresh read, and on a
    ''' difference the user may cancel the switch or let the edits go.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        ' Both start as empty tables, so for a tab the Select Case does not list, such as
        ' construction info, they compare equal (no rows, no columns) and no prompt appears.
        Dim db_table As New DataTable
        Dim edited_table As New DataTable

        Select Case m_SelectedTabName
            Case "担当者ID"
                db_table = ModuleMasterDataManage.GetUserIdMaster
                ' A copy is compared because IsEqualDataTable removes blank rows from its second
                ' argument; passing the bound table would strip its trailing blank row.
                edited_table = m_UserIdTable.Copy
            Case "棟・工区・建物用途"
                db_table = ModuleMasterDataManage.GetBuildingTypeMaster
                edited_table = m_BuildingTypeTable.Copy
            Case "室・系統"
                db_table = ModuleMasterDataManage.GetRoomTypeMaster
                edited_table = m_RoomTypeTable.Copy
            Case "配管用途"
                db_table = ModuleMasterDataManage.GetPipeUseMaster
                edited_table = m_PipeUseTable.Copy
            Case "配管材料"
                db_table = ModuleMasterDataManage.GetPipeMaterialMaster
                edited_table = m_PipeMaterialTable.Copy
            Case "接合種別"
                db_table = ModuleMasterDataManage.GetConnectTypeMaster
                edited_table = m_ConnectTypeTable.Copy
            Case Else
                ' 何もしない！

        End Select

        If IsEqualDataTable(db_table, edited_table) = False Then
            ' Answering No cancels the tab change; Yes lets it go ahead and reloads the outgoing
            ' table from the database below.
            If MessageBox.Show("データが保存されていません。" & Chr(13) & Chr(10) & "データを保存せずに別の項目に移行すると編集した内容は破棄されます。よろしいですか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                ' 選択されていたタブにあるデータグリッドビューに設定されているテーブルを更新する
                ' Clear()して、保存せずに破棄されたデータの操作履歴をクリアする
                Select Case m_SelectedTabName
                    Case "担当者ID"
                        ' Clear keeps the same DataTable instance, which is still the grid's
                        ' DataSource, so Merge refills the grid with the database rows without
                        ' rebinding.
                        m_UserIdTable.Clear()
                        m_UserIdTable.Merge(ModuleMasterDataManage.GetUserIdMaster)
                    Case "棟・工区・建物用途"
                        m_BuildingTypeTable.Clear()
                        m_BuildingTypeTable.Merge(ModuleMasterDataManage.GetBuildingTypeMaster)
                    Case "室・系統"
                        m_RoomTypeTable.Clear()
                        m_RoomTypeTable.Merge(ModuleMasterDataManage.GetRoomTypeMaster)
                    Case "配管用途"
                        m_PipeUseTable.Clear()
                        m_PipeUseTable.Merge(ModuleMasterDataManage.GetPipeUseMaster)
                    Case "配管材料"
                        m_PipeMaterialTable.Clear()
                        m_PipeMaterialTable.Merge(ModuleMasterDataManage.GetPipeMaterialMaster)
                    Case "接合種別"
                        m_ConnectTypeTable.Clear()
                        m_ConnectTypeTable.Merge(ModuleMasterDataManage.GetConnectTypeMaster)
                    Case Else
                        ' 何もしない！
                End Select
            End If
        End If

        ' When the switch is canceled, the recorded name stays on the current tab, so the next
        ' check still looks at its data.
        If e.Cancel = False Then
            ' 別タブに移行する場合のみ、選択されているタブの名前を記録する
            m_SelectedTabName = TabControl1.SelectedTab.Text
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when both tables have the same row and column counts and equal values cell
    ''' by cell at the same positions, so the same rows in a different order count as changed. Two
    ''' DBNulls are equal, and DBNull against any value is a difference: (A01, x) against (A01,
    ''' DBNull) gives False.
    ''' </summary>
    Private Function IsEqualDataTable(ByRef table1 As DataTable, ByRef table2 As DataTable) As Boolean
        ' データ内容が等しかったらTrue
        DropEmptyRows(table2)

        ' Table内の行数列数が一致しない場合は変更があったことを表すのでFalseを返す
        If table1.Rows.Count <> table2.Rows.Count Then
            Return False
        End If
        If table1.Columns.Count <> table2.Columns.Count Then
            Return False
        End If

        ' 行数列数が一致した場合はセル内の文字列を比較する
        Dim i As Integer
        Dim j As Integer
        For i = 0 To table1.Rows.Count - 1
            For j = 0 To table1.Columns.Count - 1
                ' And evaluates both sides. The first branch compares two non-null values, and the
                ' ElseIf catches the case where exactly one side is DBNull.
                If (Not IsDBNull(table1.Rows(i).Item(j))) And (Not IsDBNull(table2.Rows(i).Item(j))) Then
                    If table1.Rows(i).Item(j) <> table2.Rows(i).Item(j) Then
                        Return False
                    End If
                ElseIf Not (IsDBNull(table1.Rows(i).Item(j)) And IsDBNull(table2.Rows(i).Item(j))) Then
                    Return False
                End If
            Next
        Next

        ' 行数列数文字列すべて一致したので内容も等しいとする
        Return True

    End Function

    ''' <summary>
    ''' Uses the same comparison as TabControl1_Selecting for the current tab. Answering No keeps
    ''' the form open, while Yes lets it close without reloading anything.
    ''' </summary>
    Private Sub FormResistMasterData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim db_table As New DataTable
        Dim edited_table As New DataTable

        ' 編集中のタブのデータテーブルとDBに登録されているデータを比較する
        Select Case m_SelectedTabName
            Case "担当者ID"
                db_table = ModuleMasterDataManage.GetUserIdMaster
                edited_table = m_UserIdTable.Copy
            Case "棟・工区・建物用途"
                db_table = ModuleMasterDataManage.GetBuildingTypeMaster
                edited_table = m_BuildingTypeTable.Copy
            Case "室・系統"
                db_table = ModuleMasterDataManage.GetRoomTypeMaster
                edited_table = m_RoomTypeTable.Copy
            Case "配管用途"
                db_table = ModuleMasterDataManage.GetPipeUseMaster
                edited_table = m_PipeUseTable.Copy
            Case "配管材料"
                db_table = ModuleMasterDataManage.GetPipeMaterialMaster
                edited_table = m_PipeMaterialTable.Copy
            Case "接合種別"
                db_table = ModuleMasterDataManage.GetConnectTypeMaster
                edited_table = m_ConnectTypeTable.Copy
            Case Else
                ' 何もしない！

        End Select

        ' DBデータと編集中データが異なっているかチェックする
        If IsEqualDataTable(db_table, edited_table) = False Then
            If MessageBox.Show("データが保存されていません。" & Chr(13) & Chr(10) & "データを保存せずに戻ると編集した内容は破棄されます。よろしいですか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rows whose name ModuleMasterDataManage.IsFixedPipeMaterial reports as fixed cannot be edited
    ''' in any column. A DBNull name, as on the blank row, skips the check so a new name can be
    ''' typed.
    ''' </summary>
    Private Sub PipeMaterialDataGridView_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles PipeMaterialDataGridView.CellBeginEdit
        Dim dv = CType(sender, DataGridView)

        ' 固定値をキャンセル
        If Not IsDBNull(dv.Rows(e.RowIndex).Cells(0).Value) Then
            If ModuleMasterDataManage.IsFixedPipeMaterial(dv.Rows(e.RowIndex).Cells(0).Value) Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rows whose name ModuleMasterDataManage.IsFixedConnectType reports as fixed cannot be edited
    ''' in any column. A DBNull name skips the check so the blank row stays editable.
    ''' </summary>
    Private Sub ConnectTypeDataGridView_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ConnectTypeDataGridView.CellBeginEdit
        Dim dv = CType(sender, DataGridView)

        ' 固定値をキャンセル
        If Not IsDBNull(dv.Rows(e.RowIndex).Cells(0).Value) Then
            If ModuleMasterDataManage.IsFixedConnectType(dv.Rows(e.RowIndex).Cells(0).Value) Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog for all seven grids.
    ''' </summary>
    Private Sub DataGridView_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles BuildingTypeDataGridView.DataError, RoomTypeDataGridView.DataError, PipeUseDataGridView.DataError, PipeMaterialDataGridView.DataError, ConnectTypeDataGridView.DataError, UserIDDataGridView.DataError, ConstractionInfoDataGridView.DataError
        ' エラーが発生した場合、何も起こさない

    End Sub

End Class

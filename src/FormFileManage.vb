' Opens a .tdt test-data file, shows its rows in a grid with a check column, removes the checked
' rows, and writes the result back over the same file. The Load handler fills the shared table
' with an empty schema and binds the grid columns to it. LoadTestData reads a file into a
' temporary table, fills the display-name columns from master lookups, then swaps those rows into
' the shared table and records the path. Deletion only changes the in-memory table and raises
' m_DeleteFlag, and SaveButton either overwrites m_SavePath or deletes the file when no rows
' remain. The flag triggers a confirmation before another file is opened and before the form
' closes.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.IO
Imports System.Collections.Generic


''' <summary>
''' 試験データファイル管理Form
''' </summary>
''' <remarks></remarks>
Public Class FormFileManage

    ''' <summary>
    ''' The single table bound to the grid; every handler reads or changes it in place, and
    ''' LoadTestData refills it with Clear and Merge instead of assigning a new table, so the grid's
    ''' DataSource keeps pointing at the live data.
    ''' </summary>
    Private m_TestDataTable As DataTable
    ''' <summary>
    ''' Path of the file last loaded successfully; it stays empty until then, and while it is empty
    ''' SaveButton does nothing.
    ''' </summary>
    Private m_SavePath As String = ""
    ''' <summary>
    ''' This is True after a confirmed deletion that has not yet been written. It is lowered by a
    ''' successful save, by deleting the file or by loading another file, and it is checked before
    ''' another file is opened and when the form closes.
    ''' </summary>
    Private m_DeleteFlag As Boolean = False

    '/********************************************************************************/
    ' 機能　： フォームロード
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub FormFileManage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' データテーブルを作成
        m_TestDataTable = New DataTable

        ' 試験データテーブルを作成
        m_TestDataTable = ModuleTestDataManager.GetEmptyDataTable()

        ' データグリッドビューに試験データテーブルをセット
        TestDataDataGridView.AutoGenerateColumns = False

        ' テーブルバインド設定
        TestDataDataGridView.Columns("select_column").DataPropertyName = "選択"
        ' With AutoGenerateColumns off, only the columns mapped here appear, so other columns of
        ' the table, such as the 登録No, キーワード and 変換結果 fields that LoadTestData reads and writes,
        ' stay hidden.
        TestDataDataGridView.Columns("report_column").DataPropertyName = "帳票"
        TestDataDataGridView.Columns("result_column").DataPropertyName = "機器判定"
        TestDataDataGridView.Columns("time_column").DataPropertyName = "試験開始日"
        TestDataDataGridView.Columns("bt_column").DataPropertyName = "棟・工区・建物用途"
        TestDataDataGridView.Columns("rt_column").DataPropertyName = "室・系統"
        TestDataDataGridView.Columns("pu_column").DataPropertyName = "配管用途"
        TestDataDataGridView.Columns("tt_column").DataPropertyName = "試験種別"
        TestDataDataGridView.Columns("userid_column").DataPropertyName = "担当者ID"
        TestDataDataGridView.Columns("user_column").DataPropertyName = "試験担当者"
        ' The table comes from GetEmptyDataTable, so the grid shows no rows until a file is
        ' loaded.
        TestDataDataGridView.DataSource = m_TestDataTable

    End Sub

    '/********************************************************************************/
    ' 機能　： 「戻る」ボタン押下処理
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click

        ' Closing runs FormFileManage_FormClosing, which can cancel the close while deletions are
        ' unsaved.
        Me.Close()

    End Sub

    '/********************************************************************************/
    ' 機能　： 試験データ読み込み処理
    ' 引数　： path - String型　試験データファイルのパス
    '/********************************************************************************/
    Private Sub LoadTestData(ByVal path As String)

        ' Reading into a separate table means a failed load leaves the current rows, m_SavePath
        ' and m_DeleteFlag exactly as they were.
        Dim tempTestDataTable As New DataTable

        ' 試験データファイル読み込み
        Dim loadResult As Boolean = ModuleTestDataManager.Load(path, tempTestDataTable)

        ' 読み込み失敗
        If loadResult = False Then
            MessageBox.Show("試験データの読み込みに失敗しました。")
            ' Leaving before the merge keeps the previously loaded file active, or keeps
            ' m_SavePath empty if none was loaded.
            Exit Sub
        End If

        ' 試験データを変数に順次格納
        For Each row As DataRow In tempTestDataTable.Rows

            Dim buildingTypeNumber As Integer
            Dim buildingTypeKeyword As String

            Dim roomTypeNumber As Integer
            Dim roomTypeKeyword As String

            Dim pipeUseNumber As Integer
            Dim pipeUseKeyword As String

            Dim userID As String

            ' DataGridViewに「選択」チェックをつけない
            row.Item("選択") = False

            ' 棟・工区・建物用途から登録Noを取得
            buildingTypeNumber = CInt(row.Item("棟・工区・建物用途_登録No"))
            ' The keyword is read for every row even when the number branch is taken, and CStr
            ' throws if the column holds DBNull, so both columns must hold values.
            buildingTypeKeyword = CStr(row.Item("棟・工区・建物用途_キーワード"))

            ' 登録Noが0以上なら「棟・工区・建物用途」名称を取得
            If buildingTypeNumber >= 0 Then
                Dim buildingTypeName As String = ""
                ' 棟・工区・建物用途名称変換
                row.Item("棟・工区・建物用途変換結果") = ModuleMasterDataManage.FindBuildingTypeNameByNo(buildingTypeNumber, buildingTypeName)
                ' The lookup's return value goes into the 変換結果 column, and the row gets whatever
                ' is left in buildingTypeName, which stays empty unless the lookup fills it.
                row.Item("棟・工区・建物用途") = buildingTypeName
            Else
                ' A negative registration number falls back to the keyword; for example, 登録No -1
                ' with a keyword resolves through FindBuildingTypeNameByKeyword instead of by
                ' number.
                Dim buildingTypeName As String = ""
                ' 棟・工区・建物用途名称変換
                row.Item("棟・工区・建物用途変換結果") = ModuleMasterDataManage.FindBuildingTypeNameByKeyword(buildingTypeKeyword, buildingTypeName)
                row.Item("棟・工区・建物用途") = buildingTypeName
            End If

            ' 室・系統から登録Noを取得
            roomTypeNumber = CInt(row.Item("室・系統_登録No"))
            ' Same rule as the building type: a number of 0 or more selects lookup by number, and
            ' a negative one selects lookup by keyword.
            roomTypeKeyword = CStr(row.Item("室・系統_キーワード"))

            ' 登録Noが0以上なら「室・系統」名称を取得
            If roomTypeNumber >= 0 Then
                Dim roomTypeName As String = ""
                ' 室・系統名称変換
                row.Item("室・系統変換結果") = ModuleMasterDataManage.FindRoomTypeNameByNo(roomTypeNumber, roomTypeName)
                row.Item("室・系統") = roomTypeName
            Else
                Dim roomTypeName As String = ""
                ' 室・系統名称変換
                row.Item("室・系統変換結果") = ModuleMasterDataManage.FindRoomTypeNameByKeyword(roomTypeKeyword, roomTypeName)
                row.Item("室・系統") = roomTypeName
            End If

            ' 配管用途から登録Noを取得
            pipeUseNumber = CInt(row.Item("配管用途_登録No"))
            ' Same number-or-keyword rule as above, applied to the pipe use columns.
            pipeUseKeyword = CStr(row.Item("配管用途_キーワード"))

            ' 登録Noが0以上なら「配管用途」名称を取得
            If pipeUseNumber >= 0 Then
                Dim pipeUseName As String = ""
                ' 配管用途名称変換
                row.Item("配管用途変換結果") = ModuleMasterDataManage.FindPipeUseNameByNo(pipeUseNumber, pipeUseName)
                row.Item("配管用途") = pipeUseName
            Else
                Dim pipeUseName As String = ""
                ' 配管用途名称変換
                row.Item("配管用途変換結果") = ModuleMasterDataManage.FindPipeUseNameByKeyword(pipeUseKeyword, pipeUseName)
                row.Item("配管用途") = pipeUseName
            End If

            ' 試験担当者IDから名称を取得
            userID = CStr(row.Item("担当者ID"))
            Dim userName As String = ""
            ' Unlike the three lookups above, this return value is not stored, so there is no
            ' result column for the user, and the name stays empty unless the lookup fills it.
            ModuleMasterDataManage.FindUserName(userID, userName)
            row.Item("試験担当者") = userName

        Next

        ' 読み込んだDataTableをメインのDataTableに上書き
        m_TestDataTable.Clear()
        ' Clear followed by Merge keeps the same table object bound to the grid; under Merge's
        ' default schema handling, columns that exist only in the loaded table are added to it.
        m_TestDataTable.Merge(tempTestDataTable)

        ' 保存パスとして保持
        m_SavePath = path

        ' ファイル名をラベルに表示
        FileNameLabel.Text = IO.Path.GetFileNameWithoutExtension(m_SavePath)

        ' The new file has no deletions yet.
        m_DeleteFlag = False

    End Sub

    '/********************************************************************************/
    ' 機能　： 「参照」ボタン押下処理
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub ReferButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferButton.Click

        ' 削除 -> ファイルを開く -> 保存ならまだしも、
        ' 削除 -> ファイルを開く という流れだと消してしまう
        If m_DeleteFlag = True Then
            ' Button2 (No) is the default, so pressing Enter keeps the unsaved deletions and skips
            ' the file dialog.
            If MessageBox.Show("削除後にデータを保存していません。保存せずに別の試験データファイルを開くと削除した結果は無効となります。別の試験データファイルを開きますか？", _
                                "確認", _
                                 MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                ' Returning here leaves the rows, the path and the flag unchanged.
                Exit Sub
            End If
        End If

        Dim referDialog As New OpenFileDialog()

        '初期表示するファイル名を指定
        referDialog.FileName = ""

        '初期表示するディレクトリを指定する
        referDialog.InitialDirectory = ModuleSystemSetting.TestDataDir

        '[ファイルの種類]の項目を指定する
        referDialog.Filter = "試験データファイル(*.tdt)|*.tdt"
        ' FilterIndex is 1-based, so 1 selects the single .tdt filter.
        referDialog.FilterIndex = 1

        ' タイトルを設定する
        referDialog.Title = "開くファイルを選択してください"

        ' ダイアログを閉じる前に現在のディレクトリを復元するようにする
        referDialog.RestoreDirectory = True

        ' 存在しないファイルの名前が指定されたとき警告を表示する
        referDialog.CheckFileExists = True

        ' 存在しないパスが指定されたとき警告を表示する
        referDialog.CheckPathExists = True

        ' m_SavePath and the label change only when a file is confirmed and loaded. Cancelling
        ' leaves the current file and rows as they were.
        If referDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' 試験データファイルを読み込む
            LoadTestData(referDialog.FileName)

        End If

    End Sub

    '/********************************************************************************/
    ' 機能　： 「全て選択」押下処理
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub SelectAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllButton.Click

        ' DataTable全ての行を選択状態にする
        For Each row As DataRow In m_TestDataTable.Rows
            ' The grid's check boxes are bound to this 選択 column, so setting it here updates them
            ' on screen.
            row.Item("選択") = True
        Next

    End Sub

    '/********************************************************************************/
    ' 機能　： 「全て解除」押下処理
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub ReleaseAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseAllButton.Click

        ' DataTable全ての行の選択状態を解除にする
        For Each row As DataRow In m_TestDataTable.Rows
            ' Only the check column changes; no row is removed and m_DeleteFlag is not touched.
            row.Item("選択") = False
        Next

    End Sub

    '/********************************************************************************/
    ' 機能　： 「削除」押下処理
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        ' Select returns an array snapshot of the checked rows, so removing them from the table in
        ' the loop below does not disturb the iteration, as it would with a loop over Rows itself.
        Dim dataRowArray() As DataRow = m_TestDataTable.Select("選択=True")
        Dim targetRow As DataRow

        ' 行が選択されたデータが1件も存在しない場合
        If dataRowArray.Count = 0 Then
            ' With nothing checked, no row is removed and m_DeleteFlag keeps its value.
            MessageBox.Show("削除するデータが選択されていません。", _
                             "確認", _
                                MessageBoxButtons.OK, _
                                 MessageBoxIcon.Exclamation)
        Else
            ' 確認メッセージ ＆ Yes
            If MessageBox.Show("選択中のデータを削除します。" & vbCrLf & _
                                "削除する場合は「はい」を、" & _
                                "削除しない場合は「いいえ」を選択して下さい", _
                                 "確認", _
                                  MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' 選択中のデータを全て消す
                For Each targetRow In dataRowArray
                    ' Rows.Remove takes the row out of the table entirely; the file on disk still
                    ' has it until SaveButton writes the table, so opening another file or closing
                    ' without saving loses the removal.
                    m_TestDataTable.Rows.Remove(targetRow)
                Next

                ' 削除フラグを立てる
                m_DeleteFlag = True
            End If
        End If

    End Sub

    '/********************************************************************************/
    ' 機能　： 「保存」ボタン押下処理
    ' 引数　： sender - object型　送り主の参照
    '          e - EventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' With no file loaded, the button does nothing and shows no message.
        If m_SavePath <> "" Then

            ' Two outcomes: with rows left, the file is overwritten; with zero rows, the file is
            ' deleted instead of being written empty. For example, a file of 3 rows with all 3
            ' deleted reaches the second branch.
            If m_TestDataTable.Rows.Count > 0 Then
                ' 確認メッセージ ＆ Yes
                If MessageBox.Show("削除した内容を試験データファイルに保存します。" & vbCrLf & _
                                    "保存する場合は「はい」を、" & _
                                    "保存しない場合は「いいえ」を選択して下さい", _
                                     "確認", _
                                      MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' 上書き保存処理
                    If ModuleTestDataManager.Save(m_SavePath, m_TestDataTable) = True Then
                        ' The flag is lowered only on success; after a failed save it stays True,
                        ' so opening another file or closing still asks for confirmation.
                        MessageBox.Show("保存しました。")
                        ' 削除フラグを降ろす
                        m_DeleteFlag = False
                    Else
                        MessageBox.Show("保存に失敗しました。")
                    End If

                End If
            Else
                ' 確認メッセージ ＆ Yes
                If MessageBox.Show("全てのデータが削除された状態で保存を行うと試験データファイル自体を削除します。" & vbCrLf & _
                                    "保存する場合は「はい」を、" & _
                                    "保存しない場合は「いいえ」を選択して下さい", _
                                     "確認", _
                                      MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' 試験データファイル削除
                    File.Delete(m_SavePath)
                    ' Deleting the file also counts as committing the removals, so the flag is
                    ' lowered here as well.
                    MessageBox.Show("試験データファイルを削除しました。")
                    ' 削除フラグを降ろす
                    m_DeleteFlag = False
                End If
            End If

        End If

    End Sub

    '/********************************************************************************/
    ' 機能　： フォームクローズ
    ' 引数　： sender - object型　送り主の参照
    '          e - FormClosingEventArgs型　イベントデータ
    '/********************************************************************************/
    Private Sub FormFileManage_FormClosing(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                                Handles Me.FormClosing

        ' 確認メッセージ ＆ No
        If m_DeleteFlag = True Then
            ' No is the default button; answering Yes lets the form close and discards the
            ' in-memory removals.
            If MessageBox.Show("削除後にデータを保存していません。保存せずに戻ると削除した結果は無効となります。よろしいですか？", _
                                "確認", _
                                 MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                ' Setting Cancel stops the close whether it came from ReturnButton or from the
                ' window's close box.
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

End Class

''' <summary>
''' Collects report rows for one construction project, either by converting a test data file (.tdt)
''' or by reading a saved report data file (.rdt), lets the user pick rows in a grid, and hands them
''' to a room-based or a pipe-use-based confirmation form. All grid work acts on the 帳票データテーブル
''' inside m_ReportDataSet, whose DefaultView is bound in the Shown handler, so loading, selecting,
''' editing and sorting all change that one table. Each load first drops the unselected rows. Next
''' merges the selected rows into the m_TmpDataTable accumulator and passes the accumulated rows on.
''' After the confirmation form closes, either the grid is emptied and the accumulator replaced, or
''' the accumulator is emptied and the selected rows are marked as reported. Closing asks for
''' confirmation while rows with an empty 帳票 remain.
''' </summary>
Public Class FormSelectReportData

    ''' <summary>
    ''' Holds the report data table bound to the grid, along with the title and construction info
    ''' tables that loads and the Next handler replace or extend.
    ''' </summary>
    Private m_ReportDataSet As System.Data.DataSet                              '帳票データ一覧を保持するテーブル
    ''' <summary>
    ''' Accumulates rows across Next clicks: selected rows are merged into it before each
    ''' confirmation, it is replaced by the confirmation form's table when data was added, and it is
    ''' cleared otherwise.
    ''' </summary>
    Private m_TmpDataTable As System.Data.DataTable                             '帳票データ選択１画面から読み込んだデータを保持するテーブル
    ''' <summary>
    ''' Read in the Shown handler only when a construction name was given; while it is Nothing,
    ''' converted test rows get an empty note.
    ''' </summary>
    Private m_ReportSettingDataSet As System.Data.DataSet                       '帳票設定固定値テーブル
    ''' <summary>
    ''' Non-empty only while the browse button is loading a file, so that the combo box change this
    ''' causes does not read the same file a second time.
    ''' </summary>
    Private m_ReferReportFile As String = ""
    ''' <summary>
    ''' Construction name given to the constructor; it selects the construction info, the folder
    ''' listed in the combo box and the report settings.
    ''' </summary>
    Private m_ConstName As String = ""                                          '工事情報

    Public Sub New(ByVal const_name As String)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_ConstName = const_name

        m_ReportDataSet = ModuleReportDataManager.GetEmptyDataTable
        ' Copy keeps the schema of the report data table, so later Merge calls into the
        ' accumulator line up column for column, while rows put into it stay out of the bound
        ' grid.
        m_TmpDataTable = m_ReportDataSet.Tables("帳票データテーブル").Copy()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：戻るボタンクリック
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click

        ' Closing still goes through FormClosing, which can cancel while unreported rows remain.
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：「次へ」ボタンが押された時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click

        ' An empty label means no construction info was loaded, either from the master in the
        ' Shown handler or from a report data file.
        If (ConstNameLabel.Text = "") Then
            MessageBox.Show("工事情報が選択されていません。帳票データファイルを読み込むか、工事情報選択画面に戻って工事情報を選択して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim tmp_dataset As System.Data.DataSet
        ' Works on a copy so that dropping the unselected rows leaves the bound grid as it is.
        tmp_dataset = m_ReportDataSet.Copy()

        Dim rows = tmp_dataset.Tables("帳票データテーブル").Select("選択=False")
        For Each element In rows
            tmp_dataset.Tables("帳票データテーブル").Rows.Remove(element)
        Next

        ' Proceeds when either the grid has a selected row or earlier Next clicks left rows in the
        ' accumulator; for example, 0 newly selected rows with 2 accumulated rows still opens the
        ' confirmation form with those 2 rows.
        If ((tmp_dataset.Tables("帳票データテーブル").Rows.Count = 0) And (m_TmpDataTable.Rows.Count = 0)) Then
            MessageBox.Show("帳票データが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The selected rows are merged into the accumulator, and a copy of the accumulator then
        ' replaces the copy's report data table, so the confirmation form receives the earlier
        ' accumulated rows together with the ones just selected.
        m_TmpDataTable.Merge(tmp_dataset.Tables("帳票データテーブル"))

        tmp_dataset.Tables.Remove("帳票データテーブル")
        tmp_dataset.Tables.Add(m_TmpDataTable.Copy())

        If (RoomRadioButton.Checked = True) Then
            '室・系統別の選択
            Me.Visible = False

            ' This form stays hidden while the modal confirmation form is open and is shown again
            ' after that form is disposed.
            Dim confirmForm = New FormConfirmReportData_Room(tmp_dataset)
            confirmForm.ShowDialog()

            ' IsAddData means the confirmation form kept the rows so more can be added: the grid
            ' is emptied, its table becomes the accumulator for the next Next click, and Return
            ' stays disabled until a later confirmation ends without adding.
            If (confirmForm.IsAddData = True) Then
                m_ReportDataSet.Tables("帳票データテーブル").Clear()
                m_TmpDataTable = confirmForm.ReportDataTable
                NotReportDataLabel.Visible = False
                ReturnButton.Enabled = False
            Else
                ' Otherwise the accumulated rows are dropped, Return is allowed again, and when
                ' the report was saved the selected grid rows are marked as reported.
                m_TmpDataTable.Clear()
                ReturnButton.Enabled = True
                If (confirmForm.IsSave = True) Then
                    UpdateMakeReportMaker()
                End If
            End If

            ' Whichever branch ran, the title table is reduced to a single row holding the title
            ' the confirmation form ended with.
            m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Clear()
            Dim row = m_ReportDataSet.Tables("帳票タイトルテーブル").NewRow()
            row("帳票タイトル") = confirmForm.ReportTitle
            m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Add(row)
            confirmForm.Dispose()

            Me.Visible = True

        ElseIf (PipeRadioButton.Checked = True) Then
            '配管用途別の選択
            Me.Visible = False

            ' Same flow as the room branch, with the pipe-use confirmation form instead.
            Dim confirmForm = New FormConfirmReportData_PipeUse(tmp_dataset)
            confirmForm.ShowDialog()

            If (confirmForm.IsAddData = True) Then
                m_ReportDataSet.Tables("帳票データテーブル").Clear()
                m_TmpDataTable = confirmForm.ReportDataTable
                NotReportDataLabel.Visible = False
                ReturnButton.Enabled = False
            Else
                m_TmpDataTable.Clear()
                ReturnButton.Enabled = True
                If (confirmForm.IsSave = True) Then
                    UpdateMakeReportMaker()
                End If
            End If

            m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Clear()
            Dim row = m_ReportDataSet.Tables("帳票タイトルテーブル").NewRow()
            row("帳票タイトル") = confirmForm.ReportTitle
            m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Add(row)
            confirmForm.Dispose()

            Me.Visible = True

        Else
            MessageBox.Show("帳票書式が選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Marks every row whose 選択 is True as reported with ○, then shows the not-reported label while
    ''' any row still has an empty 帳票; a null 帳票 does not match the '' filter and is not counted.
    ''' </summary>
    Private Sub UpdateMakeReportMaker()
        '帳票データテーブルの帳票項目を更新する

        Dim rows = m_ReportDataSet.Tables("帳票データテーブル").Select("選択=True")
        For Each element As DataRow In rows
            element("帳票") = "○"
        Next

        If (m_ReportDataSet.Tables("帳票データテーブル").Select("帳票=''").Count > 0) Then
            NotReportDataLabel.Visible = True
        Else
            NotReportDataLabel.Visible = False
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：室・系統別を選択した時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub RoomRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoomRadioButton.CheckedChanged

        ' The gold background only highlights the chosen format; Next reads the Checked state of
        ' the radio buttons to pick the confirmation form.
        If (RoomRadioButton.Checked = True) Then
            RoomRadioButton.BackColor = Color.Gold
        Else
            RoomRadioButton.BackColor = SystemColors.Control
        End If

    End Sub


    '-------------------------------------------------------------------------------
    '　機能：「配管用途別」を選択した時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub PipeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeRadioButton.CheckedChanged

        If (PipeRadioButton.Checked = True) Then
            PipeRadioButton.BackColor = Color.Gold
        Else
            PipeRadioButton.BackColor = SystemColors.Control
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：帳票データファイルを読み込む
    '　引数：ファイルパス
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub ReadReportDataFile(ByVal file As String)

        ' Unselected rows are discarded before the file is read; callers ask the user first, and
        ' the rows stay discarded even if the load below fails.
        Dim rows = m_ReportDataSet.Tables("帳票データテーブル").Select("選択=False")
        For Each element In rows
            m_ReportDataSet.Tables("帳票データテーブル").Rows.Remove(element)
        Next

        Dim tmp_dataset = New System.Data.DataSet

        ' Load fills tmp_dataset with the file's tables; a False result stops before the
        ' construction, data or title tables change.
        If (ModuleReportDataManager.Load(file, tmp_dataset) = False) Then
            MessageBox.Show("帳票データの読み込みに失敗しました。")
            Exit Sub
        End If

        ' When set, the file's data rows are not merged, but the title handling below still runs.
        Dim skip_flag As Boolean = False
        '工事情報テーブルの内容が異なる場合は読み込みを中断
        If (IsNothing(m_ReportDataSet.Tables("工事情報テーブル")) = False) Then
            If (m_ReportDataSet.Tables("工事情報テーブル").Rows.Count > 0) Then
                ' Only the 工事名称 in the first row of each table is compared; the user may load a
                ' file from another construction anyway, and Button2 makes No the default answer.
                If (CStr(tmp_dataset.Tables("工事情報テーブル").Rows(0).Item("工事名称")).Equals(CStr(m_ReportDataSet.Tables("工事情報テーブル").Rows(0).Item("工事名称"))) = False) Then
                    If (MessageBox.Show("工事情報が異なります。読み込みを続行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                        skip_flag = True
                    End If
                End If
            Else
                ' An empty construction table is replaced by the file's table, and the labels are
                ' refreshed from it.
                m_ReportDataSet.Tables.Remove("工事情報テーブル")
                m_ReportDataSet.Tables.Add(tmp_dataset.Tables("工事情報テーブル").Copy())
                '工事情報の更新
                UpdateConstractionInfo()
            End If
        Else
            ' With no construction table at all, the file's table is added as it is.
            m_ReportDataSet.Tables.Add(tmp_dataset.Tables("工事情報テーブル").Copy())
            '工事情報の更新
            UpdateConstractionInfo()
        End If

        If (skip_flag = False) Then
            '帳票データ
            Dim report_data_row As DataRow
            ' Loaded rows point at this report file rather than at a test file, and they start
            ' unselected, so the user must select them again before Next.
            For Each report_data_row In tmp_dataset.Tables("帳票データテーブル").Rows
                '帳票データファイルパスに読み込んだファイルのパスを設定
                report_data_row("試験データファイルパス") = ""
                report_data_row("帳票データファイルパス") = file
                report_data_row("選択") = False
            Next
            ' With preserveChanges True, grid rows that match a loaded row by primary key keep
            ' their current values; without a key match the loaded rows are appended.
            m_ReportDataSet.Tables("帳票データテーブル").Merge(tmp_dataset.Tables("帳票データテーブル"), True)
        End If

        ' A file without title rows makes Rows(0) throw here; the exception is ignored so the load
        ' still finishes with ComboBoxEdit.
        Try
            'タイトル行の更新
            Dim title As String = tmp_dataset.Tables("帳票タイトルテーブル").Rows(0).Item("帳票タイトル")

            If (IsNothing(m_ReportDataSet.Tables("帳票タイトルテーブル")) = False) Then
                If (m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Count > 0) Then
                    Dim tmp_flag As Boolean = False
                    For Each row As DataRow In m_ReportDataSet.Tables("帳票タイトルテーブル").Rows
                        If (row("帳票タイトル") = title) Then
                            tmp_flag = True
                            Exit For
                        End If
                    Next

                    If (tmp_flag = False) Then
                        Dim newrow = m_ReportDataSet.Tables("帳票タイトルテーブル").NewRow()
                        newrow("帳票タイトル") = title
                        ' The new title goes first, e.g. titles B, A become C, B, A after loading
                        ' a file titled C; a title already in the list is not added again.
                        m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.InsertAt(newrow, 0)
                    End If
                Else
                    m_ReportDataSet.Tables.Remove("帳票タイトルテーブル")
                    m_ReportDataSet.Tables.Add(tmp_dataset.Tables("帳票タイトルテーブル").Copy())
                End If
            Else
                m_ReportDataSet.Tables.Add(tmp_dataset.Tables("帳票タイトルテーブル").Copy())
            End If
        Catch ex As Exception

        End Try

        'コンボボックスの更新
        ComboBoxEdit()

    End Sub

    ''' <summary>
    ''' Runs when a file name is picked from the list and reads ReportDataDir, then the construction
    ''' label, then the item plus .rdt; for example, item f with construction K gives ReportDataDir
    ''' + "K\f.rdt".
    ''' </summary>
    Private Sub ReportDataFileNameComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportDataFileNameComboBox.SelectedIndexChanged
        Console.WriteLine(ReportDataFileNameComboBox.SelectedItem)

        ' A non-empty flag means the browse button changed the combo text; that button reads the
        ' file itself, so nothing is read here.
        If (m_ReferReportFile = "") Then
            If (m_ReportDataSet.Tables("帳票データテーブル").Select("選択=False").Count > 0) Then
                '選択されていないデータがある場合、確認メッセージを表示
                If (MessageBox.Show("選択されていないデータがあります。" & vbCrLf & "ファイルからデータを読み込むと選択されていないデータは破棄されます。" & vbCrLf & "読み込みを続行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                    Exit Sub
                End If
            End If

            ReadReportDataFile(ModuleSystemSetting.ReportDataDir + ConstNameLabel.Text + "\" + ReportDataFileNameComboBox.SelectedItem + ".rdt")
        End If

        ' Cleared every time, so only the first change after a browse is skipped.
        m_ReferReportFile = ""

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：試験データを帳票データに変換する
    '　引数：変換対象となる試験データテーブル
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub ConvertTestDataToReportData(ByRef testdata_table As System.Data.DataTable, ByVal path As String)
        '試験データから帳票データへの変換

        Dim report_row As System.Data.DataRow
        Dim tmp_str As String

        Dim building_type_no As Integer
        Dim room_type_no As Integer
        Dim pipe_use_no As Integer

        Dim building_type_keyword As String
        Dim room_type_keyword As String
        Dim pipe_use_keyword As String

        ' One failing record ends the loop with a message, and rows converted before it stay in the
        ' table.
        Try
            ' Each test row becomes one new grid row: test values are copied, names are resolved
            ' from the masters by registered number or by keyword, and project-wide defaults fill
            ' the rest.
            For Each row As DataRow In testdata_table.Rows

                ' NewRow takes the report table's schema, but the row joins the table only when
                ' Rows.Add runs at the end of the loop.
                report_row = m_ReportDataSet.Tables("帳票データテーブル").NewRow()

                report_row("index") = row("index")
                report_row("sub_index") = row("sub_index")

                '試験データファイルパス
                report_row("試験データファイルパス") = path
                '選択
                report_row("選択") = False
                '帳票
                report_row("帳票") = row("帳票")
                '機器判定
                report_row("機器判定") = row("機器判定")
                ' An OK device result sets the final result to OK and the leak count to 0; an
                ' empty result is shown as -, and any other value is copied as is with the final
                ' result left unset.
                If (row("機器判定") = "OK") Then
                    report_row("最終合否") = "OK"
                    report_row("漏水数") = 0
                ElseIf (row("機器判定") = "") Then
                    report_row("機器判定") = "-"
                End If
                '試験開始時刻
                report_row("試験開始時刻") = row("試験開始日")

                '棟・工区・建物用途
                building_type_no = CInt(row("棟・工区・建物用途_登録No"))
                building_type_keyword = row("棟・工区・建物用途_キーワード")

                ' A registered number of 0 or more is looked up by number, and a negative one such
                ' as -1 falls back to the keyword; the lookup's return value goes to the 変換結果
                ' column and the name read back from tmp_str goes to the display column.
                If (building_type_no >= 0) Then
                    tmp_str = ""
                    report_row("棟・工区・建物用途変換結果") = ModuleMasterDataManage.FindBuildingTypeNameByNo(building_type_no, tmp_str)
                    report_row("棟・工区・建物用途") = tmp_str
                Else
                    tmp_str = ""
                    report_row("棟・工区・建物用途変換結果") = ModuleMasterDataManage.FindBuildingTypeNameByKeyword(building_type_keyword, tmp_str)
                    report_row("棟・工区・建物用途") = tmp_str
                End If

                '室・系統
                room_type_no = CInt(row("室・系統_登録No"))
                room_type_keyword = row("室・系統_キーワード")
                ' Same number-or-keyword rule as the building type, with tmp_str reset so no name
                ' carries over from the previous lookup.
                If (room_type_no >= 0) Then
                    tmp_str = ""
                    report_row("室・系統変換結果") = ModuleMasterDataManage.FindRoomTypeNameByNo(room_type_no, tmp_str)
                    report_row("室・系統") = tmp_str
                Else
                    tmp_str = ""
                    report_row("室・系統変換結果") = ModuleMasterDataManage.FindRoomTypeNameByKeyword(room_type_keyword, tmp_str)
                    report_row("室・系統") = tmp_str
                End If

                '配管用途
                pipe_use_no = CInt(row("配管用途_登録No"))
                pipe_use_keyword = row("配管用途_キーワード")
                ' Same number-or-keyword rule again, for the pipe use.
                If (pipe_use_no >= 0) Then
                    tmp_str = ""
                    report_row("配管用途変換結果") = ModuleMasterDataManage.FindPipeUseNameByNo(pipe_use_no, tmp_str)
                    report_row("配管用途") = tmp_str
                Else
                    tmp_str = ""
                    report_row("配管用途変換結果") = ModuleMasterDataManage.FindPipeUseNameByKeyword(pipe_use_keyword, tmp_str)
                    report_row("配管用途") = tmp_str
                End If

                '試験種別
                report_row("試験種別") = row("試験種別")

                '担当者ID
                report_row("担当者ID") = row("担当者ID")

                '担当者
                Dim tmp_id_str As String = row("担当者ID")
                Dim tmp_name As String = ""
                ' The display name is looked up from the test row's 担当者ID and stays empty when
                ' FindUserName supplies none.
                ModuleMasterDataManage.FindUserName(tmp_id_str, tmp_name)
                report_row("試験担当者") = tmp_name

                '試験機シリアル
                report_row("試験機シリアル") = row("試験機シリアル")

                '測定時間設定
                report_row("測定時間設定") = row("測定時間設定")

                '判定指数
                report_row("判定指数") = row("判定指数")

                '配管材料
                report_row("配管材料") = ""

                '接合種別
                report_row("接合種別") = ""

                '備考
                Dim tmp_note As String = ""
                ' The note is the first cell of the first row of 備考テーブル in the report settings;
                ' with no settings, no such table, or no rows, every row gets an empty note.
                If ((IsNothing(m_ReportSettingDataSet) = False) AndAlso (IsNothing(m_ReportSettingDataSet.Tables("備考テーブル")) = False)) Then
                    If (m_ReportSettingDataSet.Tables("備考テーブル").Rows.Count > 0) Then
                        tmp_note = m_ReportSettingDataSet.Tables("備考テーブル").Rows(0)(0)
                    End If
                End If

                report_row("備考") = tmp_note
                ' 備考有無 shows 有 only for a non-empty note.
                If (tmp_note <> "") Then
                    report_row("備考有無") = "有"
                Else
                    report_row("備考有無") = ""
                End If

                '写真有無
                report_row("写真有無") = ""

                '初圧
                report_row("初圧") = row("初圧")
                '終圧
                report_row("終圧") = row("終圧")
                '水位変化
                report_row("水位変化") = row("水位変化")

                'データ
                report_row("データ") = row("データ")
                'グラフ
                report_row("グラフ") = row("グラフ")

                ' Adding the row to the bound table makes it appear in the grid right away.
                m_ReportDataSet.Tables("帳票データテーブル").Rows.Add(report_row)
            Next

        Catch ex As Exception
            MessageBox.Show("試験データファイルの読み込みに失敗しました。")
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：試験データファイル参照ボタンが押された時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub TestDataFileReferButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestDataFileReferButton.Click

        '工事情報の確認
        If (ConstNameLabel.Text = "") Then
            MessageBox.Show("工事情報が選択されていません。帳票データファイルを読み込むか、工事情報選択画面に戻って工事情報を選択して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Loading discards the unselected rows, so the user is asked first, with No as the
        ' default.
        If (m_ReportDataSet.Tables("帳票データテーブル").Select("選択=False").Count > 0) Then
            '選択されていないデータがある場合、確認メッセージを表示
            If (MessageBox.Show("選択されていないデータがあります。" & vbCrLf & "ファイルからデータを読み込むと選択されていないデータは破棄されます。" & vbCrLf & "読み込みを続行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If

        ' The dialog starts in the test data folder and accepts only existing .tdt files; Cancel
        ' leaves the grid unchanged.
        Dim ofd = New OpenFileDialog
        ofd.FileName = ""
        ofd.InitialDirectory = ModuleSystemSetting.TestDataDir
        ofd.Filter = "試験データファイル(*.tdt)|*.tdt"
        ofd.FilterIndex = 1
        ofd.Title = "開くファイルを選択してください"
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            ' Unselected rows are removed once a file is chosen and before the load, so when the
            ' load fails they are already gone and the label already shows the new file name.
            Dim rows = m_ReportDataSet.Tables("帳票データテーブル").Select("選択=False")
            For Each element In rows
                m_ReportDataSet.Tables("帳票データテーブル").Rows.Remove(element)
            Next

            'ラベルにファイル名を表示
            TestDataFileNameLabel.Text = System.IO.Path.GetFileNameWithoutExtension(ofd.FileName)

            Dim tmp_data = New System.Data.DataTable
            '試験データファイルの読み込み
            If (ModuleTestDataManager.Load(ofd.FileName, tmp_data) = False) Then
                MessageBox.Show("試験データファイルの読み込みに失敗しました。")
                Exit Sub
            End If

            ' The full file path is stored on each converted row as its test data path.
            ConvertTestDataToReportData(tmp_data, ofd.FileName)
            ' Refills the grid's combo lists so the new rows' names are valid items.
            ComboBoxEdit()

            ' The not-reported label reflects every row now in the table with an empty 帳票.
            Dim norecords = m_ReportDataSet.Tables("帳票データテーブル").Select("帳票=''")
            If (norecords.Count > 0) Then
                NotReportDataLabel.Visible = True
            Else
                NotReportDataLabel.Visible = False
            End If

        Else
            Exit Sub
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：帳票データ再読込みボタンが押された時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub ReportDataFileReferButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportDataFileReferButton.Click

        ' Unlike the test data button, this needs no construction name; the dialog starts in
        ' ReportDataDir plus the current label, which is ReportDataDir itself when the label is
        ' empty.
        If (m_ReportDataSet.Tables("帳票データテーブル").Select("選択=False").Count > 0) Then
            '選択されていないデータがある場合、確認メッセージを表示
            If (MessageBox.Show("選択されていないデータがあります。" & vbCrLf & "ファイルからデータを読み込むと選択されていないデータは破棄されます。" & vbCrLf & "読み込みを続行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If

        Dim ofd = New OpenFileDialog
        ofd.FileName = ""
        ofd.InitialDirectory = ModuleSystemSetting.ReportDataDir + ConstNameLabel.Text
        ofd.Filter = "帳票データファイル(*.rdt)|*.rdt"
        ofd.FilterIndex = 1
        ofd.Title = "開くファイルを選択してください"
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            ' The flag is set before the combo text changes, so a SelectedIndexChanged raised by
            ' that text is skipped and the file is read only once, below.
            m_ReferReportFile = ofd.FileName
            ReportDataFileNameComboBox.Text = System.IO.Path.GetFileNameWithoutExtension(ofd.FileName)

            '帳票データファイルの読み出し
            ReadReportDataFile(ofd.FileName)
            ' Setting the text raises no SelectedIndexChanged for a file not in the list, so the flag
            ' is cleared here too.
            m_ReferReportFile = ""

        Else
            Exit Sub
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：工事情報表示を更新する
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub UpdateConstractionInfo()
        '工事情報の表示

        'レコードが０件の時はラベルを更新しない
        If (IsNothing(m_ReportDataSet.Tables("工事情報テーブル")) = True) Then
            Exit Sub
        End If
        If (m_ReportDataSet.Tables("工事情報テーブル").Rows.Count <= 0) Then
            Exit Sub
        End If

        '工事名
        ConstNameLabel.Text = m_ReportDataSet.Tables("工事情報テーブル").Rows(0).Item("工事名称")
        '工事会社
        ConstCompanyLabel.Text = m_ReportDataSet.Tables("工事情報テーブル").Rows(0).Item("工事会社")
        '工事会社責任者
        ConstChiefLabel.Text = m_ReportDataSet.Tables("工事情報テーブル").Rows(0).Item("工事会社責任者")
        '試験会社
        TestCompanyLabel.Text = m_ReportDataSet.Tables("工事情報テーブル").Rows(0).Item("試験会社")
        '試験会社責任者
        TestChiefLabel.Text = m_ReportDataSet.Tables("工事情報テーブル").Rows(0).Item("試験会社責任者")
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：一覧表示のフォーマット
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：全て選択ボタンが押された時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub SelectAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllButton.Click
        '全て選択
        Dim row As DataRow
        ' Sets 選択 on every row of the table, and the grid follows through its binding.
        For Each row In m_ReportDataSet.Tables("帳票データテーブル").Rows
            row("選択") = True
        Next
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：全て解除ボタンが押された時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub ReleaseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseButton.Click
        '全て解除
        Dim row As DataRow
        ' Clears 選択 on every row of the table in the same way.
        For Each row In m_ReportDataSet.Tables("帳票データテーブル").Rows
            row("選択") = False
        Next
    End Sub


    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：フォームが表示された時の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub FormSelectReportData_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' With AutoGenerateColumns off, only the designer's columns are shown, each bound to the
        ' data column named here; the header click handler maps column indexes to these names.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.Columns("Column1").DataPropertyName = "選択"
        DataGridView1.Columns("Column10").DataPropertyName = "帳票"
        DataGridView1.Columns("Column2").DataPropertyName = "機器判定"
        DataGridView1.Columns("Column3").DataPropertyName = "試験開始時刻"
        DataGridView1.Columns("Column4").DataPropertyName = "棟・工区・建物用途"
        DataGridView1.Columns("Column5").DataPropertyName = "室・系統"
        DataGridView1.Columns("Column6").DataPropertyName = "配管用途"
        DataGridView1.Columns("Column7").DataPropertyName = "試験種別"
        DataGridView1.Columns("Column8").DataPropertyName = "担当者ID"
        DataGridView1.Columns("Column9").DataPropertyName = "試験担当者"
        ' Binding the DefaultView lets header clicks sort the grid by setting the view's Sort
        ' property.
        DataGridView1.DataSource = m_ReportDataSet.Tables("帳票データテーブル").DefaultView

        '工事情報の読み込み
        Dim dt = ModuleMasterDataManage.FindConstractionInfo(m_ConstName)
        ' The construction info for m_ConstName replaces the construction table from the empty
        ' dataset; ReadReportDataFile later compares loaded files against its first row.
        m_ReportDataSet.Tables.Remove("工事情報テーブル")
        m_ReportDataSet.Tables.Add(dt)

        If (m_ConstName <> "") Then
            'コンボボックスの更新
            Dim const_dir = ModuleSystemSetting.ReportDataDir + m_ConstName
            Try
                ' Only the top level of the construction's folder is listed; any exception, such
                ' as a missing folder, is ignored and leaves the list empty.
                Dim files = System.IO.Directory.GetFiles(const_dir, "*.rdt", System.IO.SearchOption.TopDirectoryOnly)
                For Each file As String In files
                    ' Names are shown without the .rdt extension; SelectedIndexChanged adds it
                    ' back when building the path.
                    ReportDataFileNameComboBox.Items.Add(System.IO.Path.GetFileNameWithoutExtension(file))
                Next
            Catch ex As Exception

            End Try
        End If

        If (m_ConstName <> "") Then
            '固定値の読み込み（帳票関連の）
            m_ReportSettingDataSet = ModuleMasterDataManage.GetReportSetting(m_ConstName)
        End If

        '工事情報の更新
        UpdateConstractionInfo()

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：コンボボックスの編集
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub ComboBoxEdit()
        'マスタをコンボボックスに反映する
        Dim row_count As Integer = DataGridView1.Rows.Count
        ' For each grid row, each of the four combo cells is filled with the master names, and the
        ' masters are fetched once per cell, so 10 rows mean 40 master calls.
        For index = 0 To row_count - 1
            Dim buildingTypeCell As DataGridViewComboBoxCell = DataGridView1.Rows(index).Cells("Column4")
            buildingTypeCell.Items.Clear()
            Dim buildingTypeTable = ModuleMasterDataManage.GetBuildingTypeMaster()
            For Each row In buildingTypeTable.Rows
                buildingTypeCell.Items.Add(CStr(row("名称")))
            Next
            ' A current value missing from the master is inserted first, so a name from a file or
            ' a failed lookup stays a valid item without being added to the master.
            If (buildingTypeCell.Items.Contains(DataGridView1.Rows(index).Cells("Column4").Value) = False) Then
                buildingTypeCell.Items.Insert(0, DataGridView1.Rows(index).Cells("Column4").Value)
            End If

            Dim roomTypeCell As DataGridViewComboBoxCell = DataGridView1.Rows(index).Cells("Column5")
            roomTypeCell.Items.Clear()
            Dim roomTypeTable = ModuleMasterDataManage.GetRoomTypeMaster()
            For Each row In roomTypeTable.Rows
                roomTypeCell.Items.Add(CStr(row("名称")))
            Next
            If (roomTypeCell.Items.Contains(DataGridView1.Rows(index).Cells("Column5").Value) = False) Then
                roomTypeCell.Items.Insert(0, DataGridView1.Rows(index).Cells("Column5").Value)
            End If

            Dim pipeUseCell As DataGridViewComboBoxCell = DataGridView1.Rows(index).Cells("Column6")
            pipeUseCell.Items.Clear()
            Dim pipeUseTable = ModuleMasterDataManage.GetPipeUseMaster()
            For Each row In pipeUseTable.Rows
                pipeUseCell.Items.Add(CStr(row("名称")))
            Next
            If (pipeUseCell.Items.Contains(DataGridView1.Rows(index).Cells("Column6").Value) = False) Then
                pipeUseCell.Items.Insert(0, DataGridView1.Rows(index).Cells("Column6").Value)
            End If

            Dim userNameCell As DataGridViewComboBoxCell = DataGridView1.Rows(index).Cells("Column9")
            userNameCell.Items.Clear()
            Dim userdata = ModuleMasterDataManage.GetUserIdMaster()
            For Each row In userdata.Rows
                userNameCell.Items.Add(CStr(row("名前")))
            Next
            If (userNameCell.Items.Contains(DataGridView1.Rows(index).Cells("Column9").Value) = False) Then
                userNameCell.Items.Insert(0, DataGridView1.Rows(index).Cells("Column9").Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the grid's combo editors accept typed text and, only when one of the four name columns
    ''' is edited in the last grid row, hooks the Enter handler that commits the edit.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        '編集状態になった時のコンボボックスの設定
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        'DataGridViewComboBoxEditingControlの場合のみ
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            'セルに設定されているDataGridViewComboBoxColumnを取得
            Dim dgvcb As DataGridViewComboBoxEditingControl =
                DirectCast(e.Control, DataGridViewComboBoxEditingControl)
            'コンボリストを編集可能にする
            dgvcb.DropDownStyle = ComboBoxStyle.DropDown
            'すべてのキーダウンイベント
            RemoveHandler dgvcb.PreviewKeyDown, AddressOf DataGridView1_PreviewKeyDown

            ' The editing control is reused across cells, so the handler was removed above and is
            ' added back only here, keeping at most one copy attached.
            If (dgv.CurrentCell.OwningColumn.Name = "Column4") Or _
               (dgv.CurrentCell.OwningColumn.Name = "Column5") Or _
               (dgv.CurrentCell.OwningColumn.Name = "Column6") Or _
               (dgv.CurrentCell.OwningColumn.Name = "Column9") Then
                ' RowIndex equals RowCount - 1 only for the last grid row, e.g. row index 4 of 5
                ' rows.
                If (dgv.CurrentCell.RowIndex = (dgv.RowCount - 1)) Then
                    'Enterキーの処理のみイベントを追加
                    AddHandler dgvcb.PreviewKeyDown, AddressOf DataGridView1_PreviewKeyDown
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Before a cell leaves edit mode, a name typed in one of the four combo columns is added to
    ''' that cell's list and written straight into the bound DataRow, and an ID typed in Column8 is
    ''' stored right-aligned to 16 characters.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        If (dgv.Columns(e.ColumnIndex).Name = "Column4") Or _
           (dgv.Columns(e.ColumnIndex).Name = "Column5") Or _
           (dgv.Columns(e.ColumnIndex).Name = "Column6") Or _
           (dgv.Columns(e.ColumnIndex).Name = "Column9") Then
            If (TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn) Then
                'セルのコンボボックスのテキストを変更
                Dim cell As DataGridViewComboBoxCell =
                    DirectCast(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex),
                        DataGridViewComboBoxCell)
                'リストに一覧にない値があるときは追加する
                If cell.Items.Contains(e.FormattedValue) = False Then
                    ' Adding the typed text first makes it a valid item, so the combo cell can
                    ' keep a value that is not in the master.
                    cell.Items.Insert(0, e.FormattedValue)
                End If

                '親行からBindingされたDataRowを取得する
                Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
                ' For a grid row without a bound DataRowView, drv is Nothing and nothing is
                ' written.
                Dim drv As DataRowView = DirectCast(row.DataBoundItem, DataRowView)

                If (Not drv Is Nothing) Then
                    'DataRowを取得し、変更を確定する
                    Dim dr As DataRow = drv.Row

                    ' Writes through DataPropertyName, so Column4 sets 棟・工区・建物用途, Column9 sets
                    ' 試験担当者, and so on.
                    dr(dgv.Columns(e.ColumnIndex).DataPropertyName) = e.FormattedValue
                End If

            End If
        ElseIf (dgv.Columns(e.ColumnIndex).Name = "Column8") Then
            If (TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn) Then
                '親行からBindingされたDataRowを取得する
                Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
                Dim drv As DataRowView = DirectCast(row.DataBoundItem, DataRowView)

                If (Not drv Is Nothing) Then
                    'DataRowを取得し、変更を確定する
                    Dim dr As DataRow = drv.Row

                    ' PadLeft(16) right-aligns the ID, e.g. 123 is stored as 13 spaces followed by
                    ' 123; an ID of 16 or more characters is stored unchanged.
                    dr(dgv.Columns(e.ColumnIndex).DataPropertyName) = CStr(e.FormattedValue).PadLeft(16)
                End If

            End If
        End If

    End Sub

    Private Sub DataGridView1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If (e.KeyCode = Keys.Enter) Then
            'Enter時に入力されたセルの内容で更新をかけるための処理
            Dim cb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
            Dim cell As DataGridViewCell = cb.EditingControlDataGridView.CurrentCell
            ' Setting CurrentCell to Nothing ends the edit, which runs CellValidating and commits
            ' the typed text; setting it back keeps the same cell current.
            cb.EditingControlDataGridView.CurrentCell = Nothing
            cb.EditingControlDataGridView.CurrentCell = cell
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：画面を閉じる前の処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub FormSelectReportData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '未作成の試験データがある場合は確認メッセージを表示する
        If (m_ReportDataSet.Tables("帳票データテーブル").Select("帳票=''").Count > 0) Then
            ' Any row whose 帳票 is an empty string counts as not yet reported; answering No, the
            ' default, keeps the form open.
            If (MessageBox.Show("未作成の試験データがあります。工事情報選択画面に戻りますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：ヘッダのクリック
    '-------------------------------------------------------------------------------
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        '昇順・降順の切り替え
        Dim gridColumnName As String = ""
        Dim dataColumnName As String = ""
        ' Maps the clicked column index to the grid column whose sort glyph is tracked and to the
        ' data column to sort by; indexes outside 1 to 9 leave the order unchanged.
        Select Case e.ColumnIndex
            Case 1 '帳票
                gridColumnName = "Column10"
                dataColumnName = "帳票"

            Case 2 '機器判定
                gridColumnName = "Column2"
                dataColumnName = "機器判定"

            Case 3 '試験開始時刻
                gridColumnName = "Column3"
                dataColumnName = "試験開始時刻"

            Case 4 '棟・工区・建物用途
                gridColumnName = "Column4"
                dataColumnName = "棟・工区・建物用途"

            Case 5 '室・系統
                gridColumnName = "Column5"
                dataColumnName = "室・系統"

            Case 6 '配管用途
                gridColumnName = "Column6"
                dataColumnName = "配管用途"

            Case 7 '試験種別
                gridColumnName = "Column7"
                dataColumnName = "試験種別"

            Case 8 '担当者ID
                gridColumnName = "Column8"
                dataColumnName = "担当者ID"

            Case 9 '試験担当者
                gridColumnName = "Column9"
                dataColumnName = "試験担当者"

            Case Else
                Exit Sub
        End Select

        Dim gridDataView As DataView = DirectCast(DataGridView1.DataSource, DataView)
        ' Only a column already showing Descending switches to ascending, so the first click on a
        ' column sorts DESC and the next one ASC.
        If (DataGridView1.Columns(gridColumnName).HeaderCell.SortGlyphDirection = SortOrder.Descending) Then
            gridDataView.Sort = dataColumnName + " ASC"
            DataGridView1.Columns(gridColumnName).HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            gridDataView.Sort = dataColumnName + " DESC"
            DataGridView1.Columns(gridColumnName).HeaderCell.SortGlyphDirection = SortOrder.Descending
        End If

        ' The combo item lists are rebuilt after sorting so each row's current names are valid
        ' items again.
        ComboBoxEdit()

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：セル変更
    '-------------------------------------------------------------------------------
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        '英数字入力、日本語入力の切り替え

        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        ' The choice is made by header text, so only the column headed 担当者ID gets alphanumeric
        ' input and every other column gets hiragana.
        Dim tmp_str As String = dgv.Columns(e.ColumnIndex).HeaderText
        If (tmp_str = "担当者ID") Then
            DataGridView1.ImeMode = ImeMode.Alpha
        Else
            DataGridView1.ImeMode = ImeMode.Hiragana
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, keeps the grid from showing its default error
    ''' dialog for values it cannot display or commit.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

End Class

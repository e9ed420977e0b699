' Lets the user review the test records handed in as a report dataset, edit them in a grid, and
' then build report page images, save the report file or export CSV. The constructor copies the
' dataset and fills the building, room and title combo boxes. The Shown handler then sets m_Shown
' and binds the grid; combo change events that fire before then are ignored. UpdateDataGridview
' rebinds the grid to the filtered default view and calls ComboBoxEdit to rebuild each row's
' material and joint lists. Edits clear m_SaveFlag and only a successful save sets it. After the
' form closes, callers read IsAddData, ReportDataTable and ReportTitle.
Imports System.Data.OleDb
Imports System.IO


Public Class FormConfirmReportData_Room

    ''' <summary>
    ''' Holds a copy of the caller's dataset, made in the constructor, so grid edits stay here until
    ''' a caller reads ReportDataTable or the data is saved.
    ''' </summary>
    Private m_ReportDataSet As DataSet              '帳票データを格納するデータセット（全体）
    ''' <summary>
    ''' Filled from the settings keyed by the project name shown in ConstractionNameLabel; this form
    ''' reads its タイトルテーブル and 配管用途テーブル.
    ''' </summary>
    Private m_ReportSettingDataSet As DataSet       '帳票設定を格納するデータセット

    ''' <summary>
    ''' Read by callers through IsAddData after the form closes; only AddDataButton sets it True.
    ''' </summary>
    Private m_AddDataFlag As Boolean                '試験データ追加が選択されたかを示すフラグ
    ''' <summary>
    ''' False from construction and after every edit, photo, note, delete or reorder; only a
    ''' successful SaveButton save sets it True, and DispReportButton warns while it is False.
    ''' </summary>
    Private m_SaveFlag As Boolean                   '保存済みフラグ
    ''' <summary>
    ''' These three record a rejected cell from CellValidating so that Timer1_Tick can clear it and
    ''' reopen it for editing.
    ''' </summary>
    Private m_EditCancel As Boolean = False
    Private m_EditCancelRow As Integer = 0
    Private m_EditCancelCol As Integer = 0

    ''' <summary>
    ''' Stays False until the Shown event, so the combo SelectedIndexChanged handlers do not rebind
    ''' the grid while the constructor is still filling the combos.
    ''' </summary>
    Private m_Shown As Boolean = False

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="report_dataset">読込み済みの帳票データセット</param>
    ''' <remarks></remarks>
    Public Sub New(ByRef report_dataset As DataSet)

        ' この呼び出しはデザイナーで必要です。
        Call InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        '変数の初期化
        m_ReportDataSet = report_dataset.Copy()
        ' Both flags start False, so a form closed straight away reports neither an add request
        ' nor a save.
        m_AddDataFlag = False
        m_SaveFlag = False

        '画面情報表示用テーブルの取得
        Dim table_project_info As DataTable
        ' If the project table is missing or its name cannot be read, the error is swallowed and
        ' the label keeps its designer text, which then becomes the key for the settings lookup
        ' below.
        Try
            table_project_info = m_ReportDataSet.Tables("工事情報テーブル")

            If table_project_info.Rows.Count > 0 Then
                '工事名称の設定
                ConstractionNameLabel.Text = CStr(table_project_info.Rows(0).Item("工事名称"))
            End If

        Catch ex As Exception

        End Try

        '帳票設定データの取得
        Try
            ' The settings lookup uses the label text, so it has to run after the project name has
            ' been placed in the label.
            m_ReportSettingDataSet = ModuleMasterDataManage.GetReportSetting(ConstractionNameLabel.Text)

            Dim table_report_data As DataTable
            table_report_data = m_ReportDataSet.Tables("帳票データテーブル")

            '棟・工区・建物用途のコンボボックス作成
            Dim table_bulding As DataTable
            ' ToTable with distinct=True gives one row per different value, in a single-column
            ' table that the combo binds to directly.
            table_bulding = table_report_data.DefaultView.ToTable(True, "棟・工区・建物用途")


            ' "全て表示" is added only when there are two or more distinct values. For example, values
            ' A and B give the items 全て表示, A, B, while a single value A gives only A, and
            ' filtering by A still shows every row.
            If Not table_bulding.Rows.Count <= 1 Then
                Dim row_bulding As DataRow
                row_bulding = table_bulding.NewRow()

                ' This literal is also the no-filter value that UpdateDataGridview tests for, so
                ' both places must use the same text.
                row_bulding("棟・工区・建物用途") = "全て表示"
                table_bulding.Rows.InsertAt(row_bulding, 0)
            End If

            BuildingTypeComboBox.DataSource = table_bulding
            BuildingTypeComboBox.DisplayMember = "棟・工区・建物用途"
            BuildingTypeComboBox.ValueMember = "棟・工区・建物用途"
            BuildingTypeComboBox.SelectedIndex = 0

            '室・系統のコンボボックス作成
            Dim table_room_type As DataTable
            table_room_type = table_report_data.DefaultView.ToTable(True, "室・系統")

            If Not table_room_type.Rows.Count <= 1 Then
                Dim row_room_type As DataRow
                row_room_type = table_room_type.NewRow()
                row_room_type("室・系統") = "全て表示"
                table_room_type.Rows.InsertAt(row_room_type, 0)
            End If


            RoomTypeComboBox.DataSource = table_room_type
            RoomTypeComboBox.DisplayMember = "室・系統"
            RoomTypeComboBox.ValueMember = "室・系統"
            RoomTypeComboBox.SelectedIndex = 0

            '帳票タイトルコンボボックス
            Dim title_table As DataTable

            '帳票設定の帳票タイトル一覧を取得
            title_table = New DataTable
            ' The title rows come from the settings dataset, so the selections set and rows
            ' appended below change that dataset in memory.
            title_table = m_ReportSettingDataSet.Tables("タイトルテーブル")

            '帳票データに登録されている帳票タイトルを取得し、帳票設定のタイトル一覧に含まれない場合は帳票設定に追加
            Dim current_title As String = ""
            ' Each non-empty report title is forced to 選択=True in the settings, or appended there
            ' if it is absent. The first such title becomes current_title. For example, a report
            ' title X that is not in the settings gains a new row X that is selected, and the
            ' combo picks it.
            For Each row As DataRow In m_ReportDataSet.Tables("帳票タイトルテーブル").Rows
                Dim title As String = CStr(row.Item("帳票タイトル"))

                If title <> "" Then
                    Dim title_found As Boolean = False
                    For Each setting_row As DataRow In title_table.Rows
                        If setting_row.Item("タイトル") = title Then
                            If setting_row.Item("選択") = False Then

                                setting_row.Item("選択") = True
                            End If
                            If current_title = "" Then
                                current_title = title
                            End If
                            title_found = True
                            Exit For
                        End If
                    Next

                    If title_found = False Then
                        Dim additional_row As DataRow
                        additional_row = title_table.NewRow()
                        additional_row.Item("タイトル") = title
                        additional_row.Item("選択") = True

                        title_table.Rows.Add(additional_row)
                        If current_title = "" Then
                            current_title = title
                        End If
                    End If
                End If
            Next
            ' Default title used when the report holds no non-empty title.
            If current_title = "" Then
                current_title = "水圧・満水試験データシート"
            End If

            '帳票設定で選択中の帳票タイトルを表示
            Dim title_view As DataView

            title_view = title_table.DefaultView
            ' Only selected titles are listed; because the report's own titles were forced to
            ' selected above, current_title is normally among them.
            title_view.RowFilter = "選択=True"   '選択中の帳票タイトルのみ表示

            TitleComboBox.DataSource = title_view
            TitleComboBox.DisplayMember = "タイトル"
            TitleComboBox.ValueMember = "タイトル"

            ' Searches the bound rows for current_title and keeps index 0 when it is not found;
            ' selecting it raises TitleComboBox_TextChanged, which rewrites the report's title
            ' table.
            If TitleComboBox.Items.Count > 0 Then
                Dim title_index As Integer = 0
                Try
                    For index As Integer = 0 To TitleComboBox.Items.Count - 1
                        Dim current_row As System.Data.DataRowView = CType(TitleComboBox.Items(index), System.Data.DataRowView)
                        If current_row.Row.Item("タイトル") = current_title Then
                            title_index = index
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try

                ' Any failure while filling the combos ends in the outer Catch, leaving the
                ' remaining combos unset.
                TitleComboBox.SelectedIndex = title_index
            End If
        Catch ex As Exception

        End Try

        ' Lets files be dropped on the photo box; PictureBox1_DragOver and PictureBox1_DragDrop
        ' handle the drop.
        PictureBox1.AllowDrop = True


    End Sub


    ''' <summary>
    ''' 戻るボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click

        ' The caller tells a plain return from an add request by IsAddData, so this close must
        ' leave the flag False.
        m_AddDataFlag = False   '試験データ追加はOFF

        Call Close()

    End Sub


    ''' <summary>
    ''' 最終合否が未入力の試験データが存在するかを検査します
    ''' </summary>
    ''' <returns>True:データ有り</returns>
    ''' <remarks></remarks>
    Private Function IsNotInputResult() As Boolean

        ' Only grid rows are checked, so rows hidden by the current filter or by 選択=False are
        ' never reported; the loop stops at the first DBNull 最終合否.
        IsNotInputResult = False
        Dim row_max As Integer = DataGridView1.Rows.Count
        For row_index As Integer = 0 To row_max - 1
            Dim row As System.Windows.Forms.DataGridViewRow = DataGridView1.Rows(row_index)

            Dim dataview As System.Data.DataRowView = CType(row.DataBoundItem, System.Data.DataRowView)
            If dataview IsNot Nothing Then
                '最終合否が未入力の場合
                Dim datarow As System.Data.DataRow
                datarow = dataview.Row
                If datarow IsNot Nothing Then
                    If IsDBNull(datarow("最終合否")) Then
                        IsNotInputResult = True
                        Exit For
                    End If
                End If
            End If
        Next

    End Function


    ''' <summary>
    ''' 漏水数が未入力の試験データが存在するかを検査します
    ''' </summary>
    ''' <returns>True:データ有り</returns>
    ''' <remarks></remarks>
    Private Function IsNotInputLeakCount() As Boolean


        ' Same scan as IsNotInputResult but for 漏水数; the same rows are pink in the grid through
        ' DataGridView1_CellFormatting.
        IsNotInputLeakCount = False
        Dim row_max As Integer = DataGridView1.Rows.Count
        For row_index As Integer = 0 To row_max - 1
            Dim row As System.Windows.Forms.DataGridViewRow = DataGridView1.Rows(row_index)

            Dim dataview As System.Data.DataRowView = CType(row.DataBoundItem, System.Data.DataRowView)
            If dataview IsNot Nothing Then
                '漏水数が未入力の場合
                Dim datarow As System.Data.DataRow
                datarow = dataview.Row
                If datarow IsNot Nothing Then
                    If IsDBNull(datarow("漏水数")) Then
                        IsNotInputLeakCount = True
                        Exit For
                    End If
                End If
            End If
        Next

    End Function


    ''' <summary>
    ''' 帳票表示ボタンがクリックされたときに呼ばれます
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DispReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispReportButton.Click

        '最終合否が未入力の試験データが存在する場合は確認メッセージを表示
        If IsNotInputResult() = True Then
            '最終合否が未入力の場合：
            If MessageBox.Show("未入力の最終合否があります。" & vbCrLf & "帳票表示を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then

                ' Answering No cancels before the splash is shown, so nothing needs closing.
                Exit Sub
            End If
        End If

        '漏水数が未入力の試験データが存在する場合は確認メッセージを表示

        If IsNotInputLeakCount() = True Then
            '漏水数が未入力の場合：
            If MessageBox.Show("未入力の漏水数があります。" & vbCrLf & "帳票表示を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then

                Exit Sub
            End If
        End If

        ' An unsaved state only produces a reminder; the report is still built from the in-memory
        ' data.
        If Me.IsSave = False Then
            MessageBox.Show("帳票データが保存されていません。" & vbCrLf & "帳票表示後、データの保存を忘れないようご注意ください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

        '帳票出力中メッセージの表示
        FormMakingReportImageMessage.ShowSplash()


        '入力データを集計し帳票出力用のデータセットの作成
        Dim report_dataset_temp As DataSet
        ' Gets one table for each combination of the two grouping columns, filled in grid order.
        report_dataset_temp = New DataSet

        '現在の設定値毎にデータテーブル作成
        Dim settings As Specialized.StringCollection

        '一旦データテーブル名を作成
        Try
            settings = New Specialized.StringCollection
            ' Walks the grid rather than the table, so the report follows the current filter and
            ' the 表示順 order shown on screen; groups appear in the order their first row is met.
            Dim row_max As Integer = DataGridView1.Rows.Count
            For row_index As Integer = 0 To row_max - 1
                Dim row As System.Windows.Forms.DataGridViewRow = DataGridView1.Rows(row_index)

                Dim dataview As System.Data.DataRowView = CType(row.DataBoundItem, System.Data.DataRowView)
                If dataview IsNot Nothing Then
                    Dim datarow As System.Data.DataRow
                    datarow = dataview.Row
                    If datarow IsNot Nothing Then
                        Dim room_type As String = CType(datarow("棟・工区・建物用途"), String)
                        Dim building_type As String = CType(datarow("室・系統"), String)

                        '棟・工区・建物用途と室・系統の組み合わせでデータテーブル名作成
                        Dim table_name As String
                        ' The group key joins the two values with a hyphen, for example "A棟" and
                        ' "1F" give "A棟-1F".
                        table_name = room_type & "-" & building_type

                        '帳票データをデータテーブル毎に設定
                        If settings.Contains(table_name) = True Then
                            Dim newdatarow As DataRow
                            newdatarow = report_dataset_temp.Tables(table_name).NewRow
                            ' Copying ItemArray moves only the values, so the new row does not
                            ' belong to the report table.
                            newdatarow.ItemArray = datarow.ItemArray.Clone()
                            report_dataset_temp.Tables(table_name).Rows.Add(newdatarow)
                        Else
                            Dim newtable As DataTable
                            ' Clone gives the report table's columns with no rows, so every group
                            ' table has the same schema as the source.
                            newtable = m_ReportDataSet.Tables("帳票データテーブル").Clone()
                            newtable.Clear()
                            newtable.TableName = table_name

                            Dim newdatarow As DataRow
                            newdatarow = newtable.NewRow
                            newdatarow.ItemArray = datarow.ItemArray.Clone()
                            newtable.Rows.Add(newdatarow)
                            report_dataset_temp.Tables.Add(newtable)
                            settings.Add(table_name)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' A test that cannot be grouped would be missing from the report, so none is shown.
            FormMakingReportImageMessage.CloseSplash()
            MessageBox.Show("帳票イメージの作成に失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        'データテーブル毎に帳票データを作成：４件で１ページ
        Try


            ' sub_index is the slot (0 to 3) on the page being filled, data_row_page is that page,
            ' and enable_new is False while a started page has not been added yet.
            Dim sub_index As Integer
            Dim page_index As Integer = 1
            Dim data_row_page As DataRow = Nothing
            Dim enable_new As Boolean = True
            Dim page_max As Integer = 0

            ' Each ReportTable row of this typed dataset is one printed page holding four tests in
            ' the データ1 to データ4 columns.
            Dim report_data_for_image As New DataSet1

            '1組の試験データをデータテーブルに設定
            For Each data_table As DataTable In report_dataset_temp.Tables
                '新しいデータテーブルの場合

                '同一書式をまとめる前処理：
                '１組のデータセットをデータテーブルごとにまとめる関連上部分的に記述
                '以降までにまとめた帳票データに追加する
                sub_index = 0

                ' When a new group starts, a partly filled page left by the previous group is
                ' added first, so two groups never share a page. For example, a group of 5 rows
                ' leaves page 2 with one slot, and that page is added here.
                If data_row_page IsNot Nothing Then
                    '前の試験データが含まれる場合 
                    If enable_new = False Then

                        '1ページ出来ていれば一旦帳票データに追加
                        report_data_for_image.Tables("ReportTable").Rows.Add(data_row_page)

                    End If
                End If

                ' page_max is the row count divided by 4, rounded up: 9 rows give 9\4=2 with
                ' remainder 1, so 3 pages labelled 1/3, 2/3 and 3/3.
                page_index = 1
                page_max = data_table.Rows.Count \ 4
                If data_table.Rows.Count Mod 4 <> 0 Then
                    page_max += 1
                End If

                For Each data_row As DataRow In data_table.Rows

                    ' Slot 0 starts a new page row and fills the page header from the project
                    ' table and from the group's first row.
                    If sub_index = 0 Then

                        ' Marks the page as started but not yet added, which the group-change and
                        ' final checks depend on.
                        enable_new = False
                        data_row_page = report_data_for_image.Tables("ReportTable").NewRow()
                        data_row_page.Item("帳票書式") = "室・系統別"
                        '新規の場合三行目タイトルを設定
                        data_row_page.Item("帳票タイトル") = Me.TitleComboBox.Text


                        '工事名称等
                        Dim tb As DataTable
                        tb = m_ReportDataSet.Tables("工事情報テーブル")
                        If tb.Rows.Count > 0 Then

                            data_row_page.Item("工事名称") = tb.Rows(0).Item("工事名称")
                            data_row_page.Item("工事会社") = tb.Rows(0).Item("工事会社")
                            data_row_page.Item("工事会社責任者") = tb.Rows(0).Item("工事会社責任者")
                            data_row_page.Item("試験会社") = tb.Rows(0).Item("試験会社")
                            data_row_page.Item("試験会社責任者") = tb.Rows(0).Item("試験会社責任者")
                        End If

                        ' Every row in the group shares these two values, so the first row
                        ' supplies them for the whole page.
                        data_row_page.Item("棟・工区・建物用途") = data_row.Item("棟・工区・建物用途")
                        data_row_page.Item("帳票書式別データ1") = data_row.Item("室・系統")

                        'ページの設定
                        data_row_page.Item("ページ") = page_index.ToString & "/" & page_max.ToString
                        ' The label uses the value before the increment, so the first page of each
                        ' group reads 1/page_max.
                        page_index += 1

                        data_row_page.Item("データ1_試験種別") = data_row.Item("試験種別")
                        data_row_page.Item("データ1_帳票書式別データ2") = data_row.Item("配管用途")

                        ' Centres 配管用途 in a 13-character field with full-width spaces. The padded
                        ' length is (13-len+1)/2+len: 4 characters give 9, so 5 spaces on the
                        ' left; 5 characters give 9.5, which CInt rounds to even, giving 10; 13 or
                        ' more characters are left as they are.
                        Dim piping_use As String = CType(data_row.Item("配管用途"), String)
                        Dim piping_use_len As Integer = piping_use.Length
                        If piping_use_len < 13 Then
                            piping_use_len = CInt((13 - piping_use_len + 1) / 2 + piping_use_len)
                            piping_use = piping_use.PadLeft(piping_use_len, CChar("　"))
                        End If
                        data_row_page.Item("データ1_帳票書式別データ3") = piping_use

                        data_row_page.Item("データ1_接合種別") = data_row.Item("接合種別")
                        data_row_page.Item("データ1_配管材料") = data_row.Item("配管材料")
                        data_row_page.Item("データ1_配管延長") = data_row.Item("配管延長m")
                        data_row_page.Item("データ1_接合数") = data_row.Item("接合数")
                        data_row_page.Item("データ1_漏水数") = data_row.Item("漏水数")
                        ' The start time is printed as year/month/day hour:minute; a DBNull here
                        ' throws and sends the whole build to the Catch.
                        data_row_page.Item("データ1_試験開始日時") = CType(data_row.Item("試験開始時刻"), Date).ToString("yyyy/MM/dd HH:mm")
                        data_row_page.Item("データ1_判定") = data_row.Item("最終合否")
                        data_row_page.Item("データ1_グラフ") = data_row.Item("グラフ")
                        data_row_page.Item("データ1_試験担当者") = data_row.Item("試験担当者")


                        ' 測定時間設定 is in minutes. 0 prints "フリー", values below 120 print as minutes,
                        ' and from 120 up they print as hours with any fraction, e.g. 150 becomes
                        ' "2.5時間". The detail panel formats the same value from another threshold.
                        Dim time_setting As Integer = CType(data_row.Item("測定時間設定"), Integer)
                        Dim time_setting_str As String = ""
                        If time_setting = 0 Then
                            time_setting_str = "フリー"
                        ElseIf time_setting < 120 Then
                            time_setting_str = time_setting.ToString() & "分"
                        Else
                            ' Integer divided by integer gives a Double here, so 180 prints "3時間"
                            ' and 200 prints every digit of the quotient, with no rounding.
                            time_setting_str = (time_setting / 60).ToString & "時間"
                        End If

                        ' 水圧 tests print the criterion in percent and the start/end pressures;
                        ' other tests print it in mm with the water-level change. The criterion is
                        ' printed with a minus sign, for example 60 and 2 give "60分/-2.0%", and a
                        ' zero time or zero index gives a full-width dash.
                        If data_row.Item("試験種別") = "水圧" Then
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ1_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ1_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "%"
                            End If
                            ' Both pressures have two decimals, for example 1.5 and 1.48 give
                            ' "1.50/1.48".
                            data_row_page.Item("データ1_測定結果") = CType(data_row.Item("初圧"), Double).ToString("0.00") _
                             & "/" & CType(data_row.Item("終圧"), Double).ToString("0.00")
                        Else
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ1_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ1_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "mm"
                            End If
                            ' Water-level change is printed with one decimal, for example 3 gives
                            ' "3.0".
                            data_row_page.Item("データ1_測定結果") = CType(data_row.Item("水位変化"), Double).ToString("0.0")

                        End If

                        data_row_page.Item("データ1_試験器シリアル") = data_row.Item("試験機シリアル")
                        data_row_page.Item("データ1_備考") = data_row.Item("備考")
                        data_row_page.Item("データ1_写真") = data_row.Item("写真")

                        ' Slots 1 to 3 below repeat this mapping into the データ2 to データ4 columns,
                        ' without the page header.
                        sub_index += 1

                    ElseIf sub_index = 1 Then

                        ' Second slot on the page: same field mapping and formatting as データ1.
                        data_row_page.Item("データ2_試験種別") = data_row.Item("試験種別")
                        data_row_page.Item("データ2_帳票書式別データ2") = data_row.Item("配管用途")

                        Dim piping_use As String = CType(data_row.Item("配管用途"), String)
                        Dim piping_use_len As Integer = piping_use.Length
                        If piping_use_len < 13 Then
                            piping_use_len = CInt((13 - piping_use_len + 1) / 2 + piping_use_len)
                            piping_use = piping_use.PadLeft(piping_use_len, CChar("　"))
                        End If
                        data_row_page.Item("データ2_帳票書式別データ3") = piping_use

                        data_row_page.Item("データ2_接合種別") = data_row.Item("接合種別")
                        data_row_page.Item("データ2_配管材料") = data_row.Item("配管材料")
                        data_row_page.Item("データ2_配管延長") = data_row.Item("配管延長m")
                        data_row_page.Item("データ2_接合数") = data_row.Item("接合数")
                        data_row_page.Item("データ2_漏水数") = data_row.Item("漏水数")
                        data_row_page.Item("データ2_試験開始日時") = CType(data_row.Item("試験開始時刻"), Date).ToString("yyyy/MM/dd HH:mm")
                        data_row_page.Item("データ2_判定") = data_row.Item("最終合否")
                        data_row_page.Item("データ2_グラフ") = data_row.Item("グラフ")
                        data_row_page.Item("データ2_試験担当者") = data_row.Item("試験担当者")


                        Dim time_setting As Integer = CType(data_row.Item("測定時間設定"), Integer)
                        Dim time_setting_str As String = ""
                        If time_setting = 0 Then
                            time_setting_str = "フリー"
                        ElseIf time_setting < 120 Then
                            time_setting_str = time_setting.ToString() & "分"
                        Else
                            time_setting_str = (time_setting / 60).ToString & "時間"
                        End If

                        If data_row.Item("試験種別") = "水圧" Then
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ2_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ2_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "%"
                            End If
                            data_row_page.Item("データ2_測定結果") = CType(data_row.Item("初圧"), Double).ToString("0.00") _
                                                         & "/" & CType(data_row.Item("終圧"), Double).ToString("0.00")
                        Else
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ2_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ2_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "mm"
                            End If
                            data_row_page.Item("データ2_測定結果") = CType(data_row.Item("水位変化"), Double).ToString("0.0")

                        End If

                        data_row_page.Item("データ2_試験器シリアル") = data_row.Item("試験機シリアル")
                        data_row_page.Item("データ2_備考") = data_row.Item("備考")
                        data_row_page.Item("データ2_写真") = data_row.Item("写真")

                        sub_index += 1

                    ElseIf sub_index = 2 Then

                        ' Third slot on the page: same field mapping and formatting as データ1.
                        data_row_page.Item("データ3_試験種別") = data_row.Item("試験種別")
                        data_row_page.Item("データ3_帳票書式別データ2") = data_row.Item("配管用途")

                        Dim piping_use As String = CType(data_row.Item("配管用途"), String)
                        Dim piping_use_len As Integer = piping_use.Length
                        If piping_use_len < 13 Then
                            piping_use_len = CInt((13 - piping_use_len + 1) / 2 + piping_use_len)
                            piping_use = piping_use.PadLeft(piping_use_len, CChar("　"))
                        End If
                        data_row_page.Item("データ3_帳票書式別データ3") = piping_use

                        data_row_page.Item("データ3_接合種別") = data_row.Item("接合種別")
                        data_row_page.Item("データ3_配管材料") = data_row.Item("配管材料")
                        data_row_page.Item("データ3_配管延長") = data_row.Item("配管延長m")
                        data_row_page.Item("データ3_接合数") = data_row.Item("接合数")
                        data_row_page.Item("データ3_漏水数") = data_row.Item("漏水数")
                        data_row_page.Item("データ3_試験開始日時") = CType(data_row.Item("試験開始時刻"), Date).ToString("yyyy/MM/dd HH:mm")
                        data_row_page.Item("データ3_判定") = data_row.Item("最終合否")
                        data_row_page.Item("データ3_グラフ") = data_row.Item("グラフ")
                        data_row_page.Item("データ3_試験担当者") = data_row.Item("試験担当者")


                        Dim time_setting As Integer = CType(data_row.Item("測定時間設定"), Integer)
                        Dim time_setting_str As String = ""
                        If time_setting = 0 Then
                            time_setting_str = "フリー"
                        ElseIf time_setting < 120 Then
                            time_setting_str = time_setting.ToString() & "分"
                        Else
                            time_setting_str = (time_setting / 60).ToString & "時間"
                        End If

                        If data_row.Item("試験種別") = "水圧" Then
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ3_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ3_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "%"
                            End If
                            data_row_page.Item("データ3_測定結果") = CType(data_row.Item("初圧"), Double).ToString("0.00") _
                             & "/" & CType(data_row.Item("終圧"), Double).ToString("0.00")
                        Else
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ3_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ3_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "mm"
                            End If
                            data_row_page.Item("データ3_測定結果") = CType(data_row.Item("水位変化"), Double).ToString("0.0")

                        End If

                        data_row_page.Item("データ3_試験器シリアル") = data_row.Item("試験機シリアル")
                        data_row_page.Item("データ3_備考") = data_row.Item("備考")
                        data_row_page.Item("データ3_写真") = data_row.Item("写真")

                        sub_index += 1

                    ElseIf sub_index = 3 Then

                        ' Fourth slot on the page: same field mapping and formatting as データ1.
                        data_row_page.Item("データ4_試験種別") = data_row.Item("試験種別")
                        data_row_page.Item("データ4_帳票書式別データ2") = data_row.Item("配管用途")

                        Dim piping_use As String = CType(data_row.Item("配管用途"), String)
                        Dim piping_use_len As Integer = piping_use.Length
                        If piping_use_len < 13 Then
                            piping_use_len = CInt((13 - piping_use_len + 1) / 2 + piping_use_len)
                            piping_use = piping_use.PadLeft(piping_use_len, CChar("　"))
                        End If
                        data_row_page.Item("データ4_帳票書式別データ3") = piping_use

                        data_row_page.Item("データ4_接合種別") = data_row.Item("接合種別")
                        data_row_page.Item("データ4_配管材料") = data_row.Item("配管材料")
                        data_row_page.Item("データ4_配管延長") = data_row.Item("配管延長m")
                        data_row_page.Item("データ4_接合数") = data_row.Item("接合数")
                        data_row_page.Item("データ4_漏水数") = data_row.Item("漏水数")
                        data_row_page.Item("データ4_試験開始日時") = CType(data_row.Item("試験開始時刻"), Date).ToString("yyyy/MM/dd HH:mm")
                        data_row_page.Item("データ4_判定") = data_row.Item("最終合否")
                        data_row_page.Item("データ4_グラフ") = data_row.Item("グラフ")
                        data_row_page.Item("データ4_試験担当者") = data_row.Item("試験担当者")


                        Dim time_setting As Integer = CType(data_row.Item("測定時間設定"), Integer)
                        Dim time_setting_str As String = ""
                        If time_setting = 0 Then
                            time_setting_str = "フリー"
                        ElseIf time_setting < 120 Then
                            time_setting_str = time_setting.ToString() & "分"
                        Else
                            time_setting_str = (time_setting / 60).ToString & "時間"
                        End If

                        If data_row.Item("試験種別") = "水圧" Then
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ4_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ4_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "%"
                            End If
                            data_row_page.Item("データ4_測定結果") = CType(data_row.Item("初圧"), Double).ToString("0.00") _
                                                         & "/" & CType(data_row.Item("終圧"), Double).ToString("0.00")
                        Else
                            If time_setting = 0 Or data_row.Item("判定指数") = 0 Then
                                data_row_page.Item("データ4_試験時間_判定基準") = time_setting_str & "/－"
                            Else
                                data_row_page.Item("データ4_試験時間_判定基準") = time_setting_str & "/" & "-" & CType(data_row.Item("判定指数"), Double).ToString("0.0") & "mm"
                            End If
                            data_row_page.Item("データ4_測定結果") = CType(data_row.Item("水位変化"), Double).ToString("0.0")

                        End If

                        data_row_page.Item("データ4_試験器シリアル") = data_row.Item("試験機シリアル")
                        data_row_page.Item("データ4_備考") = data_row.Item("備考")
                        data_row_page.Item("データ4_写真") = data_row.Item("写真")

                        '4件揃ったページを帳票データに追加
                        report_data_for_image.Tables("ReportTable").Rows.Add(data_row_page)
                        enable_new = True
                        sub_index = 0

                    End If
                Next

            Next

            ' After the last group, a page with 1 to 3 filled slots is still pending and is added
            ' here; a full page was already added in the loop.
            If sub_index <> 0 Then
                '1ページ出来ていれば一旦帳票データに追加
                report_data_for_image.Tables("ReportTable").Rows.Add(data_row_page)
            End If


            '帳票の画像作成
            Dim form_image As FormReportImage
            ' The page dataset is passed whole to the preview form, which is then shown modally.
            form_image = New FormReportImage(report_data_for_image)

            ' Shown hides the splash and this form, and FormClosed shows this form again, so only
            ' one of the two windows is visible at a time.
            AddHandler form_image.Shown, AddressOf ReportImageShown
            AddHandler form_image.FormClosed, AddressOf ReportImageClosed

            ' Shown modally. Any exception while building pages or showing the form ends in the
            ' Catch, which closes the waiting message and tells the user.
            form_image.ShowDialog()
            ' ShowDialog does not dispose the form, so it is disposed once the dialog returns.
            form_image.Dispose()

        Catch ex As Exception
            ' The splash must be closed here, because the Shown handler that would hide it never
            ' ran.
            FormMakingReportImageMessage.CloseSplash()
            MessageBox.Show("帳票イメージの作成に失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' 帳票の表示ウィンドウが開いたとき呼ばれます
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ReportImageShown(ByVal sender As Object, ByVal e As System.EventArgs)

        '帳票表示前の処理待ちメッセージをクローズ
        FormMakingReportImageMessage.HideSplash()
        '現在の帳票データを確認するウィンドウを一時的に非表示にする
        Me.Visible = False

    End Sub


    ''' <summary>
    ''' 帳票の表示ウィンドウが閉じられた時に呼ばれます
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ReportImageClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        '帳票データを確認するウィンドウを再び表示
        Me.Visible = True
    End Sub


    ''' <summary>
    ''' DataGridViewを設定し直します
    ''' </summary>
    ''' <remarks>RoomTypeComboBoxまたはBuildingTypeComboBox、DataGridView1コントロールの状態を更新します</remarks>
    Private Sub UpdateDataGridview()

        ' These defaults apply when a combo has no selection, and they mean that the grid is not
        ' filtered by that column.
        Dim roomtypeString As String = "全て表示"
        Dim buildingtypeString As String = "全て表示"

        '室・系統コンボボックスの設定を取得
        If RoomTypeComboBox.SelectedIndex >= 0 Then
            '0件以上選択されている場合
            Dim row As System.Data.DataRowView = CType(RoomTypeComboBox.SelectedItem, System.Data.DataRowView)
            ' ItemArray(0) works because both combo tables have exactly one column.
            roomtypeString = row.Row.ItemArray(0).ToString
        End If

        '棟・工区・建物用途コンボボックスの設定を取得
        If BuildingTypeComboBox.SelectedIndex >= 0 Then
            '0件以上選択されている場合

            Dim row As System.Data.DataRowView = CType(BuildingTypeComboBox.SelectedItem, System.Data.DataRowView)
            buildingtypeString = row.Row.ItemArray(0).ToString
        End If

        'DataGridViewの現在の設定でのデータビューの更新
        Dim dataview As System.Data.DataView
        ' The filter is set on the table's shared DefaultView, which the grid, the Up/Down buttons
        ' and the header sort all use.
        dataview = m_ReportDataSet.Tables("帳票データテーブル").DefaultView

        If IsNothing(dataview) <> True Then
            ' Every filter includes 選択=True, so deselected rows never appear. Quotes are doubled
            ' for the filter literal, so O'Brien becomes 'O''Brien'.
            If buildingtypeString = "全て表示" Then
                '棟・工区・建物用途に何も指定されていない場合、すべてのデータを表示
                If roomtypeString = "全て表示" Then
                    '室・系統に何も指定されていない場合、すべてのデータを表示
                    dataview.RowFilter = "選択=True"
                Else
                    dataview.RowFilter = "選択=True AND 室・系統='" & roomtypeString.Replace("'", "''") & "'"
                End If
            Else
                If roomtypeString = "全て表示" Then
                    '室・系統に何も指定されていない場合、すべてのデータを表示
                    dataview.RowFilter = "選択=True AND 棟・工区・建物用途='" & buildingtypeString.Replace("'", "''") & "'"
                Else
                    dataview.RowFilter = "選択=True AND 室・系統='" & roomtypeString.Replace("'", "''") & "' AND 棟・工区・建物用途='" & buildingtypeString.Replace("'", "''") & "'"
                End If
            End If


            ' The grid shows only its designer columns, each bound here by DataPropertyName; the
            ' index order (Column10, Column13, Column11, Column12 at 9 to 12) has to match
            ' DataGridView1_ColumnHeaderMouseClick.
            DataGridView1.AutoGenerateColumns = False

            DataGridView1.Columns("Column1").DataPropertyName = "試験種別"
            DataGridView1.Columns("Column2").DataPropertyName = "試験開始時刻"
            DataGridView1.Columns("Column3").DataPropertyName = "配管用途"
            DataGridView1.Columns("Column4").DataPropertyName = "試験担当者"
            DataGridView1.Columns("Column5").DataPropertyName = "配管材料"
            DataGridView1.Columns("Column6").DataPropertyName = "接合種別"
            DataGridView1.Columns("Column7").DataPropertyName = "配管延長m"
            DataGridView1.Columns("Column8").DataPropertyName = "接合数"
            DataGridView1.Columns("Column9").DataPropertyName = "漏水数"
            DataGridView1.Columns("Column10").DataPropertyName = "機器判定" '機器判定を設定
            DataGridView1.Columns("Column13").DataPropertyName = "最終合否"  '最終合否カラムを設定
            DataGridView1.Columns("Column11").DataPropertyName = "備考有無" '備考カラムを設定
            DataGridView1.Columns("Column12").DataPropertyName = "写真有無" '写真有無カラムを設定
            ' Rebinding rebuilds every grid row, so the per-cell combo item lists are lost and
            ' ComboBoxEdit must run afterwards.
            DataGridView1.DataSource = dataview

            ' Rebuilds the 配管材料 and 接合種別 list for each bound row.
            ComboBoxEdit()
        End If

    End Sub
    ''' <summary>
    ''' 部屋タイプComboBoxの設定が変更された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>DataGridViewをコンボボックスの設定通りに変更する（UpdateDataGridview()関数を呼ぶ）</remarks>
    Private Sub RoomTypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles RoomTypeComboBox.SelectedIndexChanged

        ' The constructor sets DataSource and SelectedIndex before the form is shown, and those
        ' changes must not rebind the grid yet.
        If m_Shown = False Then
            Exit Sub
        End If
        UpdateDataGridview()


    End Sub


    ''' <summary>
    ''' 棟・工区・建物用途ComboBoxの設定が変更された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>DataGridViewをコンボボックスの設定通りに変更する（UpdateDataGridview()関数を呼ぶ）</remarks>
    Private Sub BuildingTypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles BuildingTypeComboBox.SelectedIndexChanged

        ' Ignored until the form is shown, as in RoomTypeComboBox_SelectedIndexChanged.
        If m_Shown = False Then
            Exit Sub
        End If
        UpdateDataGridview()


    End Sub


    ''' <summary>
    ''' DataGridView1コントロールにて選択されている行が変更された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>選択された試験データの情報を表示</remarks>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        '選択された行のテスト情報を表示

        Try
            ' Fills the detail panel from the current row. Any failure, such as a DBNull in a
            ' converted field, ends the update quietly, so the labels set before that point show
            ' the new row and the rest keep their old values.
            If IsNothing(DataGridView1.CurrentRow) <> True Then

                Dim row As System.Windows.Forms.DataGridViewRow
                row = DataGridView1.CurrentRow

                Dim row_view As System.Data.DataRowView
                row_view = CType(row.DataBoundItem, System.Data.DataRowView)

                If IsNothing(row_view) <> True Then
                    Dim data_row As System.Data.DataRow
                    data_row = row_view.Row

                    If IsNothing(data_row) <> True Then

                        '試験日時、試験開始時刻、試験時間を設定
                        Dim begin_time As Date
                        ' The start time gives both the date label and the time label.
                        begin_time = CType(data_row("試験開始時刻"), Date)

                        TestDateLabel.Text = begin_time.ToString("yyyy年MM月dd日")
                        TestStartTimeLabel.Text = begin_time.ToString("HH:mm")

                        '試験時間終了（予定）
                        Dim test_time As Integer = CType(data_row("測定時間設定"), Integer)
                        ' Filled from 測定時間設定 in minutes, using the panel's own threshold for
                        ' switching to hours.
                        Dim test_time_str As String = ""

                        ' The panel shows hours above 60 minutes: 90 shows "1.5時間" here, while the
                        ' report shows "90分" for the same row.
                        If test_time = 0 Then
                            test_time_str = "フリー"
                        ElseIf test_time > 60 Then
                            test_time_str = (test_time / 60).ToString() & "時間"
                        Else
                            test_time_str = test_time.ToString() & "分"
                        End If

                        TestTimeLabel.Text = test_time_str


                        '機器判定を表示
                        ResultLabel.Text = CType(data_row("機器判定"), String)

                        '開始圧力をセット
                        If data_row("試験種別") = "水圧" Then
                            ' Pressure labels and the water-level label exclude each other, so the
                            ' labels that do not apply to the test type are blanked.
                            WatarLevelLabel.Text = ""
                            StartPressLabel.Text = CType(data_row("初圧"), Double).ToString("F2") + "MPa"
                            EndPressLabel.Text = CType(data_row("終圧"), Double).ToString("F2") + "MPa"
                        Else
                            WatarLevelLabel.Text = CType(data_row("水位変化"), Double).ToString("F1") + "mm"
                            StartPressLabel.Text = ""
                            EndPressLabel.Text = ""
                        End If


                        ' CType to String throws on DBNull and ends the update here, leaving the
                        ' note and photo unchanged.
                        TestDeviceSerialLabel.Text = CType(data_row.Item("試験機シリアル"), String)


                        ' Assigning the note raises NoteTextBox_TextChanged for this row, which
                        ' also recomputes 備考有無 from the text.
                        NoteTextBox.Text = CType(data_row.Item("備考"), String)

                        ' 写真 holds image bytes; ImageConverter decodes them back into an Image for
                        ' the box.
                        If IsDBNull(data_row.Item("写真")) Then
                            PictureBox1.Image = Nothing
                        Else
                            Dim converter As ImageConverter = New ImageConverter()
                            Dim img As Image

                            ' Decoding failures go to the Catch, and the previous picture stays
                            ' shown.
                            img = CType(converter.ConvertFrom(data_row("写真")), System.Drawing.Image)
                            PictureBox1.Image = img

                        End If
                    End If
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' 写真フォルダからファイルを取り出しPictureBox1に表示します
    ''' </summary>
    ''' <param name="path">表示する写真のファイルパス</param>
    ''' <remarks></remarks>
    Private Sub SetPicture(ByVal path As String)

        ' Any failure while opening, decoding or storing the image shows one message and leaves
        ' the row unchanged.
        Try
            'ビットマップ画像を読み込む
            ' Read through File, whose paths Mono maps like the program's other backslash paths.
            Dim original_bmp As New System.Drawing.Bitmap(System.Drawing.Image.FromStream(System.IO.File.OpenRead(path)))

            Dim factor_h As Double
            Dim factor_w As Double
            Dim factor As Double

            ' The smaller of the height and width ratios keeps the whole image inside the box. For
            ' example, a 200x150 box and an 800x400 image give 0.375 and 0.25, so the image is
            ' drawn at 200x100; images smaller than the box get a factor above 1 and are enlarged.
            factor_h = CType(PictureBox1.Height, Double) / CType(original_bmp.Height, Double)
            factor_w = CType(PictureBox1.Width, Double) / CType(original_bmp.Width, Double)
            If factor_h > factor_w Then
                factor = factor_w
            Else
                factor = factor_h
            End If

            '表示領域に合わせて縮小する
            Dim resized_w As Long = CType(original_bmp.Width * factor, Long)
            Dim resized_h As Long = CType(original_bmp.Height * factor, Long)
            ' The scaled bitmap is what the box displays; the original file is not kept.
            Dim resizedBmp As New System.Drawing.Bitmap(original_bmp, CType(resized_w, Integer), CType(resized_h, Integer))
            PictureBox1.Image = resizedBmp

            ' Without a current row the picture is only displayed and is not stored in any record.
            If IsNothing(DataGridView1.CurrentRow) <> True Then

                Dim row As System.Windows.Forms.DataGridViewRow
                row = DataGridView1.CurrentRow

                Dim row_view As System.Data.DataRowView
                row_view = CType(row.DataBoundItem, System.Data.DataRowView)

                If IsNothing(row_view) <> True Then
                    Dim data_row As System.Data.DataRow
                    data_row = row_view.Row

                    If IsNothing(data_row) <> True Then
                        '写真をデータとしてセットする

                        Dim mybmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
                        Dim myrect As New Rectangle(0, 0, PictureBox1.Width, PictureBox1.Height)
                        ' The stored bytes come from drawing the whole PictureBox, margins
                        ' included, at the box's size, not from the original file.
                        PictureBox1.DrawToBitmap(mybmp, myrect)
                        Dim converter As ImageConverter
                        converter = New ImageConverter()
                        ' ImageConverter encodes the bitmap to a byte array, the form that
                        ' DataGridView1_SelectionChanged decodes.
                        data_row("写真") = CType(converter.ConvertTo(mybmp, GetType(Byte())), Byte())

                        '競合対応用：2002/06/21
                        data_row("写真有無") = "有"
                        ' Storing a photo marks the data unsaved and sets 写真有無, the value bound to
                        ' the grid's photo column.
                        m_SaveFlag = False
                    End If
                End If
            End If

        Catch
            MessageBox.Show("写真の読み込みに失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try


    End Sub

    ''' <summary>
    ''' 写真を表示するPictureBox1にマウスが重なった時（写真をドラッグ中に）呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DragEventArgs</param>
    ''' <remarks>ドロップ可能なデータであれば"コピー"を設定、そうでなければ設定なし</remarks>
    Private Sub PictureBox1_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragOver


        'ドロップされたデータが、ファイルかを調べる
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then

            'コピーの場合
            e.Effect = DragDropEffects.Copy
        End If


    End Sub


    ''' <summary>
    ''' 写真を表示するPictureBox1にマウスが重なった状態でドロップされた時（写真をドロップした時に）呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DragEventArgs</param>
    ''' <remarks>ドロップされた写真をPictureBox1に表示する</remarks>
    Private Sub PictureBox1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop


        ' A file drop delivers a String array of paths.
        Dim filenames As Object
        filenames = e.Data.GetData(DataFormats.FileDrop)

        Dim filename As String
        ' Only the first file is used when several are dropped.
        filename = filenames(0)

        ' Loading, scaling and storing go through the same path as the browse button.
        SetPicture(filename)

    End Sub


    ''' <summary>
    ''' 写真の参照（挿入）ボタンが押された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DragEventArgs</param>
    ''' <remarks>ファイルオープンダイアログを開く（参照ボタンをクリックする処理
    ''' ※実際の処理はドロップと共通）</remarks>
    Private Sub PictureReferButton_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles PictureReferButton.Click
        '写真ファイルの選択
        Dim ofd As New System.Windows.Forms.OpenFileDialog()
        ofd.FileName = ""
        ' Browsing starts in the configured picture folder.
        ofd.InitialDirectory = ModuleSystemSetting.PictureDataDir

        ' The first filter limits the list to JPEG and BMP files; the second lets any file be
        ' chosen, and SetPicture reports it if it cannot be decoded.
        ofd.Filter = "画像ファイル(*.jpeg;*.jpg;*.bmp)|*.jpeg;*.jpg;*.bmp|すべてのファイル(*.*)|*.*"

        ofd.FilterIndex = 1
        ofd.Title = "開くファイルを選択してください"
        ofd.RestoreDirectory = True
        ' CheckFileExists makes the dialog reject a missing file, so SetPicture gets an existing
        ' path.
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True

        ' Cancelling leaves the current picture and data untouched.
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            SetPicture(ofd.FileName)

        End If

    End Sub


    ''' <summary>
    ''' 写真のクリアボタンが押された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DragEventArgs</param>
    ''' <remarks>写真の表示をOFFにする</remarks>
    Private Sub PictureClearButton_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles PictureClearButton.Click
        '写真をクリアする

        PictureBox1.Image = Nothing

        ' The box is always cleared, but the stored photo is removed only when a bound current row
        ' exists.
        If IsNothing(DataGridView1.CurrentRow) <> True Then

            Dim row As System.Windows.Forms.DataGridViewRow
            row = DataGridView1.CurrentRow

            Dim row_view As System.Data.DataRowView
            row_view = CType(row.DataBoundItem, System.Data.DataRowView)

            If IsNothing(row_view) <> True Then
                Dim data_row As System.Data.DataRow
                data_row = row_view.Row

                ' Clearing stores DBNull, which DataGridView1_SelectionChanged treats as no photo,
                ' and blanks 写真有無.
                If IsNothing(data_row) <> True Then
                    '写真データをクリアする
                    data_row("写真") = DBNull.Value

                    '競合対応用:2002/06/21()
                    data_row("写真有無") = ""
                    m_SaveFlag = False


                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 備考が変更された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DragEventArgs</param>
    ''' <remarks>DataGridView1で選択中の行の備考を書き換える</remarks>
    Private Sub NoteTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteTextBox.TextChanged
        '備考をデータテーブルに代入＆グリッドに再表示

        If IsNothing(DataGridView1.CurrentRow) <> True Then

            ' The note always goes to the current row, including the write-back caused when
            ' another row is selected.
            Dim row As System.Windows.Forms.DataGridViewRow
            row = DataGridView1.CurrentRow

            Dim row_view As System.Data.DataRowView
            row_view = CType(row.DataBoundItem, System.Data.DataRowView)

            If IsNothing(row_view) <> True Then
                Dim data_row As System.Data.DataRow
                data_row = row_view.Row

                If IsNothing(data_row) <> True Then
                    ' Showing another row's note writes back the same text, which is no edit.
                    If data_row("備考").ToString() <> NoteTextBox.Text Then
                        m_SaveFlag = False
                    End If
                    '備考をデータとしてセットする
                    data_row("備考") = NoteTextBox.Text

                    ' 備考有無 follows whether the note is empty and is what the grid's note column
                    ' shows.
                    If NoteTextBox.Text <> "" Then
                        '競合用2002/06/21
                        data_row("備考有無") = "有"
                    Else
                        data_row("備考有無") = ""
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' 保存ボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DragEventArgs</param>
    ''' <remarks></remarks>
    Private Sub SaveButton_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles SaveButton.Click
        '帳票データを現在の内容で保存
        Dim sfd As New System.Windows.Forms.SaveFileDialog()
        ' SaveButton writes the whole in-memory dataset, not only the rows the filter shows, to a
        ' file chosen by the user.
        sfd.FileName = ""
        ' No separator is inserted, so the folder is the configured directory text followed
        ' directly by the project name.
        sfd.InitialDirectory = ModuleSystemSetting.ReportDataDir & ConstractionNameLabel.Text


        sfd.Filter = "帳票データファイル(*.rdt)|*.rdt|すべてのファイル(*.*)|*.*"

        sfd.FilterIndex = 1
        sfd.Title = "保存先のファイルを選択してください"
        sfd.RestoreDirectory = True
        ' The built-in overwrite prompt is off because the check below asks its own question.
        sfd.OverwritePrompt = False
        sfd.CheckPathExists = False

        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Answering No to overwrite returns before any file, including the test data files, is
            ' touched.
            If System.IO.File.Exists(sfd.FileName) Then
                If MessageBox.Show(sfd.FileName & "は既に存在します。" & vbCrLf & "上書きしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            '帳票作成マーカーの書き込む
            WriteMakeReportMarker()

            ' The marker in the test data files is written before this save, so it stays in them
            ' even when the report save then fails.
            Dim save_dataset As DataSet
            ' The copy is sorted and saved, which leaves the on-screen order of m_ReportDataSet
            ' unchanged.
            save_dataset = m_ReportDataSet.Copy()

            ' The saved copy is put in the order that SortReportTable defines.
            ModuleReportDataManager.SortReportTable(save_dataset)

            ' Save returns False on failure.
            If ModuleReportDataManager.Save(sfd.FileName, save_dataset) = True Then

                ' Only a successful save marks the data as saved.
                m_SaveFlag = True

                MessageBox.Show("保存しました。")
            Else

                MessageBox.Show("保存に失敗しました。")
            End If

        End If

    End Sub

    ''' <summary>
    ''' 帳票データとすでに保存されている試験データとのファイルパスと、index、サブindexから検索し
    ''' 一致するものに帳票書き込みマーカー（DBNullでないデータを設定）を設定します
    ''' </summary>
    ''' <remarks>帳票作成が必要なデータに帳票作成マーカーが設定されないと帳票が正しく作成されませんのでこのメソッドで確実に設定します</remarks>
    Private Sub WriteMakeReportMarker()
        'DBNull以外をマーク

        Dim report_data_table As DataTable

        ' Every report row is marked, including rows hidden by the filter or with 選択=False.
        For Each report_row As DataRow In m_ReportDataSet.Tables("帳票データテーブル").Rows

            report_row.Item("帳票") = "○"
        Next

        ' A view of its own, not the grid's filtered DefaultView, so the test data files of every
        ' row marked above are visited.
        report_data_table = New DataView(m_ReportDataSet.Tables("帳票データテーブル")).ToTable(True, "試験データファイルパス")

        ' One pass per distinct test data file: load it, mark the matching test rows, then save it
        ' back.
        For Each row As DataRow In report_data_table.Rows

            Dim filepath As String
            filepath = CType(row("試験データファイルパス"), String)

            ' Rows with an empty file path have no test file to update and are skipped.
            If filepath <> "" Then

                Dim testdatatable As New DataTable

                '試験データの取得
                Try

                    ' When the load returns False the file is neither changed nor saved.
                    If ModuleTestDataManager.Load(filepath, testdatatable) = True Then

                        'データファイルパスが等しいデータを取得
                        Dim reportrows() As DataRow

                        ' Finds every report row taken from this file; quotes in the path are
                        ' doubled for the filter literal.
                        reportrows = m_ReportDataSet.Tables("帳票データテーブル").Select("試験データファイルパス='" & filepath.Replace("'", "''") & "'")

                        For Each reportrow In reportrows

                            ' A report row without sub_index marks every test row with the same
                            ' index and no sub_index. One with a sub_index marks only the first
                            ' test row matching both, for example index 3 and sub 2 give
                            ' "index='3' AND sub_index=2".
                            If IsDBNull(reportrow("sub_index")) Then

                                Dim testindex As String
                                testindex = CType(reportrow("index"), String)


                                Dim editrows() As DataRow
                                ' Finds the test rows with this index; among them, only those
                                ' without a sub_index are marked.
                                editrows = testdatatable.Select("index='" & testindex & "'")

                                For Each editrow In editrows
                                    'サブインデックスが無いデータの場合サブインデックスをチェック
                                    If IsDBNull(editrow("sub_index")) Then
                                        '更新
                                        editrow("帳票") = "○"
                                    End If
                                Next
                            Else

                                Dim testindex As String
                                Dim testsubindex As String
                                testindex = CType(reportrow("index"), String)
                                testsubindex = CType(reportrow("sub_index"), Integer).ToString()

                                Dim editrows() As DataRow
                                ' sub_index is compared as a number, so it is not quoted in the
                                ' filter.
                                editrows = testdatatable.Select("index='" & testindex & "' AND sub_index=" & testsubindex)

                                ' Only the first match is marked; a missing match leaves the file
                                ' as it is.
                                If editrows.Count > 0 Then
                                    '更新
                                    editrows(0).Item("帳票") = "○"
                                End If

                            End If
                        Next

                        ' Each file is saved right after its rows are marked; a failure on one
                        ' file is swallowed and the loop moves to the next.
                        ModuleTestDataManager.Save(filepath, testdatatable)
                    End If

                Catch


                End Try
            End If

        Next


    End Sub
    ''' <summary>
    ''' 帳票（試験）データ追加ボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>試験データ(帳票データ）追加のフラグをセットし、フォームを閉じる</remarks>
    Private Sub AddDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddDataButton.Click
        ' Sorting the in-memory table before closing means a caller reading ReportDataTable gets
        ' the rows in sorted order.
        ModuleReportDataManager.SortReportTable(m_ReportDataSet)
        m_AddDataFlag = True
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' 試験データ追加のフラグを取得します
    ''' </summary>
    ''' <value>試験データ追加のフラグ</value>
    ''' <returns>試験データ追加のフラグ</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsAddData() As Boolean
        Get
            ' Read by the caller after the form closes; True only after AddDataButton was clicked.
            IsAddData = m_AddDataFlag
        End Get
    End Property

    ''' <summary>
    ''' 帳票（試験）データが格納されているデータテーブルの複製を取得します
    ''' </summary>
    ''' <value>帳票データテーブルの複製を取得します</value>
    ''' <returns>帳票（試験）データのデータテーブルの複製</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ReportDataTable() As DataTable
        Get
            ' Each read returns a new independent copy, so changes to it do not reach this form.
            ReportDataTable = m_ReportDataSet.Tables("帳票データテーブル").Copy()
        End Get
    End Property

    ''' <summary>
    ''' タイトルComboBoxにて現在選択中のタイトルテキストを取得します
    ''' </summary>
    ''' <value>タイトルテキスト</value>
    ''' <returns>タイトルテキスト</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ReportTitle() As String
        Get
            ' Returns the combo's text, which can be a title typed by the user rather than a
            ' listed one.
            ReportTitle = TitleComboBox.Text
        End Get
    End Property

    ''' <summary>
    ''' CSV出力ボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub OutputCsvButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputCsvButton.Click
        'CSVデータの作成
        Dim sfd As New System.Windows.Forms.SaveFileDialog()
        ' The CSV holds every row of the report table, one line per row, ahead of any filter, with
        ' the project fields repeated on each line.
        sfd.FileName = ""
        ' Starts in the same folder as SaveButton's dialog.
        sfd.InitialDirectory = ModuleSystemSetting.ReportDataDir & ConstractionNameLabel.Text


        sfd.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"

        sfd.FilterIndex = 1
        sfd.Title = "保存先のファイルを選択してください"
        sfd.RestoreDirectory = True
        ' Overwriting is confirmed by the check below instead of the dialog.
        sfd.OverwritePrompt = False
        sfd.CheckPathExists = False

        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Answering No leaves the existing file untouched.
            If System.IO.File.Exists(sfd.FileName) Then
                If MessageBox.Show(sfd.FileName & "は既に存在します。" & vbCrLf & "上書きしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Any error from opening, encoding or writing ends in the single failure message
            ' below.
            Try
                ' The file is written in Shift_JIS and replaces any existing content.
                Using writer As StreamWriter = New StreamWriter(sfd.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))


                    'headder
                    writer.WriteLine("工事名称,工事会社,工事会社責任者,試験会社,試験会社責任者,棟・工区・建物用途,配管用途,試験種別,室・系統,接合種別,配管材料,配管延長,接合数,漏れ箇所,試験開始日時,判定基準,最終合否,試験担当者,試験時間,開始圧力,終止圧力,水位変化,試験器シリアル,備考")

                    '工事情報の取得
                    Dim info_string As String = ""
                    ' The header has 5 project columns and 19 data columns, matching the 19 names
                    ' added to the column list below.
                    Dim tb As DataTable
                    tb = m_ReportDataSet.Tables("工事情報テーブル")
                    ' With no project row the prefix is empty, so each line starts directly with
                    ' the data columns.
                    If tb.Rows.Count > 0 Then
                        info_string = ToCsvField(tb.Rows(0).Item("工事名称")) + ","
                        info_string += ToCsvField(tb.Rows(0).Item("工事会社")) + ","
                        info_string += ToCsvField(tb.Rows(0).Item("工事会社責任者")) + ","
                        info_string += ToCsvField(tb.Rows(0).Item("試験会社")) + ","
                        info_string += ToCsvField(tb.Rows(0).Item("試験会社責任者")) + ","
                    End If

                    'データの取得
                    Dim column As New Specialized.StringCollection
                    ' The list order sets the CSV column order and has to match the header line.
                    column.Add("棟・工区・建物用途")
                    column.Add("配管用途")
                    column.Add("試験種別")
                    column.Add("室・系統")
                    column.Add("接合種別")
                    column.Add("配管材料")
                    column.Add("配管延長m")
                    column.Add("接合数")
                    column.Add("漏水数")
                    column.Add("試験開始時刻")
                    column.Add("判定指数")
                    column.Add("最終合否")
                    column.Add("試験担当者")
                    column.Add("測定時間設定")
                    column.Add("初圧")
                    column.Add("終圧")
                    column.Add("水位変化")
                    column.Add("試験機シリアル")
                    column.Add("備考")

                    ' Rows are written in table order, whatever the grid's filter, sort or 選択
                    ' values.
                    For Each row As DataRow In m_ReportDataSet.Tables("帳票データテーブル").Rows

                        ' Every field, the last included, is followed by a comma.
                        Dim str As String = info_string

                        Dim col As String
                        For Each col In column
                            If IsDBNull(row(col)) = False Then

                                ' Three columns are formatted instead of quoted: the start time as
                                ' a date string, 判定指数 with a minus sign and unit (2 on a 水圧 row
                                ' gives "-2%", on other rows "-2mm"), and 測定時間設定 as free, minutes
                                ' or hours.
                                If col = "試験開始時刻" Then
                                    '試験日時
                                    str &= CType(row(col), Date).ToString("yyyy/MM/dd HH:mm") & ","
                                ElseIf col = "判定指数" Then
                                    '判定基準
                                    str &= "-" & row(col).ToString()
                                    ' The unit follows the test type, as in the report: percent
                                    ' for 水圧 and mm otherwise.
                                    If row("試験種別") = "水圧" Then
                                        str &= "%,"
                                    Else
                                        str &= "mm,"
                                    End If
                                ElseIf col = "測定時間設定" Then
                                    '試験時間

                                    Dim time_setting As Integer = CType(row(col), Integer)
                                    ' Hours from 120 minutes: 150 gives "2.5時間", as in the report.
                                    If time_setting = 0 Then
                                        str &= "フリー,"
                                    ElseIf time_setting < 120 Then
                                        str &= time_setting.ToString() & "分,"
                                    Else
                                        str &= (time_setting / 60).ToString & "時間,"
                                    End If
                                Else
                                    ' Quoted, so a comma or line break in a note or name stays in its field.
                                    str &= ToCsvField(row(col)) & ","
                                End If
                            Else
                                ' DBNull gives an empty field, which keeps the following columns
                                ' aligned with the header.
                                str &= ","
                            End If

                        Next

                        ' One line per report row, with the project fields first.
                        writer.WriteLine(str)

                    Next
                    writer.Close()
                End Using
                ' Reached only when every row was written without error.
                MessageBox.Show("保存しました。")
            Catch ex As Exception
                ' Any exception during writing gives this message, which asks the user to check
                ' whether another application has the file open.
                MessageBox.Show("保存に失敗しました。" & vbCrLf & "指定したファイルが他のアプリケーションで開かれていか調べて下さい。")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' DataGridView1コントロールに表示されている内容を元にComboBox1コントロールの表示を設定します
    ''' </summary>
    ''' <remarks>DataGridViewComboBoxCellEditに設定したComboBox1コントロールの内容を編集します</remarks>
    Private Sub ComboBoxEdit()

        ' For each grid row, narrows the combo lists of cell 4 (配管材料) and cell 5 (接合種別) to the
        ' candidates from the settings or masters plus the row's current value. Any failure ends
        ' the rebuild for all remaining rows.
        Try
            Dim row_max As Integer
            row_max = DataGridView1.Rows.Count

            '配管材料Comboboxの作成

            For row_index As Integer = 0 To row_max - 1
                Dim currentcell As System.Windows.Forms.DataGridViewComboBoxCell
                ' DirectCast expects cell 4 to be a combo cell; otherwise the exception ends the
                ' whole rebuild.
                currentcell = DirectCast(DataGridView1.Rows(row_index).Cells(4), DataGridViewComboBoxCell)

                Dim current_row As System.Windows.Forms.DataGridViewRow
                current_row = DataGridView1.Rows(row_index)

                Dim current_row_view As System.Data.DataRowView
                current_row_view = CType(current_row.DataBoundItem, System.Data.DataRowView)

                If IsNothing(current_row_view) <> True Then
                    Dim current_datarow As System.Data.DataRow
                    current_datarow = current_row_view.Row
                    If IsNothing(current_datarow) <> True Then

                        '現在行の配管用途コンボボックスで選択されているテキストを取得
                        Dim current_piping_type As String
                        ' A DBNull 配管用途 makes this conversion throw, which also ends the rebuild.
                        current_piping_type = CType(current_datarow("配管用途"), String)


                        '設定から対応する配管用途を検索
                        Dim rows As System.Data.DataRow()


                        ' Candidates are the settings rows for this 配管用途 that have 配管材料選択=True.
                        rows = m_ReportSettingDataSet.Tables("配管用途テーブル").Select("配管用途='" & current_piping_type.Replace("'", "''") & "' AND 配管材料選択=True")

                        ' With no match, every name in the material master becomes a candidate,
                        ' wrapped in a one-column table so the loops below read 配管材料 the same way.
                        If rows.Count = 0 Then

                            Dim pipe_material_master As DataTable
                            pipe_material_master = ModuleMasterDataManage.GetPipeMaterialMaster

                            ' 対応する配管用途が無い場合 すべての配管材料を設定する
                            Dim pipe_material_all As New DataTable("配管材料テーブル")
                            ' The column name matches the settings table, so row2("配管材料") works
                            ' for either source.
                            pipe_material_all.Columns.Add(New DataColumn("配管材料", Type.GetType("System.String")))
                            For Each row As DataRow In pipe_material_master.Rows
                                Dim add_row As DataRow
                                add_row = pipe_material_all.NewRow

                                add_row.Item("配管材料") = row("名称")
                                pipe_material_all.Rows.Add(add_row)
                            Next
                            ' Select() with no filter returns every row as an array, the same type
                            ' as the settings query above.
                            rows = pipe_material_all.Select()

                        End If

                        '設定を追加
                        For Each row2 In rows
                            ' Missing candidates are appended, and duplicates are skipped.
                            If currentcell.Items.Contains(CType(row2("配管材料"), String)) = False Then
                                currentcell.Items.Add(CType(row2("配管材料"), String))
                            End If
                        Next

                        ' The cell's own value is kept in the list, because a combo cell whose
                        ' value is not among its items raises the grid's DataError.
                        If currentcell.Items.Contains(DataGridView1.Rows(row_index).Cells(4).Value) = False Then
                            currentcell.Items.Add(DataGridView1.Rows(row_index).Cells(4).Value)
                        End If


                        '選択項目を削除
                        Dim itemlist As ArrayList
                        ' Items that are neither candidates nor the current value are collected
                        ' first and removed after the loop, because removing inside the index loop
                        ' would shift the positions.
                        itemlist = New ArrayList
                        Dim row_max2 As Integer
                        row_max2 = currentcell.Items.Count
                        For row_index2 As Integer = 0 To row_max2 - 1

                            ' An item is kept if it equals a candidate or the cell value; a DBNull
                            ' item is kept only when the cell value is DBNull.
                            Dim add As Boolean = True
                            For Each row2 In rows
                                If IsDBNull(currentcell.Items(row_index2)) = False Then
                                    If currentcell.Items(row_index2) = CType(row2("配管材料"), String) Then
                                        add = False
                                        Exit For
                                    End If
                                End If
                            Next
                            If add = True Then

                                ' When the cell value is DBNull, only a DBNull item counts as the
                                ' current value.
                                If IsDBNull(DataGridView1.Rows(row_index).Cells(4).Value) = False Then
                                    If IsDBNull(currentcell.Items(row_index2)) = False Then
                                        If currentcell.Items(row_index2) = DataGridView1.Rows(row_index).Cells(4).Value Then
                                            add = False
                                        End If
                                    End If
                                Else
                                    If IsDBNull(currentcell.Items(row_index2)) = True Then
                                        add = False
                                    End If
                                End If
                            End If
                            If add = True Then
                                itemlist.Add(currentcell.Items(row_index2))
                            End If

                        Next

                        Dim itemlist_maxcount As Integer = itemlist.Count

                        ' Removes each collected item from the cell's list.
                        For row_index2 As Integer = 0 To itemlist_maxcount - 1
                            currentcell.Items.Remove(itemlist(row_index2))
                        Next

                        '接合種別
                        Dim currentcell2 As System.Windows.Forms.DataGridViewComboBoxCell
                        ' 接合種別 candidates depend on both the 配管用途 and the material just resolved,
                        ' so this list is rebuilt after the material list.
                        currentcell2 = DirectCast(DataGridView1.Rows(row_index).Cells(5), DataGridViewComboBoxCell)

                        '現在行の配管用途・配管材料コンボボックスで選択されているテキストを取得し
                        '設定から対応する配管用途を検索
                        Dim current_material As String = ""
                        ' A DBNull material becomes an empty string, which matches no settings row
                        ' and so falls back to the full joint master.
                        If IsDBNull(DataGridView1.Rows(row_index).Cells(4).Value) = False Then
                            current_material = CType(DataGridView1.Rows(row_index).Cells(4).Value, String)
                        End If

                        Dim rows2 As System.Data.DataRow()
                        ' Candidates are the settings rows for this use and material that have
                        ' 配管材料選択=True.
                        rows2 = m_ReportSettingDataSet.Tables("配管用途テーブル").Select("配管用途='" & current_piping_type.Replace("'", "''") & "' AND 配管材料='" & current_material.Replace("'", "''") & "' AND 配管材料選択=True")

                        ' With no match, every name in the joint-type master becomes a candidate,
                        ' wrapped in a one-column 接合種別 table.
                        If rows2.Count = 0 Then

                            Dim connect_type_master As DataTable
                            connect_type_master = ModuleMasterDataManage.GetConnectTypeMaster

                            ' 対応する配管用途が無い場合 すべての接合種別を設定する
                            Dim connect_type_all As New DataTable("接合種別テーブル")
                            connect_type_all.Columns.Add(New DataColumn("接合種別", Type.GetType("System.String")))
                            For Each row As DataRow In connect_type_master.Rows
                                Dim add_row As DataRow
                                add_row = connect_type_all.NewRow

                                add_row.Item("接合種別") = row("名称")
                                connect_type_all.Rows.Add(add_row)
                            Next
                            rows2 = connect_type_all.Select()

                        End If

                        '設定を追加
                        For Each row2 In rows2
                            ' Missing joint candidates are appended, and duplicates are skipped.
                            If currentcell2.Items.Contains(CType(row2("接合種別"), String)) = False Then
                                currentcell2.Items.Add(CType(row2("接合種別"), String))
                            End If
                        Next
                        ' The current joint value is kept in the list for the same DataError
                        ' reason as the material cell.
                        If currentcell2.Items.Contains(DataGridView1.Rows(row_index).Cells(5).Value) = False Then
                            currentcell2.Items.Add(DataGridView1.Rows(row_index).Cells(5).Value)
                        End If

                        '選択項目を削除
                        Dim itemlist2 As ArrayList
                        ' Collect-then-remove again, with the same keep rules as the material
                        ' list.
                        itemlist2 = New ArrayList
                        Dim row_max_2 As Integer
                        row_max_2 = currentcell2.Items.Count
                        For row_index_2 As Integer = 0 To row_max_2 - 1

                            Dim add As Boolean = True
                            For Each row2 In rows2
                                If IsDBNull(currentcell2.Items(row_index_2)) = False Then
                                    If currentcell2.Items(row_index_2) = CType(row2("接合種別"), String) Then
                                        add = False
                                        Exit For
                                    End If
                                End If
                            Next
                            If add = True Then
                                If IsDBNull(DataGridView1.Rows(row_index).Cells(5).Value) = False Then
                                    If IsDBNull(currentcell2.Items(row_index_2)) = False Then
                                        If currentcell2.Items(row_index_2) = DataGridView1.Rows(row_index).Cells(5).Value Then
                                            add = False
                                        End If
                                    End If
                                Else
                                    If IsDBNull(currentcell2.Items(row_index_2)) = True Then
                                        add = False
                                    End If
                                End If
                            End If
                            If add = True Then
                                itemlist2.Add(currentcell2.Items(row_index_2))
                            End If

                        Next

                        Dim itemlist_maxcount2 As Integer = itemlist2.Count
                        ' Removes each collected item from the joint cell's list.
                        For row_index_2 As Integer = 0 To itemlist_maxcount2 - 1
                            currentcell2.Items.Remove(itemlist2(row_index_2))
                        Next

                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' These hold the editing controls currently shown for Column5 and Column6, so their
    ''' SelectedIndexChanged handlers can be detached in CellValidated, in CellLeave and in the
    ''' handlers themselves.
    ''' </summary>
    Dim dataGridViewComboBox As System.Windows.Forms.DataGridViewComboBoxEditingControl = Nothing
    Dim dataGridViewComboBox2 As System.Windows.Forms.DataGridViewComboBoxEditingControl = Nothing

    ''' <summary>
    '''  編集可能なセルの編集が開始されたときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>編集が可能なセル（列）のコントロールがTextBoxかComboBoxかを判別しイベントハンドラを設定します</remarks>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing

        ' The grid reuses its editing controls between cells, so handlers are attached per edit
        ' and detached again elsewhere to keep them from stacking.
        If TypeOf (e.Control) Is DataGridViewComboBoxEditingControl Then
            Dim dgv1 As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)

            ' Column5 is the 配管材料 combo; a new selection there writes the value and rebinds the
            ' grid.
            If dgv1.CurrentCell.OwningColumn.Name = "Column5" Then

                '編集のために表示されているコントロールを取得
                dataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)

                'イベントハンドラを追加する
                AddHandler dataGridViewComboBox.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged


                ' DropDown style lets the user type a value not in the list; CellValidating then
                ' adds it to the list.
                dataGridViewComboBox.DropDownStyle = ComboBoxStyle.DropDown

                ' The Enter-key handler is removed first so that it stays attached only while the
                ' last row is edited.
                RemoveHandler dataGridViewComboBox.PreviewKeyDown, AddressOf Me.DataGridView1_PreviewKeyDown
                ' Only on the last row is Enter routed to DataGridView1_PreviewKeyDown, which
                ' commits the typed value.
                If dgv1.CurrentCell.RowIndex = dgv1.RowCount - 1 Then

                    AddHandler dataGridViewComboBox.PreviewKeyDown, AddressOf Me.DataGridView1_PreviewKeyDown
                End If
            ElseIf dgv1.CurrentCell.OwningColumn.Name = "Column6" Then

                '編集のために表示されているコントロールを取得
                dataGridViewComboBox2 = DirectCast(e.Control, DataGridViewComboBoxEditingControl)

                'イベントハンドラを追加する
                AddHandler dataGridViewComboBox2.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged2


                ' Column6 (接合種別) gets the same editable drop-down and last-row Enter handling as
                ' Column5.
                dataGridViewComboBox2.DropDownStyle = ComboBoxStyle.DropDown
                RemoveHandler dataGridViewComboBox2.PreviewKeyDown, AddressOf Me.DataGridView1_PreviewKeyDown

                If dgv1.CurrentCell.RowIndex = dgv1.RowCount - 1 Then
                    AddHandler dataGridViewComboBox2.PreviewKeyDown, AddressOf Me.DataGridView1_PreviewKeyDown

                End If
            End If


        ElseIf TypeOf (e.Control) Is DataGridViewTextBoxEditingControl Then
            ' The same TextBox editing control serves every text column, so the digit filter is
            ' removed first and added back only for Column7 to Column9 (配管延長, 接合数, 漏水数).
            Dim dgv1 As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)

            Dim tBox As System.Windows.Forms.DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            ' Removing first keeps a single filter attached, however many cells are edited.
            RemoveHandler tBox.KeyPress, AddressOf dataGridViewTextBox_KeyPress
            ' Only these three text columns get the key filter.
            If dgv1.CurrentCell.OwningColumn.Name = "Column7" Or dgv1.CurrentCell.OwningColumn.Name = "Column8" Or dgv1.CurrentCell.OwningColumn.Name = "Column9" Then

                AddHandler tBox.KeyPress, AddressOf dataGridViewTextBox_KeyPress

            End If
        End If


    End Sub

    ''' <summary>
    ''' DataGridView1と組み合わせて使用されるTextBoxにて押されたキーを判別し不正な文字入力なら無視します（つまり数字のみ入力可能な状態を作り出します）
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>使用可能キーは数字・ドット・マイナス・バックスペースキーのみ</remarks>
    Private Sub dataGridViewTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Allows digits, '.', '-' and backspace (Chr(8)); any other typed character is swallowed,
        ' and value checks are left to CellValidating.
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And _
            (e.KeyChar <> "."c) And _
            (e.KeyChar <> "-"c) And _
            (CStr(e.KeyChar) <> Chr(8)) Then

            ' Handled=True stops the character from reaching the text box.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 配管材料ComboBoxコントロールと組み合わされたDataGridViewComboBoxEditingControlにて選択しているリスト項目が変わったときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub dataGridViewComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' The handler detaches itself before anything else, so the value write and rebind below
        ' cannot raise it again.
        RemoveHandler dataGridViewComboBox.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged
        Dim comboBox As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
        ' The selected item is written into the cell at once, so the rebind below already sees the
        ' new material.
        DataGridView1.CurrentCell.Value = comboBox.SelectedItem

        ' The rebind reruns ComboBoxEdit, so the row's 接合種別 list follows the material just chosen.
        UpdateDataGridview()
    End Sub

    ''' <summary>
    ''' 接合種別ComboBoxコントロールと組み合わされたDataGridViewComboBoxEditingControlにて選択しているリスト項目が変わったときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub dataGridViewComboBox_SelectedIndexChanged2(ByVal sender As Object, ByVal e As EventArgs)
        ' The handler detaches itself first, as for the material combo.
        RemoveHandler dataGridViewComboBox2.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged2

        Dim comboBox As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)

        ' The grid is rebound without writing the joint value into the cell first.
        UpdateDataGridview()

    End Sub

    ''' <summary>
    ''' 削除ボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub DeleteButton_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles DeleteButton.Click
        ' A selected row is required, but the row actually deleted is the current row, one row at
        ' a time.
        If DataGridView1.SelectedRows.Count = 0 Then
            '選択されていない場合

            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        ' Anything other than Yes leaves the data unchanged.
        If MessageBox.Show("選択中のデータを削除します。" & vbCrLf & "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            ' The current row's bound DataRow is what gets removed.
            If IsNothing(DataGridView1.CurrentRow) <> True Then

                Dim row As System.Windows.Forms.DataGridViewRow
                row = DataGridView1.CurrentRow

                Dim row_view As System.Data.DataRowView
                row_view = CType(row.DataBoundItem, System.Data.DataRowView)

                If IsNothing(row_view) <> True Then
                    Dim data_row As System.Data.DataRow
                    data_row = row_view.Row


                    ' Removing the row from the table drops it from the view and the grid at once,
                    ' and marks the data unsaved; if no current row is left,
                    ' DataGridView1_RowsRemoved blanks the detail panel.
                    If IsNothing(data_row) <> True Then
                        '帳票データテーブルから選択された行を削除
                        m_ReportDataSet.Tables("帳票データテーブル").Rows.Remove(data_row)
                        m_SaveFlag = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ↑ボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub UpButton_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles UpButton.Click
        '現在選択中の行の順番を１つ繰り上げる
        If DataGridView1.Rows.Count < 2 Then
            ' Moving up needs at least two rows and a current row that is not the first.
            Exit Sub
        End If

        If IsNothing(DataGridView1.CurrentRow) = True Then
            Exit Sub
        End If
        If DataGridView1.CurrentRow.Index = 0 Then
            Exit Sub
        End If

        '選択中の行
        Dim data_row As System.Data.DataRow
        '上の行
        Dim data_row_up As Data.DataRow
        Dim order_value As Object
        Dim order_value_up As Object

        'データビューの取得

        Dim view As System.Data.DataView
        ' The grid's source is the DefaultView set by UpdateDataGridview, so the new sort is
        ' applied to that shared view.
        view = CType(DataGridView1.DataSource, System.Data.DataView)


        If IsNothing(view) = True Then
            Exit Sub
        End If

        Dim row As System.Windows.Forms.DataGridViewRow
        row = DataGridView1.Rows(DataGridView1.CurrentRow.Index)

        If IsNothing(row) = True Then
            Exit Sub
        End If

        Dim row_view As System.Data.DataRowView
        row_view = CType(row.DataBoundItem, System.Data.DataRowView)

        If IsNothing(row_view) = True Then
            Exit Sub
        End If

        data_row = row_view.Row

        If IsNothing(data_row) = True Then
            Exit Sub
        End If

        ' The row above is taken from the grid, so it is the row above on screen under the current
        ' filter.
        row = DataGridView1.Rows(DataGridView1.CurrentRow.Index - 1)
        If IsNothing(row) = True Then
            Exit Sub
        End If

        row_view = CType(row.DataBoundItem, System.Data.DataRowView)

        If IsNothing(row_view) = True Then
            Exit Sub
        End If

        data_row_up = row_view.Row
        If IsNothing(data_row_up) = True Then
            Exit Sub
        End If

        '表示順の更新
        order_value = data_row("表示順")
        ' Swapping the 表示順 values of the two rows moves the current row up once the view is sorted
        ' by 表示順. For example, values 3 and 2 swap, so the current row now sorts first; equal
        ' values give no visible move.
        order_value_up = data_row_up("表示順")

        data_row("表示順") = order_value_up
        data_row_up("表示順") = order_value

        ' The sort stays on the DefaultView, because UpdateDataGridview changes only RowFilter and
        ' keeps Sort.
        view.Sort = "表示順 ASC"

        'ビューの再表示
        UpdateDataGridview()

        ' Reordering counts as an edit that has to be saved.
        m_SaveFlag = False

    End Sub

    ''' <summary>
    ''' ↓ボタンがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub DownButton_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles DownButton.Click

        '現在選択中の行の順番を１つ繰り下げる
        If DataGridView1.Rows.Count < 2 Then
            Exit Sub
        End If

        If IsNothing(DataGridView1.CurrentRow) = True Then
            Exit Sub
        End If
        ' Moving down needs a current row that is not the last one.
        If DataGridView1.CurrentRow.Index = DataGridView1.Rows.Count - 1 Then
            Exit Sub
        End If


        '選択中の行
        Dim data_row As System.Data.DataRow

        '下の行
        Dim data_row_down As Data.DataRow
        Dim order_value As Object
        Dim order_value_down As Object

        'データビューの取得

        Dim view As System.Data.DataView
        view = CType(DataGridView1.DataSource, System.Data.DataView)


        If IsNothing(view) = True Then
            Exit Sub
        End If

        Dim row As System.Windows.Forms.DataGridViewRow
        row = DataGridView1.Rows(DataGridView1.CurrentRow.Index)

        If IsNothing(row) = True Then
            Exit Sub
        End If

        Dim row_view As System.Data.DataRowView
        row_view = CType(row.DataBoundItem, System.Data.DataRowView)

        If IsNothing(row_view) = True Then
            Exit Sub
        End If

        data_row = row_view.Row

        If IsNothing(data_row) = True Then
            Exit Sub
        End If

        ' The row below is taken from the grid, so it is the row below on screen under the current
        ' filter.
        row = DataGridView1.Rows(DataGridView1.CurrentRow.Index + 1)
        If IsNothing(row) = True Then
            Exit Sub
        End If

        row_view = CType(row.DataBoundItem, System.Data.DataRowView)

        If IsNothing(row_view) = True Then
            Exit Sub
        End If

        data_row_down = row_view.Row
        If IsNothing(data_row_down) = True Then
            Exit Sub
        End If

        '表示順の更新
        order_value = data_row("表示順")
        order_value_down = data_row_down("表示順")

        ' Swaps 表示順 with the row below, the mirror of UpButton_Click.
        data_row("表示順") = order_value_down
        data_row_down("表示順") = order_value

        ' Sorting on 表示順 makes the swap visible, and the sort stays for later rebinds.
        view.Sort = "表示順 ASC"

        'ビューの再表示
        UpdateDataGridview()

        m_SaveFlag = False
    End Sub

    ''' <summary>
    ''' DataGridView1コントロールの列ヘッダがクリックされた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellMouseEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As System.Object, _
                                                     ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        Dim header As String = ""
        Dim colname As String = ""


        ' Maps the clicked column index to its designer column name and bound data column; indexes
        ' 9 to 12 follow the display order Column10, Column13, Column11, Column12.
        Select Case e.ColumnIndex
            Case 0
                header = "Column1"
                colname = "試験種別"
            Case 1
                header = "Column2"
                colname = "試験開始時刻"
            Case 2
                header = "Column3"
                colname = "配管用途"
            Case 3
                header = "Column4"
                colname = "試験担当者"
            Case 4
                header = "Column5"
                colname = "配管材料"
            Case 5
                header = "Column6"
                colname = "接合種別"
            Case 6
                header = "Column7"
                colname = "配管延長m"
            Case 7
                header = "Column8"
                colname = "接合数"
            Case 8
                header = "Column9"
                colname = "漏水数"
            Case 9
                header = "Column10"
                colname = "機器判定"
            Case 10
                header = "Column13"
                colname = "最終合否"
            Case 11
                header = "Column11"
                colname = "備考有無"
            Case 12
                header = "Column12"
                colname = "写真有無"
        End Select

        Dim dataview As System.Data.DataView
        ' The sort is set on the grid's DataSource view.
        dataview = CType(DataGridView1.DataSource, System.Data.DataView)

        ' Toggles the sort: a column showing a descending glyph sorts ascending, and any other
        ' state, including the first click, sorts descending.
        If DataGridView1.Columns(header).HeaderCell.SortGlyphDirection = SortOrder.Descending Then
            dataview.Sort = colname & " " & "ASC"

            '表示順を付け替え
            Dim i As Integer = 0
            ' After the column sort, the visible rows are renumbered 0, 1, 2... in their new order
            ' and the view goes back to sorting by 表示順, so the Up/Down swaps continue from this
            ' order.
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim datarowview As System.Data.DataRowView = CType(row.DataBoundItem, System.Data.DataRowView)
                If datarowview IsNot Nothing Then
                    Dim datarow As System.Data.DataRow
                    datarow = datarowview.Row
                    If datarow IsNot Nothing Then
                        datarow.Item("表示順") = i
                        i += 1
                    End If
                End If
            Next

            ' Going back to 表示順 keeps the order just numbered while letting the Up/Down swaps
            ' work.
            dataview.Sort = "表示順 ASC"


            DataGridView1.Columns(header).HeaderCell.SortGlyphDirection = SortOrder.Ascending

        Else
            ' Sorts descending, renumbers 表示順 in that order, and goes back to 表示順 as in the
            ' ascending branch.
            dataview.Sort = colname & " " & "DESC"

            '表示順を付け替え
            Dim i As Integer = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim datarowview As System.Data.DataRowView = CType(row.DataBoundItem, System.Data.DataRowView)
                If datarowview IsNot Nothing Then
                    Dim datarow As System.Data.DataRow
                    datarow = datarowview.Row
                    If datarow IsNot Nothing Then
                        datarow.Item("表示順") = i
                        i += 1
                    End If
                End If
            Next

            dataview.Sort = "表示順 ASC"

            ' The glyph records the direction for the next click; glyphs on other columns are not
            ' reset.
            DataGridView1.Columns(header).HeaderCell.SortGlyphDirection = SortOrder.Descending


        End If

        ' Rebinds so the filter and the combo cell lists match the new order.
        UpdateDataGridview()


    End Sub

    ''' <summary>
    ''' DataGridView1コントロールの編集時のセルの検証が行われるときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellValidatingEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        ' Cleared on every validation, so only the latest rejection is acted on by Timer1_Tick.
        m_EditCancel = False

        '配管材料・接合種類のコンボボックスで入力された内容でアイテムリストを更新します
        Dim dgv1 As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)
        '接合種別(Column6),配管材(Column5)

        If e.ColumnIndex = 4 Or (e.ColumnIndex = 5 AndAlso _
                                  (TypeOf (dgv1.Columns(e.ColumnIndex)) Is DataGridViewComboBoxColumn)) Then

            ' Columns 4 and 5 are the editable combos; a typed value is added to the front of the
            ' list and written straight to the DataRow so that it survives validation.
            Dim currentcell As System.Windows.Forms.DataGridViewComboBoxCell
            currentcell = DirectCast(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewComboBoxCell)

            '存在しない場合、コンボボックスへ追加
            If currentcell.Items.Contains(e.FormattedValue) = False Then
                ' Inserting the typed value keeps the combo cell valid for a value that was not in
                ' its list.
                currentcell.Items.Insert(0, e.FormattedValue)
            End If

            Dim current_row As System.Windows.Forms.DataGridViewRow
            current_row = DataGridView1.Rows(e.RowIndex)
            Dim current_row_view As System.Data.DataRowView
            current_row_view = CType(current_row.DataBoundItem, System.Data.DataRowView)

            ' The value is stored under the column's DataPropertyName, so the table holds it
            ' before the grid commits.
            If current_row_view IsNot Nothing Then
                Dim current_datarow As System.Data.DataRow
                current_datarow = current_row_view.Row
                '変更を反映
                current_datarow(dgv1.Columns(e.ColumnIndex).DataPropertyName) = e.FormattedValue
            End If

        ElseIf e.ColumnIndex = 6 Then

            Try
                ' Column 6 (配管延長) accepts an empty value, a lone "-", or a number below 10000;
                ' "12.34" passes, while "10000" and "abc" are rejected.
                If e.FormattedValue <> "" And e.FormattedValue <> "-" Then
                    Dim float_result As Double
                    float_result = System.Convert.ToDouble(e.FormattedValue)

                    ' Values of 10000 or more are rejected with the same message as text that does
                    ' not parse.
                    If float_result >= 10000 Then
                        '10000以上なら、エラー
                        MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' e.Cancel stays False, so the grid moves on; the edit is undone here, and
                        ' Timer1_Tick later clears the cell and reopens it, outside this event.
                        dgv1.CancelEdit()
                        '強制的に再編集状態にする
                        Timer1.Start()
                        ' Records which cell Timer1_Tick must clear and reopen.
                        m_EditCancel = True
                        m_EditCancelRow = e.RowIndex
                        m_EditCancelCol = e.ColumnIndex

                    End If
                End If
            Catch ex As Exception

                MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dgv1.CancelEdit()
                '強制的に再編集状態にする
                Timer1.Start()
                m_EditCancel = True
                m_EditCancelRow = e.RowIndex
                m_EditCancelCol = e.ColumnIndex

            End Try
        ElseIf e.ColumnIndex = 7 Or e.ColumnIndex = 8 Then

            Try
                ' Columns 7 and 8 (接合数, 漏水数) must parse as Int32, so "3.5" and "99999" are
                ' rejected while "-5", "" and a lone "-" pass.
                If e.FormattedValue <> "" And e.FormattedValue <> "-" Then
                    Dim int_result As Double
                    ' Convert.ToInt32 throws on text that is not a whole number, and the Catch
                    ' treats that as invalid input.
                    int_result = System.Convert.ToInt32(e.FormattedValue)

                    ' Whole numbers of 10000 or more are rejected the same way as text that does
                    ' not parse.
                    If int_result >= 10000 Then
                        '10000以上なら、エラー
                        MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        dgv1.CancelEdit()
                        '強制的に再編集状態にする
                        Timer1.Start()
                        m_EditCancel = True
                        m_EditCancelRow = e.RowIndex
                        m_EditCancelCol = e.ColumnIndex

                    End If
                End If
            Catch ex As Exception

                MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dgv1.CancelEdit()
                '強制的に再編集状態にする
                Timer1.Start()
                m_EditCancel = True
                m_EditCancelRow = e.RowIndex
                m_EditCancelCol = e.ColumnIndex

            End Try
        End If

    End Sub

    ''' <summary>
    ''' DataGridView1の内容が編集された時呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Validation ends the combo edit, so the per-edit SelectedIndexChanged handlers are
        ' detached and the references cleared.
        If dataGridViewComboBox IsNot Nothing Then
            RemoveHandler dataGridViewComboBox.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged
            dataGridViewComboBox = Nothing
        End If
        If dataGridViewComboBox2 IsNot Nothing Then
            RemoveHandler dataGridViewComboBox2.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged2
            dataGridViewComboBox2 = Nothing
        End If

        ' Rewrites an accepted 配管延長 with one decimal, for example "5" becomes "5.0"; DBNull, empty
        ' and "-" are left as they are.
        If e.ColumnIndex = 6 Then
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True Then
                Exit Sub
            End If
            ' Empty text and a lone "-" are left unformatted.
            If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" And DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "-" Then
                '配管延長は１桁までに丸める
                Dim test_string_len As String
                ' The value is converted to Double and then written back as text with one decimal.
                test_string_len = CType(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Double).ToString("0.0")
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = test_string_len
            End If
        ElseIf e.ColumnIndex = 7 Then


            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True Then
                Exit Sub
            End If

            '接合数は整数のみ丸める
            If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" And DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "-" Then

                Dim test_string_len As String

                Dim test_len As Integer
                ' 接合数 is rewritten in plain integer form, for example "007" becomes "7".
                test_len = CType(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Integer)
                test_string_len = test_len.ToString
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = test_string_len
            End If
        ElseIf e.ColumnIndex = 8 AndAlso IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then

            '漏水数は整数のみ丸める
            If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" And DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "-" Then

                Dim test_string_len As String

                ' 漏水数 is rewritten in plain integer form and, being filled in, is no longer shown
                ' pink.
                test_string_len = CType(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Integer).ToString
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = test_string_len
                ' The white background clears the pink that DataGridView1_CellFormatting gives an
                ' empty 漏水数.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White

            End If
        End If

    End Sub

    ''' <summary>
    ''' 帳票（試験）データ確認フォームが開かれた時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub FormConfirmReportData_Room_Shown(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Set first so that the combo handlers start rebinding from now on.
        m_Shown = True


        'データグリッドビューの表示を更新

        UpdateDataGridview()

        '初期の時点で表示順を設定
        Dim i As Integer = 0
        ' 表示順 is numbered 0, 1, 2... in the grid's initial order, counting only rows that pass the
        ' filter, so the Up/Down swaps start from distinct values.
        For Each row As DataGridViewRow In DataGridView1.Rows
            Dim datarowview As System.Data.DataRowView = CType(row.DataBoundItem, System.Data.DataRowView)
            If datarowview IsNot Nothing Then
                Dim datarow As System.Data.DataRow
                datarow = datarowview.Row
                If datarow IsNot Nothing Then
                    datarow.Item("表示順") = i
                    i += 1
                End If
            End If
        Next
        Dim dataview As System.Data.DataView
        dataview = CType(DataGridView1.DataSource, System.Data.DataView)
        ' Sorting by the fresh numbers keeps the initial order while enabling the later swaps.
        dataview.Sort = "表示順 ASC"

        ' A second rebind applies the sort and rebuilds the combo lists for the sorted rows.
        UpdateDataGridview()

    End Sub

    ''' <summary>
    ''' DataGridView1のセルを離れるときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave

        ' Leaving a cell detaches the combo handlers, as in DataGridView1_CellValidated, so a
        ' later edit of another cell does not raise them.
        If dataGridViewComboBox IsNot Nothing Then
            RemoveHandler dataGridViewComboBox.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged
            dataGridViewComboBox = Nothing
        End If
        If dataGridViewComboBox2 IsNot Nothing Then
            RemoveHandler dataGridViewComboBox2.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged2
            dataGridViewComboBox2 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' 保存済みフラグの状態を取得します
    ''' </summary>
    ''' <value>保存済みフラグ</value>
    ''' <returns>保存済みフラグ</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsSave() As Boolean
        Get
            ' False until a save succeeds, and False again after any later edit.
            IsSave = m_SaveFlag
        End Get
    End Property

    ''' <summary>
    ''' DataGridView1コントロールにて行が削除されたときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewRowsRemovedEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_RowsRemoved(ByVal sender As System.Object, _
                                          ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        'グリッドの行が削除された時画面をクリアする(NOTE＝CURRENTCELLがNOTHINGなら画面をクリアする）
        If IsNothing(DataGridView1.CurrentRow) = True Then

            ' Runs when rows leave the grid, also during rebinds; the panel is blanked only when
            ' no current row is left.
            TestDateLabel.Text = ""
            TestStartTimeLabel.Text = ""
            TestTimeLabel.Text = ""
            ResultLabel.Text = ""
            WatarLevelLabel.Text = ""
            StartPressLabel.Text = ""
            EndPressLabel.Text = ""
            TestDeviceSerialLabel.Text = ""
            ' With no current row, the note handler raised by this assignment writes nothing back.
            NoteTextBox.Text = ""

            ' Only the display is cleared; no stored photo is touched.
            PictureBox1.Image = Nothing

        End If
    End Sub


    ''' <summary>
    ''' Timer1コントロールにてインターバル毎に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Stopped first, so each rejection in CellValidating produces one tick.
        Timer1.Stop()

        ' Errors here, such as a row index that is gone after a rebind, are swallowed.
        Try


            If m_EditCancel = True Then
                ' The rejected cell is cleared to DBNull, selected and reopened for editing with
                ' its text selected, after CellValidating has finished.
                DataGridView1.Rows(m_EditCancelRow).Cells(m_EditCancelCol).Value = DBNull.Value
                DataGridView1.Rows(m_EditCancelRow).Cells(m_EditCancelCol).Selected = True
                ' BeginEdit(True) selects the whole text, so typing replaces it.
                DataGridView1.BeginEdit(True)
                m_EditCancel = False

            End If

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' DataGridView1の表示が行われる直前に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellFormattingEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, _
                                             ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
                                             Handles DataGridView1.CellFormatting
        ' Runs for every cell as it is painted, so the colour always follows the current value.
        Dim row As System.Windows.Forms.DataGridViewRow
        row = DataGridView1.Rows(e.RowIndex)

        Dim row_view As System.Data.DataRowView
        row_view = CType(row.DataBoundItem, System.Data.DataRowView)

        If row_view IsNot Nothing Then
            Dim data_row As System.Data.DataRow
            data_row = row_view.Row

            ' Only the 漏水数 column (index 8) is coloured: pink while empty and white once filled,
            ' matching the IsNotInputLeakCount warning.
            If data_row IsNot Nothing AndAlso e.ColumnIndex = 8 Then
                'レイアウト上、漏水数だけ特殊処理する
                If IsDBNull(e.Value) = True Then
                    ' The pink marks an empty 漏水数 cell, the case DispReportButton warns about.
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Pink
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' キー入力が発生する前にプレビュー発生時に呼ばれます。キー入力が発生する前に呼ばれ入力の判定を行います
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">PreviewKeyDownEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

        ' Attached only for the last row in DataGridView1_EditingControlShowing; Enter there is
        ' handled here.
        If e.KeyCode = System.Windows.Forms.Keys.Return AndAlso _
        TypeOf (sender) Is System.Windows.Forms.DataGridViewComboBoxEditingControl Then

            Dim editingControl As System.Windows.Forms.DataGridViewComboBoxEditingControl = DirectCast(sender, System.Windows.Forms.DataGridViewComboBoxEditingControl)
            Dim cell As System.Windows.Forms.DataGridViewCell = editingControl.EditingControlDataGridView.CurrentCell
            ' Clearing CurrentCell and setting it back makes the grid leave the cell, which
            ' validates and commits the typed value, and then selects the same cell again.
            editingControl.EditingControlDataGridView.CurrentCell = Nothing
            editingControl.EditingControlDataGridView.CurrentCell = cell

        End If
    End Sub

    ''' <summary>
    ''' フォームがクローズされる時呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">PreviewKeyDownEventArgs</param>
    ''' <remarks></remarks>
    Private Sub FormConfirmReportData_Room_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        '帳票出力中メッセージを閉じる
        FormMakingReportImageMessage.CloseSplash()
    End Sub

    ''' <summary>
    ''' DataGridView1セルに入ったときに呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        ' IME mode is set each time a cell is entered, keyed by header text, so renaming a header
        ' changes this behaviour.
        Dim dgv1 As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)

        Dim headtext As String = dgv1.Columns(e.ColumnIndex).HeaderText
        ' Free-text Japanese columns get Hiragana input; all other columns, mostly numeric, have
        ' the IME disabled.
        If headtext = "試験担当者" Or headtext = "配管材料" Or headtext = "接合種別" Or headtext = "配管用途" Then
            DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Else
            DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Disable
        End If
    End Sub

    ''' <summary>
    ''' タイトルコンボボックスの内容が変更された時に呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub TitleComboBox_TextChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles TitleComboBox.TextChanged
        'テーブルを一旦クリア
        m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Clear()

        '改めてデータを追加
        Dim data_row As DataRow
        ' After each text change the title table holds exactly one row, the current combo text
        ' (typed text included), and that row is saved with the report.
        data_row = m_ReportDataSet.Tables("帳票タイトルテーブル").NewRow()
        data_row.Item("帳票タイトル") = TitleComboBox.Text
        m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Add(data_row)

    End Sub


    ''' <summary>
    ''' DataGridView1にてエラー発生時呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewDataErrorEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    ''' <summary>
    ''' データテーブルの内容が変更されたとき呼ばれます
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">DataGridViewCellEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, _
                                               ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        ' Any committed cell change marks the data unsaved, including the rewrites done by
        ' DataGridView1_CellValidated and Timer1_Tick.
        m_SaveFlag = False

    End Sub
End Class

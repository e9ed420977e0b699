' Lets the user review, filter, reorder and edit water-pressure (水圧) and water-fill (満水) test
' results grouped by 棟・工区・建物用途 and 配管用途, and turn them into report pages, a saved report file or a
' Shift-JIS CSV. The constructor copies the caller's DataSet and fills the filter and title combo
' boxes; from the Shown event on, UpdateDataGridview binds the grid to a filtered, 表示順-sorted view
' and ComboBoxEdit rebuilds each row's material and joint lists. Grid, note and picture edits
' write into the copied rows and clear m_SaveFlag, which only a successful save sets again.
' Callers read IsAddData, ReportDataTable, ReportTitle and IsSave afterwards.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

Public Class FormConfirmReportData_PipeUse

    ''' <summary>
    ''' Working copy of the caller's data. Every edit in this form lands here, and callers only see
    ''' it through the ReportDataTable copy or through a saved file.
    ''' </summary>
    Private m_ReportDataSet As DataSet
    ''' <summary>
    ''' Settings returned by GetReportSetting for the construction name. They supply タイトルテーブル for
    ''' the title list and 配管用途テーブル for the per-row material and joint choices.
    ''' </summary>
    Private m_ReportSettingDataSet As DataSet
    ''' <summary>
    ''' True only when the form closes through AddDataButton; ReturnButton sets it False, and
    ''' IsAddData exposes it to the caller.
    ''' </summary>
    Private m_AddDataFlag As Boolean
    ''' <summary>
    ''' Cleared by every edit path (cell value, note, picture, delete, reorder) and set only after
    ''' ModuleReportDataManager.Save succeeds. DispReportButton warns while it is False, and IsSave
    ''' exposes it.
    ''' </summary>
    Private m_SaveFlag As Boolean

    ''' <summary>
    ''' m_EditCancel, m_EditCancelRow and m_EditCancelCol hand a rejected cell from CellValidating
    ''' to Timer1_Tick, which clears that cell and reopens editing after the validation event has
    ''' returned.
    ''' </summary>
    Private m_EditCancel As Boolean = False
    Private m_EditCancelRow As Integer = 0
    Private m_EditCancelCol As Integer = 0

    ''' <summary>
    ''' Stays False until the Shown event, so the SelectedIndexChanged events raised while the
    ''' constructor fills the filter combo boxes do not bind the grid early.
    ''' </summary>
    Private m_Shown As Boolean = False

    ''' <summary>
    ''' The combo editing controls currently hooked for Column5 and Column6. CellLeave and
    ''' CellValidated unhook them and reset these fields to Nothing, so a reused editing control
    ''' does not keep a SelectedIndexChanged handler from an earlier cell.
    ''' </summary>
    Private dataGridViewComboBox As DataGridViewComboBoxEditingControl = Nothing
    Private dataGridViewComboBox2 As DataGridViewComboBoxEditingControl = Nothing

    ''' <summary>
    ''' Copies the passed DataSet, so the caller's data stays unchanged until it reads
    ''' ReportDataTable; the ByRef argument is never reassigned. Failures while reading the
    ''' construction name or while building the combo boxes are discarded, leaving those controls as
    ''' the designer set them.
    ''' </summary>
    Public Sub New(ByRef report_dataset As DataSet)
        Call MyBase.New()
        InitializeComponent()
        m_ReportDataSet = report_dataset.Copy
        m_AddDataFlag = False
        m_SaveFlag = False

        Dim construction_master As DataTable
        Try
            construction_master = m_ReportDataSet.Tables("工事情報テーブル")
            If construction_master.Rows.Count > 0 Then
                ' The label doubles as the construction name passed to GetReportSetting and as the
                ' sub-folder under ReportDataDir in both save dialogs.
                ConstractionNameLabel.Text = construction_master.Rows(0).Item("工事名称")
            End If
        Catch ex As Exception
        End Try

        Try
            '初期状態にする帳票書式（配管用途別）、用途別、帳票タイトルのデータを取り出す
            '帳票書式設定をデータセットに読み込む
            m_ReportSettingDataSet = GetReportSetting(ConstractionNameLabel.Text)
            '棟・工区・建物用途コンボボックス初期化
            Dim reportDataTable As DataTable = m_ReportDataSet.Tables("帳票データテーブル")
            ' ToTable(True, column) gives one row per distinct value, so each building appears
            ' once; UpdateDataGridview later reads column 0 of these rows as the chosen value.
            Dim buildingTable As DataTable = reportDataTable.DefaultView.ToTable(True, "棟・工区・建物用途")
            ' The 全て表示 entry is added only when there are at least two values. With a single value
            ' the list holds just that value, and filtering on it shows the same rows as no filter
            ' would.
            If buildingTable.Rows.Count > 1 Then
                Dim new_row As DataRow = buildingTable.NewRow
                new_row("棟・工区・建物用途") = "全て表示"
                buildingTable.Rows.InsertAt(new_row, 0)
            End If
            BuildingTypeComboBox.DataSource = buildingTable
            BuildingTypeComboBox.DisplayMember = "棟・工区・建物用途"
            BuildingTypeComboBox.ValueMember = "棟・工区・建物用途"
            ' Raises SelectedIndexChanged, which does nothing yet because m_Shown is still False.
            BuildingTypeComboBox.SelectedIndex = 0

            '配管用途コンボボックス
            Dim useTable As DataTable = reportDataTable.DefaultView.ToTable(True, "配管用途")
            If useTable.Rows.Count > 1 Then
                Dim new_row As DataRow = useTable.NewRow
                new_row("配管用途") = "全て表示"
                useTable.Rows.InsertAt(new_row, 0)
            End If
            PipeUseComboBox.DataSource = useTable
            PipeUseComboBox.DisplayMember = "配管用途"
            PipeUseComboBox.ValueMember = "配管用途"
            PipeUseComboBox.SelectedIndex = 0

            '帳票タイトルテーブルの内容で帳票タイトルコンボボックスを初期化する
            Dim titleTable As DataTable = New DataTable
            ' titleTable refers to the settings table itself, so the loop below marks and appends
            ' rows directly in m_ReportSettingDataSet.
            titleTable = m_ReportSettingDataSet.Tables("タイトルテーブル")

            '初期状態で設定する帳票タイトル
            Dim defaultTitle As String = ""

            Dim reportTitleRow As DataRow
            Dim reportTitle As String
            Dim isRegistered As Boolean
            Dim titleRow As DataRow
            ' Each stored title is matched against the settings titles: a match gets 選択 set True,
            ' an unknown title is appended with 選択 True, and the first non-empty title seen
            ' becomes the default selection. Blank titles are skipped entirely.
            For Each reportTitleRow In m_ReportDataSet.Tables("帳票タイトルテーブル").Rows
                reportTitle = reportTitleRow("帳票タイトル")
                If reportTitle <> "" Then
                    isRegistered = False
                    For Each titleRow In titleTable.Rows
                        '現在の帳票タイトルが設定テーブルでも設定されている場合はフラグをたてる
                        If titleRow("タイトル") = reportTitle Then
                            If titleRow("選択") = False Then
                                titleRow("選択") = True
                            End If

                            If defaultTitle = "" Then
                                defaultTitle = reportTitle
                            End If
                            isRegistered = True
                            Exit For
                        End If
                    Next
                    '設定テーブルで登録されていない帳票タイトルは新規に登録
                    If isRegistered = False Then
                        Dim titleRow_new As DataRow = titleTable.NewRow
                        titleRow_new("タイトル") = reportTitle
                        titleRow_new("選択") = True
                        titleTable.Rows.Add(titleRow_new)
                        If defaultTitle = "" Then
                            defaultTitle = reportTitle
                        End If
                    End If
                End If
            Next
            If defaultTitle = "" Then
                ' Fallback default when the data holds no non-empty title. If no listed title
                ' equals it, selectIndex stays 0 and the first listed title is chosen.
                defaultTitle = "水圧・満水試験データシート"
            End If

            Dim titleView As DataView = titleTable.DefaultView
            ' Only titles with 選択=True are offered, which includes every title found in the data
            ' because the loop above forced 選択 on for them.
            titleView.RowFilter = "選択=True"
            TitleComboBox.DataSource = titleView
            TitleComboBox.DisplayMember = "タイトル"
            TitleComboBox.ValueMember = "タイトル"

            If TitleComboBox.Items.Count > 0 Then

                Dim selectIndex As Integer = 0
                Dim i As Integer = 0
                Try
                    ' Linear search of the bound DataRowView items for the default title; an error
                    ' during the search leaves selectIndex at 0.
                    For i = 0 To TitleComboBox.Items.Count - 1
                        Dim dRowView As DataRowView = TitleComboBox.Items(i)
                        If dRowView.Row("タイトル") = defaultTitle Then
                            selectIndex = i
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try

                ' Binding and selecting a title change the combo text, and
                ' TitleComboBox_TextChanged then rewrites 帳票タイトルテーブル with that single title, which
                ' is why the stored titles were read before the combo box was bound.
                TitleComboBox.SelectedIndex = selectIndex
            End If
        Catch ex As Exception

        End Try

        '写真
        PictureBox1.AllowDrop = True

    End Sub

    ''' <summary>
    ''' Closes without asking the caller to add data, so IsAddData reads False.
    ''' </summary>
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        m_AddDataFlag = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True at the first visible grid row whose 最終合否 is DBNull. Rows hidden by the current
    ''' filter are not checked, and an empty grid returns False.
    ''' </summary>
    Private Function IsNotInputResult() As Boolean

        Dim result As Boolean = False

        Dim totalRows As Integer = DataGridView1.Rows.Count
        For i As Integer = 0 To totalRows - 1
            Dim row As DataGridViewRow = DataGridView1.Rows(i)
            Dim rowView As DataRowView = row.DataBoundItem
            If rowView IsNot Nothing Then
                Dim dataRow As DataRow = rowView.Row
                If dataRow IsNot Nothing Then
                    If IsDBNull(dataRow("最終合否")) = True Then
                        result = True
                        Exit For
                    End If
                End If
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Same scan as IsNotInputResult but on 漏水数, the column that CellFormatting paints pink while
    ''' empty.
    ''' </summary>
    Private Function IsNotInputLeakCount() As Boolean

        Dim result As Boolean = False

        Dim totalRows As Integer = DataGridView1.Rows.Count
        For i As Integer = 0 To totalRows - 1
            Dim row As DataGridViewRow = DataGridView1.Rows(i)
            Dim rowView As DataRowView = row.DataBoundItem
            If rowView IsNot Nothing Then
                Dim dataRow As DataRow = rowView.Row
                If dataRow IsNot Nothing Then
                    If IsDBNull(dataRow("漏水数")) = True Then
                        result = True
                        Exit For
                    End If
                End If
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Builds report page data from the rows currently shown in the grid, in grid order, and opens
    ''' FormReportImage modally. The first pass groups rows into one table per building and pipe
    ''' use; the second packs each group four tests to a ReportTable row, one row per page. Either
    ''' pass failing closes the splash and shows the same failure message.
    ''' </summary>
    Private Sub DispReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispReportButton.Click

        If IsNotInputResult() = True Then

            ' Each Yes/No check can end the method before the splash is shown.
            If MessageBox.Show("未入力の最終合否があります。" & ControlChars.CrLf & "帳票表示を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        If IsNotInputLeakCount() = True Then

            If MessageBox.Show("未入力の漏水数があります。" & ControlChars.CrLf & "帳票表示を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        ' Informational only; the report is still built while the data is unsaved.
        If Me.IsSave = False Then
            MessageBox.Show("帳票データが保存されていません。" & ControlChars.CrLf & "帳票表示後、データの保存を忘れないようご注意ください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' The splash stays up until ReportImageShown hides it, or until an error or FormClosing
        ' closes it.
        FormMakingReportImageMessage.ShowSplash("帳票イメージ作成中・・・", "帳票イメージを作成しています。" & vbCrLf & "しばらくお待ちください。")

        Dim reportDataSet As New DataSet
        Dim nameCollection As New System.Collections.Specialized.StringCollection
        Try
            '帳票データテーブルを分割してデータセットに変換

            Dim totalRows As Integer = DataGridView1.Rows.Count
            Dim newTable As DataTable
            Dim newTable_name As String
            Dim newRow As DataRow
            ' Iterates grid rows rather than the table, so the current filter and sort decide
            ' which tests are reported and in what order.
            For i As Integer = 0 To totalRows - 1
                Dim row As DataGridViewRow = DataGridView1.Rows(i)
                Dim rowView As DataRowView = row.DataBoundItem
                If rowView IsNot Nothing Then
                    Dim dataRow As DataRow = rowView.Row
                    If dataRow IsNot Nothing Then
                        Dim buildingType As String = dataRow("棟・工区・建物用途")
                        Dim useType As String = dataRow("配管用途")
                        ' Group key such as A棟-給水. A table named after the key is created the
                        ' first time the key appears, so groups follow the grid order of their
                        ' first row.
                        newTable_name = buildingType & "-" & useType
                        If nameCollection.Contains(newTable_name) = True Then
                            newRow = reportDataSet.Tables(newTable_name).NewRow
                            ' The row values are copied into the group table, so building the
                            ' report leaves the working data untouched.
                            newRow.ItemArray = dataRow.ItemArray.Clone
                            reportDataSet.Tables(newTable_name).Rows.Add(newRow)
                        Else
                            ' Clone copies the schema of 帳票データテーブル without rows; the Clear call
                            ' keeps it empty before the first row is added.
                            newTable = m_ReportDataSet.Tables("帳票データテーブル").Clone
                            newTable.Clear()
                            newTable.TableName = newTable_name
                            newRow = newTable.NewRow
                            newRow.ItemArray = dataRow.ItemArray.Clone
                            newTable.Rows.Add(newRow)
                            reportDataSet.Tables.Add(newTable)
                            nameCollection.Add(newTable_name)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' A test that cannot be grouped would be missing from the report, so none is shown.
            FormMakingReportImageMessage.CloseSplash()
            MessageBox.Show("帳票イメージの作成に失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        Try
            '帳票画像作成対象のデータセットを作成

            Dim isFirstRow As Boolean = True
            ' One ReportTable row holds one page: shared header fields plus up to four tests in
            ' the データ1 to データ4 slots. recordCount is the next free slot; isFirstRow is True when
            ' newRow has already been added or none is started, and False while a partly filled
            ' page is pending.
            Dim ds_for_report_image As New DataSet1
            Dim newRow As DataRow = Nothing
            Dim recordCount As Integer = 0
            Dim recordIndex As Integer = 1
            Dim pageCount As Integer = 0
            For Each table As DataTable In reportDataSet.Tables
                recordCount = 0

                ' When a new group begins, a pending partly filled page from the previous group is
                ' added, so two groups never share a page.
                If Not newRow Is Nothing Then
                    If isFirstRow = False Then
                        ds_for_report_image.Tables("ReportTable").Rows.Add(newRow)
                    End If
                End If
                recordIndex = 1
                ' Pages for this group, rounded up: 9 tests give 9 \ 4 = 2 plus 1 for the
                ' remainder, so the pages read 1/3, 2/3 and 3/3.
                pageCount = table.Rows.Count \ 4
                If table.Rows.Count Mod 4 <> 0 Then
                    pageCount += 1
                End If

                For Each row As DataRow In table.Rows
                    ' Slot 1 starts a new page: the header fields and the page number are written
                    ' only here, then the first test fills the データ1 fields.
                    If recordCount = 0 Then
                        isFirstRow = False
                        newRow = ds_for_report_image.Tables("ReportTable").NewRow
                        newRow("帳票書式") = "配管用途別"
                        newRow("帳票タイトル") = TitleComboBox.Text

                        '工事名称、写真、備考、testについて
                        Dim testTable As DataTable = m_ReportDataSet.Tables("工事情報テーブル")
                        If testTable.Rows.Count > 0 Then
                            newRow("工事名称") = testTable.Rows(0)("工事名称")
                            newRow("工事会社") = testTable.Rows(0)("工事会社")
                            newRow("工事会社責任者") = testTable.Rows(0)("工事会社責任者")
                            newRow("試験会社") = testTable.Rows(0)("試験会社")
                            newRow("試験会社責任者") = testTable.Rows(0)("試験会社責任者")
                        End If

                        newRow("棟・工区・建物用途") = row("棟・工区・建物用途")
                        newRow("帳票書式別データ1") = row("配管用途")
                        ' recordIndex counts pages within the current group and restarts at 1 for
                        ' each group.
                        newRow("ページ") = recordIndex.ToString & "/" & pageCount.ToString
                        recordIndex += 1

                        newRow("データ1_試験種別") = row("試験種別")
                        newRow("データ1_帳票書式別データ2") = row("室・系統")

                        ' CStr throws on a DBNull 室・系統, and the outer Catch then ends the method
                        ' with a message and without showing any report. The CDate and CDbl calls
                        ' below behave the same way.
                        Dim roomName As String = CStr(row("室・系統"))
                        Dim roomNameStringLen = roomName.Length ''半角全角文字数を数える
                        ' Names shorter than 13 characters are padded on the left with full-width
                        ' spaces by about half the gap, so they sit roughly centred in a
                        ' 13-character field. For length 4 the target is (13 - 4 + 1) / 2 + 4 = 9,
                        ' adding 5 spaces; for length 7 the value 10.5 is stored in an Integer
                        ' with round-half-to-even, giving 10 and 3 spaces. Longer names are left
                        ' as they are.
                        If roomNameStringLen < 13 Then

                            Dim paddedLength As Integer = (13 - roomNameStringLen + 1) / 2 + roomNameStringLen
                            roomName = roomName.PadLeft(paddedLength, "　"c)
                        End If

                        newRow("データ1_帳票書式別データ3") = roomName

                        newRow("データ1_接合種別") = row("接合種別")
                        newRow("データ1_配管材料") = row("配管材料")
                        newRow("データ1_配管延長") = row("配管延長m")
                        newRow("データ1_接合数") = row("接合数")
                        newRow("データ1_漏水数") = row("漏水数")
                        newRow("データ1_試験開始日時") = CDate(row("試験開始時刻")).ToString("yyyy/MM/dd HH:mm")
                        newRow("データ1_判定") = row("最終合否")


                        newRow("データ1_グラフ") = row("グラフ")


                        'データ入力用の処理
                        newRow("データ1_試験担当者") = row("試験担当者")

                        ' 0 marks a free-length test and shows フリー; below 120 the time is shown in
                        ' 分, and from 120 up in hours with a fraction where needed, so 119 gives
                        ' 119分, 120 gives 2時間 and 150 gives 2.5時間.
                        Dim testTime As Integer = CInt(row("測定時間設定"))
                        Dim testTimeString As String = ""
                        If testTime = 0 Then
                            testTimeString = "フリー"
                        Else
                            If testTime < 120 Then
                                testTimeString = testTime.ToString & "分"
                            Else
                                testTimeString = (testTime / 60).ToString & "時間"
                            End If
                        End If

                        Dim deviceSerialString As String = ""
                        Dim judgeIndex As String = ""
                        Dim result As String = ""

                        ' A 水圧 test shows its allowed drop as -n.n%, a 満水 test as -n.nmm, and a
                        ' zero time or zero index gives the full-width dash instead. For example
                        ' 60 minutes with 判定指数 5 on a 水圧 test gives 60分/-5.0%. Any other test kind
                        ' leaves both the criterion and result fields unset.
                        If row("試験種別") = "水圧" Then

                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ1_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ1_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "%"
                            End If

                            ' Start and end pressure with two decimals each, for example
                            ' 0.75/0.74.
                            newRow("データ1_測定結果") = CDbl(row("初圧")).ToString("0.00") & "/" & CDbl(row("終圧")).ToString("0.00")

                        ElseIf row("試験種別") = "満水" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ1_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ1_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "mm"
                            End If

                            ' Water level change with one decimal, for example 1.2.
                            newRow("データ1_測定結果") = CDbl(row("水位変化")).ToString("0.0")

                        End If

                        newRow("データ1_試験器シリアル") = row("試験機シリアル")
                        newRow("データ1_備考") = row("備考")
                        newRow("データ1_写真") = row("写真")

                        recordCount += 1
                    ElseIf recordCount = 1 Then

                        ' Slots 2 to 4 repeat the slot 1 conversion into their own field names
                        ' without touching the page header; the padding, time and criterion rules
                        ' are identical.
                        newRow("データ2_試験種別") = row("試験種別")
                        newRow("データ2_帳票書式別データ2") = row("室・系統")

                        Dim roomName As String = CStr(row("室・系統"))
                        Dim roomNameStringLen = roomName.Length ''半角全角文字数を数える
                        If roomNameStringLen < 13 Then

                            Dim paddedLength As Integer = (13 - roomNameStringLen + 1) / 2 + roomNameStringLen
                            roomName = roomName.PadLeft(paddedLength, "　"c)
                        End If

                        newRow("データ2_帳票書式別データ3") = roomName

                        newRow("データ2_接合種別") = row("接合種別")
                        newRow("データ2_配管材料") = row("配管材料")
                        newRow("データ2_配管延長") = row("配管延長m")
                        newRow("データ2_接合数") = row("接合数")
                        newRow("データ2_漏水数") = row("漏水数")
                        newRow("データ2_試験開始日時") = CDate(row("試験開始時刻")).ToString("yyyy/MM/dd HH:mm")
                        newRow("データ2_判定") = row("最終合否")


                        newRow("データ2_グラフ") = row("グラフ")


                        'データ入力用の処理
                        newRow("データ2_試験担当者") = row("試験担当者")

                        Dim testTime As Integer = CInt(row("測定時間設定"))
                        Dim testTimeString As String = ""
                        If testTime = 0 Then
                            testTimeString = "フリー"
                        Else
                            If testTime < 120 Then
                                testTimeString = testTime.ToString & "分"
                            Else
                                testTimeString = (testTime / 60).ToString & "時間"
                            End If
                        End If


                        Dim deviceSerialString As String = ""
                        Dim judgeIndex As String = ""
                        Dim result As String = ""

                        If row("試験種別") = "水圧" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ2_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ2_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "%"
                            End If
                            newRow("データ2_測定結果") = CDbl(row("初圧")).ToString("0.00") & "/" & CDbl(row("終圧")).ToString("0.00")

                        ElseIf row("試験種別") = "満水" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ2_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ2_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "mm"
                            End If
                            newRow("データ2_測定結果") = CDbl(row("水位変化")).ToString("0.0")

                        End If

                        newRow("データ2_試験器シリアル") = row("試験機シリアル")
                        newRow("データ2_備考") = row("備考")
                        newRow("データ2_写真") = row("写真")

                        recordCount += 1
                    ElseIf recordCount = 2 Then

                        ' Third test of the page, filling the データ3 fields.
                        newRow("データ3_試験種別") = row("試験種別")
                        newRow("データ3_帳票書式別データ2") = row("室・系統")

                        Dim roomName As String = CStr(row("室・系統"))
                        Dim roomNameStringLen = roomName.Length ''半角全角文字数を数える
                        If roomNameStringLen < 13 Then

                            Dim paddedLength As Integer = (13 - roomNameStringLen + 1) / 2 + roomNameStringLen
                            roomName = roomName.PadLeft(paddedLength, "　"c)
                        End If

                        newRow("データ3_帳票書式別データ3") = roomName

                        newRow("データ3_接合種別") = row("接合種別")
                        newRow("データ3_配管材料") = row("配管材料")
                        newRow("データ3_配管延長") = row("配管延長m")
                        newRow("データ3_接合数") = row("接合数")
                        newRow("データ3_漏水数") = row("漏水数")
                        newRow("データ3_試験開始日時") = CDate(row("試験開始時刻")).ToString("yyyy/MM/dd HH:mm")
                        newRow("データ3_判定") = row("最終合否")


                        newRow("データ3_グラフ") = row("グラフ")


                        'データ入力用の処理
                        newRow("データ3_試験担当者") = row("試験担当者")

                        Dim testTime As Integer = CInt(row("測定時間設定"))
                        Dim testTimeString As String = ""
                        If testTime = 0 Then
                            testTimeString = "フリー"
                        Else
                            If testTime < 120 Then
                                testTimeString = testTime.ToString & "分"
                            Else
                                testTimeString = (testTime / 60).ToString & "時間"
                            End If
                        End If


                        Dim deviceSerialString As String = ""
                        Dim judgeIndex As String = ""
                        Dim result As String = ""

                        If row("試験種別") = "水圧" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ3_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ3_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "%"
                            End If
                            newRow("データ3_測定結果") = CDbl(row("初圧")).ToString("0.00") & "/" & CDbl(row("終圧")).ToString("0.00")


                        ElseIf row("試験種別") = "満水" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ3_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ3_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "mm"
                            End If
                            newRow("データ3_測定結果") = CDbl(row("水位変化")).ToString("0.0")


                        End If

                        newRow("データ3_試験器シリアル") = row("試験機シリアル")
                        newRow("データ3_備考") = row("備考")
                        newRow("データ3_写真") = row("写真")

                        recordCount += 1
                    ElseIf recordCount = 3 Then

                        ' Fourth and last test of the page, filling the データ4 fields.
                        newRow("データ4_試験種別") = row("試験種別")
                        newRow("データ4_帳票書式別データ2") = row("室・系統")

                        Dim roomName As String = CStr(row("室・系統"))
                        Dim roomNameStringLen = roomName.Length ''半角全角文字数を数える
                        If roomNameStringLen < 13 Then

                            Dim paddedLength As Integer = (13 - roomNameStringLen + 1) / 2 + roomNameStringLen
                            roomName = roomName.PadLeft(paddedLength, "　"c)
                        End If

                        newRow("データ4_帳票書式別データ3") = roomName

                        newRow("データ4_接合種別") = row("接合種別")
                        newRow("データ4_配管材料") = row("配管材料")
                        newRow("データ4_配管延長") = row("配管延長m")
                        newRow("データ4_接合数") = row("接合数")
                        newRow("データ4_漏水数") = row("漏水数")
                        newRow("データ4_試験開始日時") = CDate(row("試験開始時刻")).ToString("yyyy/MM/dd HH:mm")
                        newRow("データ4_判定") = row("最終合否")


                        newRow("データ4_グラフ") = row("グラフ")

                        'データ入力用の処理
                        newRow("データ4_試験担当者") = row("試験担当者")

                        Dim testTime As Integer = CInt(row("測定時間設定"))
                        Dim testTimeString As String = ""
                        If testTime = 0 Then
                            testTimeString = "フリー"
                        Else
                            If testTime < 120 Then
                                testTimeString = testTime.ToString & "分"
                            Else
                                testTimeString = (testTime / 60).ToString & "時間"
                            End If
                        End If


                        Dim deviceSerialString As String = ""
                        Dim judgeIndex As String = ""
                        Dim result As String = ""

                        If row("試験種別") = "水圧" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ4_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ4_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "%"
                            End If
                            newRow("データ4_測定結果") = CDbl(row("初圧")).ToString("0.00") & "/" & CDbl(row("終圧")).ToString("0.00")

                        ElseIf row("試験種別") = "満水" Then
                            If testTime = 0 OrElse row("判定指数") = 0 Then
                                newRow("データ4_試験時間_判定基準") = testTimeString & "/" & "－"
                            Else
                                newRow("データ4_試験時間_判定基準") = testTimeString & "/" & "-" & CDbl(row("判定指数")).ToString("0.0") & "mm"
                            End If
                            newRow("データ4_測定結果") = CDbl(row("水位変化")).ToString("0.0")

                        End If

                        newRow("データ4_試験器シリアル") = row("試験機シリアル")
                        newRow("データ4_備考") = row("備考")
                        newRow("データ4_写真") = row("写真")

                        ' The fourth slot completes the page: the row is added now, isFirstRow
                        ' marks it as added so a following group change does not add it again, and
                        ' the next test starts a new page.
                        ds_for_report_image.Tables("ReportTable").Rows.Add(newRow)
                        isFirstRow = True
                        recordCount = 0
                    End If
                Next
            Next
            ' Adds the last group's unfinished page, which no later group change is left to add.
            If recordCount <> 0 Then
                ds_for_report_image.Tables("ReportTable").Rows.Add(newRow)
            End If

            ' The handlers are attached before ShowDialog, so Shown hides the splash and this form
            ' while the report is open and FormClosed brings this form back.
            Dim formReportImage As New FormReportImage(ds_for_report_image)

            AddHandler formReportImage.Shown, AddressOf ReportImageShown
            AddHandler formReportImage.FormClosed, AddressOf ReportImageClosed

            formReportImage.ShowDialog()
            ' Dispose runs only after the modal report window has returned.
            formReportImage.Dispose()
        Catch ex As Exception
            FormMakingReportImageMessage.CloseSplash()
            MessageBox.Show("帳票イメージの作成に失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the report window first appears: the splash is hidden and this form is hidden,
    ''' leaving only the report window visible.
    ''' </summary>
    Private Sub ReportImageShown(ByVal sender As Object, ByVal e As EventArgs)
        FormMakingReportImageMessage.HideSplash()
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Brings this form back when the report window closes.
    ''' </summary>
    Private Sub ReportImageClosed(ByVal sender As Object, ByVal e As EventArgs)
        Me.Visible = True

    End Sub

    ''' <summary>
    ''' Rebuilds the grid binding from the two filter combo boxes. It reuses the table's
    ''' DefaultView, so a 表示順 sort set elsewhere stays in force, maps the designer columns to data
    ''' columns by name, rebinds, and then refills the per-row combo lists through ComboBoxEdit.
    ''' Every filter keeps the 選択=True condition.
    ''' </summary>
    Private Sub UpdateDataGridview()
        '表示データ更新
        '配管用途、用途別による表示データの更新

        Dim usetype As String = "全て表示"
        Dim buildingtype As String = "全て表示"
        If PipeUseComboBox.SelectedIndex >= 0 Then
            Dim dataRowView As DataRowView = PipeUseComboBox.SelectedItem
            ' Column 0 of the distinct-value row holds the chosen value; single quotes are doubled
            ' so the value can sit inside a quoted RowFilter literal.
            usetype = dataRowView.Row.ItemArray(0).ToString.Replace("'", "''")
        End If

        If BuildingTypeComboBox.SelectedIndex >= 0 Then
            Dim dataRowView As DataRowView = BuildingTypeComboBox.SelectedItem
            buildingtype = dataRowView.Row.ItemArray(0).ToString.Replace("'", "''")
        End If

        Dim reportDataView As DataView = m_ReportDataSet.Tables("帳票データテーブル").DefaultView
        If IsNothing(reportDataView) = True Then
            Exit Sub
        End If

        ' Four filter cases: 選択 only, pipe use only, building only, or both; 全て表示 in either box
        ' drops that condition.
        If buildingtype = "全て表示" Then
            If usetype = "全て表示" Then
                reportDataView.RowFilter = "選択=True"
            Else
                reportDataView.RowFilter = "選択=True AND 配管用途='" & usetype & "'"
            End If
        Else
            If usetype = "全て表示" Then
                reportDataView.RowFilter = "選択=True AND 棟・工区・建物用途='" & buildingtype & "'"
            Else
                reportDataView.RowFilter = "選択=True AND 配管用途='" & usetype & "' AND 棟・工区・建物用途='" & buildingtype & "'"
            End If
        End If
        ' With AutoGenerateColumns off, only the thirteen designer columns are shown, each tied
        ' below to its data column.
        Me.DataGridView1.AutoGenerateColumns = False

        Me.DataGridView1.Columns("Column1").DataPropertyName = "試験種別"
        Me.DataGridView1.Columns("Column2").DataPropertyName = "試験開始時刻"
        Me.DataGridView1.Columns("Column3").DataPropertyName = "室・系統"
        Me.DataGridView1.Columns("Column4").DataPropertyName = "試験担当者"
        Me.DataGridView1.Columns("Column5").DataPropertyName = "配管材料"
        Me.DataGridView1.Columns("Column6").DataPropertyName = "接合種別"
        Me.DataGridView1.Columns("Column7").DataPropertyName = "配管延長m"
        Me.DataGridView1.Columns("Column8").DataPropertyName = "接合数"
        Me.DataGridView1.Columns("Column9").DataPropertyName = "漏水数"
        Me.DataGridView1.Columns("Column10").DataPropertyName = "機器判定"
        Me.DataGridView1.Columns("Column13").DataPropertyName = "最終合否"
        Me.DataGridView1.Columns("Column11").DataPropertyName = "備考有無"
        Me.DataGridView1.Columns("Column12").DataPropertyName = "写真有無"
        ' Rebinding recreates the grid rows, so ComboBoxEdit has to run after it to refill each
        ' row's combo cells.
        Me.DataGridView1.DataSource = reportDataView
        ComboBoxEdit()
    End Sub

    ''' <summary>
    ''' Filter changes refresh the grid only once the form has been shown.
    ''' </summary>
    Private Sub PipeUseComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeUseComboBox.SelectedIndexChanged
        If m_Shown = True Then
            UpdateDataGridview()
        End If

    End Sub

    Private Sub BuildingTypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuildingTypeComboBox.SelectedIndexChanged
        If m_Shown = True Then
            UpdateDataGridview()
        End If

    End Sub

    ''' <summary>
    ''' Fills the detail pane from the current row. Setting NoteTextBox raises
    ''' NoteTextBox_TextChanged, which writes the same note back into the row. Any conversion error,
    ''' such as a DBNull start time, is discarded by the Catch and the fields after it are not
    ''' filled.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        '選択の変更
        Try
            If IsNothing(DataGridView1.CurrentRow) = False Then
                Dim row As DataGridViewRow = DataGridView1.CurrentRow
                Dim rowView As DataRowView = row.DataBoundItem
                If IsNothing(rowView) = False Then
                    Dim dataRow As DataRow = rowView.Row
                    If IsNothing(dataRow) = False Then

                        Dim testTime As Date = CDate(dataRow("試験開始時刻"))
                        TestDateLabel.Text = testTime.ToString("yyyy年MM月dd日")
                        TestStartTimeLabel.Text = testTime.ToString("HH:mm")

                        ' Over 60 minutes the pane shows hours, so it can differ from the report
                        ' page for the same row.
                        Dim testTimeSetting As Integer = CInt(dataRow("測定時間設定"))

                        Dim testTimeString As String = ""

                        ' The detail pane splits differently from the report and CSV. Over 60
                        ' minutes becomes hours, so 90 shows 1.5時間 and 60 shows 60分.
                        If testTimeSetting = 0 Then
                            testTimeString = "フリー"
                        ElseIf testTimeSetting > 60 Then
                            testTimeString = (testTimeSetting / 60).ToString & "時間"
                        Else
                            testTimeString = testTimeSetting.ToString & "分"
                        End If

                        TestTimeLabel.Text = testTimeString

                        ' The pane shows the device judgement 機器判定, not the final 最終合否 column.
                        ResultLabel.Text = dataRow("機器判定")


                        ' A 水圧 test shows start and end pressures in MPa and blanks the level;
                        ' every other test kind shows the level change in mm and blanks both
                        ' pressures.
                        If dataRow("試験種別") = "水圧" Then


                            WaterLevelLabel.Text = ""

                            StartPressLabel.Text = CDbl(dataRow("初圧")).ToString("F2") & "MPa"
                            EndPressLabel.Text = CDbl(dataRow("終圧")).ToString("F2") & "MPa"

                        Else

                            WaterLevelLabel.Text = CDbl(dataRow("水位変化")).ToString("F1") & "mm"
                            StartPressLabel.Text = ""
                            EndPressLabel.Text = ""

                        End If

                        TestDeviceSerialLabel.Text = dataRow("試験機シリアル")
                        NoteTextBox.Text = dataRow("備考")

                        ' The stored bytes are turned back into an Image through ImageConverter; a
                        ' DBNull picture empties the box.
                        If IsDBNull(dataRow("写真")) = True Then
                            PictureBox1.Image = Nothing
                        Else
                            Dim img As Image
                            Dim cv As New System.Drawing.ImageConverter()
                            img = CType(cv.ConvertFrom(dataRow("写真")), Image)
                            PictureBox1.Image = img
                        End If

                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads an image file, scales it to fit the picture box, shows it, and stores the rendered box
    ''' as bytes in the current row's 写真 with 写真有無 set to 有. Any failure on the way shows a single
    ''' load-failure message.
    ''' </summary>
    Private Sub SetPicture(ByVal path As String)
        Try

            ' A file that is not an image throws here, before anything is changed.
            ' Read through File, whose paths Mono maps like the program's other backslash paths.
            Dim bmp As New Bitmap(Image.FromStream(System.IO.File.OpenRead(path)))

            Dim b_width As Long, b_height As Long
            Dim i_width As Double, i_height As Double, scale As Double
            ' i_width holds the height ratio and i_height the width ratio, and the smaller is kept
            ' so the whole image fits. For a 300x200 box and a 1200x600 image the ratios are
            ' 200/600 = 0.33 and 300/1200 = 0.25, so the image becomes 300x150.
            i_width = PictureBox1.Height / bmp.Height
            i_height = PictureBox1.Width / bmp.Width
            If i_width > i_height Then
                scale = i_height
            Else
                scale = i_width
            End If
            b_width = bmp.Width * scale
            b_height = bmp.Height * scale
            Dim bmp2 As New Bitmap(bmp, b_width, b_height)


            PictureBox1.Image = bmp2

            '帳票データへ反映==========
            If IsNothing(DataGridView1.CurrentRow) = False Then
                Dim row As DataGridViewRow = DataGridView1.CurrentRow
                Dim rowView As DataRowView = row.DataBoundItem
                If IsNothing(rowView) = False Then
                    Dim dataRow As DataRow = rowView.Row
                    If IsNothing(dataRow) = False Then
                        Dim bitmap As Bitmap
                        ' The saved picture is a rendering of the whole picture box at its own
                        ' size, not the scaled bitmap alone.
                        bitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
                        PictureBox1.DrawToBitmap(bitmap, New Rectangle(0, 0, PictureBox1.Width, PictureBox1.Height))
                        Dim cv As New System.Drawing.ImageConverter()
                        dataRow("写真") = CType(cv.ConvertTo(bitmap, GetType(Byte())), Byte())
                        dataRow("写真有無") = "有"
                        ' Storing any picture marks the data unsaved.
                        m_SaveFlag = False

                    End If
                End If
            End If
            '==========

        Catch ex As Exception
            MessageBox.Show("写真の読み込みに失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Accepts only file drops and shows them as a copy.
    ''' </summary>
    Private Sub PictureBox1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragOver
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop
        ' Only the first dropped file is used.
        Dim f As String = e.Data.GetData(DataFormats.FileDrop)(0)
        SetPicture(f)
    End Sub

    Private Sub PictureReferButton_Click(sender As System.Object, e As System.EventArgs) Handles PictureReferButton.Click

        Dim ofdialog As New OpenFileDialog()
        ofdialog.FileName = ""
        ' Starts in PictureDataDir; RestoreDirectory puts the working directory back after the
        ' dialog closes.
        ofdialog.InitialDirectory = PictureDataDir
        ofdialog.Filter = _
            "画像ファイル(*.jpeg;*.jpg;*.bmp)|*.jpeg;*.jpg;*.bmp|すべてのファイル(*.*)|*.*"
        ofdialog.FilterIndex = 1
        ofdialog.Title = "開くファイルを選択してください"
        ofdialog.RestoreDirectory = True
        ofdialog.CheckFileExists = True
        ofdialog.CheckPathExists = True

        If ofdialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SetPicture(ofdialog.FileName)
        End If

    End Sub

    Private Sub PictureClearButton_Click(sender As System.Object, e As System.EventArgs) Handles PictureClearButton.Click
        ' Clears the shown picture even with no current row; the row's 写真 and 写真有無 are cleared
        ' only when a row is current.
        PictureBox1.Image = Nothing

        '帳票データへ反映==========
        If IsNothing(DataGridView1.CurrentRow) = False Then
            Dim row As DataGridViewRow = DataGridView1.CurrentRow
            Dim rowView As DataRowView = row.DataBoundItem
            If IsNothing(rowView) = False Then
                Dim dataRow As DataRow = rowView.Row
                If IsNothing(dataRow) = False Then
                    dataRow("写真") = DBNull.Value
                    dataRow("写真有無") = ""
                    m_SaveFlag = False

                End If
            End If
        End If
        '==========

    End Sub

    ''' <summary>
    ''' Keeps the current row's 備考 in step with the note box and sets 備考有無 to 有 for any non-empty
    ''' note and to an empty string otherwise.
    ''' </summary>
    Private Sub NoteTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles NoteTextBox.TextChanged
        '帳票データへ反映==========
        If IsNothing(DataGridView1.CurrentRow) = False Then
            Dim row As DataGridViewRow = DataGridView1.CurrentRow
            Dim rowView As DataRowView = row.DataBoundItem
            If IsNothing(rowView) = False Then
                Dim dataRow As DataRow = rowView.Row
                If IsNothing(dataRow) = False Then
                    ' Showing another row's note writes back the same text, which is no edit.
                    If dataRow("備考").ToString() <> NoteTextBox.Text Then
                        m_SaveFlag = False
                    End If
                    dataRow("備考") = NoteTextBox.Text
                    If NoteTextBox.Text <> "" Then
                        dataRow("備考有無") = "有"
                    Else
                        dataRow("備考有無") = ""
                    End If

                End If
            End If
        End If
        '==========
    End Sub

    ''' <summary>
    ''' Saves the working data to an .rdt file chosen by the user. The dialog's own overwrite prompt
    ''' is off and replaced by the Yes/No message below. The test data files are marked first, a
    ''' sorted copy is saved, and m_SaveFlag becomes True only if ModuleReportDataManager.Save
    ''' returns True.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        '帳票データを保存

        Dim sfDialog As New SaveFileDialog()

        sfDialog.FileName = ""
        ' Opens in ReportDataDir followed by the construction name; whether the chosen file
        ' already exists is checked by the code below rather than by the dialog.
        sfDialog.InitialDirectory = ReportDataDir & ConstractionNameLabel.Text
        sfDialog.Filter = _
            "帳票データファイル(*.rdt)|*.rdt|すべてのファイル(*.*)|*.*"
        sfDialog.FilterIndex = 1
        sfDialog.Title = "保存先のファイルを選択してください"
        sfDialog.RestoreDirectory = True
        sfDialog.OverwritePrompt = False
        sfDialog.CheckPathExists = False

        If sfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(sfDialog.FileName) = True Then
                If MessageBox.Show(sfDialog.FileName & "は既に存在します。" & ControlChars.CrLf & "上書きしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Runs before the copy is taken, so the saved data carries the ○ written into 帳票.
            Call WriteMakeReportMarker()

            ' Sorting a copy leaves the working table, and so the grid, in its current order.
            Dim save_dataset As DataSet = m_ReportDataSet.Copy
            ModuleReportDataManager.SortReportTable(save_dataset)
            If ModuleReportDataManager.Save(sfDialog.FileName, save_dataset) = True Then
                m_SaveFlag = True
                MessageBox.Show("保存しました。")
            Else
                MessageBox.Show("保存に失敗しました。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks every report row, and each matching source test row, as used in a report. Each
    ''' distinct non-empty 試験データファイルパス is loaded, matching rows get 帳票 = ○, and the file is saved
    ''' back; a failure on one file is discarded and the next file is still processed.
    ''' </summary>
    Private Sub WriteMakeReportMarker()
        '帳票にデータがある場合に試験データのフラグを帳票にデータあり（○）に書き込む
        Dim row As DataRow
        For Each row In m_ReportDataSet.Tables("帳票データテーブル").Rows
            row("帳票") = "○"
        Next

        Dim row2 As DataRow
        ' Distinct paths, so each test data file is loaded and saved at most once per call.
        Dim report_table As DataTable = New DataView(m_ReportDataSet.Tables("帳票データテーブル")).ToTable(True, "試験データファイルパス")
        For Each row2 In report_table.Rows
            Dim test_data_file_path As String = row2("試験データファイルパス")
            If test_data_file_path <> "" Then
                Dim source_test_table As DataTable = New DataTable
                Try
                    If ModuleTestDataManager.Load(test_data_file_path, source_test_table) = True Then
                        Dim report_rows() As DataRow = m_ReportDataSet.Tables("帳票データテーブル").Select("試験データファイルパス='" & test_data_file_path & "'")
                        Dim report_row As DataRow
                        For Each report_row In report_rows
                            ' A DBNull sub_index means the report row covers a whole test, so
                            ' every test row with the same index and no sub_index is marked.
                            ' Otherwise only the first test row with that index and sub_index is
                            ' marked.
                            If IsDBNull(report_row("sub_index")) = True Then
                                '試験データ全体
                                Dim index As String = report_row("index")
                                Dim test_rows() As DataRow = source_test_table.Select("index='" & index & "'")
                                Dim test_row As DataRow
                                For Each test_row In test_rows
                                    If IsDBNull(test_row("sub_index")) = True Then
                                        test_row("帳票") = "○"
                                    End If
                                Next
                            Else
                                '試験データの一部
                                Dim index As String = report_row("index")
                                ' sub_index is compared as a number in the filter and so is
                                ' written without quotes, for example index='12' AND sub_index=3.
                                Dim sub_index As String = CInt(report_row("sub_index")).ToString

                                Dim target_data() As DataRow = source_test_table.Select("index='" & index & "' AND sub_index=" & sub_index)
                                If target_data.Count > 0 Then
                                    target_data(0)("帳票") = "○"
                                End If
                            End If
                        Next
                        ' The file is written back only when it loaded successfully.
                        Call ModuleTestDataManager.Save(test_data_file_path, source_test_table)
                    End If
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sorts the working table in place before closing, so the caller's ReportDataTable copy comes
    ''' back in that order, and sets the flag read through IsAddData.
    ''' </summary>
    Private Sub AddDataButton_Click(sender As System.Object, e As System.EventArgs) Handles AddDataButton.Click
        SortReportTable(m_ReportDataSet)
        m_AddDataFlag = True
        Me.Close()
    End Sub

    Public ReadOnly Property IsAddData() As Boolean
        Get
            Return m_AddDataFlag
        End Get
    End Property

    ''' <summary>
    ''' Returns a fresh copy on each read, so changes made by the caller do not reach this form's
    ''' data.
    ''' </summary>
    Public ReadOnly Property ReportDataTable() As DataTable
        Get
            Return m_ReportDataSet.Tables("帳票データテーブル").Copy
        End Get
    End Property


    ''' <summary>
    ''' The current combo box text, which may be a typed title that is not in the list.
    ''' </summary>
    Public ReadOnly Property ReportTitle() As String
        Get
            Return TitleComboBox.Text
        End Get
    End Property


    ''' <summary>
    ''' Writes every row of 帳票データテーブル, including rows hidden by the filter or with 選択 False, in the
    ''' table's stored order rather than the grid order, to a Shift-JIS CSV. Each line starts with
    ''' the five construction fields, followed by the 19 data columns listed in nameCollection.
    ''' </summary>
    Private Sub OutputCsvButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputCsvButton.Click
        '帳票データをcsv形式で保存

        Dim sfDialog As New SaveFileDialog()

        sfDialog.FileName = ""
        sfDialog.InitialDirectory = ReportDataDir & ConstractionNameLabel.Text
        sfDialog.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        sfDialog.FilterIndex = 1
        sfDialog.Title = "保存先のファイルを選択してください"
        sfDialog.RestoreDirectory = True
        sfDialog.OverwritePrompt = False
        sfDialog.CheckPathExists = False

        If sfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(sfDialog.FileName) = True Then
                If MessageBox.Show(sfDialog.FileName & "は既に存在します。" & ControlChars.CrLf & "上書きしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            Try
                ' The False argument replaces any existing content; overwriting was already
                ' confirmed above.
                Using writer As StreamWriter = New StreamWriter(sfDialog.FileName, False, Encoding.GetEncoding("shift_jis"))
                    '項目名
                    writer.WriteLine("工事名称,工事会社,工事会社責任者,試験会社,試験会社責任者," & _
                                     "棟・工区・建物用途,配管用途,試験種別,室・系統,接合種別," & _
                                     "配管材料,配管延長,接合数,漏れ箇所,試験開始日時," & _
                                     "判定基準,最終合否,試験担当者,試験時間,開始圧力," & _
                                     "終止圧力,水位変化,試験器シリアル,備考")


                    '工事情報（工事名称、工事会社、工事会社責任者、試験会社、試験会社責任者）
                    Dim constractionName As String = ""
                    Dim testTable As DataTable = m_ReportDataSet.Tables("工事情報テーブル")
                    If testTable.Rows.Count > 0 Then
                        ' Built once and reused as the prefix of every data line, each field
                        ' followed by a comma.
                        constractionName = ToCsvField(testTable.Rows(0)("工事名称")) + ","
                        constractionName = constractionName + (ToCsvField(testTable.Rows(0)("工事会社")) + ",")
                        constractionName = constractionName + (ToCsvField(testTable.Rows(0)("工事会社責任者")) + ",")
                        constractionName = constractionName + (ToCsvField(testTable.Rows(0)("試験会社")) + ",")
                        constractionName = constractionName + (ToCsvField(testTable.Rows(0)("試験会社責任者")) + ",")
                    End If

                    'データ項目名リスト
                    Dim nameCollection As New System.Collections.Specialized.StringCollection
                    ' The order of these names has to match the header line above, which uses some
                    ' different labels, such as 漏れ箇所 for 漏水数 and 判定基準 for 判定指数.
                    nameCollection.Add("棟・工区・建物用途")
                    nameCollection.Add("配管用途")
                    nameCollection.Add("試験種別")
                    nameCollection.Add("室・系統")
                    nameCollection.Add("接合種別")
                    nameCollection.Add("配管材料")
                    nameCollection.Add("配管延長m")
                    nameCollection.Add("接合数")
                    nameCollection.Add("漏水数")
                    nameCollection.Add("試験開始時刻")
                    nameCollection.Add("判定指数")
                    nameCollection.Add("最終合否")
                    nameCollection.Add("試験担当者")
                    nameCollection.Add("測定時間設定")
                    nameCollection.Add("初圧")
                    nameCollection.Add("終圧")
                    nameCollection.Add("水位変化")
                    nameCollection.Add("試験機シリアル")
                    nameCollection.Add("備考")


                    'データ
                    Dim reportDataRow As DataRow
                    For Each reportDataRow In m_ReportDataSet.Tables("帳票データテーブル").Rows
                        Dim dataString As String = constractionName
                        Dim dataName As String
                        For Each dataName In nameCollection
                            ' A DBNull value still writes an empty field, so the columns stay
                            ' aligned with the header.
                            If IsDBNull(reportDataRow(dataName)) = False Then
                                If dataName = "試験開始時刻" Then
                                    ' Start time uses the same yyyy/MM/dd HH:mm form as the report
                                    ' page.
                                    dataString = dataString & CDate(reportDataRow(dataName)).ToString("yyyy/MM/dd HH:mm") & ","
                                ElseIf dataName = "判定指数" Then
                                    ' Written as a negative with a unit: % for 水圧 and mm for any
                                    ' other test kind, so 5 on a 水圧 test becomes -5%.
                                    dataString = dataString & "-" & reportDataRow(dataName).ToString
                                    If reportDataRow("試験種別") = "水圧" Then
                                        dataString = dataString & "%,"
                                    Else
                                        dataString = dataString & "mm,"
                                    End If
                                ElseIf dataName = "測定時間設定" Then

                                    Dim testTimeSetting As Integer = CInt(reportDataRow(dataName))
                                    ' Same rule as the report page: 0 is フリー and values below 120
                                    ' are minutes.
                                    If testTimeSetting = 0 Then '' フリー
                                        dataString = dataString & "フリー,"
                                    Else
                                        If testTimeSetting < 120 Then
                                            dataString = dataString & testTimeSetting.ToString & "分,"
                                        Else
                                            ' 150 minutes is written as 2.5時間, as on the report page.
                                            dataString = dataString & (testTimeSetting / 60).ToString & "時間,"
                                        End If
                                    End If

                                Else
                                ' Quoted, so a comma or line break in a note or name stays in its field.
                                dataString = dataString & ToCsvField(reportDataRow(dataName)) & ","
                                End If
                            Else
                                dataString = dataString & ","
                            End If
                        Next
                        writer.WriteLine(dataString)
                    Next

                    writer.Close()
                End Using
                MessageBox.Show("保存しました。")
            Catch ex As Exception
                ' This message is shown for any write failure, whatever its cause.
                MessageBox.Show("保存に失敗しました。" & vbCrLf & "指定したファイルが他のアプリケーションで開かれていか調べて下さい。")
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Refills the 配管材料 (cell 4) and 接合種別 (cell 5) combo lists of every grid row. Each list ends up
    ''' holding the choices allowed for the row plus its current value, so a stored value outside
    ''' the settings still displays. Materials come from 配管用途テーブル for the row's 配管用途 with
    ''' 配管材料選択=True, else the full master list; joints are filtered further by the current material.
    ''' An exception stops the loop, leaving later rows' lists as they were.
    ''' </summary>
    Private Sub ComboBoxEdit()

        Try
            '配管材料
            Dim rowTotal As Integer = Me.DataGridView1.Rows.Count
            For j As Integer = 0 To rowTotal - 1
                Dim pipeMaterialCell As DataGridViewComboBoxCell = DataGridView1.Rows(j).Cells(4)

                Dim row As DataGridViewRow = DataGridView1.Rows(j)
                Dim rowView As DataRowView = row.DataBoundItem
                If IsNothing(rowView) = False Then
                    Dim dataRow As DataRow = rowView.Row
                    If IsNothing(dataRow) = False Then
                        Dim pipeUse As String = dataRow("配管用途")
                        Dim pipeMaterialRows() As DataRow = m_ReportSettingDataSet.Tables("配管用途テーブル").Select("配管用途='" & pipeUse & "' AND 配管材料選択=True")

                        ' No configured materials for this pipe use: the full list from
                        ' GetPipeMaterialMaster is copied into a one-column table, so the loops
                        ' below read 配管材料 the same way in both cases.
                        If pipeMaterialRows.Count = 0 Then
                            Dim pipeMaterialMasterTable As DataTable = GetPipeMaterialMaster()
                            Dim pipeMaterialTable As New DataTable("配管材料テーブル")
                            pipeMaterialTable.Columns.Add(New DataColumn("配管材料", Type.GetType("System.String")))
                            Dim pipeMaterialRow_new As DataRow
                            For Each masterRow As DataRow In pipeMaterialMasterTable.Rows
                                pipeMaterialRow_new = pipeMaterialTable.NewRow
                                pipeMaterialRow_new("配管材料") = masterRow("名称")
                                pipeMaterialTable.Rows.Add(pipeMaterialRow_new)
                            Next
                            pipeMaterialRows = pipeMaterialTable.Select()
                        End If

                        ' Allowed items are added first, then the current value. For example
                        ' allowed A and B, current C and existing items A and D give A, D, B, C
                        ' here and A, B, C after the removal pass.
                        For Each pipeMaterialRow As DataRow In pipeMaterialRows
                            If pipeMaterialCell.Items.Contains(CStr(pipeMaterialRow("配管材料"))) = False Then
                                pipeMaterialCell.Items.Add(CStr(pipeMaterialRow("配管材料")))
                            End If
                        Next
                        If pipeMaterialCell.Items.Contains(DataGridView1.Rows(j).Cells(4).Value) = False Then
                            pipeMaterialCell.Items.Add(DataGridView1.Rows(j).Cells(4).Value)
                        End If

                        ' Items to drop are collected first and removed afterwards, because
                        ' removing inside the indexed loop would shift the indexes still to be
                        ' visited.
                        Dim removeItemArray1 As ArrayList = New ArrayList
                        Dim itemCount As Integer = pipeMaterialCell.Items.Count
                        Dim isRemove As Boolean
                        Dim i As Integer
                        For i = 0 To itemCount - 1
                            isRemove = True
                            For Each pipeMaterialRow As DataRow In pipeMaterialRows
                                If IsDBNull(pipeMaterialCell.Items(i)) = False Then
                                    If pipeMaterialCell.Items(i) = CStr(pipeMaterialRow("配管材料")) Then
                                        isRemove = False
                                        Exit For
                                    End If
                                End If
                            Next

                            ' An item outside the allowed list survives only when it equals the
                            ' current value, or when both the item and the current value are
                            ' DBNull.
                            If isRemove = True Then
                                If IsDBNull(DataGridView1.Rows(j).Cells(4).Value) = False Then
                                    If IsDBNull(pipeMaterialCell.Items(i)) = False Then
                                        If pipeMaterialCell.Items(i) = DataGridView1.Rows(j).Cells(4).Value Then
                                            isRemove = False
                                        End If
                                    End If

                                ElseIf IsDBNull(pipeMaterialCell.Items(i)) = True Then
                                    isRemove = False
                                End If

                            End If
                            If isRemove = True Then
                                removeItemArray1.Add(pipeMaterialCell.Items(i))
                            End If
                        Next

                        itemCount = removeItemArray1.Count
                        For i = 0 To itemCount - 1
                            pipeMaterialCell.Items.Remove(removeItemArray1(i))
                        Next


                        '接合種別
                        Dim connectCell As DataGridViewComboBoxCell = DataGridView1.Rows(j).Cells(5)
                        ' A DBNull material becomes an empty string, so the filter then matches
                        ' only settings rows with an empty 配管材料, and with none it falls back to
                        ' the full joint master list.
                        Dim pipeMaterial As String = ""
                        If IsDBNull(DataGridView1.Rows(j).Cells(4).Value) = False Then
                            pipeMaterial = DataGridView1.Rows(j).Cells(4).Value
                        End If
                        ' Joint choices depend on both the row's pipe use and its current
                        ' material, which is why a material change through the combo editor
                        ' refreshes the grid.
                        Dim connectMaterialRows() As DataRow = m_ReportSettingDataSet.Tables("配管用途テーブル").Select("配管用途='" & pipeUse & "' AND 配管材料='" & pipeMaterial & "' AND 配管材料選択=True")

                        ' Same fallback as for materials, using GetConnectTypeMaster.
                        If connectMaterialRows.Count = 0 Then
                            Dim connectTypeMasterTable As DataTable = GetConnectTypeMaster()
                            Dim connectTypeTable As New DataTable("接合種別テーブル")
                            connectTypeTable.Columns.Add(New DataColumn("接合種別", Type.GetType("System.String")))
                            Dim connectTypeRow_new As DataRow
                            For Each masterRow As DataRow In connectTypeMasterTable.Rows
                                connectTypeRow_new = connectTypeTable.NewRow
                                connectTypeRow_new("接合種別") = masterRow("名称")
                                connectTypeTable.Rows.Add(connectTypeRow_new)
                            Next
                            connectMaterialRows = connectTypeTable.Select()
                        End If

                        For Each connectType_row As DataRow In connectMaterialRows
                            If connectCell.Items.Contains(CStr(connectType_row("接合種別"))) = False Then
                                connectCell.Items.Add(CStr(connectType_row("接合種別")))
                            End If
                        Next
                        If connectCell.Items.Contains(DataGridView1.Rows(j).Cells(5).Value) = False Then
                            connectCell.Items.Add(DataGridView1.Rows(j).Cells(5).Value)
                        End If

                        ' Removal pass identical to the one for materials: allowed items and the
                        ' current value stay, everything else goes.
                        Dim removeItemArray2 As ArrayList = New ArrayList
                        Dim itemCount2 As Integer = connectCell.Items.Count
                        Dim isRemove2 As Boolean
                        Dim i2 As Integer
                        For i2 = 0 To itemCount2 - 1
                            isRemove2 = True
                            For Each connectType_row As DataRow In connectMaterialRows
                                If IsDBNull(connectCell.Items(i2)) = False Then
                                    If connectCell.Items(i2) = CStr(connectType_row("接合種別")) Then
                                        isRemove2 = False
                                        Exit For
                                    End If
                                End If
                            Next

                            If isRemove2 = True Then
                                If IsDBNull(DataGridView1.Rows(j).Cells(5).Value) = False Then
                                    If IsDBNull(connectCell.Items(i2)) = False Then
                                        If connectCell.Items(i2) = DataGridView1.Rows(j).Cells(5).Value Then
                                            isRemove2 = False
                                        End If
                                    End If
                                ElseIf IsDBNull(connectCell.Items(i2)) = True Then
                                    isRemove2 = False
                                End If

                            End If
                            If isRemove2 = True Then
                                removeItemArray2.Add(connectCell.Items(i2))
                            End If
                        Next

                        itemCount2 = removeItemArray2.Count
                        For i2 = 0 To itemCount2 - 1
                            connectCell.Items.Remove(removeItemArray2(i2))
                        Next
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hooks the editing control each time a cell starts editing. The combo editors for Column5 and
    ''' Column6 become DropDown so free text can be typed, and get a SelectedIndexChanged handler;
    ''' text editors for Column7 to Column9 get the key filter. Handlers are removed before being
    ''' added because the grid reuses its editing controls.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim grid As DataGridView = CType(sender, DataGridView)

            If grid.CurrentCell.OwningColumn.Name = "Column5" Then
                Me.dataGridViewComboBox = CType(e.Control, DataGridViewComboBoxEditingControl)
                'イベントハンドラを追加
                AddHandler CType(dataGridViewComboBox, ComboBox).SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged

                ' Typed text is kept because CellValidating adds it to the cell's items.
                dataGridViewComboBox.DropDownStyle = ComboBoxStyle.DropDown
                RemoveHandler (CType(dataGridViewComboBox, Control)).PreviewKeyDown, AddressOf DataGridView1_PreviewKeyDown
                ' The Enter handler is attached only on the grid's last row, where
                ' DataGridView1_PreviewKeyDown commits the edit by re-entering the cell.
                If grid.CurrentCell.RowIndex = grid.RowCount - 1 Then
                    AddHandler (CType(dataGridViewComboBox, Control)).PreviewKeyDown, AddressOf DataGridView1_PreviewKeyDown
                End If

            ElseIf grid.CurrentCell.OwningColumn.Name = "Column6" Then
                Me.dataGridViewComboBox2 = CType(e.Control, DataGridViewComboBoxEditingControl)
                'イベントハンドラを追加
                AddHandler CType(dataGridViewComboBox2, ComboBox).SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged2

                dataGridViewComboBox2.DropDownStyle = ComboBoxStyle.DropDown
                RemoveHandler (CType(dataGridViewComboBox2, Control)).PreviewKeyDown, AddressOf DataGridView1_PreviewKeyDown
                If grid.CurrentCell.RowIndex = grid.RowCount - 1 Then
                    AddHandler (CType(dataGridViewComboBox2, Control)).PreviewKeyDown, AddressOf DataGridView1_PreviewKeyDown
                End If

            End If
        ElseIf TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim grid As DataGridView = CType(sender, DataGridView)
            Dim dataGridTextBox As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
            'イベントハンドラを一旦削除してから
            RemoveHandler dataGridTextBox.KeyPress, AddressOf Me.dataGridViewTextBox_KeyPress
            ' Only 配管延長m, 接合数 and 漏水数 are numeric; in every other text column the key filter stays
            ' removed.
            If grid.CurrentCell.OwningColumn.Name = "Column7" Or grid.CurrentCell.OwningColumn.Name = "Column8" Or grid.CurrentCell.OwningColumn.Name = "Column9" Then
                'イベントハンドラを追加
                AddHandler dataGridTextBox.KeyPress, AddressOf dataGridViewTextBox_KeyPress
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, '.', '-' and Backspace and swallows every other key; the number itself
    ''' is checked in CellValidating.
    ''' </summary>
    Private Sub dataGridViewTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
            e.KeyChar <> "."c And e.KeyChar <> "-"c _
            And (e.KeyChar <> CStr(ControlChars.Back)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Detaches itself before acting, so only the first selection change in an editing session
    ''' writes the material into the cell and refreshes the grid; the refresh rebuilds the joint
    ''' list for the new material.
    ''' </summary>
    Private Sub dataGridViewComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler CType(dataGridViewComboBox, ComboBox).SelectedIndexChanged, AddressOf Me.dataGridViewComboBox_SelectedIndexChanged
        Dim dataGridComboBox As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
        DataGridView1.CurrentCell.Value = dataGridComboBox.SelectedItem
        UpdateDataGridview()
    End Sub

    ''' <summary>
    ''' Also detaches itself first, then refreshes the grid without writing the selected item into
    ''' the cell.
    ''' </summary>
    Private Sub dataGridViewComboBox_SelectedIndexChanged2(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler CType(dataGridViewComboBox2, ComboBox).SelectedIndexChanged, AddressOf Me.dataGridViewComboBox_SelectedIndexChanged2
        Dim dataGridComboBox As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)

        UpdateDataGridview()
    End Sub

    ''' <summary>
    ''' Removes only the current row from the table, even when several rows are selected. The grid
    ''' drops it through the binding, and RowsRemoved clears the detail pane if no row is left
    ''' current.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteButton.Click
        If Me.DataGridView1.SelectedRows.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("選択中のデータを削除します。" & vbCrLf & _
                           "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい", _
                           "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If IsNothing(Me.DataGridView1.CurrentRow) = False Then
                Dim row As DataGridViewRow = DataGridView1.CurrentRow
                Dim rowView As DataRowView = row.DataBoundItem
                If IsNothing(rowView) = False Then
                    Dim dataRow As DataRow = rowView.Row
                    If IsNothing(dataRow) = False Then
                        m_ReportDataSet.Tables("帳票データテーブル").Rows.Remove(dataRow)
                        m_SaveFlag = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps 表示順 with the row above it in the grid. Because the neighbour is taken from the
    ''' filtered view, hidden rows between the two keep their numbers. Nothing happens with fewer
    ''' than two rows, with no current row, or with the first row current.
    ''' </summary>
    Private Sub UpButton_Click(sender As System.Object, e As System.EventArgs) Handles UpButton.Click

        If Me.DataGridView1.Rows.Count < 2 Then
            Exit Sub
        End If

        If IsNothing(Me.DataGridView1.CurrentRow) = True Then
            '選択されていない
            Exit Sub
        End If

        If Me.DataGridView1.CurrentRow.Index = 0 Then
            ' 先頭行が選択されている
            Exit Sub
        End If

        Dim dataview As DataView = DataGridView1.DataSource
        If IsNothing(dataview) = True Then
            Exit Sub
        End If

        Dim row_1 As DataGridViewRow = DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index)
        If IsNothing(row_1) = True Then
            Exit Sub
        End If
        Dim dRowView_1 As DataRowView = row_1.DataBoundItem
        If IsNothing(dRowView_1) = True Then
            Exit Sub
        End If
        Dim dRow_1 As DataRow = dRowView_1.Row
        If IsNothing(dRow_1) = True Then
            Exit Sub
        End If

        Dim row_2 As DataGridViewRow = DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index - 1)
        If IsNothing(row_2) = True Then
            Exit Sub
        End If
        Dim dRowView_2 As DataRowView = row_2.DataBoundItem
        If IsNothing(dRowView_2) = True Then
            Exit Sub
        End If
        Dim dRow_2 As DataRow = dRowView_2.Row
        If IsNothing(dRow_2) = True Then
            Exit Sub
        End If

        Dim temp_value_1 As Object = dRow_1("表示順")
        Dim temp_value_2 As Object = dRow_2("表示順")
        dRow_1("表示順") = temp_value_2
        dRow_2("表示順") = temp_value_1

        ' Resorting by 表示順 moves the swapped rows; UpdateDataGridview then rebinds and rebuilds
        ' the combo lists.
        dataview.Sort = "表示順 ASC"
        UpdateDataGridview()
        m_SaveFlag = False
    End Sub

    ''' <summary>
    ''' Mirror of UpButton_Click, swapping 表示順 with the row below; the last row cannot move down.
    ''' </summary>
    Private Sub DownButton_Click(sender As System.Object, e As System.EventArgs) Handles DownButton.Click
        If Me.DataGridView1.Rows.Count < 2 Then
            Exit Sub
        End If

        If IsNothing(Me.DataGridView1.CurrentRow) = True Then
            '選択されていない
            Exit Sub
        End If

        If Me.DataGridView1.CurrentRow.Index = Me.DataGridView1.Rows.Count - 1 Then
            ' 最終行が選択されている
            Exit Sub
        End If

        Dim dataview As DataView = DataGridView1.DataSource
        If IsNothing(dataview) = True Then
            Exit Sub
        End If

        Dim row_1 As DataGridViewRow = DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index)
        If IsNothing(row_1) = True Then
            Exit Sub
        End If
        Dim dRowView_1 As DataRowView = row_1.DataBoundItem
        If IsNothing(dRowView_1) = True Then
            Exit Sub
        End If
        Dim dRow_1 As DataRow = dRowView_1.Row
        If IsNothing(dRow_1) = True Then
            Exit Sub
        End If

        Dim row_2 As DataGridViewRow = DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index + 1)
        If IsNothing(row_2) = True Then
            Exit Sub
        End If
        Dim dRowView_2 As DataRowView = row_2.DataBoundItem
        If IsNothing(dRowView_2) = True Then
            Exit Sub
        End If
        Dim dRow_2 As DataRow = dRowView_2.Row
        If IsNothing(dRow_2) = True Then
            Exit Sub
        End If

        Dim temp_value_1 As Object = dRow_1("表示順")
        Dim temp_value_2 As Object = dRow_2("表示順")
        dRow_1("表示順") = temp_value_2
        dRow_2("表示順") = temp_value_1

        dataview.Sort = "表示順 ASC"

        UpdateDataGridview()
        m_SaveFlag = False
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column and then makes that order the manual order: visible rows get 表示順
    ''' 0, 1, 2 and so on in the new order and the view is sorted by 表示順 again, so later up and down
    ''' moves start from it. The first click on a column sorts descending, because only a column
    ''' already showing Descending switches to ascending.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        Dim columnHeaderName As String = ""
        Dim ColumnName As String = ""
        Select Case e.ColumnIndex
            Case 0
                columnHeaderName = "Column1"
                ColumnName = "試験種別"
            Case 1
                columnHeaderName = "Column2"
                ColumnName = "試験開始時刻"
            Case 2
                columnHeaderName = "Column3"
                ColumnName = "室・系統"
            Case 3
                columnHeaderName = "Column4"
                ColumnName = "試験担当者"
            Case 4
                columnHeaderName = "Column5"
                ColumnName = "配管材料"
            Case 5
                columnHeaderName = "Column6"
                ColumnName = "接合種別"
            Case 6
                columnHeaderName = "Column7"
                ColumnName = "配管延長m"
            Case 7
                columnHeaderName = "Column8"
                ColumnName = "接合数"
            Case 8
                columnHeaderName = "Column9"
                ColumnName = "漏水数"
            Case 9
                columnHeaderName = "Column10"
                ColumnName = "機器判定"
            ' Grid column index 10 belongs to Column13 (最終合否), ahead of Column11 and Column12.
            Case 10
                columnHeaderName = "Column13"
                ColumnName = "最終合否"
            Case 11
                columnHeaderName = "Column11"
                ColumnName = "備考有無"
            Case 12
                columnHeaderName = "Column12"
                ColumnName = "写真有無"
        End Select
        Dim dataview As DataView = DataGridView1.DataSource
        If DataGridView1.Columns(columnHeaderName).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Descending Then
            dataview.Sort = ColumnName & " ASC"

            Dim index As Integer = 0

            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim rv As DataRowView = row.DataBoundItem
                If rv IsNot Nothing Then
                    Dim dr As DataRow = rv.Row
                    If dr IsNot Nothing Then
                        dr("表示順") = index
                        index += 1
                    End If
                End If
            Next

            dataview.Sort = "表示順 ASC"

            ' The glyph is set by hand here and is the only record of the last direction used for
            ' this column.
            DataGridView1.Columns(columnHeaderName).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending
        Else
            dataview.Sort = ColumnName & " DESC"

            Dim index As Integer = 0

            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim rv As DataRowView = row.DataBoundItem
                If rv IsNot Nothing Then
                    Dim dr As DataRow = rv.Row
                    If dr IsNot Nothing Then
                        dr("表示順") = index
                        index += 1
                    End If
                End If
            Next

            dataview.Sort = "表示順 ASC"

            DataGridView1.Columns(columnHeaderName).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Descending
        End If
        UpdateDataGridview()
    End Sub

    ''' <summary>
    ''' Checks typed values before the grid commits them. Combo text in cells 4 and 5 is added to
    ''' the cell's items and written straight to the bound row, so free text is accepted. Cell 6
    ''' takes any number below 10000 and cells 7 and 8 any whole number below 10000; empty or '-'
    ''' passes, and anything else shows a message, cancels the edit and arms Timer1 to clear the
    ''' cell.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        m_EditCancel = False
        Dim dataGridView As DataGridView = CType(sender, DataGridView)
        If e.ColumnIndex = 4 _
            Or (e.ColumnIndex = 5 AndAlso TypeOf dataGridView.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn) Then
            Dim comboBoxCell As DataGridViewComboBoxCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)

            ' A combo cell only accepts values that are among its items, so an unknown typed value
            ' is inserted at the top first.
            If Not comboBoxCell.Items.Contains(e.FormattedValue) Then
                comboBoxCell.Items.Insert(0, e.FormattedValue)
            End If

            'DBへ反映
            Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
            Dim rowView As DataRowView = row.DataBoundItem
            If IsNothing(rowView) = False Then
                Dim dataRow As DataRow = rowView.Row
                dataRow(dataGridView.Columns(e.ColumnIndex).DataPropertyName) = e.FormattedValue
            End If

        ElseIf e.ColumnIndex = 6 Then  '配管延長
            Try

                If e.FormattedValue <> "" And e.FormattedValue <> "-" Then
                    ' Only the upper bound is checked, so for example -5 is kept and 12000 is
                    ' rejected.
                    Dim value As Double = Convert.ToDouble(e.FormattedValue)
                    If value >= 10000 Then
                        'エラー
                        MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        dataGridView.CancelEdit()
                        ' The clearing and re-editing are left to Timer1_Tick, so they happen
                        ' after this event returns.
                        Timer1.Start()
                        m_EditCancel = True
                        m_EditCancelRow = e.RowIndex
                        m_EditCancelCol = e.ColumnIndex
                    End If
                End If
            Catch ex As Exception
                'エラー
                MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dataGridView.CancelEdit()
                Timer1.Start()
                m_EditCancel = True
                m_EditCancelRow = e.RowIndex
                m_EditCancelCol = e.ColumnIndex
            End Try
        ElseIf e.ColumnIndex = 7 = True Or e.ColumnIndex = 8 = True Then
            Try
                If e.FormattedValue <> "" And e.FormattedValue <> "-" Then
                    ' Convert.ToInt32 throws on a decimal such as 1.5, which reaches the Catch and
                    ' is rejected like any non-number.
                    Dim value As Double = Convert.ToInt32(e.FormattedValue)
                    If value >= 10000 Then
                        'エラー
                        MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        dataGridView.CancelEdit()
                        Timer1.Start()
                        m_EditCancel = True
                        m_EditCancelRow = e.RowIndex
                        m_EditCancelCol = e.ColumnIndex
                    End If
                End If
            Catch ex As Exception
                'エラー
                MessageBox.Show("入力されたデータが無効です。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dataGridView.CancelEdit()
                Timer1.Start()
                m_EditCancel = True
                m_EditCancelRow = e.RowIndex
                m_EditCancelCol = e.ColumnIndex
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Unhooks any combo handlers after validation and normalises the committed text: 配管延長m gets
    ''' one decimal (12 becomes 12.0), 接合数 and 漏水数 become plain integers (007 becomes 7), and a
    ''' filled 漏水数 cell is set back to white.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If Not dataGridViewComboBox Is Nothing Then
            RemoveHandler CType(dataGridViewComboBox, ComboBox).SelectedIndexChanged, AddressOf Me.dataGridViewComboBox_SelectedIndexChanged
            dataGridViewComboBox = Nothing
        End If

        If Not dataGridViewComboBox2 Is Nothing Then
            RemoveHandler CType(dataGridViewComboBox2, ComboBox).SelectedIndexChanged, AddressOf Me.dataGridViewComboBox_SelectedIndexChanged2
            dataGridViewComboBox2 = Nothing
        End If

        '配管延長m
        If e.ColumnIndex = 6 = True Then

            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then

                If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" And DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "-" Then
                    Dim stringValue As String = CDbl(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value).ToString("0.0")
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = stringValue
                End If
            End If
        ElseIf e.ColumnIndex = 7 = True Then
            '接合数
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then

                If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" And DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "-" Then
                    Dim testCount As Integer = CInt(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                    Dim stringValue = testCount.ToString
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = stringValue
                End If

            End If
        ElseIf e.ColumnIndex = 8 = True Then
            '漏水数
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" And DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "-" Then

                    Dim testCount As Integer = CInt(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                    Dim stringValue = testCount.ToString
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = stringValue
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the filter handlers, binds the grid, then renumbers 表示順 0, 1, 2 in the shown order,
    ''' so later swaps and resorts start from consecutive numbers. The view is then sorted by 表示順
    ''' and rebound.
    ''' </summary>
    Private Sub FormConfirmReportData_PipeUse_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        m_Shown = True
        UpdateDataGridview()

        '初期表示時にDBの表示順に値を対象にする
        Dim index As Integer = 0
        For Each row As DataGridViewRow In DataGridView1.Rows
            Dim rv As DataRowView = row.DataBoundItem
            If rv IsNot Nothing Then
                Dim dr As DataRow = rv.Row
                If dr IsNot Nothing Then
                    dr("表示順") = index
                    index += 1
                End If
            End If
        Next
        Dim dataview As DataView = DataGridView1.DataSource
        dataview.Sort = "表示順 ASC"

        UpdateDataGridview()
    End Sub

    ''' <summary>
    ''' Same unhooking as CellValidated, done whenever a cell is left.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If Not dataGridViewComboBox Is Nothing Then
            RemoveHandler CType(dataGridViewComboBox, ComboBox).SelectedIndexChanged, AddressOf Me.dataGridViewComboBox_SelectedIndexChanged
            dataGridViewComboBox = Nothing
        End If

        If Not dataGridViewComboBox2 Is Nothing Then
            RemoveHandler CType(dataGridViewComboBox2, ComboBox).SelectedIndexChanged, AddressOf Me.dataGridViewComboBox_SelectedIndexChanged2
            dataGridViewComboBox2 = Nothing
        End If
    End Sub

    Public ReadOnly Property IsSave() As Boolean
        Get
            Return m_SaveFlag
        End Get
    End Property


    ''' <summary>
    ''' Clears the detail pane once no row is current, such as after the last visible row is
    ''' deleted.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        If IsNothing(Me.DataGridView1.CurrentRow) = True Then
            TestDateLabel.Text = ""
            TestStartTimeLabel.Text = ""
            TestTimeLabel.Text = ""
            ResultLabel.Text = ""
            WaterLevelLabel.Text = ""
            StartPressLabel.Text = ""
            EndPressLabel.Text = ""
            TestDeviceSerialLabel.Text = ""
            NoteTextBox.Text = ""
            PictureBox1.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stops itself first, so it acts once per rejection. It clears the rejected cell to DBNull,
    ''' selects it and calls BeginEdit; any error is discarded.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Try
            If m_EditCancel = True Then
                DataGridView1.Rows(m_EditCancelRow).Cells(m_EditCancelCol).Value = DBNull.Value
                DataGridView1.Rows(m_EditCancelRow).Cells(m_EditCancelCol).Selected = True
                DataGridView1.BeginEdit(True)
                m_EditCancel = False
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Paints 漏水数 (cell 8) pink while DBNull and white otherwise, matching the empty leak-count
    ''' check in IsNotInputLeakCount.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        Dim rowView As DataRowView = row.DataBoundItem
        If rowView IsNot Nothing Then
            Dim dataRow As DataRow = rowView.Row
            If dataRow IsNot Nothing Then
                If e.ColumnIndex = 8 Then
                    If IsDBNull(e.Value) = True Then
                        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Pink
                    Else
                        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Attached only to the last row's combo editors. Setting CurrentCell to Nothing and back
    ''' forces the pending edit to be committed while keeping the same cell current.
    ''' </summary>
    Private Sub DataGridView1_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter Then
            If TypeOf sender Is DataGridViewComboBoxEditingControl Then
                Dim combo As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
                'グリッドへの編集反映
                Dim grid As DataGridViewCell = combo.EditingControlDataGridView.CurrentCell
                combo.EditingControlDataGridView.CurrentCell = Nothing
                combo.EditingControlDataGridView.CurrentCell = grid
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the splash so it cannot stay open after this form.
    ''' </summary>
    Private Sub FormConfirmReportData_PipeUse_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormMakingReportImageMessage.CloseSplash()
    End Sub

    ''' <summary>
    ''' Chooses the IME by the column's header text: Japanese hiragana input for the four free-text
    ''' columns and no IME elsewhere, where numbers or fixed values are entered.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Dim dataGridView As DataGridView = CType(sender, DataGridView)
        Dim headerText As String = dataGridView.Columns(e.ColumnIndex).HeaderText
        Select Case headerText
            Case "試験担当者", "配管材料", "接合種別", "室・系統"
                DataGridView1.ImeMode = Windows.Forms.ImeMode.Hiragana
            Case Else
                DataGridView1.ImeMode = Windows.Forms.ImeMode.Disable
        End Select

    End Sub

    ''' <summary>
    ''' Keeps 帳票タイトルテーブル at exactly one row holding the current title text, updated on every
    ''' keystroke or selection, so the data never holds more than one title once this has run.
    ''' </summary>
    Private Sub TitleComboBox_TextChanged(sender As Object, e As System.EventArgs) Handles TitleComboBox.TextChanged
        m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Clear()
        Dim row As DataRow = Me.m_ReportDataSet.Tables("帳票タイトルテーブル").NewRow
        row("帳票タイトル") = Me.TitleComboBox.Text
        Me.m_ReportDataSet.Tables("帳票タイトルテーブル").Rows.Add(row)
    End Sub

    ''' <summary>
    ''' The empty handler stops the grid from showing its default error dialog when a cell value
    ''' cannot be formatted or committed.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Any committed cell change marks the data unsaved.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        m_SaveFlag = False
    End Sub
End Class

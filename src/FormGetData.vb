' Reads test records from a collector device into a table shown in the grid, lets the user tick
' rows, and saves the ticked rows to a .tdt file. Saving can create a new file, overwrite one, or
' append to one. Before saving, AppendGraph draws each saved row on Chart1 and stores the bitmap
' in the row. m_GetDataFlag and m_SavedFlag are shared by the connect and close handlers so that
' unsaved data is not thrown away without asking. While ModuleTestDataManager.Read runs on the UI
' thread, m_ReadingFlag keeps BackgroundWorker1 showing a progress splash.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Threading

Public Class FormGetData
    ''' <summary>
    ''' Grid-bound table created empty on load and filled by ModuleTestDataManager.Read; the select
    ''' buttons edit its "選択" column, and saving works on a copy so the grid keeps every row.
    ''' </summary>
    Dim m_TestDataTable As DataTable
    Dim m_SavePath As String = ""
    ''' <summary>
    ''' Set only after a successful read; together with m_SavedFlag (reset per read, set per
    ''' successful save) it decides whether reconnecting or closing asks for confirmation.
    ''' </summary>
    Dim m_GetDataFlag As Boolean = False
    Dim m_SavedFlag As Boolean = False
    Dim m_DeviceDrive As String = ""

    ''' <summary>
    ''' True only while Read is running; the worker's polling loop ends when it turns False.
    ''' </summary>
    Dim m_ReadingFlag As Boolean = False



    Private Sub FormGetData_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '試験データテーブル初期化
        m_TestDataTable = ModuleTestDataManager.GetEmptyDataTable()
        ' Only the designer columns are shown, each bound by DataPropertyName, so these names must
        ' match the columns of the table from GetEmptyDataTable.
        TestDataDataGridView.AutoGenerateColumns = False
        TestDataDataGridView.Columns("select_column").DataPropertyName = "選択"
        TestDataDataGridView.Columns("result_column").DataPropertyName = "機器判定"
        TestDataDataGridView.Columns("time_column").DataPropertyName = "試験開始日"
        TestDataDataGridView.Columns("bt_column").DataPropertyName = "棟・工区・建物用途"
        TestDataDataGridView.Columns("rt_column").DataPropertyName = "室・系統"
        TestDataDataGridView.Columns("pu_column").DataPropertyName = "配管用途"
        TestDataDataGridView.Columns("tt_column").DataPropertyName = "試験種別"
        TestDataDataGridView.Columns("userid_column").DataPropertyName = "担当者ID"
        TestDataDataGridView.Columns("user_column").DataPropertyName = "試験担当者"
        TestDataDataGridView.DataSource = m_TestDataTable


    End Sub

    Private Sub ConnectButton_Click(sender As System.Object, e As System.EventArgs) Handles ConnectButton.Click

        '保存せずに接続し直して大丈夫か確認する
        If m_GetDataFlag = True And m_SavedFlag = False Then
            Dim ans As DialogResult
            ans = MessageBox.Show("データを保存していません。" + vbCrLf + "保存せずに接続を行うと取得しているデータは破棄されます。" + _
                                  "接続を続行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                  MessageBoxDefaultButton.Button2)
            If ans = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' RunWorkerAsync on a busy worker throws, so a click while a previous splash is still
        ' closing is ignored.
        If BackgroundWorker1.IsBusy Then
            Exit Sub
        End If
        ' Set before starting the worker so its loop sees True and keeps the splash up until Read
        ' returns.
        m_ReadingFlag = True
        BackgroundWorker1.RunWorkerAsync()

        '試験データ読み込み
        Dim ret As Boolean
        Dim serial As String = ""
        ' Read runs synchronously here and fills m_TestDataTable; the worker thread only displays
        ' progress, and SerialLabel shows whatever ends up in serial.
        ret = ModuleTestDataManager.Read(m_DeviceDrive, serial, m_TestDataTable)
        m_ReadingFlag = False
        ' Waits for the worker to close the splash before any message box appears; DoEvents keeps
        ' the form painting during the wait.
        While BackgroundWorker1.IsBusy = True
            Thread.Sleep(100)
            Application.DoEvents()
        End While

        ' On failure the flags keep their previous values, so an earlier unsaved read still
        ' triggers the confirmations.
        If ret = False Then
            MessageBox.Show("収集器が見つかりませんでした。" + vbCrLf + _
                            "収集器が正しく接続されているか確認して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        m_GetDataFlag = True
        m_SavedFlag = False
        SerialLabel.Text = serial

    End Sub

    Private Sub ReturnButton_Click(sender As System.Object, e As System.EventArgs) Handles ReturnButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns "" when the dialog is cancelled. OverwritePrompt is off because SaveButton asks
    ''' about overwrite or append itself.
    ''' </summary>
    Private Function SelectSaveFile() As String
        Dim path As String = ""

        Dim sfd As New SaveFileDialog()

        sfd.FileName = ""
        sfd.InitialDirectory = TestDataDir
        sfd.Filter =
            "試験データファイル(*.tdt)|*.tdt"
        sfd.FilterIndex = 1
        sfd.Title = "保存先のファイルを選択してください"
        sfd.RestoreDirectory = True
        sfd.OverwritePrompt = False
        sfd.CheckPathExists = True
        If sfd.ShowDialog() = DialogResult.OK Then
            path = sfd.FileName
        End If
        Return path
    End Function

    Private Sub ReferButton_Click(sender As System.Object, e As System.EventArgs) Handles ReferButton.Click
        Dim path As String = SelectSaveFile()
        If path <> "" Then
            ' Setting the text fires TextChanged, which rebuilds m_SavePath under TestDataDir, so
            ' the full dialog path must be assigned after it or a folder chosen in the dialog
            ' would be lost.
            TextBox1.Text = IO.Path.GetFileNameWithoutExtension(path)
            m_SavePath = path
        End If

    End Sub


    ''' <summary>
    ''' 指定されたデータテーブル中のデータについてグラフのバイト配列を生成し、データ列を追加します。
    ''' </summary>
    ''' <param name="table">元となる5分ごとの値が入ったデータテーブル</param>
    ''' <remarks></remarks>
    Private Sub AppendGraph(ByRef table As DataTable)
        ' For each row, converts the raw bytes to physical values, picks a time unit and tick
        ' spacing, thins the points, draws Chart1 and stores a BMP of it in "グラフ".
        Dim row As DataRow
        For Each row In table.Rows
            Dim unit As String = "min"
            '作成に必要なデータを生成する
            Dim data As Byte() = row("データ")
            Dim i As Integer
            Dim dataset(0 To data.Count - 1) As Double
            Dim totalmin As Double = 0
            Dim total As Double = 0

            'グラフ情報を代入するための変数
            Dim gMin As Double = 0
            Dim gMax As Double = 0
            Dim gInt As Double = 0
            Dim gFormat As String = "0.0"

            For i = 0 To dataset.Count - 1

                ' Pressure bytes scale by 0.01 (150 gives 1.5 MPa); level bytes are offset by 200
                ' and scale by 0.1 (180 gives -2.0 mm, 250 gives 5.0 mm).
                If row("試験種別") = "水圧" Then
                    dataset(i) = data(i) * 0.01
                Else
                    dataset(i) = (data(i) - 200) * 0.1
                End If
            Next


            'データ保存間隔を算出する
            Dim level As UInteger
            level = 0

            Dim measuretime As Integer = row("測定時間設定")
            Dim judgeindex As Integer = row("判定指数")

            ' level is the time per sample, in units where 6000 make a minute (see convtomin), so
            ' 1000 is 10 seconds. The fixed measuring times take precedence; otherwise the
            ' judgement index chooses the spacing.
            Select Case measuretime
                Case 10, 30, 60, 120
                    level = 1000
                Case 1440
                    level = 6000
                Case 2880
                    level = 12000
                Case Else
                    Select Case judgeindex
                        Case 0
                            level = 25
                        Case 1
                            level = 100
                        Case 2
                            level = 500
                        Case 3
                            level = 1000
                        Case 4
                            level = 3000
                        Case 5
                            level = 6000
                        Case 6
                            level = 30000
                        Case 7
                            level = 60000
                        Case Else
                            level = 120000
                    End Select
            End Select
            '試験時間
            Dim totaltime As UInteger = CUInt(dataset.Count) * level

            Dim tmp As Double = 0

            Dim convtomin As Double = 1

            Dim interval As Double = 1
            ' Durations under 720000 (2 hours) are shown in minutes, those up to 90 times that in
            ' hours, and longer ones in days; tmp is the duration in the chosen unit and interval
            ' is the base tick step.
            If totaltime < 12000 * 60 Then
                unit = "min"
                convtomin = 60 * 100
                tmp = totaltime / convtomin
                If level <= 500 Then
                    If tmp <= 9 Then
                        interval = 0.5
                    ElseIf 9 < tmp And tmp <= 36 Then
                        interval = 1
                    Else
                        interval = 5
                    End If

                Else
                    If tmp <= 3 Then
                        interval = 0.5
                    ElseIf 3 < tmp And tmp <= 36 Then
                        interval = 1
                    Else
                        interval = 5
                    End If
                End If
            ElseIf 12000 * 60 <= totaltime And totaltime <= 12000 * 60 * 90 Then
                unit = "hour"
                convtomin = 60 * 100 * 60
                tmp = totaltime / convtomin
                If tmp <= 3 Then
                    interval = 0.5
                Else
                    interval = 1
                End If
            Else
                unit = "day"
                convtomin = 60 * 100 * 60 * 24
                interval = 0.5
                tmp = totaltime / convtomin
                If tmp <= 3 Then
                    interval = 0.5
                Else
                    interval = 1
                End If

            End If

            Dim all As UInteger = 6

            Dim index As Integer = 1
            Dim value As Double = 0
            Dim margin As Double = 0

            ' Finds the smallest tick value (a multiple of interval) for which six ticks cover
            ' tmp. For tmp=50 and interval 5, index 2 gives value 10 and margin 60.
            Do
                value = interval * index
                margin = value * all
                If margin >= tmp Then
                    Exit Do
                End If
                index += 1
            Loop

            ' Trims whole ticks off the axis end while it still covers tmp, so 60 becomes 50 for
            ' tmp=50; totalmin is the X maximum and total the tick spacing.
            Do
                If (margin - value >= tmp) Then
                    margin = margin - value
                Else
                    Exit Do
                End If
            Loop

            totalmin = margin
            total = value

            '目盛り間隔の1/2の時点
            Dim timetocompare As UInteger = Math.Round(value * convtomin) \ 2
            Dim tmptime As UInteger = timetocompare \ level
            '1点あたりの時間
            Dim timeperonepoint As Double = level / convtomin


            Dim datatable As New DataTable
            datatable.Columns.Add("time", Type.GetType("System.Double"))
            datatable.Columns.Add("value", Type.GetType("System.Double"))
            datatable.Columns.Add("value2", Type.GetType("System.Double"))

            ' The min/max are taken over the plotted points only and feed the automatic
            ' level-scale choice below.
            Dim valuemax As Double = dataset(0)
            Dim valuemin As Double = dataset(0)

            For i = 0 To dataset.Count - 1
                Dim nrow = datatable.NewRow()
                ' When half a tick is shorter than one sample, only the first and last points are
                ' filled. Rows that are not filled are still added, with empty values, so row
                ' positions stay aligned with the samples.
                If tmptime = 0 Then

                    If i = 0 Or i = dataset.Count - 1 Then
                        nrow("time") = i * timeperonepoint
                        nrow("value") = dataset(i)
                        nrow("value2") = dataset(i)
                        If dataset(i) > valuemax Then
                            valuemax = dataset(i)
                        End If
                        If dataset(i) < valuemin Then
                            valuemin = dataset(i)
                        End If

                    End If
                Else
                    If i Mod tmptime = 0 Or i = dataset.Count - 1 Then
                        nrow("time") = i * timeperonepoint
                        nrow("value") = dataset(i)
                        nrow("value2") = dataset(i)
                        If dataset(i) > valuemax Then
                            valuemax = dataset(i)
                        End If
                        If dataset(i) < valuemin Then
                            valuemin = dataset(i)
                        End If
                    End If
                End If

                datatable.Rows.Add(nrow)
            Next


            Dim ytitle As String = ""
            Dim chartcaption As String = ""


            If (row("試験種別") = "水圧") Then
                chartcaption = "水圧変化"
                ytitle = "水圧(MPa)"

                ' Pressure charts use a fixed 0–2 MPa axis with 0.4 steps.
                gMin = 0
                gMax = 2
                gInt = 0.4
                gFormat = "0.00"

            Else
                chartcaption = "水位変化"
                ytitle = "水位(mm)"

                Dim floor As Integer = 0

                ' With judgement index 0 the scale comes from the plotted range, otherwise from
                ' the index. For values from -2.3 to 0.4, ceil 1 minus floor -3 gives 4, which
                ' selects -6..1; 3 or less selects -4..1, and above 5 selects -11..1.
                If row("判定指数") = 0 Then
                    Dim max As Double = Math.Ceiling(valuemax)
                    Dim min As Double = Math.Floor(valuemin)
                    Dim diff As Double = max - min
                    floor = Math.Floor(diff)

                Else
                    floor = row("判定指数")
                End If

                If floor <= 3 Then
                    gMin = -4
                    gMax = 1
                    gInt = 1
                ElseIf floor > 3 And floor <= 5 Then
                    gMin = -6
                    gMax = 1
                    gInt = 1
                Else
                    gMin = -11
                    gMax = 1
                    gInt = 1
                End If
                gFormat = "0.0 "

            End If

            With Chart1

                ' Chart1 is reused for every row, so the old series are cleared before this row is
                ' bound.
                .Series.Clear()

                .DataSource = datatable

                .BackColor = Color.White
                .ChartAreas(0).BackColor = Color.White
                .Titles(0).Text = chartcaption
                With .ChartAreas(0).AxisY
                    .Title = ytitle
                    .Maximum = gMax
                    .Minimum = gMin
                    .Interval = gInt
                    .LabelStyle.Format = gFormat
                End With

                With .ChartAreas(0).AxisY2
                    .Maximum = gMax
                    .Minimum = gMin
                    .Interval = gInt
                    .LabelStyle.Format = gFormat
                End With


                With .ChartAreas(0).AxisX
                    .Title = "経過時間(" & unit & ")"
                    .Maximum = totalmin
                    .Minimum = 0
                    .Interval = total
                End With


                Dim colIndex As Integer
                ' Column 0 "time" is the X member. "value" is drawn as red cross markers and
                ' "value2" as a red line over the same points.
                For colIndex = 1 To datatable.Columns.Count - 1

                    Dim line As String = datatable.Columns(colIndex).ColumnName().ToString
                    .Series.Add(line)
                    If colIndex = 1 Then
                        .Series(line).ChartType = DataVisualization.Charting.SeriesChartType.Point
                        .Series(line).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                        .Series(line).Color = Color.Red
                        .Series(line).MarkerSize = 7
                    Else
                        .Series(line).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        .Series(line).Color = Color.Red
                    End If
                    .Series(line).XValueMember = datatable.Columns(0).ColumnName.ToString
                    .Series(line).YValueMembers = line

                    .Legends(0).Enabled = False

                Next


                '描画したデータを保存して、データセットに追加する
                Dim strm As New IO.MemoryStream
                ' The rendered chart is captured as BMP bytes into the row, so the saved file
                ' carries its own graph image.
                .SaveImage(strm,
                           System.Drawing.Imaging.ImageFormat.Bmp)
                row("グラフ") = strm.ToArray
                strm.Close()
            End With


        Next
    End Sub

    Private Sub SaveButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveButton.Click

        'データのコピーを作り、選択されていない行を削除する
        Dim table As DataTable = m_TestDataTable.Copy
        Dim dList() As DataRow = table.Select("選択=False")
        Dim dRow As DataRow
        For Each dRow In dList
            table.Rows.Remove(dRow)
        Next

        '何もなければ何もしない
        If table.Rows.Count = 0 Then
            MessageBox.Show("保存するデータが選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '保存先が空ならば一度ダイアログを表示する
        If TextBox1.Text = "" Then
            Dim path As String = SelectSaveFile()
            If path = "" Then
                Exit Sub
            Else
                TextBox1.Text = IO.Path.GetFileNameWithoutExtension(path)
                m_SavePath = path
            End If
        End If

        'グラフ作成
        Call AppendGraph(table)
        Try
            'すでにファイルが存在していた場合は追記保存するかどうかを問い、追記ならば2つのデータテーブルを合併する
            If IO.File.Exists(m_SavePath) Then
                Dim selectform As New FormSelectAppendUpdate(IO.Path.GetFileNameWithoutExtension(m_SavePath))


                If selectform.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If selectform.IsAppend Then
                        Console.WriteLine("追記")

                        Dim existdata As New DataTable
                        Dim data1 As String
                        Dim subdata1 As Integer
                        Dim data2 As String
                        Dim subdata2 As Integer
                        Call ModuleTestDataManager.Load(m_SavePath, existdata)

                        ' Each new row's sub_index becomes one more than the highest sub_index
                        ' among existing rows with the same index, with DBNull counted as 0, or 0
                        ' if there is none. Existing subs 0 and 1 give 2.
                        For Each r As DataRow In table.Rows
                            data1 = r("index")
                            subdata1 = 0
                            For Each er As DataRow In existdata.Rows
                                data2 = er("index")
                                subdata2 = 0
                                If IsDBNull(er("sub_index")) Then
                                    subdata2 = 0
                                Else
                                    subdata2 = er("sub_index")
                                End If

                                If data1 = data2 AndAlso subdata2 >= subdata1 Then
                                    subdata1 = subdata2 + 1
                                End If

                            Next
                            r("sub_index") = subdata1
                        Next

                        ' The renumbered new rows are merged into the loaded data, and the
                        ' combined table replaces the file.
                        existdata.Merge(table)

                        If ModuleTestDataManager.Save(m_SavePath, existdata) Then
                            MessageBox.Show("保存しました。")
                            m_SavedFlag = True
                        Else
                            MessageBox.Show("保存に失敗しました。")
                        End If
                    Else
                        Console.WriteLine("上書き")
                        If ModuleTestDataManager.Save(m_SavePath, table) Then
                            MessageBox.Show("保存しました。")
                            m_SavedFlag = True
                        Else
                            MessageBox.Show("保存に失敗しました。")
                        End If

                    End If
                    ' Leaves after any OK result; if the choice dialog is cancelled, nothing is
                    ' saved and no message appears.
                    Exit Sub
                End If
            Else
                ' A new file may point to a folder that does not exist yet, so the folder is
                ' created first.
                If IO.Directory.Exists(IO.Path.GetDirectoryName(m_SavePath)) = False Then
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(m_SavePath))
                End If

                If ModuleTestDataManager.Save(m_SavePath, table) Then
                    MessageBox.Show("保存しました。")
                    m_SavedFlag = True
                Else
                    MessageBox.Show("保存に失敗しました。")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("保存に失敗しました。")
        End Try

    End Sub

    Private Sub SelectAllButton_Click(sender As System.Object, e As System.EventArgs) Handles SelectAllButton.Click
        Dim row As DataRow
        ' Setting the bound column updates the grid checkboxes and decides which rows SaveButton
        ' keeps.
        For Each row In m_TestDataTable.Rows
            row("選択") = True
        Next

    End Sub

    Private Sub ReleaseButton_Click(sender As System.Object, e As System.EventArgs) Handles ReleaseButton.Click
        Dim row As DataRow
        For Each row In m_TestDataTable.Rows
            row("選択") = False
        Next
    End Sub


    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then
            m_SavePath = ""
        Else
            ' The name is appended directly to TestDataDir with a .tdt extension, so typed names
            ' always save in that folder.
            m_SavePath = TestDataDir & TextBox1.Text & ".tdt"
        End If
    End Sub

    Private Sub TestDataDataGridView_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles TestDataDataGridView.CellFormatting

    End Sub


    Private Sub FormGetData_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If m_GetDataFlag = True And m_SavedFlag = False Then
            Dim ans As DialogResult
            ans = MessageBox.Show("データを保存していません。保存せずに戻ると取得したデータは破棄されます。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                  MessageBoxDefaultButton.Button2)
            If ans = Windows.Forms.DialogResult.No Then
                ' Cancelling the close keeps the form and its unsaved data open.
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handling this event suppresses the grid's default error dialog for cell data errors.
    ''' </summary>
    Private Sub TestDataDataGridView_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles TestDataDataGridView.DataError

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It shows the splash, then updates the loaded-record count every
    ''' 100 ms until the UI thread clears m_ReadingFlag, and then closes the splash.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        FormMakingReportImageMessage.ShowSplash("試験データ読み込み中・・・", "収集器より試験データを読み込んでいます。" + vbCrLf + "しばらくお待ちください。")
        Thread.Sleep(100)
        While m_ReadingFlag = True
            Thread.Sleep(100)
            Console.WriteLine("{0}", ModuleTestDataManager.DataCount)
            FormMakingReportImageMessage.ChangeMessage("収集器より試験データを読み込んでいます。" + vbCrLf + "しばらくお待ちください。" + vbCrLf + ModuleTestDataManager.DataCount.ToString + "件読み込み完了")
        End While
        FormMakingReportImageMessage.CloseSplash()
    End Sub
End Class

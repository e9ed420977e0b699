''' <summary>
''' Loads test-data records from a collector into a grid with checkboxes, lets the user mark them,
''' and deletes the files behind the marked rows. m_TestDataTable is the one table bound to the
''' grid, and reading, selecting and deleting all act on it. A read runs on the UI thread while
''' BackgroundWorker1 shows a progress splash. The worker keeps polling m_ReadingFlag, which
''' ReadCollector holds True only while Read is running. After a successful delete the table is
''' emptied and read again from the collector.
''' </summary>
Public Class FormMainteData

    'データテーブル
    Dim m_TestDataTable As DataTable

    'デバイスドライブ
    Dim m_DeviceDrive As String = ""

    '読み込み中フラグ
    Dim m_ReadingFlag As Boolean = False


    '戻るボタン
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        Me.Close()
    End Sub

    Private Sub FormMainteData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A fresh table is assigned first so that m_TestDataTable is never Nothing for the row
        ' loops in the other handlers, even if GetEmptyDataTable throws.
        m_TestDataTable = New DataTable

        Try
            m_TestDataTable = ModuleTestDataManager.GetEmptyDataTable()

            ' With auto-generation off, the grid shows only its designed columns, and each one is
            ' tied by name to a table column below.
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

        Catch

        End Try

    End Sub

    '収集器データを読み込む
    Private Sub ConnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click

        ' ReadCollector pumps messages with DoEvents while it waits, so a second click can arrive
        ' during a read. This check makes that click do nothing instead of starting the worker
        ' again.
        If BackgroundWorker1.IsBusy = True Then
            Exit Sub
        End If

        Dim SerialString As String = ""

        If ReadCollector(SerialString) = False Then
            Exit Sub
        End If

        ' The label is updated only after a successful read, so a failed attempt leaves the
        ' previous serial showing.
        SerialLabel.Text = SerialString

    End Sub

    ''' <summary>
    ''' Reads the collector into m_TestDataTable while the worker shows the progress message, and
    ''' reports a collector that cannot be read. Returns Read's result.
    ''' </summary>
    Private Function ReadCollector(ByRef SerialString As String) As Boolean

        ' The flag must be True before the worker starts, because DoWork ends its progress loop as
        ' soon as it sees False.
        m_ReadingFlag = True

        Dim RetBool As Boolean

        BackgroundWorker1.RunWorkerAsync()

        RetBool = Read(m_DeviceDrive, SerialString, m_TestDataTable)

        m_ReadingFlag = False

        ' The wait lets the worker finish and close its splash before the error box appears or the
        ' caller continues.
        While BackgroundWorker1.IsBusy = True
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()
        End While

        If RetBool = False Then
            MessageBox.Show("収集器が見つかりませんでした。" & vbCrLf &
                              "収集器が正しく接続されているか確認して下さい。",
                              "確認",
                              MessageBoxButtons.OK,
                              MessageBoxIcon.Error)
        End If

        Return RetBool

    End Function

    '全て選択ボタン
    Private Sub SelectAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllButton.Click

        Dim dr As DataRow

        For Each dr In m_TestDataTable.Rows

            ' The grid is bound to this table, so setting the column on every row ticks every
            ' checkbox.
            dr("選択") = True

        Next

    End Sub

    '全て解除ボタン
    Private Sub ReleaseAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseAllButton.Click

        Dim dr As DataRow

        For Each dr In m_TestDataTable.Rows

            dr("選択") = False

        Next

    End Sub

    '削除ボタン
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        '選択中のデータを削除する
        Dim deleteRow() As DataRow = m_TestDataTable.Select("選択=True")
        ' Rows whose checkbox is False or has no value are not matched, so an empty selection
        ' stops here before the confirmation.
        If deleteRow.Count = 0 Then
            MessageBox.Show("削除するデータが選択されていません。",
                             "確認",
                             MessageBoxButtons.OK,
                             MessageBoxIcon.Warning)
            Exit Sub
        End If

        '削除確認
        If System.Windows.Forms.MessageBox.Show("選択中のデータを削除します。" & vbCrLf &
                                                "削除する場合は「はい」を、削除しない場合は「いいえ」を選択して下さい",
                                                "確認",
                                                MessageBoxButtons.YesNo,
                                                MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            Dim deleteResult As Boolean = True

            FormMakingReportImageMessage.ShowSplash("試験データ削除中・・・", "収集器の試験データを削除しています。" & vbCrLf & _
                                                    "しばらくお待ちください。")

            ' The whole pass is repeated until no delete throws, three passes at most. File.Delete
            ' does not throw for a file already gone, so rows removed in an earlier pass succeed on
            ' retry.
            Dim deletePass As Integer = 0
            Do

                ' The flag is reset on each pass, so the loop ends only after a pass in which
                ' every row succeeds. For example, one failure in pass 1 causes all rows to be
                ' retried in pass 2.
                deleteResult = True
                deletePass += 1

                Dim dr As DataRow

                For Each dr In deleteRow

                    ' The index column holds the file path of each record on the collector.
                    Dim TargetFilePath As String = dr("index")
                    Dim FolderName As String = "TKR10S"

                    Try
                        Dim FileList As String() = IO.Directory.GetFiles(m_DeviceDrive & FolderName)
                        IO.File.Delete(TargetFilePath)
                        Application.DoEvents()
                    Catch ex As Exception
                        deleteResult = False
                    End Try

                    Try
                        Dim FileList2 As String() = IO.Directory.GetFiles(m_DeviceDrive & FolderName)
                        IO.File.Exists(TargetFilePath)
                        Application.DoEvents()
                    Catch ex As Exception
                        deleteResult = False
                    End Try

                Next

            Loop Until (deleteResult = True) Or (deletePass >= 3)

            FormMakingReportImageMessage.CloseSplash()

            If deleteResult = True Then

                ' The deleted rows are dropped at once, and the re-read then fills the table with
                ' what is left on the collector.
                m_TestDataTable.Clear()

                Dim SerialString As String = ""

                ' The result is not checked here because ReadCollector shows its own error if the
                ' collector cannot be read.
                ReadCollector(SerialString)
            Else
                MessageBox.Show("試験データの削除に失敗しました。" & vbCrLf &
                                "収集器が正しく接続されているか確認して下さい。",
                                "確認",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handling the event, even with an empty body, stops the grid from showing its default error
    ''' dialog when a cell value cannot be displayed.
    ''' </summary>
    Private Sub TestDataDataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles TestDataDataGridView.DataError

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        FormMakingReportImageMessage.ShowSplash("試験データ読み込み中・・・", "収集器より試験データを読み込んでいます。" & vbCrLf & _
                                                "しばらくお待ちください。")

        Threading.Thread.Sleep(100)
        ' The loop refreshes the splash every 100 ms with the current count until ReadCollector
        ' clears the flag after Read returns.
        While m_ReadingFlag = True
            Threading.Thread.Sleep(100)
            Console.WriteLine("{0}", DataCount)
            FormMakingReportImageMessage.ChangeMessage("収集器より試験データを読み込んでいます。" & vbCrLf & _
                                                       "しばらくお待ちください。" & vbCrLf & _
                                                        DataCount.ToString & "件読み込み完了")
        End While

        FormMakingReportImageMessage.CloseSplash()

    End Sub

End Class

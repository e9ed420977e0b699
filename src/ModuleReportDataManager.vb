''' <summary>
''' 帳票データマネージャーモジュール
''' </summary>
''' <remarks>
''' 装置の試験データから帳票データへ変換し帳票データ用ファイルとして書き込み又は読み込みを行う
''' </remarks>
Friend Module ModuleReportDataManager

    ''' <summary>
    ''' 帳票データ用DataSetを作成する
    ''' </summary>
    ''' <returns>帳票データ用空DataSet</returns>
    ''' <remarks></remarks>
    Public Function GetEmptyDataTable() As DataSet
        ' data_table is reused only for the construction-info table, while the report-data and
        ' title tables get their own variables.
        Dim data_table As DataTable
        Dim data_set As New DataSet()

        ' Each row of this table is one report record, and the table name and column names are the
        ' keys used for lookups by name; SortReportTable finds the table by "帳票データテーブル" and sorts
        ' on "表示順", so renaming either here breaks sorting.
        Dim report_inf_data_table As New DataTable("帳票データテーブル")
        report_inf_data_table.Columns.Add(New DataColumn("index", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("sub_index", Type.GetType("System.Int32")))
        report_inf_data_table.Columns.Add(New DataColumn("試験データファイルパス", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("帳票データファイルパス", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("表示順", Type.GetType("System.Int32")))
        report_inf_data_table.Columns.Add(New DataColumn("選択", Type.GetType("System.Boolean")))
        report_inf_data_table.Columns.Add(New DataColumn("帳票", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("機器判定", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("最終合否", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("試験開始時刻", Type.GetType("System.DateTime")))
        report_inf_data_table.Columns.Add(New DataColumn("棟・工区・建物用途", Type.GetType("System.String")))
        ' Each of the three Boolean "変換結果" columns sits right after the string column it pairs
        ' with.
        report_inf_data_table.Columns.Add(New DataColumn("棟・工区・建物用途変換結果", Type.GetType("System.Boolean")))
        report_inf_data_table.Columns.Add(New DataColumn("室・系統", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("室・系統変換結果", Type.GetType("System.Boolean")))
        report_inf_data_table.Columns.Add(New DataColumn("配管用途", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("配管用途変換結果", Type.GetType("System.Boolean")))
        report_inf_data_table.Columns.Add(New DataColumn("試験種別", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("担当者ID", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("試験担当者", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("試験機シリアル", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("測定時間設定", Type.GetType("System.Int32")))
        report_inf_data_table.Columns.Add(New DataColumn("判定指数", Type.GetType("System.Int32")))

        report_inf_data_table.Columns.Add(New DataColumn("配管材料", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("接合種別", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("配管延長m", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("接合数", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("漏水数", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("備考", Type.GetType("System.String")))
        report_inf_data_table.Columns.Add(New DataColumn("備考有無", Type.GetType("System.String")))
        ' The photo, data and graph columns are Byte[], so their contents are stored as raw bytes
        ' inside the DataSet and are serialized with it by Save.
        report_inf_data_table.Columns.Add(New DataColumn("写真", Type.GetType("System.Byte[]")))
        report_inf_data_table.Columns.Add(New DataColumn("写真有無", Type.GetType("System.String")))
        ' Pressures and water-level change are Double, while pipe length and the joint and leak
        ' counts above are stored as strings.
        report_inf_data_table.Columns.Add(New DataColumn("初圧", Type.GetType("System.Double")))
        report_inf_data_table.Columns.Add(New DataColumn("終圧", Type.GetType("System.Double")))
        report_inf_data_table.Columns.Add(New DataColumn("水位変化", Type.GetType("System.Double")))
        report_inf_data_table.Columns.Add(New DataColumn("データ", Type.GetType("System.Byte[]")))
        report_inf_data_table.Columns.Add(New DataColumn("グラフ", Type.GetType("System.Byte[]")))
        ' The three tables are added in a fixed order, so the report-data table starts at index 0,
        ' construction info at 1 and the title table at 2.
        data_set.Tables.Add(report_inf_data_table)

        data_table = New DataTable("工事情報テーブル")
        data_table.Columns.Add(New DataColumn("工事名称", Type.GetType("System.String")))
        data_table.Columns.Add(New DataColumn("工事会社", Type.GetType("System.String")))
        data_table.Columns.Add(New DataColumn("工事会社責任者", Type.GetType("System.String")))
        data_table.Columns.Add(New DataColumn("試験会社", Type.GetType("System.String")))
        data_table.Columns.Add(New DataColumn("試験会社責任者", Type.GetType("System.String")))
        data_set.Tables.Add(data_table)

        Dim report_title_table As New DataTable("帳票タイトルテーブル")
        report_title_table.Columns.Add(New DataColumn("帳票タイトル", Type.GetType("System.String")))
        data_set.Tables.Add(report_title_table)

        ' Copy returns a new DataSet with the same schema and, here, no rows; the local data_set
        ' is simply dropped.
        Return data_set.Copy
    End Function
    ''' <summary>
    ''' 帳票テーブルを順番にソートする
    ''' </summary>
    ''' <param name="dataset">帳票データテーブル</param>
    ''' <remarks></remarks>
    Public Sub SortReportTable(ByRef dataset As DataSet)
        ' Clone copies only the schema and the table name, not the rows, so the clone can later
        ' take the original's place under the same name.
        Dim report_data_table_clone As DataTable = dataset.Tables("帳票データテーブル").Clone()
        ' The DataView only changes the order in which rows are enumerated; the underlying table's
        ' row order is left as it was.
        Dim report_data_table_view As New DataView(dataset.Tables("帳票データテーブル"))

        '表示順で昇順ソート
        report_data_table_view.Sort = "表示順 ASC"

        ' Rows are copied in view order, so rows whose 表示順 values are 3, 1, 2 end up in the clone
        ' in the order 1, 2, 3; ImportRow keeps each row's values and RowState.
        For Each row As DataRowView In report_data_table_view
            report_data_table_clone.ImportRow(row.Row)
        Next

        '帳票データ再設定
        dataset.Tables.Remove("帳票データテーブル")
        ' Tables.Add appends, so after sorting the report-data table moves to the last position;
        ' code that reaches tables by index rather than by name sees a different table. The
        ' caller's DataSet object itself is changed in place.
        dataset.Tables.Add(report_data_table_clone)
    End Sub
    ''' <summary>
    ''' 帳票データファイルから帳票データDataSetへ読み込む
    ''' </summary>
    ''' <param name="path">帳票データファイルパス</param>
    ''' <param name="dataset">(OUT)帳票データDataSet</param>
    ''' <returns>読み込みの成否</returns>
    ''' <remarks>帳票設定から変換された帳票データを帳票データファイルから読み込みするために使用する</remarks>
    Public Function Load(ByVal path As String, _
                         ByRef dataset As DataSet) _
                         As Boolean
        ' Starts as success and is set to False on any failure, so the caller gets a Boolean
        ' instead of an exception.
        Dim ret As Boolean = True

        Try
            'フォーマットするクラスを作成
            Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = _
                New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' The binder is attached before Deserialize so it takes part in resolving the types
            ' stored in the file.
            bf.Binder = New DataFileBinder

            'ファイルを開く
            Using fs As System.IO.FileStream = System.IO.File.OpenRead(path)
                ' A missing or unreadable file makes OpenRead throw, and that exception is handled
                ' by the Catch below, which returns False.
                If IsNothing(fs) = False Then
                    'デシリアル化してBindingオブジェクトを復元する
                    dataset = DirectCast(bf.Deserialize(fs), DataSet)
                    'DataSetの出力形式をバイナリ形式に設定します
                    dataset.RemotingFormat = SerializationFormat.Binary
                    'ファイルを閉じる
                    fs.Close()
                Else
                    ret = False
                End If
            End Using

        Catch ex As Exception
            ' Any exception lands here, including a file whose content is not a DataSet, which
            ' fails the DirectCast; the caller's dataset is assigned only after deserialization
            ' and the cast both succeed, so on failure it keeps its previous value.
            ret = False
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' 帳票データDataSetから帳票データファイルへ保存する
    ''' </summary>
    ''' <param name="path">帳票データファイルパス</param>
    ''' <param name="dataset">(IN)帳票データDataSet</param>
    ''' <returns>保存の成否</returns>
    ''' <remarks>帳票設定から変換された帳票データを帳票データファイルへ保存するために使用する</remarks>
    Public Function Save(ByVal path As String, _
                         ByRef dataset As DataSet) _
                         As Boolean
        ' Uses the same success-flag pattern as Load.
        Dim ret As Boolean = True

        ' Setting RemotingFormat is inside the Try, so a Nothing dataset causes an exception that
        ' is caught and reported as False.
        Try
            'DataSetの出力形式をバイナリ形式に設定します
            dataset.RemotingFormat = SerializationFormat.Binary

            'フォーマットするクラスを作成
            Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = _
                New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            'ファイルを開く
            Using fs As System.IO.FileStream = System.IO.File.Create(path)
                ' File.Create overwrites any existing file at path, so an exception during
                ' Serialize can leave a partly written file behind.
                If IsNothing(fs) = False Then

                    'シリアル化する
                    bf.Serialize(fs, dataset)

                    'ファイルを閉じる
                    fs.Close()
                Else
                    ret = False
                End If
            End Using

        Catch ex As Exception
            ' Save does not create folders, so a path in a folder that does not exist fails here
            ' and returns False.
            ret = False
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' CSVの1項目を作る
    ''' </summary>
    ''' <param name="value">項目の値</param>
    ''' <returns>"で囲み、中の"を""にした文字列</returns>
    ''' <remarks>カンマや改行を含む備考や名称も1項目のまま読めるようにする</remarks>
    Public Function ToCsvField(ByVal value As Object) As String
        ' Wraps the text in quotes and doubles any embedded quote, so a"b,c becomes "a""b,c";
        ' value must not be Nothing, because ToString is called on it.
        Return """" & value.ToString().Replace("""", """""") & """"
    End Function
End Module

''' <summary>
''' Turns binary .tkr test records on a drive into DataTable rows, and stores such tables on disk.
''' Read finds the drive by its 00000000.tkr serial file and takes the device serial from it. It
''' then passes each other .tkr file in each top-level folder to AnalyzeTestData, which decodes
''' fixed byte offsets into one row: numbers mostly through BcdToByte, text fields through
''' ConvertFooterData. The table given to Read should carry the columns built by GetEmptyDataTable,
''' because every field is written by column name and a missing column silently drops that file's
''' row. Save and Load write and read a whole table with BinaryFormatter.
''' </summary>
Module ModuleTestDataManager

    ''' <summary>
    ''' Read sets this to 0 and adds one per file before parsing it, so DataCount counts files
    ''' attempted, including those whose row was dropped, and can exceed the number of rows.
    ''' </summary>
    Private m_DataCount As UInteger = 0

    Public ReadOnly Property DataCount As UInteger
        Get
            DataCount = m_DataCount
        End Get
    End Property
    ''' <summary>
    ''' 空のデータテーブルを取得
    ''' </summary>
    Public Function GetEmptyDataTable() As DataTable
        ' These column names are the keys AnalyzeTestData writes to, so a rename here needs the
        ' same change there. Values assigned to a row are converted to the column types given
        ' here, e.g. the Long test count into Int32.
        Dim datatable As New DataTable("試験データテーブル")

        ' index receives the source file path as text, not a number.
        datatable.Columns.Add(New DataColumn("index", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("sub_index", Type.GetType("System.Int32")))

        datatable.Columns.Add(New DataColumn("試験機シリアル", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("試験種別", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("H/W Ver", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("S/W Ver", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("製造年月", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("校正年月", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("系統", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("測定時間設定", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("判定指数", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("経過時間_日", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("経過時間_時", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("経過時間_分", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("経過時間_秒", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("機器判定", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("試験開始日", Type.GetType("System.DateTime")))
        datatable.Columns.Add(New DataColumn("時計機能", Type.GetType("System.Boolean")))
        datatable.Columns.Add(New DataColumn("総試験回数", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("電池残電位", Type.GetType("System.Int32")))

        ' Each of the three footer groups uses four columns: the registration number (-1 when the
        ' field was text), the raw keyword, the Boolean result of the master lookup, and the
        ' resolved name.
        datatable.Columns.Add(New DataColumn("棟・工区・建物用途_登録No", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("棟・工区・建物用途_キーワード", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("棟・工区・建物用途変換結果", Type.GetType("System.Boolean")))
        datatable.Columns.Add(New DataColumn("棟・工区・建物用途", Type.GetType("System.String")))

        datatable.Columns.Add(New DataColumn("室・系統_登録No", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("室・系統_キーワード", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("室・系統変換結果", Type.GetType("System.Boolean")))
        datatable.Columns.Add(New DataColumn("室・系統", Type.GetType("System.String")))

        datatable.Columns.Add(New DataColumn("配管用途_登録No", Type.GetType("System.Int32")))
        datatable.Columns.Add(New DataColumn("配管用途_キーワード", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("配管用途変換結果", Type.GetType("System.Boolean")))
        datatable.Columns.Add(New DataColumn("配管用途", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("担当者ID", Type.GetType("System.String")))

        datatable.Columns.Add(New DataColumn("試験担当者", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("初圧", Type.GetType("System.Double")))
        datatable.Columns.Add(New DataColumn("終圧", Type.GetType("System.Double")))
        datatable.Columns.Add(New DataColumn("水位変化", Type.GetType("System.Double")))
        datatable.Columns.Add(New DataColumn("データ", Type.GetType("System.Byte[]")))
        datatable.Columns.Add(New DataColumn("グラフ", Type.GetType("System.Byte[]")))
        datatable.Columns.Add(New DataColumn("帳票", Type.GetType("System.String")))
        datatable.Columns.Add(New DataColumn("選択", Type.GetType("System.Boolean")))

        ' Copy returns a separate table with the same schema and no rows.
        GetEmptyDataTable = datatable.Copy()
    End Function

    ''' <summary>
    ''' データテーブルの読み込み
    ''' </summary>
    Public Function Load(ByVal path As String, ByRef datatable As DataTable) As Boolean
        Dim bSuccess As Boolean = True
        Try
            Dim serializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' DataFileBinder is set as the Binder, so type resolution during deserialization goes
            ' through it.
            serializer.Binder = New DataFileBinder
            Using fs As System.IO.FileStream = System.IO.File.OpenRead(path)
                If (IsNothing(fs) = False) Then
                    ' Deserialize returns Object. If the file holds something other than a
                    ' DataTable, the implicit conversion throws, the Catch returns False, and the
                    ' caller's table is not replaced.
                    datatable = serializer.Deserialize(fs)
                    datatable.RemotingFormat = SerializationFormat.Binary
                    fs.Close()
                Else
                    bSuccess = False
                End If
            End Using
        Catch ex As Exception
            bSuccess = False
        End Try
        Return (bSuccess)
    End Function

    ''' <summary>
    ''' データテーブルの保存
    ''' </summary>
    Public Function Save(ByVal path As String, ByRef datatable As DataTable) As Boolean
        Dim bSuccess As Boolean = True
        Try
            ' Setting RemotingFormat to Binary makes the DataTable serialize its contents in
            ' binary form rather than XML. Load sets the same property on the table it reads back.
            datatable.RemotingFormat = SerializationFormat.Binary
            Dim serializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            ' File.Create overwrites an existing file. If Serialize then throws, Save returns
            ' False and a partly written file can remain.
            Using fs As System.IO.FileStream = System.IO.File.Create(path)
                If (IsNothing(fs) = False) Then
                    serializer.Serialize(fs, datatable)
                    fs.Close()
                Else
                    bSuccess = False
                End If
            End Using
        Catch ex As Exception
            bSuccess = False
        End Try
        Return (bSuccess)
    End Function

    ''' <summary>
    ''' Each nibble is one decimal digit, so 0x59 gives 5*10+9 = 59. Nibbles above 9 are not
    ''' rejected: 0xFF gives 165, which still fits in a Byte.
    ''' </summary>
    Private Function BcdToByte(ByVal bcd_data As Byte) As Byte
        'BCDの上位4bitを取得
        Dim bcd_high As Byte = bcd_data >> 4
        'BCDの下位4bitを取得
        Dim bcd_low As Byte = bcd_data And CUInt(&HF)
        Dim byte_data As Byte = bcd_high * 10 + bcd_low
        Return (byte_data)
    End Function

    ''' <summary>
    ''' Decodes one fixed-width footer field starting at index. With check_no set and a first byte
    ''' below 32, that byte is a registration number and id is empty. Otherwise the field is
    ''' Shift-JIS text ending at the first NUL within cnt bytes, and no is set to -1 so callers can
    ''' tell the two forms apart. Returns False only when an exception occurs, such as reading past
    ''' the array.
    ''' </summary>
    Private Function ConvertFooterData(ByRef footer() As Byte, _
                                       ByVal index As Integer, _
                                       ByVal cnt As Integer, _
                                       ByVal check_no As Boolean, _
                                       ByRef no As Integer, _
                                       ByRef id As String) As Boolean
        Dim bSuccess As Boolean = True
        Try
            If (check_no = True) And (footer(index) < 32) Then
                no = footer(index)
                id = ""
            Else
                Dim i As Integer = 0
                ' If no NUL is found, the loop ends with i equal to cnt, so a full 16-byte field
                ' is decoded whole. A NUL at offset 5 gives 5 bytes of text.
                For i = 0 To cnt - 1
                    If (footer(index + i) = 0) Then
                        Exit For
                    End If
                Next
                no = -1
                id = System.Text.Encoding.GetEncoding("shift-jis").GetString(footer, index, i)
            End If
        Catch ex As Exception
            bSuccess = False
        End Try

        Return (bSuccess)
    End Function

    ''' <summary>
    ''' Appends at most one row per file. Any exception after the file opens, such as an invalid
    ''' start date or a missing column, is swallowed and no row is added.
    ''' </summary>
    Private Function AnalyzeTestData(ByVal path As String, ByRef datatable As DataTable) As Boolean
        Dim bError As Boolean = False

        Try
            'ファイルの読み込みの準備
            Dim fs As New System.IO.FileStream(path, _
                                               System.IO.FileMode.Open, _
                                               System.IO.FileAccess.Read)
            Try
                Dim data(fs.Length - 1) As Byte
                ' 2272 bytes is the smallest size for which data(2271) exists, the highest index
                ' the data-series scan can read. Shorter files return before any row is made, and
                ' the Finally still closes the stream.
                If (fs.Length < 2272) Then
                    Return (False)
                End If
                'ファイルの読み込み
                fs.Read(data, 0, data.Length)
                Dim newrow As DataRow = datatable.NewRow

                newrow.Item("index") = path
                newrow.Item("選択") = False

                'シリアル
                Dim serial_kind As String = System.Text.Encoding.ASCII.GetString(data, 16, 2)
                Dim serial_no_upper As String = BcdToByte(data(18)).ToString("00")
                Dim serial_no_lower As String = BcdToByte(data(19)).ToString("00")
                Dim serial_no As String = serial_no_upper + serial_no_lower
                newrow.Item("試験機シリアル") = serial_kind & serial_no
                If (serial_kind(0) = "R") Then
                    newrow.Item("試験種別") = "水圧"
                Else
                    newrow.Item("試験種別") = "満水"
                End If

                ' Versions, manufacture date and calibration date all use two BCD bytes, each
                ' formatted as two digits.
                Dim hw_ver_upper As String = BcdToByte(data(20)).ToString("00")
                Dim hw_ver_lower As String = BcdToByte(data(21)).ToString("00")
                Dim hw_ver As String = hw_ver_upper + hw_ver_lower
                newrow.Item("H/W Ver") = hw_ver

                Dim sw_ver_upper As String = BcdToByte(data(22)).ToString("00")
                Dim sw_ver_lower As String = BcdToByte(data(23)).ToString("00")
                Dim sw_ver As String = sw_ver_upper + sw_ver_lower
                newrow.Item("S/W Ver") = sw_ver

                '製造年月
                Dim seizou_nen As String = BcdToByte(data(24)).ToString("00") & "年"
                Dim seizou_gatu As String = BcdToByte(data(25)).ToString("00") & "月"
                newrow.Item("製造年月") = seizou_nen & seizou_gatu
                '校正年月
                Dim kousei_nen As String = BcdToByte(data(26)).ToString("00") & "年"
                Dim kousei_gatu As String = BcdToByte(data(27)).ToString("00") & "月"
                newrow.Item("校正年月") = kousei_nen & kousei_gatu

                '系統
                newrow.Item("系統") = System.Text.Encoding.ASCII.GetString(data, 28, 1)

                '測定時間設定
                Dim set_jikan_hours As Byte = BcdToByte(data(29))
                Dim set_jikan_minutes As Byte = BcdToByte(data(30))
                ' Hours and minutes become total minutes, e.g. 0x01 and 0x30 give 60+30 = 90. This
                ' value later selects the end of the data region.
                newrow.Item("測定時間設定") = set_jikan_hours * 60 + set_jikan_minutes

                '判定指数設定（水位判定）
                newrow.Item("判定指数") = BcdToByte(data(31))
                '経過時間 日
                newrow.Item("経過時間_日") = BcdToByte(data(32))
                '経過時間 時
                newrow.Item("経過時間_時") = BcdToByte(data(33))
                '経過時間 分
                newrow.Item("経過時間_分") = BcdToByte(data(34))
                '経過時間 秒
                newrow.Item("経過時間_秒") = BcdToByte(data(35))
                '機器判定
                Select Case data(36)
                    ' Only 0xAA and 0xBB map to a verdict; any other byte leaves the field empty.
                    Case &HAA
                        newrow.Item("機器判定") = "OK"
                    Case &HBB
                        newrow.Item("機器判定") = "NG"
                    Case Else
                        newrow.Item("機器判定") = ""
                End Select
                '試験開始日
                Dim tmp_y As Byte = data(8)
                Dim tmp_m As Byte = data(9)
                Dim tmp_d As Byte = data(10)
                Dim tmp_hh As Byte = data(11)
                Dim tmp_mm As Byte = data(12)
                Dim tmp_ss As Byte = data(13)

                Dim start_date As New DateTime(tmp_y + 2000, tmp_m, tmp_d, tmp_hh, tmp_mm, tmp_ss)
                newrow.Item("試験開始日") = start_date
                '時計機能
                Dim JIKEI_KINOU As Boolean = False
                ' Only 0x55 at byte 43 counts as the clock function being present.
                If (data(43) = &H55) Then
                    JIKEI_KINOU = True
                End If

                newrow.Item("時計機能") = JIKEI_KINOU
                '総試験回数
                Dim SOU_SHIKENKAISUU As Long = BcdToByte(data(44)) * 100 + BcdToByte(data(45))
                newrow.Item("総試験回数") = SOU_SHIKENKAISUU
                '電池残電位
                Dim DENCHI_NOKORI As Long = BcdToByte(data(46)) * 100 + BcdToByte(data(47))
                newrow.Item("電池残電位") = DENCHI_NOKORI

                '担当者ID
                Dim user_id As String = ""
                ' The user ID is always read as text because check_no is False; the literal 0 only
                ' receives the discarded -1. The name stored is whatever FindUserName leaves in
                ' user_name.
                If (ConvertFooterData(data, 48, 16, False, 0, user_id) = True) Then
                    Dim user_name As String = ""
                    ModuleMasterDataManage.FindUserName(user_id, user_name)
                    newrow.Item("担当者ID") = user_id
                    newrow.Item("試験担当者") = user_name
                End If

                '棟・工区・建物用途
                Dim building_no As Integer = 256
                Dim building_keyword As String = ""
                If (ConvertFooterData(data, 64, 16, True, building_no, building_keyword) = True) Then
                    newrow.Item("棟・工区・建物用途_登録No") = building_no
                    newrow.Item("棟・工区・建物用途_キーワード") = building_keyword
                    If (building_no >= 0) Then
                        Dim building_name As String = ""
                        newrow.Item("棟・工区・建物用途変換結果") = ModuleMasterDataManage.FindBuildingTypeNameByNo(building_no, building_name)
                        newrow.Item("棟・工区・建物用途") = building_name
                    Else
                        Dim building_name As String = ""
                        newrow.Item("棟・工区・建物用途変換結果") = ModuleMasterDataManage.FindBuildingTypeNameByKeyword(building_keyword, building_name)
                        newrow.Item("棟・工区・建物用途") = building_name
                    End If
                End If

                '室・系統
                Dim room_no As Integer = 256
                Dim room_keyword As String = ""
                If (ConvertFooterData(data, 80, 16, True, room_no, room_keyword) = True) Then
                    newrow.Item("室・系統_登録No") = room_no
                    newrow.Item("室・系統_キーワード") = room_keyword
                    If (room_no >= 0) Then
                        Dim room_name As String = ""
                        newrow.Item("室・系統変換結果") = ModuleMasterDataManage.FindRoomTypeNameByNo(room_no, room_name)
                        newrow.Item("室・系統") = room_name
                    Else
                        Dim room_name As String = ""
                        newrow.Item("室・系統変換結果") = ModuleMasterDataManage.FindRoomTypeNameByKeyword(room_keyword, room_name)
                        newrow.Item("室・系統") = room_name
                    End If
                End If

                '配管用途
                Dim pipeline_no As Integer = 256
                Dim pipeline_keyword As String = ""
                If (ConvertFooterData(data, 96, 16, True, pipeline_no, pipeline_keyword) = True) Then
                    newrow.Item("配管用途_登録No") = pipeline_no
                    newrow.Item("配管用途_キーワード") = pipeline_keyword
                    If (pipeline_no >= 0) Then
                        Dim pipeline_name As String = ""
                        newrow.Item("配管用途変換結果") = ModuleMasterDataManage.FindPipeUseNameByNo(pipeline_no, pipeline_name)
                        newrow.Item("配管用途") = pipeline_name
                    Else
                        Dim pipeline_name As String = ""
                        newrow.Item("配管用途変換結果") = ModuleMasterDataManage.FindPipeUseNameByKeyword(pipeline_keyword, pipeline_name)
                        newrow.Item("配管用途") = pipeline_name
                    End If
                End If

                'データ系列
                Dim save_start As Integer = &H70
                Dim save_size As Integer = &H70
                Dim cnt As Integer
                ' The measurement time chooses the last offset the series can use. Durations not
                ' listed fall back to 2271, the last byte of a minimum-size file.
                Select Case newrow.Item("測定時間設定")
                    Case 10
                        save_size = &HAB
                    Case 30
                        save_size = &H123
                    Case 60
                        save_size = &H1D7
                    Case 120
                        save_size = &H33F
                    Case 1440, 2880
                        save_size = 1551
                    Case Else
                        save_size = 2271
                End Select
                ' Scanning backward trims trailing zero bytes. For 60 minutes the scan starts at
                ' 0x1D7 (471); if the last nonzero byte is at 300, the end becomes 300. If every
                ' byte down to 0x70 is zero, no Exit For happens and the selected end is kept.
                For cnt = save_size To save_start Step -1
                    If (data(cnt) <> 0) Then
                        save_size = cnt
                        Exit For
                    End If
                Next

                ' An end of 300 gives 300-112+1 = 189 bytes. The end never falls below 0x70, so at
                ' least one byte is copied and First and Last always have a value.
                Dim cut_len As Integer = (save_size - save_start + 1)
                Dim measured_data(cut_len - 1) As Byte

                System.Buffer.BlockCopy(data, save_start, measured_data, 0, cut_len)
                newrow.Item("データ") = measured_data
                newrow.Item("帳票") = ""

                Dim pressure() As Byte = newrow.Item("データ")

                ' For 水圧, the first and last bytes are scaled by 0.01, so 150 gives 1.5. Otherwise
                ' each byte is offset by 200 and scaled by 0.1, and only the difference is kept:
                ' 200 and 185 give 0.0 and -1.5, so the change is -1.5.
                If newrow.Item("試験種別") = "水圧" Then
                    Dim pressureStart As Double = pressure.First * 1.0E-02
                    Dim pressureEnd As Double = pressure.Last * 1.0E-02
                    newrow.Item("初圧") = pressureStart
                    newrow.Item("終圧") = pressureEnd
                Else
                    Dim pressureStart As Double = (pressure.First - 200) * 1.0E-01
                    Dim pressureEnd As Double = (pressure.Last - 200) * 1.0E-01
                    newrow.Item("水位変化") = pressureEnd - pressureStart
                End If


                ' The row is added only after every field is set, so an earlier exception leaves
                ' the table unchanged.
                datatable.Rows.Add(newrow)
            Catch ex As Exception

            Finally
                fs.Close()
            End Try
        Catch ex As Exception

        End Try
        Return (bError)
    End Function

    ''' <summary>
    ''' Clears the caller's table and the counter first, then finds the drive, reads the serial, and
    ''' parses the record files. drive is ByRef: when passed empty it is set to the first root
    ''' holding 00000000.tkr, e.g. "E:\". A given drive must end with a separator because the file
    ''' name is appended directly.
    ''' </summary>
    Public Function Read(ByRef drive As String, _
                         ByRef serial As String, _
                         ByRef datatable As DataTable) As Boolean
        Dim bSuccess As Boolean = True
        m_DataCount = 0
        datatable.Clear()
        '全てのドライブ名の取得
        Dim roots() As String = System.IO.Directory.GetLogicalDrives()
        ' This check runs before the drive argument is used, so having no logical drives returns
        ' False even when a drive is given.
        If (roots.Count = 0) Then
            Return (False)
        End If
        Dim serial_file_path As String = ""
        If (drive = "") Then
            For Each root As String In roots
                serial_file_path = root + "00000000.tkr"
                If (System.IO.File.Exists(serial_file_path) = True) Then
                    drive = root
                    Exit For
                End If
            Next
        Else
            serial_file_path = drive + "00000000.tkr"
        End If
        ' drive is still empty only when no root holds the serial file, and the table has already
        ' been cleared.
        If (drive = "") Then
            Return (False)
        End If
        Try
            Dim fs As System.IO.FileStream = _
                New System.IO.FileStream(serial_file_path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Try

                ' The two bytes after the first are used raw, not BCD, each formatted as two
                ' digits: 12 and 34 give "CA1234", and a value above 99 gives three digits. In a
                ' file shorter than three bytes, ReadByte returns -1, converting that to Byte
                ' throws, and Read returns False.
                fs.Seek(1, IO.SeekOrigin.Begin)
                Dim serial_no_upper As Byte = fs.ReadByte
                Dim serial_no_lower As Byte = fs.ReadByte
                serial = "CA" + serial_no_upper.ToString("00") + serial_no_lower.ToString("00")
            Catch
                Return (False)
            Finally
                fs.Close()
            End Try
        Catch ex As Exception
            Return (False)
        End Try
        ' This call is outside any Try, so its exceptions reach the caller. Only folders directly
        ' under the root are searched; .tkr files in the root itself or in deeper folders are not
        ' read.
        Dim directories() As String = System.IO.Directory.GetDirectories(drive)
        For Each directory As String In directories
            Dim files() As String
            ' Each folder has its own Try, so an unreadable folder is skipped and rows from files
            ' already parsed in it are kept.
            Try
                files = System.IO.Directory.GetFiles(directory, "*.tkr")
                For Each file As String In files
                    If (file = serial_file_path) Then
                        Continue For
                    End If
                    m_DataCount += 1
                    AnalyzeTestData(file, datatable)
                Next
            Catch ex As Exception

            End Try

        Next
        ' Once the serial has been read, the result is True however many files produced rows.
        Return (bSuccess)
    End Function

End Module

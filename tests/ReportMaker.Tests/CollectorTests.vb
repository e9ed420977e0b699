Imports System.IO

Public Class CollectorTests

    <Fact>
    Public Sub ImportReadsEveryRecordOfTheCollector()
        Dim drive As String = ""
        Dim table As DataTable = ReadCollector(drive, WaterPressure, FullWater)

        ' Rows are found by 試験種別 rather than by position, so the order in which the records are
        ' read does not matter.
        Assert.Equal(2, table.Rows.Count)
        Dim water As DataRow = table.Select("試験種別='水圧'")(0)
        Assert.Equal("RA0123", water("試験機シリアル"))
        Assert.Equal("OK", water("機器判定"))
        Assert.Equal(New DateTime(2026, 12, 1, 10, 0, 0), water("試験開始日"))
        Assert.Equal("U001", water("担当者ID"))
        Assert.Equal(1.5, CDbl(water("初圧")), 6)
        Assert.Equal(1.48, CDbl(water("終圧")), 6)
        Dim full As DataRow = table.Select("試験種別='満水'")(0)
        Assert.Equal("NG", full("機器判定"))
        Assert.Equal(-1.0, CDbl(full("水位変化")), 6)
    End Sub

    <Fact>
    Public Sub ImportSavesTheTickedRowsWithAReadableGraph()
        Dim drive As String = ""
        Dim table As DataTable = ReadCollector(drive, WaterPressure, FullWater)
        Dim chartSize As Size
        Using form As New FormGetData
            CallPrivate(form, "AppendGraph", table)
            ' The size is read inside the Using block, before the form and its chart are disposed.
            ' Every graph saved afterwards must decode to an image of exactly that size.
            chartSize = form.Chart1.Size
        End Using
        Dim path As String = NewFolder() & "試験.tdt"
        Assert.True(ModuleTestDataManager.Save(path, table))

        Dim saved As New DataTable
        Assert.True(ModuleTestDataManager.Load(path, saved))
        Assert.Equal(2, saved.Rows.Count)
        For Each row As DataRow In saved.Rows
            Using graph As Image = Image.FromStream(New MemoryStream(CType(row("グラフ"), Byte())))
                Assert.Equal(chartSize, graph.Size)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub MaintenanceListsWhatIsLeftAfterARecordFileIsDeleted()
        Dim drive As String = ""
        Dim table As DataTable = ReadCollector(drive, WaterPressure, FullWater)
        ' The index column holds the path of the row's record file, so deleting it leaves only the
        ' 満水 record on the drive.
        File.Delete(CStr(table.Select("試験種別='水圧'")(0)("index")))

        Dim serial As String = ""
        ' Reading again into the same table must replace its rows, not add to them: 2 rows before,
        ' 1 after.
        Assert.True(ModuleTestDataManager.Read(drive, serial, table))
        Assert.Equal(1, table.Rows.Count)
        Assert.Equal("満水", table.Rows(0)("試験種別"))
    End Sub

    <Fact>
    Public Sub MaintenanceReportsADeleteOrAReadThatFails()
        Dim drive As String = ""
        ReadCollector(drive, WaterPressure, FullWater)
        Using form As New FormMainteData, answers As New MessageAnswerer
            CallPrivate(form, "FormMainteData_Load", form, EventArgs.Empty)
            SetPrivate(form, "m_DeviceDrive", drive)
            Dim table As DataTable = GetPrivate(form, "m_TestDataTable")
            Assert.True(ModuleTestDataManager.Read(drive, "", table))
            table.Rows(0)("選択") = True

            ' The collector's record folder is gone while deleting.
            Directory.Delete(drive & "TKR10S", True)
            ' With TKR10S removed, the delete cannot reach the record file, so the form must show
            ' the delete-failure message and keep both rows.
            CallPrivate(form, "DeleteButton_Click", form, EventArgs.Empty)
            Assert.Equal("試験データの削除に失敗しました。" & vbCrLf & "収集器が正しく接続されているか確認して下さい。", answers.Messages.Last())
            Assert.Equal(2, table.Rows.Count)

            ' The collector is gone when it is read again after the delete.
            Directory.CreateDirectory(drive & "TKR10S")
            ' Removing 00000000.tkr, the serial file CollectorImage writes, makes the re-read
            ' after the delete fail as if no collector were attached.
            File.Delete(drive & "00000000.tkr")
            CallPrivate(form, "DeleteButton_Click", form, EventArgs.Empty)
            Assert.Equal("収集器が見つかりませんでした。" & vbCrLf & "収集器が正しく接続されているか確認して下さい。", answers.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ReadFailsWithoutTheCollectorsSerialFile()
        Dim drive As String = NewFolder()
        Dim serial As String = ""
        ' A fresh empty folder has no 00000000.tkr, so Read must return False.
        Assert.False(ModuleTestDataManager.Read(drive, serial, ModuleTestDataManager.GetEmptyDataTable()))
    End Sub

    <Fact>
    Public Sub BcdFieldsAreDecoded()
        Dim drive As String = ""
        Dim row As DataRow = ReadCollector(drive, FullWater).Rows(0)
        ' CollectorImage stores these numbers in BCD: ToBcd(30) = 3*16 + 0 = &H30. A measuring
        ' time of 30 is written as hour byte &H00 and minute byte &H30, and reading must give back
        ' 30.
        Assert.Equal(30, row("測定時間設定"))
        Assert.Equal(1, row("判定指数"))
        Assert.Equal(1, row("経過時間_日"))
        Assert.Equal(2, row("経過時間_時"))
        Assert.Equal(30, row("経過時間_分"))
        Assert.Equal(0, row("経過時間_秒"))
        Assert.Equal(New DateTime(2026, 12, 2, 9, 30, 0), row("試験開始日"))
    End Sub

    <Fact>
    Public Sub LocationsAreLookedUpByNumberOrByKeyword()
        Dim drive As String = ""
        Dim table As DataTable = ReadCollector(drive, WaterPressure, FullWater)
        Dim water As DataRow = table.Select("試験種別='水圧'")(0)
        ' CollectorImage writes a building, room or pipe below 32 as one byte, looked up by
        ' number; any other value is a Shift-JIS keyword.
        Assert.Equal("店舗", water("棟・工区・建物用途"))
        Assert.Equal(True, water("棟・工区・建物用途変換結果"))
        Assert.Equal("中水", water("配管用途"))
        ' A keyword that no saved master row holds stands for itself.
        Assert.Equal(-1, water("室・系統_登録No"))
        Assert.Equal("機械室", water("室・系統"))
        Assert.Equal(False, water("室・系統変換結果"))
        Dim full As DataRow = table.Select("試験種別='満水'")(0)
        Assert.Equal("A棟", full("棟・工区・建物用途_キーワード"))
        Assert.Equal("枝管", full("室・系統"))
    End Sub

    <Fact>
    Public Sub KeywordsSavedInTheMasterGiveTheirNames()
        StartProgram()
        Dim rooms As DataTable = ModuleMasterDataManage.GetRoomTypeMaster()
        ' The room master is emptied so that only row 20 with keyword 機械室 exists. It is emptied
        ' again in Finally, since the location test expects no saved row for 機械室.
        rooms.Clear()
        rooms.Rows.Add(20, "機械室", "地下機械室")
        Assert.True(ModuleMasterDataManage.UpdateRoomTypeMaster(rooms))
        Try
            Dim name As String = ""
            Assert.True(ModuleMasterDataManage.FindRoomTypeNameByKeyword("機械室", name))
            Assert.Equal("地下機械室", name)
            ' Row 20 exists, yet the lookup by number fails and still sets name to the number as
            ' text.
            Assert.False(ModuleMasterDataManage.FindRoomTypeNameByNo(20, name))
            Assert.Equal("20", name)
        Finally
            rooms.Clear()
            ModuleMasterDataManage.UpdateRoomTypeMaster(rooms)
        End Try
    End Sub

    <Theory>
    <InlineData(10, 60)>
    <InlineData(1440, 1440)>
    <InlineData(15, 2160)>
    Public Sub TheDataLengthFollowsTheMeasuringTime(ByVal minutes As Integer, ByVal samples As Integer)
        Dim drive As String = ""
        ' Only the measuring time changes. CollectorImage keeps SampleCount(minutes) bytes: 10
        ' gives &HAB - &H70 + 1 = 60, 1440 gives 1551 - 112 + 1 = 1440, and an unlisted 15 gives
        ' 2272 - 1 - 112 + 1 = 2160.
        Dim record As String = WaterPressure.Replace("minutes=10", "minutes=" & minutes)
        Dim row As DataRow = ReadCollector(drive, record).Rows(0)
        Assert.Equal(samples, CType(row("データ"), Byte()).Length)
    End Sub

End Class
